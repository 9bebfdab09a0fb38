' Handles the action list commands and the cube and parameter-list file panels of the main form.
' Create, edit, quick-edit and delete all go through the shared detail form
' frmDetailAction.DefInstance. Each of them calls Action_plug_formulaire_detail first, then sets
' the form's navigator, its forced ids or its rows. Cube buttons and menu items are rebuilt from
' the user's cube list and indexed by cube type. The file panels read _Contexte_TypeCube and
' _Contexte_TableListe to choose which list box to reload. After an import, export or delete, the
' matching list is reloaded, and so is a visible company detail form.
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Déclarations"

#End Region

#Region "Actions"

    ''' <summary>
    ''' Opens creation mode: the navigator is reset to hold no ids, and the given company, site,
    ''' contact, opportunity and date are stored on the shared detail form so it can prefill the new
    ''' action with them.
    ''' </summary>
    Public Sub Action_Nouveau(ByVal p_Id_Societe_Forcee As Integer, ByVal p_Id_Etablis_Force As Integer, ByVal p_Id_Contact_force As Integer, ByVal p_Id_Opport_Force As Integer, ByVal p_Date_Action_Forcee As Date)
        'Mode création
        Action_plug_formulaire_detail()
        With frmDetailAction.DefInstance
            ._oNavigation.Reset(0)
            ._Id_Societe_Forcee = p_Id_Societe_Forcee
            ._Id_Etablis_Force = p_Id_Etablis_Force
            ._Id_Contact_Force = p_Id_Contact_force
            ._Id_Opport_Force = p_Id_Opport_Force
            ._Date_Action_Forcee = p_Date_Action_Forcee
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With
    End Sub

    ''' <summary>
    ''' Fills the detail form's navigator with the action ids the user can page through, sets its
    ''' position on the grid's current row, then configures the form in modification mode and shows
    ''' it.
    ''' </summary>
    Public Sub Action_Modifier(ByVal p_grille As CalreVo.Controls.VSDataGrid)
        'Objet grille
        Dim v_dv As DataView = CType(p_grille.DataSource, DataView)

        '--- On se prépare à afficher le formulaire de détail de l'objet
        Action_plug_formulaire_detail()
        With frmDetailAction.DefInstance

            Dim v_nb As Integer = p_grille.GetSelection_Count()
            ' With row selection on, an empty selection is refused; with it off, the current row
            ' is what counts, and index -1 means there is none.
            If (v_nb = 0 And p_grille.RowSelectionEnabled) OrElse (p_grille.CurrentRowIndex = -1 And Not p_grille.RowSelectionEnabled) Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If

            Dim v_drv As DataRowView
            Dim v_dr As DataRow
            ' One selected row, or no row-selection mode: every row of the bound DataView is
            ' loaded in view order. For example, 1 row selected out of 40 displayed gives 40 ids,
            ' positioned on the current row.
            If v_nb = 1 OrElse Not p_grille.RowSelectionEnabled Then
                '--- 1 ligne sélctionnée : on chargera toutes les IDs affichées dans un navigateur
                v_nb = v_dv.Count
                If v_nb = 0 Then Exit Sub
                ._oNavigation.Reset(v_nb)
                ' The grid is bound to v_dv, so the grid's current row index is also the position
                ' of that row's id in the navigator.
                ._oNavigation.Index = p_grille.CurrentRowIndex
                For Each v_drv In v_dv
                    v_dr = v_drv.Row
                    ._oNavigation.Add(CInt(v_dr("id_action")))
                Next

                '--- Plusieurs lignes sélectionnées : on aura dans le navigateur que les IDs sélectionnées
            Else
                ' Only the selected rows are loaded. Add returns the new id's position, which
                ' locates the current row. For example, with rows 3, 7 and 9 selected and row 7
                ' current, the positions are 0, 1 and 2, and Index becomes 1.
                ._oNavigation.Reset(v_nb)
                Dim v_Index As Integer
                Dim v_new_index As Integer
                v_Index = p_grille.GetSelection_FirstRowIndex()
                Do While v_Index > -1
                    v_drv = v_dv(v_Index)
                    v_dr = v_drv.Row
                    v_new_index = ._oNavigation.Add(CInt(v_dr("id_action")))
                    If v_Index = p_grille.CurrentRowIndex Then ._oNavigation.Index = v_new_index
                    v_Index = p_grille.GetSelection_NextRowIndex(v_Index)
                Loop

            End If

            ' The detail form is a shared instance, so forced values left over from an earlier
            ' Action_Nouveau are cleared before editing existing rows.
            ._Id_Societe_Forcee = 0
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0
            ._Id_Opport_Force = 0
            ._Date_Action_Forcee = Nothing

            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub

        End With

        '--- On affiche le formulaire de détail de l'objet
        Action_Show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' Applies one column value to every selected row through the detail form without showing the
    ''' form, then refreshes the other open forms once.
    ''' </summary>
    Public Sub Action_ModifRapide(ByVal p_Grille As CalreVo.Controls.VSDataGrid, ByVal p_colonne As String, ByVal p_valeur As Object)

        Dim v_dv As DataView = CType(p_Grille.DataSource, DataView)

        ' When a date_action change comes with no value, a calendar opens at the mouse position.
        ' Any result except None supplies the chosen date, and None cancels the whole change.
        If p_colonne = "date_action" AndAlso p_valeur = Nothing Then
            With New CalreVo.Controls.VSPickerCalendar
                .ButtonsVisible = True 'pour permettre via le module de traduction l'internationalisation des libellés "Aujourd'hui" et "Pas de date"
                .Location = System.Windows.Forms.Cursor.Position
                If .ShowDialog <> Windows.Forms.DialogResult.None Then
                    .Dispose()
                    p_valeur = .CurrentDate
                Else
                    .Dispose()
                    Exit Sub
                End If
            End With
        End If

        '--- On se prépare à afficher le formulaire de détail de l'objet
        Action_plug_formulaire_detail()
        With frmDetailAction.DefInstance

            ' Only the selection count is checked here, so a current row that is not selected does
            ' not count.
            Dim v_nb As Integer = p_Grille.GetSelection_Count()
            If v_nb = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If

            ' The selected rows are all collected first because changing a row can move it inside
            ' a sorted or filtered DataView, which would shift the indexes the selection walk
            ' depends on.
            Dim v_dr As dsAction1.crmd_actionRow
            ' The array is sized from the selection count, and the walk below fills positions 0 to
            ' v_nb-1.
            Dim v_dr_rapide(v_nb - 1) As DataRow
            Dim v_Index As Integer
            Dim v_i As Integer
            v_i = -1
            v_Index = p_Grille.GetSelection_FirstRowIndex()
            Do While v_Index > -1
                v_dr = CType(v_dv(v_Index).Row, dsAction1.crmd_actionRow)
                v_i += 1
                v_dr_rapide(v_i) = v_dr
                v_Index = p_Grille.GetSelection_NextRowIndex(v_Index)
            Loop

            For Each v_dr In v_dr_rapide
                .Action_Externe_ModifRapide(v_dr, p_colonne, p_valeur)
            Next
            ' Called once after every row has been changed, not once per row.
            .Action_Rafraichir_Autres_formulaires()

        End With

    End Sub

    ''' <summary>
    ''' Records the grid index, id and objet of each selected row, then asks the detail form to
    ''' delete each action in turn. v_j counts the deletions that have succeeded so far.
    ''' </summary>
    Public Sub Action_Supprimer(ByVal p_grille As CalreVo.Controls.VSDataGrid)

        '--- On lance la suppression de l'objet
        Dim v_dv As DataView = CType(p_grille.DataSource, DataView)
        Dim v_dr As dsAction1.crmd_actionRow
        Dim v_Index As Integer
        Dim v_i As Integer
        Dim v_j As Integer = 0
        Dim v_nb As Integer

        Action_plug_formulaire_detail()
        With frmDetailAction.DefInstance

            v_nb = p_grille.GetSelection_Count()
            If v_nb = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If

            ' All three arrays share one position per selected row, so the grid index, id and
            ' label stay matched.
            Dim v_GridRowIndex(v_nb - 1) As Integer
            Dim v_Tab(v_nb - 1) As Integer
            Dim v_TabLib(v_nb - 1) As String
            v_i = -1
            v_Index = p_grille.GetSelection_FirstRowIndex()
            Do While v_Index > -1
                v_dr = CType(v_dv(v_Index).Row, dsAction1.crmd_actionRow)
                v_i += 1
                v_GridRowIndex(v_i) = v_Index
                v_Tab(v_i) = v_dr.id_action
                v_TabLib(v_i) = v_dr.objet
                v_Index = p_grille.GetSelection_NextRowIndex(v_Index)
            Loop

            For v_i = 0 To v_nb - 1
                If .Action_Externe_Supprimer(v_Tab(v_i), v_TabLib(v_i)) Then
                    ' Each successful removal shifts the later grid rows up by one, so the stored
                    ' index minus the removals so far gives the row's current position. For
                    ' example, with indexes 2, 5 and 8 and all three deleted, rows 2, 4 and 6 are
                    ' unselected.
                    p_grille.UnselectRemovedRow(v_GridRowIndex(v_i) - v_j)
                    v_j += 1
                End If
            Next

        End With

    End Sub

