' Manages the contact, memo, competitor and partner lists shown on the opportunity detail form.
' Contact actions go to the main form with the contact grid, and memo actions go to the _Win_Memo
' helper after it receives the opportunity's company id. The competitor and partner grids are
' built here: a table style is configured once, and each reload fills a typed dataset through an
' application-layer object for row_DetailOpport.id_opport. Each reload then rebinds a new
' DataView, sorts it by company name and selects the first row. Creating or editing opens a modal
' dialog that shares this form's contact and company datasets. On OK the list reloads, and on OK
' or Ignore the dialog can ask for a company or contact detail form to be opened.
#Region "Imports"

Imports System.Windows.Forms

Imports ReflexClient.StorageArea
Imports ReflexClient.Layer
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Kernel.ErrorManager
Imports CalreVo.Controls

#End Region

Partial Public Class frmDetailOpport
	Inherits System.Windows.Forms.Form


#Region "Contact"


	''' <summary>
	''' Cell formatter for the contact grid. It first applies the grid's standard row brushes. It
	''' then turns the text blue when column 0 holds True, but not on the selected row, so the
	''' selection colours are kept.
	''' </summary>
	Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

		gri_ListeContact.SetRowBrushes(e)

		' Both conditions are always evaluated because this uses And, not AndAlso; column 0 is
		' compared to True as a flag.
		If gri_ListeContact.Item(e.Row, 0) = True And e.RowState <> eDataGridRowState.Selected Then
			e.ForeBrush = Brushes.Blue
		End If

	End Sub


	Private Sub btn_ts_Contact_Nouveau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Contact_Nouveau.Click
		' Contact creation is delegated to the main form, seeded with the company of the
		' opportunity shown here.
		frmMain.DefInstance.Contact_Nouveau(row_DetailOpport.id_societe, 0, "")
	End Sub


	Private Sub btn_ts_Contact_Modifier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Contact_Modifier.Click
		' The grid itself is passed so the main form can read the current selection.
		frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
	End Sub


	Private Sub btn_ts_Contact_Supprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Contact_Supprimer.Click
		frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
	End Sub


	Private Sub btn_ts_Contact_Favoris_Ajouter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Contact_Favoris_Ajouter.Click, mnu_AjouterFavorisContact.Click, pop_ts_AjouterFavorisContact.Click
		frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)
	End Sub


	Private Sub btn_ts_Contact_Favoris_Retirer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Contact_Favoris_Retirer.Click, mnu_RetirerFavorisContact.Click, pop_ts_RetirerFavorisContact.Click
		frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)
	End Sub


	''' <summary>
	''' Double-clicking a row does the same as the Modify button.
	''' </summary>
	Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.DoubleClick
		frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
	End Sub


	''' <summary>
	''' The background double-click shortcut is allowed only while the New Contact menu item is
	''' enabled, so it follows the same permission as the menu.
	''' </summary>
	Private Sub gri_Listecontact_BackgroundDoubleClick() Handles gri_ListeContact.BackgroundDoubleClick
		If mnu_NouveauContact.Enabled Then frmMain.DefInstance.Contact_Nouveau(row_DetailOpport.id_societe, 0, "")
	End Sub


	''' <summary>
	''' Shows the clicked cell's value as the grid tooltip. A DBNull cell is skipped, so the
	''' previous tooltip text stays.
	''' </summary>
	Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.LeftClick
		If IsDBNull(gri_ListeContact.Item(e.Row, e.Column)) = False Then
			_ToolTip.SetToolTip(gri_ListeContact, gri_ListeContact.Item(e.Row, e.Column))
		End If
	End Sub


	''' <summary>
	''' Delete removes the contact only when the delete menu item is enabled; otherwise the key is
	''' ignored.
	''' </summary>
	Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeContact.KeyDown
		If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerContact.Enabled Then
			frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
		End If
	End Sub


#End Region

