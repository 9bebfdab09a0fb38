' Connects the cube-update form to the ERP database and moves data between the cube, the ERP and
' XML files. A connection is built from the form's fields or from registry values, then sent to a
' gateway path or a classic path depending on the client type. Each path stores a claAppERPMaj in
' _App_ERPMaj, checks the company code and versions, and refills _Liste_Cube_Synchro with the
' cubes that may be synchronised. The parameter refresh needs that connection, copies ERP labels
' and flags into the form's controls, and then drops it. The data import clears the cube, loads an
' XML file and rebuilds indexes, while the configuration import resets the chosen scope before
' loading and then redraws the form.
#Region " Imports "
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Xml
Imports System.Collections.Generic
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsCubeSchema
Imports ReflexClient.AppLayer

#End Region

Partial Public Class frmCubeMaj
    Inherits System.Windows.Forms.Form

#Region "Connexion à la base de données ERP"
    ''' <summary>
    ''' Reads the connection settings from the form's current controls and hands them to one of the
    ''' two connect paths. It returns that path's result, so True means at least the connection and
    ''' the company code succeeded.
    ''' </summary>
    Private Function Connexion_Base_ERP_Interactif() As Boolean
        Dim _BaseInfo As New claDataBaseInfo

        With _BaseInfo
            .Type_Client = CType(cbo_ERP.SelectedValueMember, String)
            .Type_Moteur = CType(cbo_Moteur.SelectedValueMember, String)
            .DataSourceName = txt_Datasourcename.BoxText
            .DataBaseName = txt_Databasename.BoxText
            .HostName = txt_HostName.BoxText
            .ServerName = txt_Servername.BoxText
            .ClientLocale = txt_ClientLocale.BoxText
            .DatabaseLocale = txt_DatabaseLocale.BoxText
            .Login = txt_Login.BoxText
            .Password = txt_Password.BoxText
        End With

        ' The company code is kept out of claDataBaseInfo because both connect paths take it as a
        ' separate argument and pass it to the claAppERPMaj constructor.
        Dim _CodSocieteERP As String = txt_CodSocieteERP.BoxText

        ' Only the exact value "passerelle" takes the gateway path; any other value, including an
        ' empty selection, goes to the classic path.
        If _BaseInfo.Type_Client = "passerelle" Then
            Return Connexion_Base_ERP_Passerelle(_BaseInfo, _CodSocieteERP)
        Else
            Return Connexion_Base_ERP_Classique(_BaseInfo, _CodSocieteERP)
        End If
    End Function

    ''' <summary>
    ''' Same dispatch as the interactive version, but every setting comes from
    ''' _App_cube.Registre_ReadKey, whose second argument is the value used when the key yields
    ''' nothing. The form's controls are not read.
    ''' </summary>
    Private Function Connexion_Base_ERP_Batch() As Boolean
        Dim _BaseInfo As New claDataBaseInfo

        With _BaseInfo
            .Type_Client = _App_cube.Registre_ReadKey("ERP", "prileza", False)
            .Type_Moteur = _App_cube.Registre_ReadKey("Moteur", "ifx", False)
            .DataSourceName = _App_cube.Registre_ReadKey("DataSourceName", "", False)
            .DataBaseName = _App_cube.Registre_ReadKey("DataBaseName", "atlas", False)
            .HostName = _App_cube.Registre_ReadKey("HostName", "", False)
            .ServerName = _App_cube.Registre_ReadKey("ServerName", "", False)
            .ClientLocale = _App_cube.Registre_ReadKey("ClientLocale", "fr_FR.1252", False)
            .DatabaseLocale = _App_cube.Registre_ReadKey("DataBaseLocale", "en_US.850", False)
            .Login = _App_cube.Registre_ReadKey("Login", "", False)
            ' The password is the only key read with the third argument set to True.
            .Password = _App_cube.Registre_ReadKey("Password", "", True)
        End With

        Dim _CodSocieteERP As String = _App_cube.Registre_ReadKey("CodSocieteERP", "", False)

        If _BaseInfo.Type_Client = "passerelle" Then
            Return Connexion_Base_ERP_Passerelle(_BaseInfo, _CodSocieteERP)
        Else
            Return Connexion_Base_ERP_Classique(_BaseInfo, _CodSocieteERP)
        End If
    End Function

    ''' <summary>
    ''' Gateway path. The order is fixed: open the connection, read the company, check the cube base
    ''' version, then pick the cubes. Each of the first three steps shows a message and returns
    ''' False on failure, and later steps do not run.
    ''' </summary>
    Private Function Connexion_Base_ERP_Passerelle(ByVal p_BaseInfo As claDataBaseInfo, ByVal p_CodSocieteERP As String) As Boolean
        ' Both lists are recreated on every connect, so cubes from an earlier connection never
        ' carry over. This path never adds to the delete list, so it stays empty.
        _Liste_Cube_Synchro = New List(Of eTypeCube)
        _Liste_Cube_Delete = New List(Of eTypeCube)
        ActionEnCours(g_Local.GetText("_#1070", "Connexion à la base %1 en cours...", p_BaseInfo.Type_Client))

        ' The literal "passerelle" is passed instead of Type_Client. The value is the same,
        ' because this path is only chosen when Type_Client equals that literal.
        _App_ERPMaj = New AppLayer.claAppERPMaj(g_WinUser.ID_Env, p_CodSocieteERP, "passerelle")
        ' When this fails, _App_ERPMaj stays assigned to the new object, but the caller gets False
        ' and does not go on.
        If Not _App_ERPMaj.Initialize_Cube(p_BaseInfo) Then
            f_AffMsg(g_Local.GetText("_#0562", "La connection avec la base %1 n'a pas pu être réalisée.", p_BaseInfo.Type_Client), MsgBoxStyle.Critical, "Connection error")
            Return False
        End If

        If Not _App_ERPMaj.Init_Societe_ERP() Then
            f_AffMsg(g_Local.GetText("_#1075", "La lecture du code société '%1' a échoué.", _App_ERPMaj.Cod_ERP_Env), MsgBoxStyle.Critical, "Connection error")
            Return False
        End If

        ' Only a result of 1 blocks the connection. Any other value, for example 0 or -1, falls
        ' through to the cube loop without a message.
        Dim _Resultat As Integer = _App_ERPMaj.ControleVersionBasePasserelle(g_AppLayer.Registry_Version_Base_Cube)
        Dim _Message_a_afficher As String
        If _Resultat = 1 Then
            _Message_a_afficher = g_Local.GetText("_#1073", "Votre 'base cube' est en version %1 et la 'base cube' passerelle est en version %2", g_AppLayer.Registry_Version_Base_Cube, _App_ERPMaj.Version_Base_Cube_Passerelle) _
                      & Chr(13) _
                      & g_Local.GetText("_#1074", "Vous ne pouvez pas vous connecter à cette base avec cette version de programme trop récente.")
            f_AffMsg(_Message_a_afficher, MsgBoxStyle.Critical, "Version error")
            Return False
        End If

        Dim _TypeCube As eTypeCube
        Dim _Cube As dtCubeInfoRow

        ' For each cube the user has, it keeps only top-level cubes (TypeCubeParent = 0) whose
        ' registry key "<enum name>Synchroniser" reads true. The default "False" means a missing
        ' key skips the cube.
        For Each _TypeCube In g_WinUser.Liste_Cube_User
            _Cube = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(_TypeCube)
            If _Cube.TypeCubeParent = 0 Then
                Dim _Tbl_Cube_Name As String = [Enum].GetName(GetType(eTypeCube), _Cube.TypeCube)
                ' CBool parses the registry text. "True" and "False" are accepted, and a numeric
                ' string is true when it is non-zero.
                If CBool(_App_cube.Registre_ReadKey(_Tbl_Cube_Name & "Synchroniser", "False", False)) Then
                    ' If the version read fails, the cube gets an error message and is left out of
                    ' the list, but the connection still counts as successful.
                    If Not _App_ERPMaj.Init_Version_ERP(CType(_Cube.TypeCube, eTypeCube)) Then
                        f_AffMsg(g_Local.GetText("_#0769", "Le numéro de version du dernier recalcul du cube %1 %2 n'a pas pu être lu avec succès.", _Tbl_Cube_Name, p_BaseInfo.Type_Client) _
                            & Chr(13) _
                            & g_Local.GetText("_#1072", "Vous devez lancer un recalcul complet de ce cube."), MsgBoxStyle.Critical, "Version error")
                    Else
                        _Liste_Cube_Synchro.Add(_Cube.TypeCube)
                    End If
                End If
            End If
        Next

        ' True is returned even when no cube was added to _Liste_Cube_Synchro.
        Return True
    End Function

    ''' <summary>
    ''' Classic path. It differs from the gateway path in three ways: the real Type_Client goes to
    ''' the constructor, the company error adds a hint, and each cube's version is checked against
    ''' the minimum and maximum allowed.
    ''' </summary>
    Private Function Connexion_Base_ERP_Classique(ByVal p_BaseInfo As claDataBaseInfo, ByVal p_CodSocieteERP As String) As Boolean
        _Liste_Cube_Synchro = New List(Of eTypeCube)
        _Liste_Cube_Delete = New List(Of eTypeCube)
        ActionEnCours(g_Local.GetText("_#0561", "Connexion à %1 en cours ...", p_BaseInfo.Type_Client))

        _App_ERPMaj = New AppLayer.claAppERPMaj(g_WinUser.ID_Env, p_CodSocieteERP, p_BaseInfo.Type_Client)
        If Not _App_ERPMaj.Initialize_Cube(p_BaseInfo) Then
            f_AffMsg(g_Local.GetText("_#0562", "La connection avec la base %1 n'a pas pu être réalisée.", p_BaseInfo.Type_Client), MsgBoxStyle.Critical, "Connection error")
            Return False
        End If

        If Not _App_ERPMaj.Init_Societe_ERP() Then
            f_AffMsg(g_Local.GetText("_#1075", "La lecture du code société '%1' a échoué.", _App_ERPMaj.Cod_ERP_Env) _
                     & vbCrLf _
                     & g_Local.GetText("_#1076", "Veuillez renseigner un code société valide."), _
                     MsgBoxStyle.Critical, "Connection error")
            Return False
        End If

        Dim _TypeCube As eTypeCube
        Dim _cube As dtCubeInfoRow

        For Each _TypeCube In g_WinUser.Liste_Cube_User
            _cube = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(_TypeCube)
            If _cube.TypeCubeParent = 0 Then
                Dim _Tbl_Cube_Name As String = [Enum].GetName(GetType(eTypeCube), _cube.TypeCube)
                If CBool(_App_cube.Registre_ReadKey(_Tbl_Cube_Name & "Synchroniser", "False", False)) Then
                    ' Unlike the gateway path, the message also shows the minimum version obtained
                    ' from Version_Minimale_ERP.
                    If Not _App_ERPMaj.Init_Version_ERP(CType(_cube.TypeCube, eTypeCube)) Then
                        f_AffMsg(g_Local.GetText("_#0769", "Le numéro de version du dernier recalcul du cube %1 %2 n'a pas pu être lu avec succès.", _Tbl_Cube_Name, p_BaseInfo.Type_Client) _
                                 & vbCrLf _
                                 & g_Local.GetText("_#0995", "Vous devez disposer au minimum du numéro de version %2 : %1 et vous devez lancer un recalcul complet de ce cube.", _App_ERPMaj.Version_Minimale_ERP(CType(_cube.TypeCube, eTypeCube)), p_BaseInfo.Type_Client), _
                                 MsgBoxStyle.Critical, "Version error")
                    Else
                        ' Results -1 and 1 show a message and hit Continue For, which skips the
                        ' Add below. Any other result, for example 0, leaves the Select and the
                        ' cube is added.
                        Select Case _App_ERPMaj.ControleVersionBaseERP(CType(_cube.TypeCube, eTypeCube))
                            Case -1 ' Trop vieux
                                f_AffMsg(g_Local.GetText("_#0770", "Le numéro de version du dernier recalcul du cube %3 %4 (%1) est trop ancien, vous devez au minimum disposer de la version %2 .", _App_ERPMaj.Version_ERP(CType(_cube.TypeCube, eTypeCube)), _App_ERPMaj.Version_Minimale_ERP(CType(_cube.TypeCube, eTypeCube)), _Tbl_Cube_Name, p_BaseInfo.Type_Client) _
                                         & vbCrLf _
                                         & "    " & g_Local.GetText("_#0771", "Vous devez mettre à jour votre base %1 et/ou lancer un recalcul complet de ce cube.", p_BaseInfo.Type_Client), MsgBoxStyle.Critical, "Version error")
                                Continue For
                            Case 1 ' Trop récent
                                f_AffMsg(g_Local.GetText("_#0772", "Le numéro de version %4 du cube %3 (%1) est trop récent, vous devez au maximum disposer de la version %2 .", _App_ERPMaj.Version_ERP(CType(_cube.TypeCube, eTypeCube)), _App_ERPMaj.Version_Maximale_ERP(CType(_cube.TypeCube, eTypeCube)), _Tbl_Cube_Name, p_BaseInfo.Type_Client) _
                                         & vbCrLf _
                                         & "    " & g_Local.GetText("_#0773", "Vous devez mettre à jour votre programme local ReflexClient."), MsgBoxStyle.Critical, "Version error")
                                Continue For
                        End Select
                        _Liste_Cube_Synchro.Add(_cube.TypeCube)
                    End If
                End If
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Only the reference is released; nothing is closed explicitly here, and both cube lists keep
    ''' their contents.
    ''' </summary>
    Private Sub Deconnexion_Base_ERP()
        _App_ERPMaj = Nothing
    End Sub

