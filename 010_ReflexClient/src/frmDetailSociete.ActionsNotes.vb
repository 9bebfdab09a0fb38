' Drives the company detail form's action list and memo list. Action_Init_Grille builds the
' nineteen grid columns once. Action_Charger_Liste fills ds_ListeAction for the current company
' and binds a fresh DataView. Action_Filtrer_Liste turns the checkboxes, search box, date pickers
' and view combo into a RowFilter on that view, then recounts overdue actions and refreshes the
' status bar. The combo and date handlers wait for _FormulaireCharge, so nothing is filtered while
' the form is loading. Creating, editing and deleting actions goes through frmMain.DefInstance,
' and all memo work goes through _Win_Memo.
Option Strict Off
Option Explicit On

Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmDetailSociete
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Initialiser la création des colonnes dans la grille action
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Action_Init_Grille()
        ' The style is attached to the grid before it is configured; the With blocks below still
        ' set properties on these same objects, so their settings take effect through it.
        Dim table_style As New DataGridTableStyle
        Dim i As Integer
        ' The array is declared with upper bound 19, so indices 1 to 19 hold columns and element 0
        ' stays Nothing. Each column is built with its own index, and the Case numbers in
        ' Action_FormatterCellules follow these same indices.
        Dim Action_GridColTextStyle(19) As CalreVo.Controls.VSDataGridTextBoxColumn


        For i = 1 To 19
            Action_GridColTextStyle(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            ' Every column shares one CellFormat handler, so icons and overdue colouring are
            ' decided cell by cell in Action_FormatterCellules.
            AddHandler Action_GridColTextStyle(i).CellFormat, AddressOf Action_FormatterCellules
        Next

        Me.lbl_ts_Action_Titre.Text = g_Local.GetText("_#0336", "Liste des actions")

        gri_ListeAction.TableStyles.Add(table_style)
        With table_style
            ' Columns are added in index order, so column i sits at grid position i-1. The
            ' formatter relies on this when it reads gri_ListeAction.Item(e.Row, i-1), for example
            ' position 18 for column 19.
            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Action_GridColTextStyle(1), Action_GridColTextStyle(2), Action_GridColTextStyle(3), Action_GridColTextStyle(4), Action_GridColTextStyle(5), Action_GridColTextStyle(6), Action_GridColTextStyle(7), Action_GridColTextStyle(8), Action_GridColTextStyle(9), Action_GridColTextStyle(10)})
            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {Action_GridColTextStyle(11), Action_GridColTextStyle(12), Action_GridColTextStyle(13), Action_GridColTextStyle(14), Action_GridColTextStyle(15), Action_GridColTextStyle(16), Action_GridColTextStyle(17), Action_GridColTextStyle(18), Action_GridColTextStyle(19)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' MappingName must match the name of the table behind dv_ListeAction for the grid to
            ' apply this style and its columns.
            .MappingName = "crmd_Action"
            ' The grid is read-only, so actions are edited through the double-click and menu paths
            ' to frmMain instead.
            .ReadOnly = True
            .RowHeadersVisible = False

            .AllowSorting = True
        End With



        ' Columns 1 to 4 and 6 show icons rather than text. The ImageList only supplies the
        ' pictures; Action_FormatterCellules chooses the index for each cell.
        With Action_GridColTextStyle(1)
            .HeaderText = ""    ' "Recu"
            .MappingName = "recu"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With Action_GridColTextStyle(2)
            .HeaderText = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With
        With Action_GridColTextStyle(3)
            .HeaderText = ""    ' "Recu"
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With


        With Action_GridColTextStyle(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With

        With Action_GridColTextStyle(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 100
        End With

        With Action_GridColTextStyle(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With Action_GridColTextStyle(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
        End With

        With Action_GridColTextStyle(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 140
        End With

        With Action_GridColTextStyle(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")
            .MappingName = "objet_opport"
            .Width = 140
        End With

        With Action_GridColTextStyle(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
        End With

        With Action_GridColTextStyle(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
        End With

        With Action_GridColTextStyle(12)
            .HeaderText = g_Local.GetText("_#0340", "A faire par")
            .MappingName = "lib_user_action"
            .Width = 80
        End With

        With Action_GridColTextStyle(13)
            .HeaderText = g_Local.GetText("_#0341", "Categorie")
            .MappingName = "categorie"
            .Width = 80
        End With

        With Action_GridColTextStyle(14)
            .HeaderText = g_Local.GetText("_#0342", "Sous categorie")
            .MappingName = "sous_categorie"
            .Width = 80
        End With

        With Action_GridColTextStyle(15)
            .HeaderText = g_Local.GetText("_#0274", "Créée le")
            .MappingName = "date_creation"
            .Width = 80
        End With

        With Action_GridColTextStyle(16)
            .HeaderText = g_Local.GetText("_#0275", "Créée par")
            .MappingName = "lib_user_creation"
            .Width = 80
        End With

        With Action_GridColTextStyle(17)
            .HeaderText = g_Local.GetText("_#0343", "Cloturée le")
            .MappingName = "date_cloture"
            .Width = 80
        End With

        With Action_GridColTextStyle(18)
            .HeaderText = g_Local.GetText("_#0344", "Cloturée par")
            .MappingName = "lib_user_cloture"
            .Width = 80
        End With

        ' Width 0 hides the overdue level while keeping it at grid position 18, where the
        ' formatter reads it to colour the row.
        With Action_GridColTextStyle(19) 'colonne invisible de retard
            .HeaderText = ""   'retard
            .MappingName = "retard"
            .Width = 0
        End With


	End Sub
    ''' <summary>
    ''' Formatter l'affichage des cellules dans la grille action : icônes et couleur des actions en retard.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Private Sub Action_FormatterCellules(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        'afficher le contact recu

		gri_ListeAction.SetRowBrushes(e)

        ' The two direction columns use opposite tests. A true recu shows image 0 of
        ' ima_SensAction, and a false recu_2 shows image 1. Any other case leaves the default
        ' index set by the grid.
        Select Case e.Column
            Case 1
                If gri_ListeAction.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0
                End If
            Case 2
                ' id_famille_action starts at 1, so one is subtracted: family 1 maps to image 0
                ' and family 6 to image 5.
                e.ImageIndex = gri_ListeAction.Item(e.Row, 1) - 1

            Case 3
                If gri_ListeAction.Item(e.Row, 2) = False Then
                    e.ImageIndex = 1
                End If
            Case 4
                ' Priority and state values are used directly as image indexes, so an id_priorite
                ' of 2 shows image 2 of ima_priorite.
                e.ImageIndex = gri_ListeAction.Item(e.Row, 3)
            Case 6
                e.ImageIndex = gri_ListeAction.Item(e.Row, 5)
        End Select

        'colorer les actions en retard
        If gri_ListeAction.Item(e.Row, 18) = 1 Then
            ' The overdue level comes from hidden column 19. Level 1 gives orange text, and 2 or
            ' more gives red. A selected overdue row turns light pink instead. Level 0 keeps the
            ' brushes set by SetRowBrushes. IIf hands back an Object, which Option Strict Off lets
            ' through as a Brush.
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Orange)
        ElseIf gri_ListeAction.Item(e.Row, 18) >= 2 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Red)
        End If

    End Sub
    ''' <summary>
    ''' Double-clicke sur la grille action => Ouvrir la fenetre de modification de cette action
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
	Private Sub gri_ListeAction_DoubleClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.DoubleClick
        ' Editing is delegated to the main form, which receives the grid itself rather than an
        ' action id.
        frmMain.DefInstance.Action_Modifier(Me.gri_ListeAction)
	End Sub

	Private Sub gri_Listeaction_BackgroundDoubleClick() Handles gri_ListeAction.BackgroundDoubleClick
		If Me.mnu_NouveauAction.Enabled = True Then
            ' Double-clicking empty grid space creates an action for the shown company. It follows
            ' the same enabled state as the New action menu item, and the three zeros are passed
            ' as they stand.
            frmMain.DefInstance.Action_Nouveau(Row_DetailSociete.id_societe, 0, 0, 0)
		End If
	End Sub

	Private Sub gri_ListeAction_LeftClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.LeftClick
		' CStr on a DBNull cell would throw, so an empty cell leaves the previous tooltip in
		' place.
		If Not IsDBNull(gri_ListeAction.Item(e.Row, e.Column)) Then
			Me._ToolTip.SetToolTip(Me.gri_ListeAction, CStr(gri_ListeAction.Item(e.Row, e.Column)))
		End If
	End Sub

	Private Sub gri_ListeAction_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeAction.KeyDown
		If e.KeyCode = Keys.Delete Then
			' The Delete key removes actions only when the delete menu item is enabled, matching
			' the menu's own rule.
			If Me.mnu_SupprimerAction.Enabled = True Then
                frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
			End If
		End If
	End Sub

    ''' <summary>
    ''' Remettre à zéro la grille action
    ''' </summary>
    ''' <remarks></remarks>
	Public Sub Action_Init_Liste()
		' Clears the dataset and binds a new empty view, leaving the grid blank with no filter.
		ds_ListeAction.Clear()
		dv_ListeAction = New Data.DataView()

		dv_ListeAction.Table = ds_ListeAction.crmd_action
		gri_ListeAction.DataSource = dv_ListeAction
		gri_ListeAction.DataMember = ""

	End Sub
    ''' <summary>
    ''' Fill la grille action avec toutes les actions
    ''' </summary>
    ''' <remarks></remarks>
	Public Sub Action_Charger_Liste()
		' Loads the actions for the id_societe of the company currently shown.
		_App_Action.Fill_Liste_Action(ds_ListeAction, Row_DetailSociete.id_societe)

        ' A new DataView starts with no RowFilter, so every loaded row shows until
        ' Action_Filtrer_Liste runs again, as Action_Externe_Rafraichir_Liste does right after
        ' loading.
        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action

        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub
    ''' <summary>
    ''' Selectionner les valeurs correspondant aux filtres et afficher les actions filtrées
    ''' </summary>
    ''' <remarks></remarks>
	Private Sub Action_Filtrer_Liste()
		Dim Filtre As String = ""
		Dim x As Integer
		'Having concerne les filtres sur les champs consolidés (reportés d'une autre table)
		Dim table_Having() As String = {"", "", ""}
		' Slot 1 collects the state checkboxes and slot 2 the family checkboxes, each with its own
		' Where and Having part. Slot 0 is not filled in this method. The loop below joins every
		' slot to the filter with AND.
		Dim table_Where() As String = {"", "", ""}
		Dim txt_SousRequete_Objet As String

        txt_SousRequete_Objet = ""


        ' The wait cursor is set back to the default at the end of this method.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        gri_ListeAction.UnSelectAllRows()

        ' Prepares the search from the box text. The four LIKE filters below all match objet,
        ' lib_societe, categorie and sous_categorie against _oSoundex.Ref_Exactly.
        Dim Ret As Boolean = _oSoundex.InitSearchRank(Me.txt_RechercherAction.BoxText)

        ' Each call adds its value to the state slot only when its box is checked. States and
        ' families stay in separate slots, so the two groups are joined to each other with AND.
        Call addCheckedFilter(table_Where(1), table_Having(1), chk_FiltreAction_Etat0.Checked, "id_etat_action", 0)
		Call addCheckedFilter(table_Where(1), table_Having(1), chk_FiltreAction_Etat1.Checked, "id_etat_action", 1)
		Call addCheckedFilter(table_Where(1), table_Having(1), chk_FiltreAction_Etat2.Checked, "id_etat_action", 2)
		Call addCheckedFilter(table_Where(1), table_Having(1), chk_FiltreAction_Etat3.Checked, "id_etat_action", 3)

        Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille1.Checked, "id_famille_action", 1)
		Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille2.Checked, "id_famille_action", 2)
		Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille3.Checked, "id_famille_action", 3)
		Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille4.Checked, "id_famille_action", 4)
		Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille5.Checked, "id_famille_action", 5)
        Call addCheckedFilter(table_Where(2), table_Having(2), chk_FiltreAction_Famille6.Checked, "id_famille_action", 6)

        Call addLikeStartFilter(Filtre, _oSoundex.Ref_Exactly, New String() {"objet"})
        Call addLikeStartFilter(Filtre, _oSoundex.Ref_Exactly, New String() {"lib_societe"})
        Call addLikeStartFilter(Filtre, _oSoundex.Ref_Exactly, New String() {"categorie"})
        Call addLikeStartFilter(Filtre, _oSoundex.Ref_Exactly, New String() {"sous_categorie"})

        For x = 0 To 2
            addAnd(Filtre, table_Where(x))
            addAnd(Filtre, table_Having(x))
        Next

        If Me.dat_DateAction.IsNullDate = False Then
            ' Adding one day and comparing strictly keeps the whole chosen day. Picking day D
            ' gives date_action < D+1 at midnight, so an action at 18:00 on D still passes.
            Call addAnd(Filtre, " date_action < " & DateTimeToLitteral(Me.dat_DateAction.BoxDate.AddDays(1)))    'inf strict de lendemain
        End If
        If Me.dat_DateEcheanceAction.IsNullDate = False Then
            Call addAnd(Filtre, " date_echeance < " & DateTimeToLitteral(Me.dat_DateEcheanceAction.BoxDate.AddDays(1)))   'inf strict de lendemain
        End If
        If chk_FiltreAction_Retard.Checked = True Then
            Call addAnd(Filtre, " retard > 0")
        End If
        ' The view combo adds one visibility flag condition. A value that matches none of the
        ' three constants adds no condition.
        Select Case CShort(cbo_VoirAction.SelectedValueMember)
            Case _iVoirAction_Tous 'tout
                Call addAnd(Filtre, " filtre_visible = true")
            Case _iVoirAction_Equipe 'equipe
                Call addAnd(Filtre, " filtre_equipe = true")
            Case _iVoirAction_Mes 'Mes clients
                Call addAnd(Filtre, " filtre_mes = true")
        End Select

        Call addAnd(Filtre, txt_SousRequete_Objet)
        ' This condition is always appended, so rows whose id_Action is zero or below never show.
        Call addAnd(Filtre, " id_Action > 0")

        Try
            ' With CaseSensitive set to False on the table, the string comparisons in the
            ' RowFilter ignore case.
            dv_ListeAction.Table.CaseSensitive = False
            dv_ListeAction.RowFilter = Filtre
        Catch
            ' An invalid filter expression throws when assigned. The view then falls back to no
            ' filter, so the grid still shows rows, and the user gets a message.
            dv_ListeAction.RowFilter = ""

            MsgBox("Interne error !")

        End Try

        ' The count walks the filtered view, so it must come after the filter is applied. The
        ' status bar is refreshed only after the new count is stored.
        Me.Action_Comptage()
        Me.Formulaire_Rafraichir_Bar_Statut()

        If dv_ListeAction.Count > 0 Then
            ' Selects the first visible row, but only when the filter leaves at least one.
            gri_ListeAction.Select(0)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    ''' <summary>
    ''' Compter le nombre d'actions en retard
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Action_Comptage()
        Dim oRowView As DataRowView
        Dim oRow_ACT As StorageArea.dsAction1.crmd_actionRow
        ' Counts only the rows visible through the current RowFilter. For example, three overdue
        ' actions with one hidden by the filter give 2.
        _Nb_Actions_Retard = 0
        For Each oRowView In dv_ListeAction
            oRow_ACT = oRowView.Row
            If oRow_ACT.retard > 0 Then
                _Nb_Actions_Retard += 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Recharger et refiltrer la grille action
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Action_Externe_Rafraichir_Liste()
        ' Nothing is refreshed before a company row is loaded or while the form is hidden. Or
        ' evaluates both tests, which reads only form state here.
        If Row_DetailSociete Is Nothing Or Me.Visible = False Then Exit Sub

        ' Loading replaces the view and drops its filter, so the list must be loaded before the
        ' filters are reapplied.
        Action_Charger_Liste()
        Action_Filtrer_Liste()

        Call Action_Comptage()

        Me.Formulaire_Rafraichir_Bar_Statut()


    End Sub

	Private Sub btn_Rechercheraction_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.Click
		Action_Filtrer_Liste()
	End Sub

	Private Sub btn_InitRechercheraction_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click
		' Clearing the search text and refiltering keeps the checkbox, date and view filters as
		' they are.
		Me.txt_RechercherAction.BoxText = ""
		Action_Filtrer_Liste()
	End Sub

	Private Sub btn_Rechercheraction_MouseHover(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.MouseHover
		_ToolTip.SetToolTip(CType(Sender, Control), g_Local.GetText("_#0345", "Lancer la recherche sur les colonnes 'Objet','Catégorie','Sous catégorie','Société'."))
	End Sub

	Private Sub txt_Rechercheraction_KeyPress(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherAction.KeyPress
		' Pressing Return in the search box runs the same filter as the search button.
		If e.KeyChar.Equals(Chr(Keys.Return)) Then
			Action_Filtrer_Liste()
		End If
	End Sub

	Private Sub chk_FiltreAction_CheckBoxes_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreAction_Retard.Click, chk_FiltreAction_Etat3.Click, chk_FiltreAction_Etat2.Click, chk_FiltreAction_Etat1.Click, chk_FiltreAction_Etat0.Click, chk_FiltreAction_Famille4.Click, chk_FiltreAction_Famille5.Click, chk_FiltreAction_Famille6.Click, chk_FiltreAction_Famille3.Click, chk_FiltreAction_Famille2.Click, chk_FiltreAction_Famille1.Click
		' The checkbox states are saved under the current view index before filtering, so
		' switching views later can restore them.
		EtatCheckBoxesAction_Memoriser(cbo_VoirAction.SelectedIndex)
		Action_Filtrer_Liste()
	End Sub

	Private Sub cbo_VoirOpport_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirOpport.SelectedIndexChanged
		' This handler refilters the opportunity list, guarded by _FormulaireCharge like the
		' action handlers.
		If _FormulaireCharge = True Then
			Opport_Filtrer_Liste()
		End If
	End Sub

	Private Sub cbo_VoirAction_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbo_VoirAction.SelectedIndexChanged
		If _FormulaireCharge = True Then
			' Restores the checkbox states saved for the newly chosen view before filtering,
			' pairing with EtatCheckBoxesAction_Memoriser in the checkbox handler.
			EtatCheckBoxesAction_Restaurer(cbo_VoirAction.SelectedIndex)
			Action_Filtrer_Liste()
		End If
	End Sub

	''' <summary>
	''' Both date pickers share this handler and refilter once validation has passed, not on each
	''' keystroke.
	''' </summary>
	Private Sub dat_DateAction_Validated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles dat_DateAction.Validated, dat_DateEcheanceAction.Validated
		If _FormulaireCharge = True Then
			Action_Filtrer_Liste()
		End If
	End Sub

	Private Sub gri_ListeMemo_DoubleClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
		' All memo operations go to _Win_Memo; the handlers below only route grid, text box,
		' toolbar and menu events to it.
		_Win_Memo.Memo_Modifier()
	End Sub


	Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
		' Double-clicking the empty memo grid creates a memo only when the New memo menu item is
		' enabled.
		If Me.mnu_NouveauMemo.Enabled = True Then
			_Win_Memo.Memo_Nouveau()
		End If
	End Sub

	Private Sub gri_ListeMemo_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
		If e.KeyCode = Keys.Delete Then
			If Me.mnu_SupprimerMemo.Enabled = True Then
				' The Delete key removes memos only when the delete memo menu item is enabled.
				_Win_Memo.Memo_Supprimer()
			End If
		End If
	End Sub

	''' <summary>
	''' Either memo combo refilters the memo list, but only after the form has finished loading.
	''' </summary>
	Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal Sender As Object, ByVal e As System.EventArgs) Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged
		If _FormulaireCharge = True Then
            _Win_Memo.Filtrer_Liste()
		End If
	End Sub

	Protected Sub Txt_VisuMemo_MouseDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
		' Only a left-button double-click opens the memo for editing; single clicks are left to
		' the text box.
		If e.Button = System.Windows.Forms.MouseButtons.Left And e.Clicks = 2 Then
			_Win_Memo.Memo_Modifier()
		End If
	End Sub

	''' <summary>
	''' The toolbar buttons call the same _Win_Memo methods as the menus, so every entry point
	''' behaves alike.
	''' </summary>
	Private Sub btn_ts_Memo_Nouveau_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Nouveau.Click
		_Win_Memo.Memo_Nouveau()
	End Sub

	Private Sub btn_ts_Memo_Modifier_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Modifier.Click
		_Win_Memo.Memo_Modifier()
	End Sub

	Private Sub btn_ts_Memo_Supprimer_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Supprimer.Click
		_Win_Memo.Memo_Supprimer()
	End Sub

	''' <summary>
	''' Popup and main menu entries share each of these handlers through their Handles lists.
	''' </summary>
	Private Sub mnu_NouveauMemo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles pop_ts_nouveauMemo.Click, mnu_NouveauMemo.Click
		_Win_Memo.Memo_Nouveau()
	End Sub

	Private Sub mnu_ModifierMemo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierMemo.Click, mnu_ModifierMemo.Click
		_Win_Memo.Memo_Modifier()
	End Sub

	Private Sub mnu_SupprimerMemo_Click(ByVal Sender As Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerMemo.Click, mnu_SupprimerMemo.Click
		_Win_Memo.Memo_Supprimer()
	End Sub

End Class