#Region "Memo"

	''' <summary>
	''' Id_Societe is set before each create or edit because _Win_Memo is a shared helper and must
	''' work on the current company. The delete calls do not set it.
	''' </summary>
	Private Sub gri_ListeMemo_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
		_Win_Memo.Id_Societe = row_DetailOpport.id_societe
		_Win_Memo.Memo_Modifier()
	End Sub


	''' <summary>
	''' As with contacts, creation by background double-click depends on the New Memo menu item
	''' being enabled.
	''' </summary>
	Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
		If mnu_NouveauMemo.Enabled = True Then
			_Win_Memo.Id_Societe = row_DetailOpport.id_societe
			_Win_Memo.Memo_Nouveau()
		End If
	End Sub


	Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
		If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerMemo.Enabled Then
			_Win_Memo.Memo_Supprimer()
		End If
	End Sub


	''' <summary>
	''' Both filter combos refilter the memo list. The _FormulaireCharge guard prevents filtering
	''' from selection changes that fire before the form has finished loading.
	''' </summary>
	Private Sub cbo_CategorieMemo_SelectedIndexChanged(Byval sender As System.Object, Byval e As System.EventArgs) Handles cbo_CategorieMemo.SelectedIndexChanged, cbo_UserCreationMemo.SelectedIndexChanged
		If _FormulaireCharge Then _Win_Memo.Filtrer_Liste()
	End Sub



	''' <summary>
	''' A double-click on the memo viewer is detected from MouseDown with two clicks of the left
	''' button, and it opens the memo for editing.
	''' </summary>
	Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
		If e.Button = MouseButtons.Left And e.Clicks = 2 Then
			_Win_Memo.Id_Societe = row_DetailOpport.id_societe
			_Win_Memo.Memo_Modifier()
		End If
	End Sub


	Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Memo_Nouveau.Click
		_Win_Memo.Id_Societe = row_DetailOpport.id_societe
		_Win_Memo.Memo_Nouveau()
	End Sub


	Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Memo_Modifier.Click
		_Win_Memo.Id_Societe = row_DetailOpport.id_societe
		_Win_Memo.Memo_Modifier()
	End Sub


	Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_ts_Memo_Supprimer.Click
		_Win_Memo.Memo_Supprimer()
	End Sub


	''' <summary>
	''' The menu item and its popup counterpart share one handler, as do the edit and delete pairs
	''' below.
	''' </summary>
	Private Sub mnu_NouveauMemo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_NouveauMemo.Click, pop_ts_nouveauMemo.Click
		_Win_Memo.Id_Societe = row_DetailOpport.id_societe
		_Win_Memo.Memo_Nouveau()
	End Sub


	Private Sub mnu_ModifierMemo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ModifierMemo.Click, pop_ts_ModifierMemo.Click
		_Win_Memo.Id_Societe = row_DetailOpport.id_societe
		_Win_Memo.Memo_Modifier()
	End Sub


	Private Sub mnu_SupprimerMemo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_SupprimerMemo.Click, pop_ts_SupprimerMemo.Click
		_Win_Memo.Memo_Supprimer()
	End Sub

#End Region