#End Region

#Region "Action de mise à jour"
    ''' <summary>
    ''' Clears the status text, shows a wait cursor, connects from the form's fields, fills the
    ''' parameters and disconnects. When the connection fails, only the cursor and status text are
    ''' reset, and the controls keep their values.
    ''' </summary>
    Private Sub Action_Mise_A_Jour_Automatique_Parametres()
        ActionEnCours("")
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If Connexion_Base_ERP_Interactif() Then
            ' This call depends on the _App_ERPMaj that the successful connection just above has
            ' set.
            Mise_A_Jour_Automatique_Parametres()

            Deconnexion_Base_ERP()
        End If

        Windows.Forms.Cursor.Current = Cursors.Default
        ActionEnCours("")
    End Sub

    ''' <summary>
    ''' Each Get_Libelle_Parametre call is followed at once by reading ParametreLibelle and
    ''' ParametreActif. The same two properties serve every parameter, so this order matters. When a
    ''' call returns False, the matching controls keep their previous values.
    ''' </summary>
    Private Sub Mise_A_Jour_Automatique_Parametres()
        ' Exécute la mise à jour automatique des libellés dans les paramètres
        ' La devise est traitée aussi

        ' Devise
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.Devise) Then
            ' For the currency only the label is used; there is no checkbox to set.
            Me.txt_Devise.BoxText = _App_ERPMaj.ParametreLibelle
            ' Only the exact text "EUR" becomes the € symbol; any other code is shown as returned.
            If Me.txt_Devise.BoxText = "EUR" Then Me.txt_Devise.BoxText = "€"
        End If
        ' Famille_Statistique_1
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.FamilleStatistique1) Then
            Me.chk_FamilleStatistique1.Checked = _App_ERPMaj.ParametreActif
            Me.txt_FamilleStatistique1.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' Famille_Statistique_2
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.FamilleStatistique2) Then
            Me.chk_FamilleStatistique2.Checked = _App_ERPMaj.ParametreActif
            Me.txt_FamilleStatistique2.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' Famille_Statistique_3
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.FamilleStatistique3) Then
            Me.chk_FamilleStatistique3.Checked = _App_ERPMaj.ParametreActif
            Me.txt_FamilleStatistique3.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' Famille_Statistique_4
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.FamilleStatistique4) Then
            Me.chk_FamilleStatistique4.Checked = _App_ERPMaj.ParametreActif
            Me.txt_FamilleStatistique4.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        '--------------
        ' vente commande
        '--------------
        ' ParamEnteteCommande5
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamEnteteCommande) Then
            ' The sales-order header parameter feeds the ParamEnteteCommande controls, and the
            ' purchase one below feeds the Ach controls.
            Me.chk_ParamEnteteCommande.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamEnteteCommande.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        '--------------
        ' achat commande
        '--------------
        ' ParamEnteteCommande6
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamEnteteCommandeAch) Then
            Me.chk_ParamEnteteCommandeAch.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamEnteteCommandeAch.BoxText = _App_ERPMaj.ParametreLibelle
        End If

        '--------------
        ' vente facture
        '--------------
        ' ParamFactureEntete1
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamFactureEntete1) Then
            ' The invoice header parameters 1 to 3 fill the ParamClient controls, not controls
            ' named after invoices.
            Me.chk_ParamClient1.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamClient1.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' ParamFactureEntete2
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamFactureEntete2) Then
            Me.chk_ParamClient2.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamClient2.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' ParamFactureEntete3
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamFactureEntete3) Then
            Me.chk_ParamClient3.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamClient3.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        '--------------
        ' vente devis
        '--------------
        ' ParamDevisEntete1
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamDevisEntete1) Then
            ' The quote header parameters 1 to 3 fill the ParamDevis controls in the same pattern.
            Me.chk_ParamDevis1.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamDevis1.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' ParamDevisEntete2
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamDevisEntete2) Then
            Me.chk_ParamDevis2.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamDevis2.BoxText = _App_ERPMaj.ParametreLibelle
        End If
        ' ParamDevisEntete3
        If _App_ERPMaj.Get_Libelle_Parametre(eParametreERP.ParamDevisEntete3) Then
            Me.chk_ParamDevis3.Checked = _App_ERPMaj.ParametreActif
            Me.txt_ParamDevis3.BoxText = _App_ERPMaj.ParametreLibelle
        End If
    End Sub