#End Region

#Region "Actions et Filtres"

    ''' <summary>
    ''' Counts the rows of dv_ListeAction_General whose retard is above zero. The count is taken
    ''' through the view, so it follows the view's current filter. The counter is reset first so
    ''' that repeated calls do not add up.
    ''' </summary>
    Private Sub Action_Comptage()

        _Nb_Actions_Retard = 0

        Dim v_dr As dsAction1.crmd_actionRow
        Dim v_drv As DataRowView
        For Each v_drv In dv_ListeAction_General
            v_dr = CType(v_drv.Row, dsAction1.crmd_actionRow)
            If v_dr.retard > 0 Then _Nb_Actions_Retard += 1
        Next

    End Sub

    ''' <summary>
    ''' Reloads the home and general action lists, filters the home lists, applies the action
    ''' filters and then updates the status bar, which comes last so it reflects the filtered data.
    ''' </summary>
    Public Sub Action_Externe_Rafraichir_Liste()
        Action_Charger_Liste_Accueil()
        Action_Charger_Liste_General()
        Accueil_Filtrer_Listes()

        Action_Filtrer_Liste()
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

#End Region

#Region "filtres"

    ''' <summary>
    ''' Clicking any state, family or late checkbox reapplies the action list filter at once.
    ''' </summary>
    Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreAction_Etat0.Click, chk_FiltreAction_Etat1.Click, chk_FiltreAction_Etat2.Click, chk_FiltreAction_Etat3.Click, chk_FiltreAction_Famille2.Click, chk_FiltreAction_Famille1.Click, chk_FiltreAction_Famille6.Click, chk_FiltreAction_Famille5.Click, chk_FiltreAction_Famille4.Click, chk_FiltreAction_Famille3.Click, chk_FiltreAction_Retard.Click
        Action_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' Filtering runs only once _FormulaireCharge is set, so a date validation during start-up does
    ''' nothing.
    ''' </summary>
    Private Sub dat_DateAction_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated
        If _FormulaireCharge Then Action_Filtrer_Liste()
    End Sub
