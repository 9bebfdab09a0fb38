#Region "Imports"
Imports System.Data
Imports System.Collections.Generic
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
#End Region

Partial Public Class frmCubeMaj
    Inherits System.Windows.Forms.Form


#Region "Attributs"

    ' DataSet bidon qui sert à récupérer les blocs en provencance de l'ERP
    ' DataSet bidon qui sert à récupérer un bloc de données en provencance de l'ERP

    ' Constantes pour le calcul du pourcentage d'avancement des barres de progression

#End Region

#Region "Controles"
#End Region

#Region "Accesseurs"

#End Region

#Region "Methodes privées"
    ''' <summary>
    ''' Deletes the local cube in a fixed order: every cube type in _Liste_Cube_Delete bloc by bloc,
    ''' then the annex tables, then one index reorganisation over the whole base. It returns False
    ''' at the first failing step.
    ''' </summary>
    Private Function Delete_Cube_Traitement() As Boolean

        Dim _claTables As New StorageArea.claTables()

        ' Ici on a un traitement semblable à celui du MAJ_Cube_Traitement,
        ' mais vu qu'il n'y a que des deletes et pas de traitements de données,
        ' on ne traite pas les jumelles séparément, tout est fait dans un seul cube à la fois.

        ' maj msg action
        _MsgAction = g_Local.GetText("_#0789", "Suppression du cube local : ")

        ' On initialise les tables cube et annexes
        _claTables.InitTablesCube_Annexes()

        ' Activation des controls relatifs à la barre de progression
        Me.Refresh()
        grp_action_en_cours.Visible = True
        bar_progress.Value = 0
        System.Windows.Forms.Application.DoEvents()

        ' calcul du nb d'unités à traiter pour la barre de progression
        _NbUniteProgressionTotal = ((_claTables.NbTablesCube * ctNbUniteProgressionTableAnnexe) _
                                        + (_Liste_Cube_Delete.Count * ctNbUniteProgressionTableCube) _
                                        + ctNbUniteProgressionReorganizeIndexes)
        _NbUniteProgressionCourante = 0
        ' The bar's range is a weighted sum: each cube type counts 100000 units, each annex table
        ' 100 and the final index pass 10000. For example, 2 cube types and 5 annex tables give
        ' 2*100000 + 5*100 + 10000 = 210500.
        bar_progress.Maximum = _NbUniteProgressionTotal

        ' Delete toutes les tables de cube
        For Each _TypeCube As eTypeCube In _Liste_Cube_Delete
            ' delete la table de cube
            If Not Delete_Table_Cube(_TypeCube) Then
                Return False
            End If
        Next

        ' ' ' Delete toutes les tables annexes

        If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1083", "Suppression des données des tables annexes"))
        End If

        ' TablesCube is read from index 1 to NbTablesCube inclusive.
        For icpt As Integer = 1 To _claTables.NbTablesCube

            ' Afficher le nom de la table à supprimer.
            ActionEnCours(_MsgAction & g_Local.GetText("_#0798", "Suppression de la table %1 dans le cube local ...", _claTables.TablesCube(icpt)))
            ' maj progress bar
            _NbUniteProgressionCourante += ctNbUniteProgressionTableAnnexe
            ' The bar is advanced before the table is deleted, so it counts the table in progress
            ' as done.
            bar_progress.Value = _NbUniteProgressionCourante

            If Not _App_cube.Delete_Table(_claTables.TablesCube(icpt), False) Then
                Return False
            End If

        Next

        ' ' ' réorganisation de tous les index de toutes les tables de la base
        ' Afficher le nom de la table propriétaire des index à recontruire.
        ActionEnCours(_MsgAction & g_Local.GetText("_#1016", "Réorganisation des index ..."))

        ' The index pass runs once, after all data deletions, rather than once per table.
        If Not _App_cube.Reorganize_Or_rebuild_All_Indexes() Then
            f_AffMsg("Internal error : reorganize all indexe error", MsgBoxStyle.Critical, "")
            Return False
        End If

        ' maj progress bar
        _NbUniteProgressionCourante += ctNbUniteProgressionReorganizeIndexes
        bar_progress.Value = _NbUniteProgressionCourante
        System.Windows.Forms.Application.DoEvents()
        grp_action_en_cours.Visible = False


        Return True
    End Function
    ''' <summary>
    ''' Loads the bloc list from this cube type's own table, then deletes bloc by bloc. Each bloc
    ''' delete also covers the twin table when one exists, and the twin table is emptied as a whole
    ''' afterwards. On success it adds one cube-table weight to _NbUniteProgressionCourante.
    ''' </summary>
    Private Function Delete_Table_Cube(ByVal p_TypeCube As eTypeCube) As Boolean

        Dim _App_Cube_Courant As AppLayer.claAppCubeAbstract
        Dim _NbEnr As Integer
        Dim _NumBlocOK As String
        Dim _NomTableJumelle As String
        Dim _NbBlocsTotal As Integer
        Dim _oDRListeBloc As DataRow
        Dim _NumBlocEnCours As Integer = 0


        ' A cube that cannot be created for this type ends the whole deletion without a message.
        _App_Cube_Courant = claAppCubeProvider.NewCube(_oBag, p_TypeCube, True, False)
        If _App_Cube_Courant Is Nothing Then
            Return False
        End If

        ' charge en mémoire la liste des blocs présents dans la table de données du cube ET dans l'ERP
        If Not Charge_ListeBloc_Local(_App_Cube_Courant) Then
            Return False
        End If

        ' suppression des données de la table cube courante pour tous les blocs restant dans la liste _ds_ListeBloc

        ' ' ' vidage de table de données du cube.

        ' Afficher le nom de la table à supprimer.
        If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1084", "Suppression des données de la table '%1'", _App_Cube_Courant.NomTableCube))
        End If

        ' On récupère la liste des blocs à traiter.
        _NbBlocsTotal = _ds_ListeBloc.Tables(0).Rows.Count
        txt_NbBlocsTotal.BoxText = _NbBlocsTotal
        _NumBlocEnCours = 0

        grp_action_en_cours.Visible = True

        ' Boucler sur tous les blocs
        For Each _oDRListeBloc In _ds_ListeBloc.Tables(0).Rows

            ' Récupération des informations dans ce bloc.
            _NumBlocEnCours = _NumBlocEnCours + 1
            ' Column names come from the list filled by Fill_ListeBloc: num_bloc_data is the bloc
            ' key and nb_enr its local row count.
            _NumBlocOK = _oDRListeBloc("num_bloc_data")
            _NbEnr = _oDRListeBloc("nb_enr")

            ' affichage des compteurs de bloc
            txt_NumBlocCourant.BoxText = _NumBlocEnCours
            txt_IdBloc.BoxText = _NumBlocOK
            ' The ERP count is not read during a deletion, hence the placeholder.
            txt_NbEnrBlocERP.BoxText = "?"
            txt_NbEnrBlocCube.BoxText = _NbEnr

            ' maj progress bar
            bar_progress.Value = CInt(_NbUniteProgressionCourante + (_NumBlocEnCours / _NbBlocsTotal) * ctNbUniteProgressionTableCube)
            ' Messages are pumped only when the value is a multiple of 5, which keeps per-bloc
            ' repainting down on large tables.
            If bar_progress.Value Mod 5 = 0 Then
                System.Windows.Forms.Application.DoEvents()
            End If

            ' suppression des données de la table cube pour ce bloc
            '([NUMOBJ] est notre critère )
            If Not Delete_Bloc_Local(_App_Cube_Courant, _NumBlocOK, _App_Cube_Courant.ExisteTableJumelle) Then
                Return False
            End If

        Next

        ' ' ' vidage de la table jumelle s'il y a
        If _App_Cube_Courant.ExisteTableJumelle Then
            ' The twin table is emptied only after every bloc has been deleted from the main
            ' table.
            _NomTableJumelle = _App_Cube_Courant.Get_NomTableJumelle
            If Not _App_cube.Delete_Table(_NomTableJumelle, False) Then
                f_AffMsg(g_Local.GetText("_#0816", "Une anomalie a été rencontrée lors de la suppression des données de la table '%1'", _NomTableJumelle), MsgBoxStyle.Critical, "")
                Return False
            End If
        End If

        ' libération du dataset
        _ds_ListeBloc.Dispose()


        ' calcul et new progress bar courante
        _NbUniteProgressionCourante = _NbUniteProgressionCourante + ctNbUniteProgressionTableCube

        Return True
    End Function

    Private Function Charge_ListeBloc_Local(ByVal p_App_Cube_Synchro As AppLayer.claAppCubeAbstract) As Boolean

        ' Afficher la liste des blocs présents dans ERP
        ActionEnCours(_MsgAction & g_Local.GetText("_#0812", "Chargement de la liste des blocs locaux ..."))

        Init_ds_ListeBloc()
        ' Init_ds_ListeBloc resets the dataset shared with Charge_ListeBloc_ERP, so the two
        ' loaders overwrite each other's list.
        If Not p_App_Cube_Synchro.Fill_ListeBloc(_ds_ListeBloc) Then
            f_AffMsg("Internal error : unable to read BlockListData from ERP", MsgBoxStyle.Exclamation, "")
            Return False
        End If

        Return True

    End Function

    Private Function Charge_ListeBloc_ERP(ByVal p_CodeCube As String, ByVal p_NomTableBase As String, ByVal p_ComplementSelect As String, ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean

        ' Afficher la liste des blocs présents dans ERP
        If p_Demande_Requete = 0 Then
            ' Status text and the error box appear only when p_Demande_Requete is 0. Other request
            ' modes load the list silently and only return the result.
            ActionEnCours(_MsgAction & g_Local.GetText("_#0588", "Chargement de la liste des blocs depuis l'ERP ..."))
        End If

        Init_ds_ListeBloc()
        If Not _App_ERPMaj.Fill_ListeBloc(_ds_ListeBloc, p_NomTableBase, p_ComplementSelect, p_Demande_Requete) Then
            If p_Demande_Requete = 0 Then
                f_AffMsg(g_Local.GetText("_#0811", "Impossible de lire les blocs %1 depuis l'ERP.", p_CodeCube) _
                            & vbCrLf & g_Local.GetText("_#0809", "Veuillez vérifier la syntaxe de votre complément de sélection ou les paramètres de connexion avec la base ERP."), MsgBoxStyle.Exclamation, "")
            End If
            Return False
        End If

        Return True

    End Function
    Private Function Charge_Bloc_ERP(ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, ByVal p_numbloc As String, ByVal p_ComplementSelect As String, ByVal p_ListeColonnesSelect As String, ByVal p_TableJumelleAGerer As Boolean) As Boolean

        ' Afficher la liste des blocs présents dans ERP'
        ActionEnCours(_MsgAction & g_Local.GetText("_#0589", "Lecture du bloc '%1' depuis l'ERP ...", p_numbloc))

        ' The bloc read is left in _ds_BlocERP for the caller.
        Init_ds_BlocERP()

        If Not _App_ERPMaj.Fill_Bloc(_ds_BlocERP, p_CubeInfo, p_numbloc, p_ComplementSelect, p_ListeColonnesSelect, p_TableJumelleAGerer) Then
            f_AffMsg(g_Local.GetText("_#0590", "Une anomalie a été rencontrée lors de la lecture du bloc '%1' depuis l'ERP ", p_numbloc), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    Private Function Charge_Bloc_ERP_Date(ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, ByVal p_numbloc As String, ByVal p_MinDate As Date, ByVal p_ComplementSelect As String, ByVal p_ListeColonnesSelect As String, ByVal p_TableJumelleAGerer As Boolean) As Boolean

        ' Afficher la liste des blocs présents dans ERP'
        ActionEnCours(_MsgAction & g_Local.GetText("_#0589", "Lecture du bloc '%1' depuis l'ERP ...", p_numbloc))

        ' Same as Charge_Bloc_ERP, but passes p_MinDate on to Fill_Bloc_Date.
        Init_ds_BlocERP()

        If Not _App_ERPMaj.Fill_Bloc_Date(_ds_BlocERP, p_CubeInfo, p_numbloc, p_MinDate, p_ComplementSelect, p_ListeColonnesSelect, p_TableJumelleAGerer) Then
            f_AffMsg(g_Local.GetText("_#0590", "Une anomalie a été rencontrée lors de la lecture du bloc '%1' depuis l'ERP ", p_numbloc), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' p_Delete_Aussi_Table_Jumelle extends the bloc delete to the twin table.
    ''' </summary>
    Private Function Delete_Bloc_Local(ByVal p_App_Cube As AppLayer.claAppCubeAbstract, ByVal p_numbloc As String, Optional ByVal p_Delete_Aussi_Table_Jumelle As Boolean = False) As Boolean

        ActionEnCours(_MsgAction & g_Local.GetText("_#0591", "Suppression du bloc '%1' de la table %2...", p_numbloc, p_App_Cube.NomTableCube))

        If Not p_App_Cube.Delete_Bloc_TableCube(p_numbloc, p_Delete_Aussi_Table_Jumelle) Then
            f_AffMsg(g_Local.GetText("_#0592", "Une anomalie a été rencontrée lors de la suppression des données du cube devis concernant le bloc '%1'", p_numbloc), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    Private Function Charge_Table_ERP(ByVal p_NomTable As String) As Boolean

        ' Afficher la liste des blocs présents dans ERP'
        ActionEnCours(_MsgAction & g_Local.GetText("_#0813", "Lecture de la table %1 depuis PrileZa ...", p_NomTable))

        ' The table read is left in _ds_TableERP for the caller.
        Init_ds_TableERP(p_NomTable)

        If Not _App_ERPMaj.Fill_Table(_ds_TableERP, p_NomTable) Then
            f_AffMsg(g_Local.GetText("_#0814", "Une anomalie a été rencontrée lors de la lecture de la table '%1' depuis PrileZa ", p_NomTable), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    Private Function Charge_Table_ERP_Date(ByVal p_NomTable As String, ByVal p_MinDate As Date) As Boolean

        ' Afficher la liste des blocs présents dans ERP'
        ActionEnCours(_MsgAction & g_Local.GetText("_#0813", "Lecture de la table %1 depuis PrileZa ...", p_NomTable))

        Init_ds_TableERP(p_NomTable)

        If Not _App_ERPMaj.Fill_Table_Date(_ds_TableERP, p_NomTable, p_MinDate) Then
            f_AffMsg(g_Local.GetText("_#0814", "Une anomalie a été rencontrée lors de la lecture de la table '%1' depuis PrileZa ", p_NomTable), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    Private Function Delete_Table(ByVal p_NomTable As String) As Boolean

        ActionEnCours(_MsgAction & g_Local.GetText("_#0815", "Suppression du contenu de la table '%1' ...", p_NomTable))

        If Not _App_cube.Delete_Table(p_NomTable, False) Then
            f_AffMsg(g_Local.GetText("_#0816", "Une anomalie a été rencontrée lors de la suppression des données de la table '%1'", p_NomTable), MsgBoxStyle.Critical, "")
            Return False
        End If
        Return True
    End Function
    Private Sub StartChrono()
        If _Chrono Is Nothing Then
            _Chrono = New Diagnostics.Stopwatch
        End If
        ' The same stopwatch is reused, and Reset before Start makes each run count from zero.
        _Chrono.Reset()
        _Chrono.Start()
    End Sub
    Private Sub ResetChrono()
        If _Chrono IsNot Nothing Then
            _Chrono.Reset()
        End If
    End Sub
    Private Sub StopChrono()
        If _Chrono IsNot Nothing Then
            _Chrono.Stop()
        End If
    End Sub

    ''' <summary>
    ''' Hours wrap at 24 because TimeSpan.Hours excludes days, so 25 hours shows as 01:00:00. Once
    ''' the stopwatch is stopped, this returns zeros instead of the last elapsed time.
    ''' </summary>
    Private Function f_getChronoTime() As String
        Dim _TS As TimeSpan
        If _Chrono IsNot Nothing AndAlso _Chrono.IsRunning() Then
            _TS = _Chrono.Elapsed
            Return String.Format("{0:00}:{1:00}:{2:00}  ", _TS.Hours, _TS.Minutes, _TS.Seconds)
        Else
            Return "00:00:00  "
        End If
    End Function
    Private Sub ActionEnCours(ByVal p_texte As String)
        ' methode utilisée pour contrôler le message affiché à l'utilisateur 
        ' et le temps écoulé

        txt_TempsEcoule.BoxText = f_getChronoTime()
        lbl_ActionEnCours.Text = p_texte
        ' DoEvents lets the window repaint during long work on the UI thread. It also processes
        ' any queued clicks at that point.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub Action_Ouvrir_Picker_Restriction()

        Dim _screenSize As Rectangle
        Dim _Ctrl_Frm As frmPickerCodeLib

        ' The picker opens only once the form has finished loading and a restriction table is
        ' configured.
        If Not _FormulaireCharge Then Return

        If String.IsNullOrEmpty(_App_cube.NomTableRestriction) Then Return

        Dim _Rect As Rectangle

        _Ctrl_Frm = New frmPickerCodeLib
        With _Ctrl_Frm

            ' Controler que la table restriction existe dans l'ERP (car c'est cette table qui servira de modele de donnée)
            _App_cube.Fill_Liste_CodeLibelle(.ds_ListeCodes, _App_cube.NomTableRestriction, "", "")
            ' The restriction table also names the data table the picker works on.
            ._DataTableName = _App_cube.NomTableRestriction

            ' Initialisation de l'objet ctrl_picker
            ._FiltreGrille = ""
            ._SelectionMultiplePermise = True
            ._SelectionLibelle = False
            ._TextBox = txt_RestrictionCodes

            _Rect = ._TextBox.RectangleToScreen(._TextBox.ClientRectangle)
            ' The picker is anchored 16 pixels from the right edge of the codes box.
            _Rect.X = _Rect.X + (._TextBox.Width - 16)
            _screenSize = Screen.GetWorkingArea(_Rect)

            ' The position is pulled back when the right or bottom edge would exceed the working
            ' area's right or bottom edge.
            If _Rect.X + .Width > _screenSize.Right Then
                _Rect.X = _screenSize.Right - .Width
            End If
            If _Rect.Y + .Height > _screenSize.Bottom Then
                _Rect.Y = _screenSize.Bottom - .Height
            End If
            .Location = _Rect.Location

            ' Configuration et remplissage du controle de picking
            .Formulaire_Configurer()

            ' Ouvrir la fenetre de picking
            If .ShowDialog() = DialogResult.OK Then
                ' Focus is moved back into this form after a confirmed selection.
                Me.Select(True, True)
            End If

            .Dispose()
        End With

    End Sub

    Private Sub Action_Ouvrir_Fenetre_Avance()
        Dim l_frm_Avance As New frmCubeMajAvance

        ' The advanced window gets this form and the current cube. It is shown modally and
        ' disposed when it closes.
        l_frm_Avance.Formulaire_Configurer(_oBag, Me, _App_cube)

        l_frm_Avance.ShowDialog()
        l_frm_Avance.Dispose()
    End Sub
#End Region

#Region "Handle Controls Events"

    ''' <summary>
    ''' All combo and checkbox reactions wait for _FormulaireCharge, so filling controls during load
    ''' does not trigger them.
    ''' </summary>
    Private Sub cbo_ERP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_ERP.SelectedIndexChanged
        If _FormulaireCharge Then
            ' The engine list is reloaded before the layout methods run on the new ERP choice.
            Formulaire_Charger_Combo_Moteurs()
            Formulaire_Agencer_ERP()
            Formulaire_Agencer_Moteur(True)
            Formulaire_Agencer_Onglet_Parametres()
        End If
    End Sub

    Private Sub cbo_Moteur_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Moteur.SelectedIndexChanged
        If _FormulaireCharge Then
            Formulaire_Agencer_Moteur(True)
        End If
    End Sub

    Private Sub cbo_TypeCube_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_TypeCube.SelectedIndexChanged
        If _FormulaireCharge Then
            ' Save comes before load, so edits on screen are stored before the fields are
            ' overwritten with the newly selected cube's configuration.
            Sauver_Configuration_Cube()
            Charger_Configuration_Cube()
            Formulaire_Agencer_TypeCube()
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all parameter checkboxes, since any of them changes the parameters tab
    ''' layout.
    ''' </summary>
    Private Sub chk_CheckboxOngletParametres_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FamilleStatistique1.CheckedChanged, chk_FamilleStatistique2.CheckedChanged, chk_FamilleStatistique3.CheckedChanged, chk_FamilleStatistique4.CheckedChanged, chk_ParamClient1.CheckedChanged
        Formulaire_Agencer_Onglet_Parametres()
    End Sub

    Private Sub btn_ImporterCubeXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImporterCubeXML.Click
        Importer_Donnees_Cube_XML()
    End Sub
    Private Sub btn_ExporterCubeXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ExporterCubeXML.Click
        Exporter_Donnees_Cube_XML()
    End Sub
    Private Sub btn_ImporterConfigXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImporterConfigXML.Click
        Importer_Config_XML(eTypeCube.All)
    End Sub
    Private Sub btn_ExporterConfigXML_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ExporterConfigXML.Click
        ' Saving first makes the exported XML match what is currently on screen.
        Sauver_Configuration_Generale()
        Sauver_Configuration_Cube()
        Exporter_Config_XML(eTypeCube.All)
    End Sub
    Private Sub btn_ImporterConfigCube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Importer_Config_XML(cbo_ImportExport_TypeCube.SelectedValue)
    End Sub
    Private Sub btn_ExporterConfigCube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sauver_Configuration_Generale()
        Sauver_Configuration_Cube()
        Exporter_Config_XML(cbo_ImportExport_TypeCube.SelectedValue)
    End Sub
    Private Sub btn_ImporterConfigMesures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Importer_Config_XML(eTypeCube.MESURE)
    End Sub
    Private Sub btn_ExporterConfigMesures_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Sauver_Configuration_Generale()
        Sauver_Configuration_Cube()
        Exporter_Config_XML(eTypeCube.MESURE)
    End Sub
    Private Sub btn_ImporterConfigPasserelle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Importer_Config_Passerelle()
    End Sub
    Private Sub btn_TesterConnexion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterConnexion.Click
        Base_Tester_Connexion()
    End Sub
    Private Sub btn_MajAutoParametres_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MajAutoParametres.Click
        Action_Mise_A_Jour_Automatique_Parametres()
    End Sub
    Private Sub btn_AfficherRequete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Synchroniser_Tester_Syntaxe(eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete)
    End Sub
    Private Sub btn_TesterSyntaxe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterSyntaxe.Click
        Synchroniser_Tester_Syntaxe(eDemandeRequeteSQL.renvoyer_Count)
    End Sub
    Private Sub btn_MAJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_MAJ.Click
        ' The configuration is saved before synchronising, so the run uses the values on screen.
        Sauver_Configuration_Generale()
        Sauver_Configuration_Cube()
        Synchroniser_Cube_Interactif()
    End Sub
    Private Sub btn_DeleteCube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeleteCube.Click
        Delete_Cube_Interactif_Global()
    End Sub
    Private Sub btn_SaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SaveConfig.Click
        ' A plain save always runs with Mode_Export_Config cleared.
        _App_cube.Mode_Export_Config = False
        Sauver_Configuration_Generale()
        Sauver_Configuration_Cube()
        MsgBox(g_Local.GetText("_#0558", "Sauvegarde de la configuration terminée."), MsgBoxStyle.Information, "")
    End Sub
    Private Sub btn_ConfigAvance_Click(sender As Object, e As EventArgs) Handles btn_ConfigAvance.Click
        Action_Ouvrir_Fenetre_Avance()
    End Sub
    Private Sub txt_RestrictionCodes_RightButtonClick(sender As Object, e As EventArgs) Handles txt_RestrictionCodes.RightButtonClick
        Action_Ouvrir_Picker_Restriction()
    End Sub
#End Region

End Class