#End Region

#Region "Action d'import ou export de données en mode historique"
    ''' <summary>
    ''' Steps, in order: confirm, make sure the folder exists, pick the file, list the cubes, clear
    ''' them, import, rebuild indexes and report. A cancel or a failure at any step stops all the
    ''' steps after it.
    ''' </summary>
    Private Sub Importer_Donnees_Cube_XML()
        Dim _Msg_a_afficher As String
        Dim _Titre As String

        _Titre = g_Local.GetText("_#0876", "Import des données du cube à partir d'un fichier XML.")
        _Msg_a_afficher = g_Local.GetText("_#0877", "L'import de données est un traitement relativement long.") _
        & vbCrLf _
        & g_Local.GetText("_#0878", "Confirmez-vous le lancement de ce traitement ?")
        If MsgBox(_Msg_a_afficher, MsgBoxStyle.OkCancel, _Titre) = MsgBoxResult.Cancel Then
            Return
        End If

        ' Vérifie que le répertoire existe avant d'y afficher le dialogue
        If Not My.Computer.FileSystem.DirectoryExists(_App_cube.RepertoireSauvegardeCube) Then
            ' The folder is created so that InitialDirectory points at an existing folder.
            My.Computer.FileSystem.CreateDirectory(_App_cube.RepertoireSauvegardeCube)
        End If

        ' Importer un cube facture
        With OpenFileDialog1
            .Title = g_Local.GetText("_#0774", "Importer un cube facture")
            .DefaultExt = "xml"
            .InitialDirectory = _App_cube.RepertoireSauvegardeCube
            .RestoreDirectory = True
            ' The filter is built from this same fixed name, so the dialog lists only files with
            ' exactly that name.
            .FileName = "init_crmk_facture.xml"
            Dim strFile As String = .FileName
            .Filter = g_Local.GetText("_#0528", "Cube Facture") & " (" & strFile & ")|" & strFile
            .FilterIndex = 1
            ' Cancelling here exits before the delete list is built and before anything is
            ' deleted.
            If .ShowDialog <> DialogResult.OK Then Exit Sub
        End With

        ' The import loads every cube table, so the user's cubes are listed for the deletion below,
        ' as Delete_Cube_Interactif_Global lists them.
        _Liste_Cube_Delete = New List(Of eTypeCube)
        For Each _TypeCube As eTypeCube In g_WinUser.Liste_Cube_User
            Dim _Cube As dtCubeInfoRow = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(_TypeCube)
            ' Only top-level cubes that are not built from CRM tables (DepuisTablesCRM False) are
            ' listed for deletion.
            If _Cube.TypeCubeParent = 0 AndAlso _Cube.DepuisTablesCRM = False Then _Liste_Cube_Delete.Add(_TypeCube)
        Next

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Me.Enabled = False
        ' The cube is cleared only once a file is chosen, so cancelling the dialog above
        ' leaves it as it was. The form is disabled during the deletion and re-enabled on both
        ' outcomes.
        If Not Delete_Cube_Interactif_Demarrage(True, True) Then
            Me.Enabled = True
            Windows.Forms.Cursor.Current = Cursors.Default
            Return
        End If
        Me.Enabled = True
        Windows.Forms.Cursor.Current = Cursors.Default

        lbl_AttenteImport.Visible = True
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' DoEvents lets the waiting label paint before the long import holds the UI thread.
        Application.DoEvents()

        ' On failure, the label and cursor are restored and the index rebuild is skipped.
        If Not _App_cube.ImportXML(OpenFileDialog1.FileName) Then
            lbl_AttenteImport.Visible = False
            Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' reconstruction des indexes du cube
        If Not _App_cube.Reorganize_Or_rebuild_All_Indexes() Then
            ' The rebuild runs only after a successful import. Its failure shows a fixed English
            ' message, not a localised one.
            lbl_AttenteImport.Visible = False
            Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox("Internal error : Reorganize all indexes", MsgBoxStyle.Critical, "")
            Exit Sub
        End If

        lbl_AttenteImport.Visible = False
        Windows.Forms.Cursor.Current = Cursors.Default
        MsgBox(g_Local.GetText("_#0778", "Import du cube réalisé avec succès."), MsgBoxStyle.Information, "")
    End Sub

    ''' <summary>
    ''' Asks for confirmation, then runs ExportXML under a wait cursor. No file dialog is shown
    ''' here, and the export's outcome is not checked.
    ''' </summary>
    Private Sub Exporter_Donnees_Cube_XML()
        Dim _Msg_a_afficher As String
        Dim _Titre As String

        _Titre = g_Local.GetText("_#0879", "Export des données du cube dans un fichier XML.")
        _Msg_a_afficher = g_Local.GetText("_#0880", "L'export de données est un traitement relativement long.") _
        & vbCrLf _
        & g_Local.GetText("_#0878", "Confirmez-vous le lancement de ce traitement ?")
        If MsgBox(_Msg_a_afficher, MsgBoxStyle.OkCancel, _Titre) = MsgBoxResult.Cancel Then
            Return
        End If

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        ' Lance l'action d'export XML
        _App_cube.ExportXML()

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Import ou export de la configuration du cube"
    ''' <summary>
    ''' p_TypeCube sets the scope. All lists every "*.config.xml" file and resets the column
    ''' configuration of every licensed cube plus both measure sets. 0 resets only the two measure
    ''' sets. Any other cube resets only its own columns. For example, 0 gives the filter
    ''' "*.config.mesure_gen.xml".
    ''' </summary>
    Private Sub Importer_Config_XML(ByVal p_TypeCube As eTypeCube)
        Dim _TypeCubeName As String
        Dim _TypeCube As eTypeCube
        Dim _Path As String
        Dim myFilter As String

        With OpenFileDialog1
            ' The value 0 gets the fixed name "mesure_gen" instead of an enum name.
            If p_TypeCube = 0 Then
                _TypeCubeName = "mesure_gen"
            Else
                _TypeCubeName = [Enum].GetName(GetType(eTypeCube), p_TypeCube)
            End If
            ' For All the computed name is not used; the filter matches every configuration file.
            If p_TypeCube = eTypeCube.All Then
                myFilter = "*.config.xml"
            Else
                myFilter = "*.config." & _TypeCubeName & ".xml"
            End If
            ' An empty exchange-folder preference falls back to the backup folder, which is
            ' created if it is missing. Otherwise the saved folder is used as it is.
            If g_AppLayer.UserBaseSettings.Pref_Echange_Dossier = "" Then
                ' Vérifie que le répertoire existe avant d'y afficher le dialogue
                If Not My.Computer.FileSystem.DirectoryExists(_App_cube.RepertoireSauvegardeCube) Then
                    My.Computer.FileSystem.CreateDirectory(_App_cube.RepertoireSauvegardeCube)
                End If
                .InitialDirectory = _App_cube.RepertoireSauvegardeCube
            Else
                .InitialDirectory = g_AppLayer.UserBaseSettings.Pref_Echange_Dossier
            End If
            .Title = g_Local.GetText("_#0881", "Importer une configuration de cube")
            .FileName = ""
            .DefaultExt = "xml"
            .Filter = g_Local.GetText("_#0882", "Configurations") & " (" & myFilter & ")|" & myFilter
            .FilterIndex = 1
            .RestoreDirectory = True
            ' Cancelling exits before any configuration is reset.
            If .ShowDialog <> DialogResult.OK Then Exit Sub

            Windows.Forms.Cursor.Current = Cursors.WaitCursor

            ' The reset happens before the import, so if ImportXML_Config then fails, the old
            ' configuration for this scope is already gone.
            If p_TypeCube = eTypeCube.All Then
                ' Supprimer toutes les configurations existantes pour toutes les dimensions non spécifiques
                For Each _TypeCube In claAppCubeProvider.Liste_Cube_Licence
                    ' This loop covers every licensed cube, not only the cubes of the current
                    ' user.
                    RAZ_Config_Colonnes_XML_1_Cube(_TypeCube)
                Next

                RAZ_Config_XML_Mesures("mesure_gen_spe")
                ' Format de données calculées
                RAZ_Config_XML_Mesures("mesure_calc_gen_spe")
            ElseIf p_TypeCube = 0 Then
                RAZ_Config_XML_Mesures("mesure_gen_spe")
                ' Format de données calculées
                RAZ_Config_XML_Mesures("mesure_calc_gen_spe")
            Else
                RAZ_Config_Colonnes_XML_1_Cube(p_TypeCube)
            End If

            ' Only success shows a message; on False this method moves on silently to the folder
            ' handling and redisplay.
            If _App_cube.ImportXML_Config(.FileName) Then
                MsgBox(g_Local.GetText("_#0883", "Import XML terminé."), MsgBoxStyle.Information, "")
            End If

            ' The file's folder is saved as the exchange folder when it differs from the backup
            ' folder. It then becomes the InitialDirectory the next time the dialog opens.
            _Path = Path.GetDirectoryName(.FileName)
            If _Path <> _App_cube.RepertoireSauvegardeCube Then
                g_AppLayer.UserBaseSettings.Save_EchangeDossier(_Path)
            End If

            ' Supprime l'affichage actuel et réaffiche les données
            Formulaire_Configurer(_oBag, False)
            ' The cursor is reset only after the form has been rebuilt with the imported
            ' configuration.
            Windows.Forms.Cursor.Current = Cursors.Default

        End With
    End Sub
#End Region

End Class