#Region "Concurrence"

	''' <summary>
	''' Builds the competitor grid's table style with five text columns. The array is declared with
	''' bound 5, so slots 1 to 5 are used and slot 0 stays empty. Each column is built with its
	''' index and sends its CellFormat event to Opport_conc_FormatterCellules.
	''' </summary>
	Private Sub Opport_conc_Init_Grille()

		Dim oDataGridTable As System.Windows.Forms.DataGridTableStyle = New System.Windows.Forms.DataGridTableStyle
		Dim tboCol(5) As VSDataGridTextBoxColumn
		Dim i As Integer

		For i = 1 To 5
			tboCol(i) = New VSDataGridTextBoxColumn(i)
			AddHandler tboCol(i).CellFormat, AddressOf Opport_conc_FormatterCellules
		Next

		lbl_ts_Concurrent_Titre.Text = g_Local.GetText("_#0171", "Liste de la concurrence")

		With gri_ListeOpportConc
			' The style is added to the grid before it is filled; the settings below apply because
			' they change the same style object.
			.TableStyles.Add(oDataGridTable)
			With oDataGridTable
				.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {tboCol(1), tboCol(2), tboCol(3), tboCol(4), tboCol(5)})
				.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
				.HeaderForeColor = System.Drawing.SystemColors.ControlText
				' MappingName ties this style to the crmd_opport_conc table exposed through
				' dv_ListeOpportConc.
				.MappingName = "crmd_Opport_conc"
				.ReadOnly = True
				.RowHeadersVisible = False
				.AllowSorting = True
			End With

			With tboCol(1)
				.HeaderText = g_Local.GetText("_#0172", "Concurrent")
				.MappingName = "lib_societe"
				.Width = 120
			End With

			With tboCol(2)
				.HeaderText = g_Local.GetText("_#0129", "Objet")
				.MappingName = "objet_conc"
				.Width = 120
			End With

			With tboCol(3)
				.HeaderText = g_Local.GetText("_#0173", "Niveau")
				.MappingName = "lib_niv_concur"
				.Width = 80
			End With

			With tboCol(4)
				.HeaderText = g_Local.GetText("_#0174", "Montant estimé")
				.MappingName = "montant_eval"
				' The estimated amount is shown as a number with thousands separators and
				' right-aligned. Zero is displayed as a value rather than left blank, and the
				' application's currency symbol is appended as the unit.
				.ColumnType = eTextBoxColumnType.Numeric
				.ThousandsVisible = True
				.ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
				.TextAlignment = System.Drawing.StringAlignment.Far
				.RightUnit = g_AppLayer.Symb_Devise
				.Width = 90
			End With

			With tboCol(5)
				.HeaderText = g_Local.GetText("_#0158", "Commentaire")
				.MappingName = "memo_conc"
				.Width = 220
			End With
		End With

	End Sub


	''' <summary>
	''' Empties the competitor dataset and binds an empty view the same way a load does. This means
	''' dv_ListeOpportConc is set before filtering or row lookups use it.
	''' </summary>
	Public Sub Opport_conc_Init_Liste()
		ds_ListeOpportConc.Clear()
		dv_ListeOpportConc = New DataView
		dv_ListeOpportConc.Table = ds_ListeOpportConc.crmd_opport_conc
		gri_ListeOpportConc.DataSource = dv_ListeOpportConc
		gri_ListeOpportConc.DataMember = ""
		Opport_conc_Filtrer_Liste()
	End Sub


	''' <summary>
	''' Reloads the competitors of the current opportunity. A new DataView is created and bound on
	''' every load. DataMember is empty because the view itself is the data source.
	''' </summary>
	Public Sub Opport_conc_Charger_Liste()

		_App_OpportConc.Fill_Liste_Opport_Conc(ds_ListeOpportConc, row_DetailOpport.id_opport)

		dv_ListeOpportConc = New DataView
		dv_ListeOpportConc.Table = ds_ListeOpportConc.crmd_opport_conc
		gri_ListeOpportConc.DataSource = dv_ListeOpportConc
		gri_ListeOpportConc.DataMember = ""

		Opport_conc_Filtrer_Liste()

	End Sub


	''' <summary>
	''' Clears any row filter and sorts by company name, then selects the first row only when the
	''' view has rows. For example, with three competitors row 0 becomes selected; with none,
	''' nothing is selected. The status bar is refreshed last so it reflects the reloaded list.
	''' </summary>
	Private Sub Opport_conc_Filtrer_Liste()

		dv_ListeOpportConc.RowFilter = ""
		dv_ListeOpportConc.Sort = "lib_societe"
		If dv_ListeOpportConc.Count > 0 Then gri_ListeOpportConc.Select(0)
		Formulaire_Rafraichir_Bar_Statut()

	End Sub


	''' <summary>
	''' Competitor rows get only the standard row brushes, with no extra highlighting as in the
	''' contact grid.
	''' </summary>
	Private Sub Opport_conc_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

		gri_ListeOpportConc.SetRowBrushes(e)

	End Sub


	Private Sub gri_ListeOpportconc_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportConc.DoubleClick
		Opport_conc_Modifier()
	End Sub


	''' <summary>
	''' Creation by background double-click requires the New Competitor menu item to be enabled.
	''' </summary>
	Private Sub gri_ListeOpportConc_BackgroundDoubleClick() Handles gri_ListeOpportConc.BackgroundDoubleClick
		If mnu_NouveauConcurrent.Enabled Then Opport_conc_Nouveau()
	End Sub


	''' <summary>
	''' Tooltip handling is the same as in the contact grid; DBNull cells leave the old tooltip in
	''' place.
	''' </summary>
	Private Sub gri_ListeOpportconc_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportConc.LeftClick
		If IsDBNull(gri_ListeOpportConc.Item(e.Row, e.Column)) = False Then
			_ToolTip.SetToolTip(gri_ListeOpportConc, gri_ListeOpportConc.Item(e.Row, e.Column))
		End If
	End Sub


	Private Sub gri_ListeOpportconc_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpportConc.KeyDown
		If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerConcurrent.Enabled Then
			Opport_conc_Supprimer()
		End If
	End Sub


	''' <summary>
	''' Opens the competitor dialog in creation mode, with id 0 and this opportunity's id. If
	''' Formulaire_Configurer returns False, the dialog is never shown but is still disposed.
	''' </summary>
	Public Sub Opport_conc_Nouveau()

		Dim frmDialogRef As New frmDialogOpportConc
		Dim res As System.Windows.Forms.DialogResult
		Dim row_Societe As dsSociete1.crmd_societeRow

		With frmDialogRef
			._Id_Opport = row_DetailOpport.id_opport
			._Id_Opport_conc = 0
			.ds_ListeContact = Me.ds_ListeContact
			.ds_ListeSociete = Me.ds_ListeSociete

			.StartPosition = FormStartPosition.CenterParent

			If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) = True Then
				res = .ShowDialog
				If res = System.Windows.Forms.DialogResult.OK Then
					' After a successful save, the own list is reloaded and any open company or
					' group detail window is refreshed. The group id comes from ds_ListeSociete,
					' and 0 is passed when the company is not found there. BringToFront after each
					' refresh keeps this form in front.
					Opport_conc_Charger_Liste()

					' Rafraichir les listes concurrence
					If Not frmDetailSociete.DefInstance Is Nothing Then
						frmDetailSociete.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(row_DetailOpport.id_societe)
						Me.BringToFront()
					End If
					If Not frmDetailGroupe.DefInstance Is Nothing Then
						row_Societe = Me.ds_ListeSociete.crmd_societe.FindByid_societe(row_DetailOpport.id_societe)
						If Not row_Societe Is Nothing Then
							frmDetailGroupe.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(row_Societe.id_groupe)
						Else
							frmDetailGroupe.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(0)
						End If
						Me.BringToFront()
					End If
				End If

				' Ignore also reaches this point, so the dialog can close without saving and still
				' request a detail form. The company takes priority: with _Id_Societe_Zoom 12 and
				' _Id_Contact_Zoom 5, only company 12 is opened.
				If res = System.Windows.Forms.DialogResult.OK Or res = System.Windows.Forms.DialogResult.Ignore Then
					If ._Id_Societe_Zoom > 0 Then
						Formulaire_Zoom_Societe(._Id_Societe_Zoom)
					ElseIf ._Id_Contact_Zoom > 0 Then
						Formulaire_Zoom_Contact(._Id_Contact_Zoom)
					End If
				End If

			End If
			' Disposal is explicit because a form shown with ShowDialog is not disposed when it
			' closes.
			.Dispose()
		End With

	End Sub

	''' <summary>
	''' Edits the competitor on the grid's current row. CurrentRowIndex -1 means no row, and the
	''' method exits. The index is read from dv_ListeOpportConc, which works because the grid is
	''' bound to that same sorted view. Unlike creation, a successful edit reloads only this list
	''' and does not refresh the company or group windows.
	''' </summary>
	Public Sub Opport_conc_Modifier()

		Dim frmDialogRef As New frmDialogOpportConc
		Dim drwSel As DataRowView
		Dim res As System.Windows.Forms.DialogResult
		Dim row As dsOpportConc1.crmd_opport_concRow

		If gri_ListeOpportConc.CurrentRowIndex = -1 Then Exit Sub
		drwSel = Me.dv_ListeOpportConc.Item(Me.gri_ListeOpportConc.CurrentRowIndex)
		row = drwSel.Row

		With frmDialogRef
			._Id_Opport = row_DetailOpport.id_opport
			._Id_Opport_conc = row.id_opport_conc
			.ds_ListeContact = Me.ds_ListeContact
			.ds_ListeSociete = Me.ds_ListeSociete

			.StartPosition = FormStartPosition.CenterParent
			If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) = True Then
				res = .ShowDialog
				If res = System.Windows.Forms.DialogResult.OK Then
					Opport_conc_Charger_Liste()
				End If

				If res = System.Windows.Forms.DialogResult.OK Or res = System.Windows.Forms.DialogResult.Ignore Then
					If ._Id_Societe_Zoom > 0 Then
						Formulaire_Zoom_Societe(._Id_Societe_Zoom)
					ElseIf ._Id_Contact_Zoom > 0 Then
						Formulaire_Zoom_Contact(._Id_Contact_Zoom)
					End If
				End If

			End If
			.Dispose()
		End With

	End Sub


	''' <summary>
	''' Deletes the current competitor after a Yes/No confirmation that names its company. The
	''' company row is looked up before removal so the group id is still available for the refresh.
	''' On success the list reloads, the company window is refreshed with -1, and the group window
	''' with the group id, or -1 when the company is unknown.
	''' </summary>
	Public Sub Opport_conc_Supprimer()

		Dim drwSel As DataRowView
		Dim msg, titre As String
		Dim row As dsOpportConc1.crmd_opport_concRow
		Dim row_Societe As dsSociete1.crmd_societeRow

		If Me.gri_ListeOpportConc.CurrentRowIndex = -1 Then Exit Sub
		drwSel = Me.dv_ListeOpportConc.Item(Me.gri_ListeOpportConc.CurrentRowIndex)
		row = CType(drwSel.Row, dsOpportConc1.crmd_opport_concRow)
		row_Societe = ds_ListeSociete.crmd_societe.FindByid_societe(row_DetailOpport.id_societe)

		titre = g_Local.GetText("_#0175", "Suppression d'une concurrence")
		msg = g_Local.GetText("_#0176", "%1 va être supprimé de la liste de la concurrence.", New String() {row.lib_societe}) + Chr(13) & Chr(10) & g_Local.GetText("_#0044", "Confirmez-vous ?")
		If MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, titre) = MsgBoxResult.No Then
			Exit Sub
		End If

		If _App_OpportConc.Remove_opport_conc(row.id_opport_conc) = True Then
			Opport_conc_Charger_Liste()

			If Not frmDetailSociete.DefInstance Is Nothing Then
				frmDetailSociete.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(-1)
				Me.BringToFront()
			End If

			If Not frmDetailGroupe.DefInstance Is Nothing Then
				If Not row_Societe Is Nothing Then
					frmDetailGroupe.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(row_Societe.id_groupe)
				Else
					frmDetailGroupe.DefInstance.Opport_Conc_Externe_Rafraichir_Liste(-1)
				End If
				Me.BringToFront()
			End If
		Else
			titre = g_Local.GetText("_#0175", "Suppression d'une concurrence")
			' On failure, the message is built from the application layer's ErrorMsg and no list
			' is reloaded.
			msg = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_OpportConc.ErrorMsg
			MsgBox(msg, MsgBoxStyle.Critical, titre)
		End If

	End Sub


	''' <summary>
	''' The toolbar buttons call the same routines as the grid's double-click and Delete key.
	''' </summary>
	Private Sub btn_ts_Concurrent_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Concurrent_Nouveau.Click
		Opport_conc_Nouveau()
	End Sub

	Private Sub btn_ts_Concurrent_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Concurrent_Modifier.Click
		Opport_conc_Modifier()
	End Sub

	Private Sub btn_ts_Concurrent_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Concurrent_Supprimer.Click
		Opport_conc_Supprimer()
	End Sub