#End Region

#Region "Cube"

    ''' <summary>
    ''' Rebuilds one toolbar button and one "go to" menu item for each cube type the user has. The
    ''' old items are removed and their handlers detached first, so repeated calls neither duplicate
    ''' items nor attach handlers twice.
    ''' </summary>
    Private Sub Cube_Generer_boutons_menus()

        Dim i As Integer
        Dim v_nb As Integer

        For i = 0 To ts_btn_Cube.GetUpperBound(0)
            ' The button and the menu item are created together for the same index, so a non-empty
            ' button slot means the menu slot is filled too.
            If ts_btn_Cube(i) IsNot Nothing Then
                RemoveHandler ts_btn_Cube(i).Click, AddressOf ts_btn_CubeListe_Click
                ts_Donnees.Items.Remove(ts_btn_Cube(i))
                RemoveHandler mnu_Aller_Cube(i).Click, AddressOf mnu_Aller_Cube_Click
                mnu_AllerA.DropDownItems.Remove(mnu_Aller_Cube(i))
            End If
        Next

        ' GetUpperBound returns the number of names minus one. ReDim to that bound gives one slot
        ' per eTypeCube name: for example, 5 names give a bound of 4 and slots 0 to 4. Each cube
        ' type used as an index must fall in that range.
        v_nb = System.Enum.GetNames(GetType(eTypeCube)).GetUpperBound(0)

        ' ReDim without Preserve empties both arrays. The previous items have already been taken
        ' off the toolbar and the menu above.
        ReDim ts_btn_Cube(v_nb)
        ReDim mnu_Aller_Cube(v_nb)

        Dim v_TypeCube As eTypeCube
        For Each v_TypeCube In g_WinUser.Liste_Cube_User

            Dim v_drCubeInfoLicence As dsCubeSchema.dtCubeInfoRow
            ' The licence info row for the cube type provides the short name shown on the button
            ' and the full name shown on the menu item.
            v_drCubeInfoLicence = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(CShort(v_TypeCube))

            ts_btn_Cube(CInt(v_TypeCube)) = New System.Windows.Forms.ToolStripButton
            With ts_btn_Cube(CInt(v_TypeCube))
                .Name = "ts_btn_Cube_" & v_TypeCube.ToString()
                .CheckOnClick = True
                .Image = CType(resImages.cube, System.Drawing.Image)
                .ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
                .ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
                .Text = v_drCubeInfoLicence.NomCourtCube
                ' The Tag holds the cube type so the shared click handlers can tell which cube was
                ' chosen.
                .Tag = v_TypeCube
            End With
            AddHandler ts_btn_Cube(CInt(v_TypeCube)).Click, AddressOf ts_btn_CubeListe_Click
            ts_Donnees.Items.Add(ts_btn_Cube(CInt(v_TypeCube)))

            mnu_Aller_Cube(CInt(v_TypeCube)) = New System.Windows.Forms.ToolStripMenuItem
            With mnu_Aller_Cube(CInt(v_TypeCube))
                .Image = CType(resImages.cube, System.Drawing.Image)
                .Name = "mnu_AllerA_Cube_" & v_TypeCube.ToString()
                .Text = v_drCubeInfoLicence.NomCube
                .Tag = v_TypeCube
            End With
            AddHandler mnu_Aller_Cube(CInt(v_TypeCube)).Click, AddressOf mnu_Aller_Cube_Click
            mnu_AllerA.DropDownItems.Add(mnu_Aller_Cube(CInt(v_TypeCube)))
        Next

        ' The synchronise and automatic-import commands are shown only when the user has at least
        ' one cube.
        If g_WinUser.Liste_Cube_User.Count > 0 Then
            Me.btn_ts_Outils_SynchroniserCube.Visible = True
            Me.mnu_SynchroniserCube.Visible = True

            Me.mnu_sep_ImporterAutoCubes.Visible = True
            Me.mnu_ImporterAutoCubes.Visible = True
        Else
            Me.btn_ts_Outils_SynchroniserCube.Visible = False
            Me.mnu_SynchroniserCube.Visible = False

            Me.mnu_sep_ImporterAutoCubes.Visible = False
            Me.mnu_ImporterAutoCubes.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Closes the detail windows and disables the main form while the synchronisation dialog is
    ''' open modally. The form is enabled again after the dialog is disposed.
    ''' </summary>
    Private Sub Cube_Show_Fenetre_Synchro()

        Application_Fermer_Fenetres_Detail(Nothing)
        Me.Enabled = False

        Dim frm_CubeMaj = New ReflexClient.frmCubeMaj()
        With frm_CubeMaj
            .StartPosition = Windows.Forms.FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag, False) Then .ShowDialog()
            .Dispose()
        End With

        Me.Enabled = True

    End Sub

    ''' <summary>
    ''' Automatic synchronisation at start-up. In batch mode it runs with no window shown. Otherwise
    ''' the window is shown without blocking, and the interactive synchronisation then runs on the
    ''' UI thread.
    ''' </summary>
    Private Sub Cube_Show_Fenetre_Synchro_Auto_Start()

        Dim frm_CubeMaj = New ReflexClient.frmCubeMaj()
        With frm_CubeMaj
            .StartPosition = Windows.Forms.FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag, True) Then
                If _oBag.GlobalInfo.ModeBatch Then
                    .Synchroniser_Cube_Batch()
                    .Close()
                Else
                    .Show()
                    ' Lets the newly shown window paint before the synchronisation call holds the
                    ' UI thread.
                    System.Windows.Forms.Application.DoEvents()
                    .Synchroniser_Cube_Interactif()
                    .Close()
                End If
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Opens a cube form with the current cube type and the given file. An existing file is
    ''' computed and displayed, and with no file the form opens for design.
    ''' </summary>
    Private Sub Cube_Show_Formulaire(ByVal p_CalculerEtAfficher As Boolean, ByVal p_NomFichier As String, ByVal p_AppelDepuisFicheSociete As Boolean, ByVal p_Cod_Societe_Cube As String)

        With New frmCube
            ._Contexte_TypeCube = _Contexte_TypeCube
            ._Contexte_AppelDepuisFicheSociete = p_AppelDepuisFicheSociete
            ._Contexte_CodeSociete = p_Cod_Societe_Cube
            ._Contexte_NomFichier = p_NomFichier

            If .Formulaire_Configurer(_oBag) Then
                If p_CalculerEtAfficher Then
                    .Formulaire_CalculerEtAfficher()
                Else
                    .Formulaire_Afficher(True)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Deletes one cube file of the current cube type after confirmation, then reloads the list.
    ''' Nothing happens if the provider returns no cube object.
    ''' </summary>
    Private Sub Cube_Supprimer_Fichier(ByVal p_NomFichier As String)

        Dim v_CubeAbstract As claAppCubeAbstract
        v_CubeAbstract = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, False)
        If v_CubeAbstract Is Nothing Then Exit Sub

        Dim v_title As String
        Dim v_msg As String
        '////////////////////////////Appel fenetre de validation///////////////////
        Dim v_NomCube As String
        ' The confirmation shows the file name up to its first dot. For example, "ventes.cube"
        ' appears as "ventes", and "a.b.xml" appears as "a".
        If p_NomFichier.IndexOf(".") > -1 Then
            v_NomCube = p_NomFichier.Substring(0, p_NomFichier.IndexOf("."))
        Else
            v_NomCube = p_NomFichier
        End If

        v_title = g_Local.GetText("_#0611", "Suppression d'un fichier cube")
        v_msg = g_Local.GetText("_#0612", "Le cube %1 va être supprimé.", {v_NomCube}) & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        If MsgBox(v_msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, v_title) = MsgBoxResult.No Then Exit Sub
        '///////////////////////////////////////////////////////////////////////////

        v_CubeAbstract.Supprimer_Fichier_Cube(p_NomFichier)
        Cube_Recharger_Liste_Fichiers()

    End Sub

    ''' <summary>
    ''' Deletes every file of the current cube type after a confirmation that names the cube, then
    ''' reloads the list.
    ''' </summary>
    Private Sub Cube_RAZ_Fichiers()

        Dim v_CubeAbstract As claAppCubeAbstract
        v_CubeAbstract = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, False)
        If v_CubeAbstract Is Nothing Then Exit Sub

        Dim v_title As String
        Dim v_msg As String
        '////////////////////////////Appel fenetre de validation///////////////////
        v_title = g_Local.GetText("_#1327", "Suppression de tous les cubes %1", {v_CubeAbstract.Info.NomCube})
        v_msg = g_Local.GetText("_#1319", "Tous les fichiers vont être supprimés.") & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        If MsgBox(v_msg, MsgBoxStyle.Critical Or MsgBoxStyle.YesNo Or MsgBoxStyle.Question, v_title) = MsgBoxResult.No Then Exit Sub
        '///////////////////////////////////////////////////////////////////////////

        v_CubeAbstract.RAZ_Fichiers_Cube()
        Cube_Recharger_Liste_Fichiers()

    End Sub

    ''' <summary>
    ''' Reloads the cube list only when a cube type is set in the context.
    ''' </summary>
    Public Sub Cube_Externe_Recharger_Liste()
        If _Contexte_TypeCube > 0 Then Cube_Recharger_Liste_Fichiers()
    End Sub

    ''' <summary>
    ''' Runs the automatic import dialog. On OK, the cube list and the parameter lists are each
    ''' reloaded when their context is set, and so are those of a visible company detail form.
    ''' </summary>
    Private Sub Cube_Import_Automatique()

        With New ReflexClient.frmDialogAutoCubeListe
            .Icon = Me.Icon
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Formulaire_Configurer(_oBag)
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' For an enum, comparing with Nothing compares with zero, so this means a cube
                ' type is set.
                If _Contexte_TypeCube <> Nothing Then
                    Cube_Externe_Recharger_Liste()
                    If frmDetailSociete.DefInstance IsNot Nothing AndAlso frmDetailSociete.DefInstance.Visible Then
                        frmDetailSociete.DefInstance.Cube_Externe_Recharger_Liste()
                    End If
                End If
                If _Contexte_TableListe <> Nothing Then
                    ListeParam_Externe_Recharger_Liste()
                    If frmDetailSociete.DefInstance IsNot Nothing AndAlso frmDetailSociete.DefInstance.Visible Then
                        frmDetailSociete.DefInstance.Liste_Externe_Recharger_Liste()
                    End If
                End If

            End If
            .Dispose()

        End With

    End Sub

    ''' <summary>
    ''' Lists the model files sorted by "nom". The "fichier" value is the file name that the view,
    ''' modify and delete handlers read from SelectedValue.
    ''' </summary>
    Private Sub Cube_Recharger_Liste_Fichiers()

        Dim v_CubeAbstract As claAppCubeAbstract
        v_CubeAbstract = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, False)
        If v_CubeAbstract Is Nothing Then Exit Sub

        Dim v_dv As New DataView(v_CubeAbstract.dt_ListeModeles)
        v_dv.Sort = "nom"
        lst_Cubes.DataSource = v_dv
        lst_Cubes.DisplayMember = "nom"
        lst_Cubes.ValueMember = "fichier"
        lst_Cubes.Refresh()

    End Sub

    ''' <summary>
    ''' With a file selected, the cube is computed and displayed; with none selected, an empty cube
    ''' form opens.
    ''' </summary>
    Private Sub btn_ts_Cubes_Voir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_Cubes.DoubleClick, btn_ts_Cubes_Voir.Click, mnu_VoirCube.Click
        If lst_Cubes.SelectedValue IsNot Nothing Then
            Cube_Show_Formulaire(True, CStr(lst_Cubes.SelectedValue), False, "")
        Else
            Cube_Show_Formulaire(False, "", False, "")
        End If
    End Sub

    Private Sub btn_ts_Cubes_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Cubes_Nouveau.Click, mnu_NouveauCube.Click
        Cube_Show_Formulaire(False, "", False, "")
    End Sub

    Private Sub btn_ts_Cubes_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Cubes_Modifier.Click, mnu_ModifierCube.Click
        If lst_Cubes.SelectedValue IsNot Nothing Then
            Cube_Show_Formulaire(False, CStr(lst_Cubes.SelectedValue), False, "")
        End If
    End Sub

    Private Sub btn_ts_Cubes_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Cubes_Supprimer.Click, mnu_SupprimerCube.Click
        If lst_Cubes.SelectedValue IsNot Nothing Then
            Cube_Supprimer_Fichier(CStr(lst_Cubes.SelectedValue))
        End If
    End Sub


    Private Sub mnu_RAZCube_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RAZCube.Click
        Cube_RAZ_Fichiers()
    End Sub

    ''' <summary>
    ''' Every import and export menu item goes through ListeCube_Import_Export. The first flag
    ''' chooses cube or list, and the second chooses import or export.
    ''' </summary>
    Private Sub mnu_ImporterCube_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterCube.Click
        ListeCube_Import_Export(True, True)
    End Sub

    Private Sub mnu_exporterCube_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterCube.Click
        ListeCube_Import_Export(True, False)
    End Sub

    Private Sub mnu_Importerliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterListe.Click
        ListeCube_Import_Export(False, True)
    End Sub

    Private Sub mnu_exporterliste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterListe.Click
        ListeCube_Import_Export(False, False)
    End Sub

    ''' <summary>
    ''' The company, action, contact and opportunity variants pass the same flags as the generic
    ''' list items. The table affected comes from _Contexte_TableListe, which is handed to the
    ''' dialog.
    ''' </summary>
    Private Sub mnu_ImporterListeSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterListeSociete.Click
        ListeCube_Import_Export(False, True)
    End Sub

    Private Sub mnu_ExporterListeSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterListeSociete.Click
        ListeCube_Import_Export(False, False)
    End Sub

    Private Sub mnu_ImporterListeAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterListeAction.Click
        ListeCube_Import_Export(False, True)
    End Sub

    Private Sub mnu_ExporterListeAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterListeAction.Click
        ListeCube_Import_Export(False, False)
    End Sub

    Private Sub mnu_ImporterListeContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterListeContact.Click
        ListeCube_Import_Export(False, True)
    End Sub

    Private Sub mnu_ExporterListeContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterListeContact.Click
        ListeCube_Import_Export(False, False)
    End Sub

    Private Sub mnu_ImporterListeOpport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ImporterListeOpport.Click
        ListeCube_Import_Export(False, True)
    End Sub

    Private Sub mnu_ExporterListeOpport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ExporterListeOpport.Click
        ListeCube_Import_Export(False, False)
    End Sub
