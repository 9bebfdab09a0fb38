' Exports cube configuration to an XML file, imports it from the Passerelle base, resets stored
' keys and starts cube synchronisation with the ERP base. On export, a three-column "registre"
' DataSet is created and handed, with Mode_Export_Config set, to the form's cube and to one fresh
' cube object per exported type. A frmCubeMajAvance instance fills it, and the DataSet is then
' written with its schema. On import, the current environment's local keys are deleted, then rows
' read through _App_ERPMaj are merged and inserted as new rows. Synchronisation compares local and
' ERP dates to fill _Liste_Cube_Delete from _Liste_Cube_Synchro, and runs between an ERP
' connection and a disconnection.
Imports System.IO

Partial Public Class frmCubeMaj
    Inherits System.Windows.Forms.Form

#Region "Declaration des variables"
#End Region

#Region "Configuration XML"

  ''' <summary>
  ''' p_TypeCube 0 exports only the generic measures and 999 exports everything: general settings,
  ''' every licensed cube and both generic measure families. Any other value exports the one cube of
  ''' that type. Cancelling the dialog returns before any cube is switched into export mode.
  ''' </summary>
  Private Sub Exporter_Config_XML(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube)

    'Déclaration des variables
    Dim msg As String
    Dim NomFichierSave As String
    Dim NomExt As String
    Dim NomDoss As String

    ' Initialisation des variables
    NomExt = ""
    NomFichierSave = ""
    NomDoss = ""

    ' Création du dataset de capture des infos 
    _ds_Export_Config = New DataSet
    ' Holds one row per key in the columns table, cle and valeur. The same instance is passed to
    ' every cube object filled below, so a full export collects all cubes into one file.
    _ds_Export_Config.Tables.Add("registre")
    _ds_Export_Config.Tables(0).Columns.Add("table")
    _ds_Export_Config.Tables(0).Columns.Add("cle")
    _ds_Export_Config.Tables(0).Columns.Add("valeur")

    'Calcule du nom du fichier et Affectation du type de fichier à sauvegarder
    With SaveFileDialog1
      ' Type 0 is named "mesure_gen" instead of an enum name. For 999, the name from GetName is
      ' never used, because the 999 branch below builds its name without NomExt.
      If p_TypeCube = 0 Then
        NomExt = "mesure_gen"
      Else
        NomExt = [Enum].GetName(GetType(StorageArea.eTypeCube), p_TypeCube)
      End If

      ' Calcul du nom du fichier par défaut => nombase_DateHeure.config.xml
      NomFichierSave = g_AppLayer.Nom_BaseClient & "_env_" & g_WinUser.ID_Env & "_" & Microsoft.VisualBasic.Now.ToString("yyyy'-'MM'-'dd'T'HH'-'mm'-'ss")
      ' The same suffix builds the default name and the dialog filter. A full export gives
      ' "*.config.xml", while a single cube of type X gives "*.config.X.xml", so each kind of
      ' export lists only its own family of files.
      If p_TypeCube = 999 Then
        NomFichierSave = NomFichierSave & ".config.xml"
        NomDoss = "*.config.xml"
      Else
        NomFichierSave = NomFichierSave & ".config." & NomExt & ".xml"
        NomDoss = "*.config." & NomExt & ".xml"
      End If

      ' Récuperation du dernier répertoire enregistré dans base ou du répertoire de base
      '--------------------------------------------------------------------------------
      If g_AppLayer.UserBaseSettings.Pref_Echange_Dossier = "" Then
        ' The default backup folder is created only when no exchange folder preference is stored,
        ' so the dialog never opens on a missing directory.
        If Not My.Computer.FileSystem.DirectoryExists(_App_cube.RepertoireSauvegardeCube) Then
          My.Computer.FileSystem.CreateDirectory(_App_cube.RepertoireSauvegardeCube)
        End If
        .InitialDirectory = _App_cube.RepertoireSauvegardeCube
      Else
        .InitialDirectory = g_AppLayer.UserBaseSettings.Pref_Echange_Dossier
      End If

      ' Nom du fichier + Title du fichier de sauvegarde
      .Title = g_Local.GetText("_#0884", "Exporter une configuration de cube")
      .FileName = NomFichierSave
      .DefaultExt = "xml"
      ' Ajout filtre pour les fichiers config.xml
      .Filter = g_Local.GetText("_#0882", "Configurations") & " (" & NomDoss & ")|" & NomDoss
      .FilterIndex = 1
      ' Makes the dialog restore the process's current directory when it closes, so browsing does
      ' not change relative paths used elsewhere.
      .RestoreDirectory = True

      ' Ouverture de la boite de dialogue de création du fichier
      '---------------------------------------------------------
      If .ShowDialog <> DialogResult.OK Then Exit Sub
    End With

    ' Configuration du cube pour traitement des infos 
    '------------------------------------------------------------------
    _App_cube.ds_Export_Config = _ds_Export_Config
    ' Export mode is switched on only after the user confirms, and it is switched off again after
    ' the write, whether the write succeeds or fails.
    _App_cube.Mode_Export_Config = True

    ' Remplissage du dataset avec les infos à sauvegarder 
    '------------------------------------------------------------------
    If p_TypeCube = 999 Then
      Sauver_Configuration_Generale()
      ' Only licensed cubes are exported. The generic measures do not depend on a cube, so they
      ' are added after the loop.
      For Each TypeCubeScan As ReflexClient.StorageArea.eTypeCube In AppLayer.claAppCubeProvider.Liste_Cube_Licence
        Exporter_Config_XML_1_Cube(TypeCubeScan)
      Next
      ' Cas des mesures générique
      '--------------------------
      Exporter_Config_XML_Mesures_Generiques("mesure_gen_spe")
      Exporter_Config_XML_Mesures_Generiques("mesure_calc_gen_spe")
    Else
      If p_TypeCube = 0 Then
        Exporter_Config_XML_Mesures_Generiques("mesure_gen_spe")
        Exporter_Config_XML_Mesures_Generiques("mesure_calc_gen_spe")
      Else
        Exporter_Config_XML_1_Cube(p_TypeCube)
      End If
    End If

    ' Ecriture dans le fichier XML >>> enregistrement du dataset 
    '------------------------------------------------------------
    Try
      ' WriteSchema stores the table layout in the file, so the DataSet can be rebuilt with the
      ' same columns when the file is read back.
      _ds_Export_Config.WriteXml(SaveFileDialog1.FileName, XmlWriteMode.WriteSchema)
      msg = g_Local.GetText("_#1012", "Export XML terminé.") & vbCr & vbCr & g_Local.GetText("_#1013", "Fichier créé") & " :" & vbCr & Path.GetFileName(SaveFileDialog1.FileName)
      MsgBox(msg, MsgBoxStyle.Information, "")
    Catch ex As Exception
      msg = g_Local.GetText("_#1243", "Echec de l'export XML de la configuration.") & vbCr & g_Local.GetText("_#1172", "Fichier") & " : " & Path.GetFileName(SaveFileDialog1.FileName) & vbCr & ex.Message
      f_AffMsg(msg, MsgBoxStyle.Critical, "")
    End Try

    ' Remise en position de l'App_Cube
    '---------------------------------
    _ds_Export_Config = Nothing
    _App_cube.Mode_Export_Config = False

    ' Enregistement du dossier dans la base de données pour sauvegarder
    '------------------------------------------------------------------
    NomDoss = Path.GetDirectoryName(SaveFileDialog1.FileName)
    ' The chosen folder is saved as the user's exchange folder only when it differs from the
    ' default backup folder. Choosing the default folder again leaves any earlier stored
    ' preference in place.
    If NomDoss <> _App_cube.RepertoireSauvegardeCube Then g_AppLayer.UserBaseSettings.Save_EchangeDossier(NomDoss)
  End Sub
  ''' <summary>
  ''' A separate cube object is created in export mode for the given type. The general keys are read
  ''' with their defaults and written straight back, so the export records either the stored value
  ''' or the default. The advanced form is then bound to this object to export the column settings.
  ''' An unknown or unavailable type adds nothing and raises no error.
  ''' </summary>
  Private Sub Exporter_Config_XML_1_Cube(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube)
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim frm As New frmCubeMajAvance
    App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)
    If App_cube Is Nothing Then
      Exit Sub
    End If
    App_cube.ds_Export_Config = _ds_Export_Config
    App_cube.Mode_Export_Config = True
    ' The defaults are "False" for synchronisation, empty for the minimum year, the extra select
    ' and the ERP code restriction, and "True" for hiding empty columns. These are the values
    ' exported when a key has never been set.
    App_cube.Registre_WriteKey(App_cube.CodeCube & "Synchroniser", App_cube.Registre_ReadKey(App_cube.CodeCube & "Synchroniser", "False", False), False)
    App_cube.Registre_WriteKey(App_cube.CodeCube & "AnneeMini", App_cube.Registre_ReadKey(App_cube.CodeCube & "AnneeMini", "", False), False)
    App_cube.Registre_WriteKey(App_cube.CodeCube & "ComplementSelect", App_cube.Registre_ReadKey(App_cube.CodeCube & "ComplementSelect", "", False), False)
    App_cube.Registre_WriteKey(App_cube.CleReg_RestrictionCodesERP, App_cube.Registre_ReadKey(App_cube.CleReg_RestrictionCodesERP, "", False), False)
    App_cube.Registre_WriteKey("CacherCol_NonRenseignees_" & App_cube.CodeCube, App_cube.Registre_ReadKey("CacherCol_NonRenseignees_" & App_cube.CodeCube, "True", False), False)
    frm.Formulaire_Configurer(_oBag, Me, App_cube)
    frm.Formulaire_Exporter_Colonnes_XML()
    frm.Dispose()
  End Sub

  Private Sub Exporter_Config_XML_Mesures_Generiques(ByVal p_TypeMesure As String)
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim frm As New frmCubeMajAvance
    ' The cube type comes from the current selection in cbo_TypeCube rather than from a parameter.
    ' This object only gives the advanced form a cube to work with for the generic export.
    App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, cbo_TypeCube.SelectedValue, False, False)
    If App_cube Is Nothing Then
      Exit Sub
    End If
    App_cube.ds_Export_Config = _ds_Export_Config
    App_cube.Mode_Export_Config = True
    frm.Formulaire_Configurer(_oBag, Me, App_cube)
    ' Exporte les Groupes
    frm.Formulaire_Exporter_Groupes_XML(True)
    ' Exporte les Mesures agregees et calculee
    Select Case p_TypeMesure
      ' Any p_TypeMesure other than these two values exports the groups only.
      Case "mesure_gen_spe" : frm.Formulaire_Exporter_MesuAgre_XML(True)
      Case "mesure_calc_gen_spe" : frm.Formulaire_Exporter_MesuCalc_XML(True)
    End Select

    frm.Dispose()
  End Sub

  ''' <summary>
  ''' Clears the stored column configuration of one cube through the advanced form. Unlike the
  ''' export, an unavailable cube class is reported to the user before returning. Export mode is not
  ''' set here.
  ''' </summary>
  Private Sub RAZ_Config_Colonnes_XML_1_Cube(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube)
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim frm As New frmCubeMajAvance

    App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)
    If App_cube Is Nothing Then
      MsgBox(g_Local.GetText("_#1067", "Impossible d'accéder à la classe Cube %1", [Enum].GetName(GetType(StorageArea.eTypeCube), p_TypeCube)), MsgBoxStyle.Critical)
      Exit Sub
    End If

    frm.Formulaire_Configurer(_oBag, Me, App_cube)
    frm.Formulaire_RAZ_Registre()
    frm.Dispose()
  End Sub
  Private Sub RAZ_Config_XML_Mesures(ByVal p_TypeMesure As String)
    Dim cle As String

    ' Values without the "mesure" prefix are ignored, so this routine can never delete axis or
    ' group keys.
    If Not p_TypeMesure.StartsWith("mesure") Then
      Exit Sub
    End If

    ' Keys are scoped by environment, so ID_Env 3 with "mesure_gen_spe" deletes the keys matching
    ' "env_3_mesure_gen_spe".
    cle = "env_" & g_WinUser.ID_Env & "_" & p_TypeMesure
    g_AppLayer.Registre_DeleteKeysLike(cle)
  End Sub

  ''' <summary>
  ''' Interactive import that replaces the whole local configuration after confirmation. It
  ''' connects, runs the shared processing, disconnects and then reloads the cube and grid settings
  ''' so the form shows the imported values.
  ''' </summary>
  Private Sub Importer_Config_Passerelle()
    Dim msg As String
    Dim titre As String

    titre = g_Local.GetText("_#1077", "Import de la configuration à partir de la base Passerelle.")
    msg = g_Local.GetText("_#1078", "La totalité de la configuration actuelle sera remplacée par celle de la base Passerelle.") & vbCrLf & _
            g_Local.GetText("_#0878", "Confirmez-vous le lancement de ce traitement ?")
    If MsgBox(msg, MsgBoxStyle.OkCancel, titre) = MsgBoxResult.Cancel Then Exit Sub

    ' Mise en place du sablier
    '-------------------------
    Cursor.Current = Cursors.WaitCursor
    ' DoEvents lets the wait cursor appear before the ERP connection blocks the interface thread.
    Application.DoEvents()

    ' Connexion
    '----------
    If Not Connexion_Base_ERP_Interactif() Then
      ' A failed connection restores the cursor and returns before any local key is deleted.
      Cursor.Current = Cursors.Default
      Exit Sub
    End If

    ' Traitement
    '-----------
    Importer_Config_Passerelle_Traitement()

    ' Deconnexion
    '------------
    Deconnexion_Base_ERP()

    'Recharge les paramètres de cube/grille
    Charger_Configuration_Cube()

    ' Remise en place du sablier
    '---------------------------
    Cursor.Current = Cursors.Default

    ' Terminé
    '--------
    MsgBox(g_Local.GetText("_#1079", "Import de la configuration passerelle terminé."), MsgBoxStyle.Information, "")
  End Sub
  ''' <summary>
  ''' Imports from the Passerelle only when its configuration date is later than the one stored
  ''' locally. It does not open a connection itself, so _App_ERPMaj must already be connected when
  ''' this runs.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Automatique()
    Dim Date_Config_Cube_Universe As Date
    Dim msg As String

    ' Lecture de la date de config Cube de la base locale et de la base distante
    '---------------------------------------------------------------------------
    Date_Config_Cube_Universe = CDate(_App_cube.Registre_ReadKey("DateConfigCube_Passerelle", CalreVo.Kernel.DateTimeTools.DateTimeToISO(Date.MinValue), False))
    If Date_Config_Cube_Universe >= _App_ERPMaj.Date_Config_Cube_Passerelle Then Exit Sub

    ' Mise à jour du journal (donc de la barre d'état et de l'ecran de progression)
    '------------------------------------------------------------------------------
    msg = g_Local.GetText("_#1077", "Import de la configuration à partir de la base Passerelle.")
    ' In batch mode, progress goes to the batch journal. Otherwise it is shown in the form's
    ' current-action display.
    If _oBag.GlobalInfo.ModeBatch Then
      _oBag.Batch.Journal.AjouterInfo(msg)
    Else
      Me.ActionEnCours(msg)
    End If

    ' Traitement
    '-----------
    Importer_Config_Passerelle_Traitement()

  End Sub
  ''' <summary>
  ''' The order matters. Parameters are imported and saved first, then the local keys are deleted
  ''' before new rows are inserted. Inserting before the deletion would let the deletion wipe the
  ''' freshly imported keys.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Traitement()

    ' Base locale
    '------------
    ' Import des parametres
    Mise_A_Jour_Automatique_Parametres()

    ' Sauvegarde des parametres dans la base locale
    Sauver_Configuration_Parametres()

    ' Effacer les clés de la base locale
    Importer_Config_Passerelle_RAZ()

    ' Creer les cles de la configuration generique
    Importer_Config_Passerelle_Groupes()

    ' Creer les clés de la configuration de chaque cube
    For Each TypeCubeScan As ReflexClient.StorageArea.eTypeCube In AppLayer.claAppCubeProvider.Liste_Cube_Licence
      Importer_Config_Passerelle_1_Cube(TypeCubeScan)
    Next

    ' Creer les cles des mesures generiques
    Importer_Config_Passerelle_Generique()

    ' Sauvegarder dans la base locale
    Sauver_Configuration_Passerelle()

  End Sub
  ''' <summary>
  ''' Deletes, for the current environment only, each key family that the import recreates
  ''' afterwards: axes, measure settings, generic, type-specific, calculated and ERP measures, and
  ''' both group families.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_RAZ()
    Dim cle As String

    cle = "env_" & g_WinUser.ID_Env & "_axe_conf"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_mesure_conf"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_mesure_gen"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_mesure_typ"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_mesure_calc"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_mesure_erp"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_groupe_gen_spe"
    g_AppLayer.Registre_DeleteKeysLike(cle)

    cle = "env_" & g_WinUser.ID_Env & "_groupe_typ_spe"
    g_AppLayer.Registre_DeleteKeysLike(cle)
  End Sub
  ''' <summary>
  ''' Collects five key families of one cube, suffixed with its abbreviation, into two accumulating
  ''' DataSets: registry values and registry text. It then inserts all of them in one call. An
  ''' unavailable cube class is reported, and the import goes on with the next cube.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_1_Cube(ByVal p_TypeCube As ReflexClient.StorageArea.eTypeCube)
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim Abreviation As String
    Dim cle As String
    Dim ds_registre_cumul As New DataSet
    Dim ds_registre_text_cumul As New DataSet

    ' Instancie la classe cube
    '-------------------------
    App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, p_TypeCube, False, False)
    If App_cube Is Nothing Then
      MsgBox(g_Local.GetText("_#1067", "Impossible d'accéder à la classe Cube %1", [Enum].GetName(GetType(StorageArea.eTypeCube), p_TypeCube)), MsgBoxStyle.Critical)
      Exit Sub
    End If

    ' Initialise l'abreviation du cube
    '---------------------------------
    Abreviation = "_" & App_cube.Info.Abreviation

    cle = "axe_conf" & Abreviation
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "mesure_conf" & Abreviation
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "mesure_typ_spe" & Abreviation
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "mesure_calc" & Abreviation
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "mesure_erp" & Abreviation
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    ' Ajoute les cles dans la base locale
    '------------------------------------
    Importer_Config_Passerelle_Ajouter(ds_registre_cumul, ds_registre_text_cumul)


  End Sub
  ''' <summary>
  ''' Collects the generic measure keys, which carry no cube suffix, and inserts them in one call.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Generique()
    Dim cle As String
    Dim ds_registre_cumul As New DataSet
    Dim ds_registre_text_cumul As New DataSet

    cle = "mesure_gen_spe"
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "mesure_calc_gen"
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    ' Ajoute les cles dans la base locale
    '------------------------------------
    Importer_Config_Passerelle_Ajouter(ds_registre_cumul, ds_registre_text_cumul)
  End Sub

  ''' <summary>
  ''' Reads all Passerelle rows under one key root, from both the value table and the text table,
  ''' and merges them into the caller's cumulative DataSets. The first merge into an empty DataSet
  ''' also brings in the table structure, so later merges add rows to matching tables.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Cube_Cles(ByVal p_RacineCle As String, _
                                                     ByRef p_ds_registre_cumul As DataSet, _
                                                     ByRef p_ds_registre_text_cumul As DataSet)
    Dim ds_registre As DataSet
    Dim ds_registre_text As DataSet

    ' Scan les clés
    '--------------
    ds_registre = _App_ERPMaj.Fill_Table_Registre(p_RacineCle)
    p_ds_registre_cumul.Merge(ds_registre)

    ' Scan les clés
    '--------------
    ds_registre_text = _App_ERPMaj.Fill_Table_Registre_Text(p_RacineCle)
    p_ds_registre_text_cumul.Merge(ds_registre_text)

  End Sub
  ''' <summary>
  ''' Collects both generic and type-specific group families and inserts them together.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Groupes()
    Dim cle As String
    Dim ds_registre_cumul As New DataSet
    Dim ds_registre_text_cumul As New DataSet

    cle = "groupe_gen_spe"
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    cle = "groupe_typ_spe"
    Importer_Config_Passerelle_Cube_Cles(cle, ds_registre_cumul, ds_registre_text_cumul)

    ' Ajoute les cles dans la base locale
    '------------------------------------
    Importer_Config_Passerelle_Ajouter(ds_registre_cumul, ds_registre_text_cumul)
  End Sub
  ''' <summary>
  ''' Every merged row is marked as Added so that Update_Dataset_Generique inserts it into the local
  ''' tables instead of treating it as already stored. The local keys were deleted beforehand, so
  ''' these inserts do not meet existing rows.
  ''' </summary>
  Private Sub Importer_Config_Passerelle_Ajouter(ByRef p_ds_registre_cumul As DataSet, _
                                                  ByRef p_ds_registre_text_cumul As DataSet)
    Dim table_registre As DataTable
    Dim row_registre As DataRow
    Dim table_registre_text As DataTable
    Dim row_registre_text As DataRow

    ' Ajouter les clés dans la base locale
    '-------------------------------------
    'On affecte le change Flag à Added sur toutes les lignes du DS, puis Update_dataset_generique ajoute les lignes dans les tables
    For Each table_registre In p_ds_registre_cumul.Tables
      For Each row_registre In table_registre.Rows
        row_registre.SetAdded()
      Next
    Next
    For Each table_registre_text In p_ds_registre_text_cumul.Tables
      For Each row_registre_text In table_registre_text.Rows
        row_registre_text.SetAdded()
      Next
    Next

    g_AppLayer.Update_Dataset_Generique(p_ds_registre_cumul)
    g_AppLayer.Update_Dataset_Generique(p_ds_registre_text_cumul)

  End Sub

  ''' <summary>
  ''' Replaces _ds_ListeBloc with a new DataSet that has one empty "listebloc" table, disposing the
  ''' previous instance first.
  ''' </summary>
  Private Sub Init_ds_ListeBloc()
    '*************************************************
    '* Initialise le dataset : ds_ListeBloc
    '*************************************************
    Dim tb As New DataTable
    '*DS_Listebloc*
    If Not _ds_ListeBloc Is Nothing Then _ds_ListeBloc.Dispose()
    _ds_ListeBloc = New DataSet()
    tb.TableName = "listebloc"
    _ds_ListeBloc.Tables.Add(tb)
  End Sub
  ''' <summary>
  ''' Same reset for _ds_BlocERP, with one empty table named "bloc".
  ''' </summary>
  Private Sub Init_ds_BlocERP()
    '******************************************
    '* Initialise le dataset : ds_BlocERP
    '******************************************
    Dim tb As New DataTable
    '*DS_BlocERP*
    If Not _ds_BlocERP Is Nothing Then _ds_BlocERP.Dispose()
    _ds_BlocERP = New DataSet()
    tb.TableName = "bloc"
    _ds_BlocERP.Tables.Add(tb)
  End Sub
  ''' <summary>
  ''' Same reset for _ds_TableERP, with the table named after p_NomTable so callers can fill it
  ''' under the ERP table's name.
  ''' </summary>
  Private Sub Init_ds_TableERP(ByVal p_NomTable As String)
    '*******************************************************
    '* Cette procédure initialise le dataset : ds_TableERP
    '*******************************************************
    Dim tb As New DataTable
    '*DS_TableERP*
    If Not _ds_TableERP Is Nothing Then _ds_TableERP.Dispose()
    _ds_TableERP = New DataSet()
    tb.TableName = p_NomTable
    _ds_TableERP.Tables.Add(tb)
  End Sub

#End Region

#Region "Traitement des cubes"

  ''' <summary>
  ''' Batch synchronisation with no user prompts; messages go to the batch journal. When the batch
  ''' requests a full reset, every cube to synchronise is queued for deletion. Otherwise, only cubes
  ''' whose local data no longer overlaps the ERP data are queued. Deletion then runs before
  ''' synchronisation.
  ''' </summary>
  Public Sub Synchroniser_Cube_Batch()
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim Date_Max_Cube As Date
    Dim Date_Min_ERP As Date
    Dim cnxInfo As String
    Dim TypeCubeSync As StorageArea.eTypeCube

    ' Vérifie la connexion
    '---------------------
    If Not Connexion_Base_ERP_Batch() Then Exit Sub
    cnxInfo = _App_ERPMaj.BaseInfo.Type_Client & " " & _App_ERPMaj.BaseInfo.DataSourceName & "\" & _App_ERPMaj.BaseInfo.DataBaseName
    _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1080", "Connexion base %1 réussie", cnxInfo))

    ' Marquage des cube à supprimer
    '------------------------------
    If _oBag.Batch.RAZ_Synchro_CUBE Then

      ' Synchronisation complete >> suppression de toutes les tables existantes 
      For Each TypeCubeSync In _Liste_Cube_Synchro
        _Liste_Cube_Delete.Add(TypeCubeSync)
      Next
      _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1088", "Une reconstruction complète des tables est paramétrée."))
      ' In full-reset mode, the deletion already runs here, and the list count is checked again
      ' below.
      Delete_Cube_Traitement()

    Else

      ' Synchronisation partielle >> suppression des cubes recalculés
      For Each TypeCubeSync In _Liste_Cube_Synchro
        App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, TypeCubeSync, True, False)
        ' The local table's maximum date is read through the form's cube object, while the table
        ' name comes from the instance for the looped type.
        Date_Max_Cube = _App_cube.Max_Date_Table(App_cube.NomTableCube)
        Date_Min_ERP = _App_ERPMaj.Min_Date_Table(App_cube.NomTableCube)
        ' A rebuild is needed when the ERP's earliest date is later than the local latest date,
        ' meaning the two ranges no longer meet. Date.MinValue stands for an empty local table,
        ' which needs no rebuild.
        If Date_Min_ERP > Date_Max_Cube AndAlso _
           Date_Max_Cube <> Date.MinValue Then
          _Liste_Cube_Delete.Add(TypeCubeSync)
          _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0886", "Une reconstruction complète des tables est nécéssaire pour le cube : %1", App_cube.Info.NomCube))
        End If
      Next

    End If

    ' Exécution des traitements
    '--------------------------
    If _Liste_Cube_Delete.Count > 0 Then Delete_Cube_Traitement()
    If _Liste_Cube_Synchro.Count > 0 Then Synchroniser_Cube_Traitement()

    ' Déconnexion base ERP
    '---------------------
    _oBag.Batch.Journal.AjouterInfo("Déconnexion base " & _App_ERPMaj.BaseInfo.Type_Client)
    Deconnexion_Base_ERP()

  End Sub
  ''' <summary>
  ''' Interactive version of the batch check. Each recalculated cube triggers a four-choice prompt
  ''' until the user picks "yes for all". Accepted cubes are queued for deletion and refused ones
  ''' are held in a local list. Cancelling skips all processing but still disconnects.
  ''' </summary>
  Public Sub Synchroniser_Cube_Interactif()
    Dim App_cube As AppLayer.claAppCubeAbstract
    Dim Date_Max_Cube As Date
    Dim Date_Min_ERP As Date
    Dim TypeCubeSync As StorageArea.eTypeCube
    Dim TypeCube As StorageArea.eTypeCube
    Dim Question_OK As Boolean
    Dim Question_Cube As Boolean
    Dim Question_Annuler As Boolean
    Dim liste_Cube_Delete As New List(Of StorageArea.eTypeCube)
    Dim Start_Chrono As Boolean = True
    Dim Msg As String
    Dim MsgTitre As String
    Dim MsgResult As CalreVo.Kernel.eMsgBoxResult

    ' Initialisations
    '----------------
    Question_OK = False
    Question_Cube = False
    Question_Annuler = False

    ' Vérifie la connexion
    '---------------------
    If Not Connexion_Base_ERP_Interactif() Then Exit Sub

    ' Marquage des cube à supprimer
    '------------------------------
    For Each TypeCubeSync In _Liste_Cube_Synchro
      App_cube = AppLayer.claAppCubeProvider.NewCube(_oBag, TypeCubeSync, True, False)
      Date_Max_Cube = _App_cube.Max_Date_Table(App_cube.NomTableCube)
      Date_Min_ERP = _App_ERPMaj.Min_Date_Table(App_cube.NomTableCube)
      If Date_Min_ERP > Date_Max_Cube AndAlso _
         Date_Max_Cube <> Date.MinValue Then
        ' Affiche le message de question uniquement pour le 1er cube
        If Question_OK Then
          Question_Cube = True
        Else
          MsgTitre = g_Local.GetText("_#0885", "Mise à jour du cube local")
          Msg = g_Local.GetText("m#0886", "Le cube '%1' a été recalculé et nécessite une resynchronisation complète%/qui peut prendre quelques minutes.", App_cube.Info.NomCube) _
                      & vbCrLf & g_Local.GetText("m#0887", "Voulez-vous procéder maintenant à cette resynchronisation du cube '%1' ?", App_cube.Info.NomCube)
          MsgResult = CalreVo.Kernel.frmMsgBox.ShowMsg(Msg, _
                                                       g_Local.GetText("_#0000", "OUI pour tous les cubes"), _
                                                       g_Local.GetText("_#0000", "OUI"), _
                                                       g_Local.GetText("_#0000", "NON"), _
                                                       g_Local.GetText("_#0000", "Tout annuler"), _
                                                       CalreVo.Kernel.eMsgBoxIcon.Question, _
                                                       MsgTitre)
          Select Case MsgResult
            Case CalreVo.Kernel.eMsgBoxResult.Button1
              Question_OK = True
              Question_Cube = True
            Case CalreVo.Kernel.eMsgBoxResult.Button2
              Question_Cube = True
            Case CalreVo.Kernel.eMsgBoxResult.Button3
              Question_Cube = False
            Case Else
              Question_Annuler = True
              Exit For
          End Select
        End If
        If Question_Cube Then
          _Liste_Cube_Delete.Add(TypeCubeSync)
        Else
          ' Refused cubes are held apart. What happens to them is decided after the loop,
          ' depending on whether "yes for all" was chosen at any point.
          liste_Cube_Delete.Add(TypeCubeSync)
        End If
      End If
    Next

    ' Retrait des cubes recalculés si elles ont été refusé
    '-----------------------------------------------------
    If Not Question_Annuler Then
      ' Example: cube A refused, then B answered "yes for all", then C accepted silently.
      ' Question_OK is True, so A is queued for deletion too. Without "yes for all", refused cubes
      ' are removed from synchronisation instead of being synchronised against mismatched data.
      If Question_OK Then
        For Each TypeCube In liste_Cube_Delete
          _Liste_Cube_Delete.Add(TypeCube)
        Next
      Else
        For Each TypeCube In liste_Cube_Delete
          _Liste_Cube_Synchro.Remove(TypeCube)
        Next
      End If

      ' Exécution des traitements
      '--------------------------
      If _Liste_Cube_Delete.Count > 0 Then
        Delete_Cube_Interactif_Demarrage(True, False)
        ' When the deletion phase has already started the chronometer, the synchronisation is told
        ' not to restart it, so the elapsed time covers both phases.
        Start_Chrono = False
      End If
      If _Liste_Cube_Synchro.Count > 0 Then Synchroniser_Cube_Interactif_Demarrage(Start_Chrono)

    End If

    ' Déconnexion base ERP
    '---------------------
    Deconnexion_Base_ERP()
  End Sub
  ''' <summary>
  ''' Locks the form and shows the progress panel while Synchroniser_Cube_Traitement runs. It then
  ''' hides the panel, resets the bar and label, and re-enables the form. p_Start_Chrono is False
  ''' when an earlier phase already started the chronometer.
  ''' </summary>
  Private Sub Synchroniser_Cube_Interactif_Demarrage(ByVal p_Start_Chrono As Boolean)

    ' Désactive l'interface avec l'utilisateur
    '-----------------------------------------
    Me.Enabled = False
    Cursor.Current = Cursors.WaitCursor

    ' Initialisation de l'IHM
    '------------------------
    lbl_Progression.Text = g_Local.GetText("_#0779", "Progression de la mise à jour du cube local")
    bar_progress.Value = 0
    lbl_ActionEnCours.Text = ""
    ' The action group is hidden and the progress panel is shown, so only the progress bar and
    ' elapsed time are visible during the run.
    grp_action_en_cours.Visible = False
    pan_Progression.Visible = True
    txt_TempsEcoule.Visible = True

    ' Traitement
    '------------
    If p_Start_Chrono Then StartChrono()
    Synchroniser_Cube_Traitement()
    StopChrono()

    ' Réinitialisation de l'IHM
    '--------------------------
    pan_Progression.Visible = False
    bar_progress.Value = 0
    lbl_ActionEnCours.Text = ""
    grp_action_en_cours.Visible = False
    Me.Enabled = True
    Cursor.Current = Cursors.Default
  End Sub

#End Region

End Class