#End Region

#Region "Partenariat"

	''' <summary>
	''' Builds the partner grid's style in the same way as the competitor grid, using three columns
	''' and no amount column. Slots 1 to 3 of the array are used, and each column's formatting goes
	''' to Opport_part_FormatterCellules.
	''' </summary>
	Private Sub Opport_part_Init_Grille()

		Dim oDataGridTable As System.Windows.Forms.DataGridTableStyle = New System.Windows.Forms.DataGridTableStyle
		Dim tboCol(3) As VSDataGridTextBoxColumn
		Dim i As Integer

		For i = 1 To 3
			tboCol(i) = New VSDataGridTextBoxColumn(i)
			AddHandler tboCol(i).CellFormat, AddressOf Opport_part_FormatterCellules
		Next

		lbl_ts_Partenaire_Titre.Text = g_Local.GetText("_#0177", "Liste des partenariats")

		With gri_ListeOpportPart
			.TableStyles.Add(oDataGridTable)
			With oDataGridTable
				.GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {tboCol(1), tboCol(2), tboCol(3)})
				.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
				.HeaderForeColor = System.Drawing.SystemColors.ControlText
				.MappingName = "crmd_Opport_part"
				.ReadOnly = True
				.RowHeadersVisible = False
				.AllowSorting = True
			End With

			With tboCol(1)
				.HeaderText = g_Local.GetText("_#0178", "Partenaire")
				.MappingName = "lib_societe"
				.Width = 120
			End With
			With tboCol(2)
				.HeaderText = g_Local.GetText("_#0129", "Objet")
				.MappingName = "objet_part"
				.Width = 120
			End With
			With tboCol(3)
				.HeaderText = g_Local.GetText("_#0158", "Commentaire")
				.MappingName = "memo_part"
				.Width = 350
			End With
		End With

	End Sub


	''' <summary>
	''' Binds an empty partner list so dv_ListeOpportPart exists before any reload or row lookup.
	''' </summary>
	Public Sub Opport_part_Init_Liste()
		ds_ListeOpportPart.Clear()
		dv_ListeOpportPart = New DataView
		dv_ListeOpportPart.Table = ds_ListeOpportPart.crmd_opport_part
		gri_ListeOpportPart.DataSource = dv_ListeOpportPart
		gri_ListeOpportPart.DataMember = ""
		Opport_part_Filtrer_Liste()
	End Sub

	''' <summary>
	''' Reloads the current opportunity's partners, then rebinds a new DataView and applies the
	''' standard filter and sort.
	''' </summary>
	Public Sub Opport_part_Charger_Liste()

		_App_Opportpart.Fill_Liste_Opport_Part(ds_ListeOpportPart, row_DetailOpport.id_opport)

		dv_ListeOpportPart = New DataView
		dv_ListeOpportPart.Table = ds_ListeOpportPart.crmd_opport_part
		gri_ListeOpportPart.DataSource = dv_ListeOpportPart
		gri_ListeOpportPart.DataMember = ""

		Opport_part_Filtrer_Liste()

	End Sub


	''' <summary>
	''' Same rules as the competitor filter: no row filter, sort by company name, select row 0 when
	''' any row exists, then refresh the status bar.
	''' </summary>
	Private Sub Opport_part_Filtrer_Liste()

		dv_ListeOpportPart.RowFilter = ""
		dv_ListeOpportPart.Sort = "lib_societe"
		If dv_ListeOpportPart.Count > 0 Then gri_ListeOpportPart.Select(0)
		Formulaire_Rafraichir_Bar_Statut()

	End Sub


	Private Sub Opport_part_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

		gri_ListeOpportPart.SetRowBrushes(e)

	End Sub


	Private Sub gri_ListeOpportpart_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportPart.DoubleClick
		Opport_part_Modifier()
	End Sub


	''' <summary>
	''' Creation by background double-click requires the New Partner menu item to be enabled.
	''' </summary>
	Private Sub gri_ListeOpportpart_BackgroundDoubleClick() Handles gri_ListeOpportPart.BackgroundDoubleClick
		If mnu_NouveauPartenaire.Enabled Then Opport_part_Nouveau()
	End Sub


	Private Sub gri_ListeOpportpart_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpportPart.LeftClick
		If IsDBNull(gri_ListeOpportPart.Item(e.Row, e.Column)) = False Then
			_ToolTip.SetToolTip(gri_ListeOpportPart, gri_ListeOpportPart.Item(e.Row, e.Column))
		End If
	End Sub


	''' <summary>
	''' Delete acts only while the partner delete menu item is enabled.
	''' </summary>
	Private Sub gri_ListeOpportpart_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpportPart.KeyDown
		If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerPartenaire.Enabled Then
			Opport_part_Supprimer()
		End If
	End Sub


	''' <summary>
	''' Mirrors competitor creation for partners. After OK, the list reloads and the partner lists
	''' in open company and group windows are refreshed, with 0 as the group id when the company is
	''' not in ds_ListeSociete.
	''' </summary>
	Public Sub Opport_part_Nouveau()

		Dim frmDialogRef As New frmDialogOpportPart
		Dim res As System.Windows.Forms.DialogResult
		Dim row_Societe As dsSociete1.crmd_societeRow

		With frmDialogRef
			._Id_Opport = row_DetailOpport.id_opport
			._Id_Opport_Part = 0
			.ds_ListeContact = Me.ds_ListeContact
			.ds_ListeSociete = Me.ds_ListeSociete

			.StartPosition = FormStartPosition.CenterParent

			If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) = True Then
				res = .ShowDialog()
				If res = System.Windows.Forms.DialogResult.OK Then
					Opport_part_Charger_Liste()

					' Rafraichir les listes partenariat
					If Not frmDetailSociete.DefInstance Is Nothing Then
						frmDetailSociete.DefInstance.Opport_Part_Externe_Rafraichir_Liste(row_DetailOpport.id_societe)
						Me.BringToFront()
					End If
					If Not frmDetailGroupe.DefInstance Is Nothing Then
						row_Societe = Me.ds_ListeSociete.crmd_societe.FindByid_societe(row_DetailOpport.id_societe)
						If Not row_Societe Is Nothing Then
							frmDetailGroupe.DefInstance.Opport_Part_Externe_Rafraichir_Liste(row_Societe.id_groupe)
						Else
							frmDetailGroupe.DefInstance.Opport_Part_Externe_Rafraichir_Liste(0)
						End If
						Me.BringToFront()
					End If
				End If
				' OK or Ignore can request a detail form, and a company takes priority over a
				' contact.
				If res = System.Windows.Forms.DialogResult.OK Or res = System.Windows.Forms.DialogResult.Ignore Then
					If ._Id_Societe_Zoom > 0 Then
						Formulaire_Zoom_Societe(._Id_Societe_Zoom)
					ElseIf ._Id_Contact_Zoom > 0 Then
						Formulaire_Zoom_Contact(._Id_Contact_Zoom)
					End If
				End If
			End If
			.Dispose()
		End With

	End Sub

	''' <summary>
	''' Edits the partner on the current grid row and exits when CurrentRowIndex is -1. After OK,
	''' only this list reloads.
	''' </summary>
	Public Sub Opport_part_Modifier()

		Dim frmDialogRef As New frmDialogOpportPart
		Dim drwSel As System.Data.DataRowView
		Dim res As System.Windows.Forms.DialogResult
		Dim row As dsOpportPart1.crmd_opport_partRow

		If gri_ListeOpportPart.CurrentRowIndex = -1 Then Exit Sub
		drwSel = Me.dv_ListeOpportPart.Item(Me.gri_ListeOpportPart.CurrentRowIndex)
		row = drwSel.Row

		With frmDialogRef
			._Id_Opport = row_DetailOpport.id_opport
			._Id_Opport_Part = row.id_opport_part
			.ds_ListeContact = Me.ds_ListeContact
			.ds_ListeSociete = Me.ds_ListeSociete

			.StartPosition = FormStartPosition.CenterParent
			If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) = True Then
				res = .ShowDialog
				If res = System.Windows.Forms.DialogResult.OK Then
					Opport_part_Charger_Liste()
				End If

				If res = System.Windows.Forms.DialogResult.OK Or res = System.Windows.Forms.DialogResult.Ignore Then
					If ._Id_Societe_Zoom > 0 Then
						Formulaire_Zoom_Societe(._Id_Societe_Zoom)
					ElseIf ._Id_Contact_Zoom > 0 Then
						Formulaire_Zoom_Contact(._Id_Contact_Zoom)
					End If
				End If

			End If
			.Dispose()
		End With

	End Sub

#End Region

#Region "Invocation de fiches detail"
	''' <summary>
	''' Opens the company detail form on one company. The main form first prepares the detail form,
	''' and the navigation list is then reset to hold just this id. If configuration fails, the
	''' method returns before the form is shown.
	''' </summary>
	Private Sub Formulaire_Zoom_Societe(ByVal p_Id_Societe As Integer)

		frmMain.DefInstance.Societe_plug_formulaire_detail()

		With frmDetailSociete.DefInstance
			._oNavigation.Reset(0)
			._oNavigation.Add(p_Id_Societe)
			If .Formulaire_Configurer(eModeSaisie.Modification, eSchemaTypeRelation.Aucun, False) = False Then Exit Sub
		End With

		frmMain.DefInstance.Societe_show_formulaire_detail()

	End Sub

	''' <summary>
	''' Same sequence for a contact: prepare, reset navigation to the single contact id, configure
	''' in modification mode, and show only when configuration succeeds.
	''' </summary>
	Private Sub Formulaire_Zoom_Contact(ByVal p_Id_contact As Integer)

		frmMain.DefInstance.Contact_plug_formulaire_detail()

		With frmDetailContact.DefInstance
			._oNavigation.Reset(0)
			._oNavigation.Add(p_Id_contact)
			If .Formulaire_Configurer(eModeSaisie.Modification, False) = False Then Exit Sub
		End With

		frmMain.DefInstance.Contact_show_formulaire_detail()

	End Sub
#End Region
End Class