#End Region

#Region "Listes de Parametre"
    ''' <summary>
    ''' Opens a list form with both the table and the cube type context. The same method serves the
    ''' parameter lists and the cube lists.
    ''' </summary>
    Private Sub ListeParam_Show_Formulaire(ByVal p_CalculerEtAfficher As Boolean, ByVal p_NomFichier As String, ByVal p_AppelDepuisFicheSociete As Boolean, ByVal p_Cod_Societe As String)
        'On affiche le formulaire Listes
        With New frmListe
            ._Contexte_TableListe = _Contexte_TableListe
            ._Contexte_TypeCube = _Contexte_TypeCube
            ._Contexte_AppelDepuisFicheSociete = p_AppelDepuisFicheSociete
            ._Contexte_CodeSociete = p_Cod_Societe
            ._Contexte_NomFichier = p_NomFichier

            .Icon = Me.Icon

            If .Formulaire_Configurer(_oBag) Then
                If p_CalculerEtAfficher Then
                    .Formulaire_CalculerEtAfficher()
                Else
                    .Formulaire_Afficher()
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Deletes a parameter list file and reloads the list only when the deletion reports success.
    ''' </summary>
    Private Sub ListeParam_Supprimer_Fichier(ByVal p_NomFichier As String)
        'On supprime ce modele
        Dim klist As New claWinListe(_Contexte_TableListe, Nothing, False)
        If klist.Supprimer_Fichier_Liste(p_NomFichier) Then ListeParam_Externe_Recharger_Liste()
    End Sub

    ''' <summary>
    ''' With no cube type set, the parameter list box is reloaded; otherwise the cube list box is
    ''' reloaded.
    ''' </summary>
    Public Sub ListeParam_Externe_Recharger_Liste()
        If _Contexte_TypeCube = Nothing Then
            ListeParam_Recharger_Liste_Fichiers()
        Else
            ListeCube_Recharger_Liste_Fichiers()
        End If
    End Sub

    ''' <summary>
    ''' Loads the list models for the current table with no cube type, sorted by name, into the
    ''' parameter list box.
    ''' </summary>
    Private Sub ListeParam_Recharger_Liste_Fichiers()

        Dim klist As New claWinListe(_Contexte_TableListe, Nothing, False)

        Dim v_dv As New DataView(klist.dt_ListeModeles)
        v_dv.Sort = "nom"
        lst_ListesParam.DataSource = v_dv
        lst_ListesParam.DisplayMember = "nom"
        lst_ListesParam.ValueMember = "fichier"
        lst_ListesParam.Refresh()

    End Sub

    Private Sub btn_ts_Listesparam_Voir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_ListesParam.DoubleClick, btn_ts_ListesParam_Voir.Click
        If lst_ListesParam.SelectedValue IsNot Nothing Then
            ListeParam_Show_Formulaire(True, CStr(lst_ListesParam.SelectedValue), False, "")
        Else
            ListeParam_Show_Formulaire(False, "", False, "")
        End If
    End Sub

    Private Sub btn_ts_Listesparam_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesParam_Nouveau.Click
        ListeParam_Show_Formulaire(False, "", False, "")
    End Sub

    Private Sub btn_ts_Listesparam_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesParam_Modifier.Click
        If lst_ListesParam.SelectedValue IsNot Nothing Then
            ListeParam_Show_Formulaire(False, CStr(lst_ListesParam.SelectedValue), False, "")
        End If
    End Sub

    Private Sub btn_ts_Listesparam_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesParam_Supprimer.Click
        If lst_ListesParam.SelectedValue IsNot Nothing Then
            ListeParam_Supprimer_Fichier(CStr(lst_ListesParam.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Opens the copy dialog for cubes or lists, in either direction, and on OK reloads the
    ''' affected list here and in a visible company detail form.
    ''' </summary>
    Private Sub ListeCube_Import_Export(ByVal p_Cube As Boolean, ByVal p_Import As Boolean)

        With New frmDialogCopieCubeListe
            .Icon = Me.Icon
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            ' With no cube type, the parameter panel label is the title; otherwise p_Cube chooses
            ' between the cube title and the cube-list title.
            If _Contexte_TypeCube = Nothing Then
                .Titre_Fenetre = Me.lbl_ts_ListeParam.Text
            Else
                .Titre_Fenetre = CStr(IIf(p_Cube, Me.ts_Cubes_Titre.Text, Me.ts_ListesCube_Titre.Text))
            End If

            .Formulaire_Configurer(_oBag, _Contexte_TableListe, _Contexte_TypeCube, p_Cube, p_Import)
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                If p_Cube Then
                    Cube_Externe_Recharger_Liste()
                    If frmDetailSociete.DefInstance IsNot Nothing Then
                        If frmDetailSociete.DefInstance.Visible Then
                            frmDetailSociete.DefInstance.Cube_Externe_Recharger_Liste()
                        End If
                    End If
                Else
                    ListeParam_Externe_Recharger_Liste()
                    If frmDetailSociete.DefInstance IsNot Nothing AndAlso frmDetailSociete.DefInstance.Visible Then
                        frmDetailSociete.DefInstance.Liste_Externe_Recharger_Liste()
                    End If
                End If
            End If
            .Dispose()
        End With

    End Sub
#End Region

#Region "Listes de Cube"
    ''' <summary>
    ''' Loads the list models for the current table and cube type into the cube list box.
    ''' </summary>
    Private Sub ListeCube_Recharger_Liste_Fichiers()

        Dim klist As New claWinListe(_Contexte_TableListe, _Contexte_TypeCube, False)

        Dim v_dv As New DataView(klist.dt_ListeModeles)
        v_dv.Sort = "nom"
        lst_ListesCube.DataSource = v_dv
        lst_ListesCube.DisplayMember = "nom"
        lst_ListesCube.ValueMember = "fichier"
        lst_ListesCube.Refresh()

    End Sub

    Private Sub ListeCube_Supprimer_Fichier(ByVal p_NomFichier As String)
        'On supprime ce modele
        Dim klist As New claWinListe(_Contexte_TableListe, _Contexte_TypeCube, False)
        ' ListeParam_Externe_Recharger_Liste sends the reload to the cube list box whenever a cube
        ' type is set.
        If klist.Supprimer_Fichier_Liste(p_NomFichier) Then ListeParam_Externe_Recharger_Liste()
    End Sub

    ''' <summary>
    ''' Clears every list file for the current cube. The cube object supplies the cube name that the
    ''' clear call needs, so nothing happens without it.
    ''' </summary>
    Private Sub ListeCube_RAZ_Fichiers()
        Dim klist As New claWinListe(_Contexte_TableListe, _Contexte_TypeCube, False)

        Dim v_CubeAbstract As claAppCubeAbstract
        v_CubeAbstract = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, False)
        If v_CubeAbstract Is Nothing Then Exit Sub

        If klist.RAZ_Fichiers_Liste(v_CubeAbstract.Info.NomCube) Then
            ListeParam_Externe_Recharger_Liste()
        End If

    End Sub

    ''' <summary>
    ''' Cube lists use the same list form as parameter lists, and the cube type carried in the
    ''' context keeps them apart.
    ''' </summary>
    Private Sub btn_ts_Liste_Voir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesCube_Voir.Click, mnu_VoirListesCube.Click, lst_ListesCube.DoubleClick
        If lst_ListesCube.SelectedValue IsNot Nothing Then
            ListeParam_Show_Formulaire(True, CStr(lst_ListesCube.SelectedValue), False, "")
        Else
            ListeParam_Show_Formulaire(False, "", False, "")
        End If
    End Sub

    Private Sub btn_ts_Liste_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesCube_Nouveau.Click, mnu_NouveauListesCube.Click
        ListeParam_Show_Formulaire(False, "", False, "")
    End Sub

    Private Sub btn_ts_Liste_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesCube_Modifier.Click, mnu_ModifierListesCube.Click
        If lst_ListesCube.SelectedValue IsNot Nothing Then
            ListeParam_Show_Formulaire(False, CStr(lst_ListesCube.SelectedValue), False, "")
        End If
    End Sub

    Private Sub btn_ts_Liste_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesCube_Supprimer.Click, mnu_SupprimerListesCube.Click
        If lst_ListesCube.SelectedValue IsNot Nothing Then
            ListeCube_Supprimer_Fichier(CStr(lst_ListesCube.SelectedValue))
        End If
    End Sub

    ''' <summary>
    ''' Clears every list file for the current cube through ListeCube_RAZ_Fichiers.
    ''' </summary>
    Private Sub mnu_RAZListe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RAZListesCube.Click
        ListeCube_RAZ_Fichiers()
    End Sub
#End Region

End Class
