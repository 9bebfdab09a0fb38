' Drives the two grids on the group detail form: the group's opportunities and the competitors
' linked to the group. For opportunities, Opport_Init_Grille builds the columns and hooks the cell
' formatter. Opport_Charger_Liste binds a new DataView over crmd_opport_info, and
' Opport_Filtrer_Liste narrows it and recomputes the totals shown with the status bar. Grid events
' route to editing or deleting through the shared frmDetailOpport instance, filling its navigation
' list from the selection. The competitor grid is filled through _App_Societe, marked with
' favourites, then filtered to visible rows sorted by company name.
Option Strict Off
Option Explicit On

Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports CalreVo.Controls

Partial Public Class frmDetailGroupe
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Each of the twelve columns gets its own index as constructor argument and the same
	''' CellFormat handler. The style only takes effect because its MappingName matches the name of
	''' the table the grid is bound to.
	''' </summary>
	Private Sub Opport_Init_Grille()
		Dim oGridStyle As New DataGridTableStyle
		Dim oColumns(11) As VSDataGridTextBoxColumn
		Dim iCpt As Integer

        For iCpt = 0 To 11
            oColumns(iCpt) = New VSDataGridTextBoxColumn(iCpt)
            AddHandler oColumns(iCpt).CellFormat, AddressOf Opport_Formatter_Cellules
        Next iCpt

		lbl_ts_Opport_Titre.Text = g_Local.GetText("_#0135", "Liste des opportunités du groupe")

        gri_ListeOpport.TableStyles.Add(oGridStyle)

        With oGridStyle
            .GridColumnStyles.AddRange(oColumns)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_opport_info"
            .ReadOnly = True
            .RowHeadersVisible = False

            .AllowSorting = True
        End With

        ' The rang value itself is used as the image index into ima_Led by the formatter.
        With oColumns(0)
            .HeaderText = ""
            .MappingName = "rang"
            .Width = 52
            .ImageList = ima_Led
        End With

        With oColumns(1)
            .HeaderText = "%"
            .MappingName = "probabilite"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            ' A probability of zero shows as an empty cell rather than "0 %".
            .ZeroValue = eTextBoxZero.Display_EmptyString
            .RightUnit = "%"
            .Width = 35
        End With

        With oColumns(2)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With

        With oColumns(3)
            .HeaderText = g_Local.GetText("_#0128", "Etape de vente")
            .MappingName = "lib_etape_vente"
            .Width = 60
        End With

        With oColumns(4)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 60
            .Autosize = True
        End With

        With oColumns(5)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 60
            .Autosize = True
        End With

        With oColumns(6)
            .HeaderText = g_Local.GetText("_#0165", "Montant")
            .MappingName = "montant"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        With oColumns(7)
            .HeaderText = g_Local.GetText("_#0131", "Mt pondéré")
            .MappingName = "montant_pondere"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .RightUnit = g_AppLayer.Symb_Devise
            .ThousandsVisible = True
            .Width = 70
        End With

        ' Hidden at width 0 but still read by the formatter at position 8 to grey closed
        ' opportunities, so moving it changes which value colours the row.
        With oColumns(8)
            .HeaderText = ""
            .MappingName = "id_etat_opport"
            .Width = 0
        End With

        With oColumns(9)
            .HeaderText = g_Local.GetText("_#0132", "Etat")
            .MappingName = "lib_etat_opport"
            .Width = 60
        End With

        With oColumns(10)
            .HeaderText = g_Local.GetText("_#0133", "Signature")
            .MappingName = "date_sign_prevue"
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        ' Hidden lateness flag read at position 11: 1 paints the row orange, 2 red.
        With oColumns(11)
            .HeaderText = ""
            .MappingName = "retard"
            .Width = 0
        End With

        gri_ListeOpport.CalcAutosize()

	End Sub

	''' <summary>
	''' SetRowBrushes sets the default brushes first and the checks below may override the text
	''' brush. A closed state wins over lateness: a row with id_etat_opport 3 and retard 2 is grey,
	''' not red. Selected rows get a lighter variant so text stays readable on the selection colour.
	''' </summary>
	Private Sub Opport_Formatter_Cellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

		gri_ListeOpport.SetRowBrushes(e)

        Select Case e.Column
            Case 0
                ' The cell value is cast straight to an image index, so it must fall inside the
                ' image list's range.
                e.ImageIndex = CType(gri_ListeOpport.Item(e.Row, 0), Integer)
            Case 2
                e.ImageIndex = CType(gri_ListeOpport.Item(e.Row, 2), Integer)
        End Select

        If gri_ListeOpport.Item(e.Row, 8) > 0 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightGray, Brushes.Gray)
        ElseIf gri_ListeOpport.Item(e.Row, 11) = 1 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Orange)
        ElseIf gri_ListeOpport.Item(e.Row, 11) = 2 Then
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, Brushes.Red)
        End If

    End Sub

	''' <summary>
	''' A new DataView starts with no RowFilter, so the group and visibility conditions only apply
	''' once Opport_Filtrer_Liste runs on it.
	''' </summary>
	Public Sub Opport_Charger_Liste()
		dv_ListeOpport = New DataView
		dv_ListeOpport.Table = ds_ListeOpport.crmd_opport_info

		gri_ListeOpport.DataSource = dv_ListeOpport
		gri_ListeOpport.DataMember = ""
	End Sub

	Private Sub gri_Listeopport_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.DoubleClick
		Opport_Modifier()
	End Sub

	''' <summary>
	''' The tooltip shows the full text of the clicked cell; DBNull cells are skipped and leave the
	''' previous tooltip in place.
	''' </summary>
	Private Sub gri_Listeopport_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick

		If Not IsDBNull(gri_ListeOpport.Item(e.Row, e.Column)) Then
			_ToolTip.SetToolTip(gri_ListeOpport, gri_ListeOpport.Item(e.Row, e.Column))
		End If

	End Sub

    ''' <summary>
    ''' Delete is tied to the menu item's Enabled state, so the key obeys the same rules as the
    ''' menu.
    ''' </summary>
    Private Sub gri_Listeopport_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles gri_ListeOpport.KeyDown
        If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerOpportunite.Enabled Then
            Opport_Supprimer()
        End If
    End Sub

	''' <summary>
	''' The selection sums are brought up to date before the status bar is redrawn.
	''' </summary>
	Private Sub gri_ListeOpport_SelectionChanged() Handles gri_ListeOpport.SelectionChanged
		Opport_Comptage_Selection()
		Formulaire_Rafraichir_Bar_Statut()
	End Sub

	''' <summary>
	''' Conditions are ANDed together. For group 42 with the closed checkbox cleared and the "mine"
	''' choice, only rows with id_opport &gt; 0, id_groupe 42, annule 0, id_etat_opport 0 and
	''' filtre_mes true stay visible.
	''' </summary>
	Private Sub Opport_Filtrer_Liste()

		Dim lstrFiltre As String = ""
		Dim lstrAdresse As String = ""
		Dim lstrMode As String = ""

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		' Selection is cleared first because row positions change once the filter is replaced.
		gri_ListeOpport.UnSelectAllRows()

        SqlTools.addAnd(lstrFiltre, " id_opport > 0")
        SqlTools.addAnd(lstrFiltre, " id_groupe = " + row_DetailGroupe.Id_Groupe.ToString)

        SqlTools.addAnd(lstrFiltre, " annule = 0 ")

		If chk_FiltreOpport_Cloture.Checked = False Then
			SqlTools.addAnd(lstrFiltre, " id_etat_opport = 0")
		End If

        ' A combo value matching none of the three constants adds no visibility condition.
        Select Case CShort(cbo_VoirOpport.SelectedValueMember)
            Case _iVoirOpport_Tous
                SqlTools.addAnd(lstrFiltre, " filtre_visible = true")
            Case _iVoirOpport_Equipe
                SqlTools.addAnd(lstrFiltre, " filtre_equipe = true")
            Case _iVoirOpport_Mes
                SqlTools.addAnd(lstrFiltre, " filtre_mes = true")
        End Select

		' An invalid filter expression falls back to showing the whole table, and the totals below
		' are then computed over every row.
		Try
			dv_ListeOpport.Table.CaseSensitive = False
			dv_ListeOpport.RowFilter = lstrFiltre
		Catch
			dv_ListeOpport.RowFilter = ""
			MsgBox("Interne error !")
        End Try

        ' Totals must follow the filter because Opport_Comptage_Total reuses the view's RowFilter.
        Opport_Comptage_Total()

		Formulaire_Rafraichir_Bar_Statut()

        If dv_ListeOpport.Count > 0 Then
            gri_ListeOpport.Select(0)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Compute is given the same expression as the view, so the totals match the visible rows. An
    ''' empty view is handled separately because SUM over no rows returns DBNull, which CInt cannot
    ''' convert. CInt rounds to the nearest integer, with halves going to the even value (1234.5
    ''' gives 1234).
    ''' </summary>
    Private Sub Opport_Comptage_Total()
        If dv_ListeOpport.Count = 0 Then
            _MtOpport_Total = 0
            _MtOpport_Pondere_Total = 0
        Else
            _MtOpport_Total = CInt(ds_ListeOpport.crmd_opport_info.Compute("SUM(montant)", dv_ListeOpport.RowFilter))
            _MtOpport_Pondere_Total = CInt(ds_ListeOpport.crmd_opport_info.Compute("SUM(montant_pondere)", dv_ListeOpport.RowFilter))
        End If
    End Sub

	''' <summary>
	''' The selection is walked from GetSelection_FirstRowIndex through GetSelection_NextRowIndex
	''' until -1. Each position is read through the DataView, so it follows the current sort and
	''' filter. With rows 0 and 2 selected holding amounts 100 and 250, _MtOpport_Selection becomes
	''' 350.
	''' </summary>
	Private Sub Opport_Comptage_Selection()
		Dim lintRow As Integer
		Dim lOD_row As DataRowView
		Dim lrowOpport As StorageArea.dsOpport1.crmd_opport_infoRow

		_MtOpport_Selection = 0
        _MtOpport_Pondere_Selection = 0
        lintRow = gri_ListeOpport.GetSelection_FirstRowIndex

        While lintRow > -1
            lOD_row = dv_ListeOpport.Item(lintRow)
            lrowOpport = CType(lOD_row.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
            _MtOpport_Selection += lrowOpport.montant
            _MtOpport_Pondere_Selection += lrowOpport.montant_pondere
            lintRow = gri_ListeOpport.GetSelection_NextRowIndex(lintRow)
        End While

	End Sub

    ''' <summary>
    ''' Called from outside the form. It does nothing when no group is loaded or the form is hidden,
    ''' and it recomputes totals without reapplying the filter.
    ''' </summary>
    Public Sub Opport_Externe_Rafraichir_Liste()
        If row_DetailGroupe Is Nothing Or Me.Visible = False Then Exit Sub

        Opport_Comptage_Total()
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

	''' <summary>
	''' Prepares the navigation list of the shared detail form, then shows it. A single selection
	''' loads every row of the view in display order, so the user can page through the whole list.
	''' Several selected rows load only those rows, and the index is set to whatever Add returned
	''' for the current row.
	''' </summary>
	Private Sub Opport_Modifier()
		frmMain.DefInstance.Opport_plug_formulaire_detail()

		Dim lOD_RowView As DataRowView
		Dim lrowOpport As StorageArea.dsOpport1.crmd_opport_infoRow
		Dim lintRowIndex As Integer
		Dim lintNavIndex As Integer
		Dim lintCount As Integer
		Dim iForm As frmDetailOpport = frmDetailOpport.DefInstance

		lintCount = gri_ListeOpport.GetSelection_Count

		' Nothing is opened when no row is selected.
		If lintCount = 0 Then Exit Sub

		If lintCount = 1 Then
            lintCount = dv_ListeOpport.Count
			If lintCount = 0 Then Exit Sub

			iForm._oNavigation.Reset(lintCount)
			iForm._oNavigation.Index = gri_ListeOpport.CurrentRowIndex

            For Each lOD_RowView In dv_ListeOpport
                lrowOpport = CType(lOD_RowView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
				iForm._oNavigation.Add(lrowOpport.Id_Opport)
			Next
		Else
			iForm._oNavigation.Reset(lintCount)
			lintRowIndex = gri_ListeOpport.GetSelection_FirstRowIndex
			While lintRowIndex > -1
                lOD_RowView = dv_ListeOpport.Item(lintRowIndex)
                lrowOpport = CType(lOD_RowView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
				lintNavIndex = iForm._oNavigation.Add(lrowOpport.Id_Opport)
				If lintRowIndex = gri_ListeOpport.CurrentRowIndex Then
					iForm._oNavigation.Index = lintNavIndex
				End If
				lintRowIndex = gri_ListeOpport.GetSelection_NextRowIndex(lintRowIndex)
			End While
        End If

        ' Forced company, establishment and contact ids are cleared so values left from earlier
        ' use of the shared form do not apply here.
        iForm._Id_Societe_Forcee = 0
        iForm._Id_Etablis_Force = 0
        iForm._Id_Contact_Force = 0

        ' When configuration fails, the form is never shown and the reference is not cleared.
        If Not iForm.Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
		iForm = Nothing

		frmMain.DefInstance.Opport_show_formulaire_detail()

	End Sub

	''' <summary>
	''' Ids, objects and positions are collected before any deletion, because each deletion can
	''' shift the positions of later rows.
	''' </summary>
	Private Sub Opport_Supprimer()
        Dim lintRemovedLine As Integer = 0

        frmMain.DefInstance.Opport_plug_formulaire_detail()

		Dim lintSelectionCount As Integer
		Dim lintCptActu As Integer
		Dim lrow As dsOpport1.crmd_opport_infoRow
		Dim lintRowIndex As Integer
        Dim larrRowIndex() As Integer
        Dim larrOpporId() As Integer
        Dim larrObjet() As String
        Dim iForm As frmDetailOpport = frmDetailOpport.DefInstance

        lintSelectionCount = gri_ListeOpport.GetSelection_Count

        If lintSelectionCount = 0 Then Exit Sub

        ' The arrays are sized from GetSelection_Count, which has to agree with the number of rows
        ' the selection walk returns.
        ReDim larrRowIndex(lintSelectionCount - 1)
        ReDim larrOpporId(lintSelectionCount - 1)
        ReDim larrObjet(lintSelectionCount - 1)

        lintCptActu = -1

        lintRowIndex = gri_ListeOpport.GetSelection_FirstRowIndex
        While lintRowIndex > -1
            lrow = CType(dv_ListeOpport.Item(lintRowIndex).Row, StorageArea.dsOpport1.crmd_opport_infoRow)
            lintCptActu += 1
            larrRowIndex(lintCptActu) = lintRowIndex
            larrOpporId(lintCptActu) = lrow.Id_Opport
            larrObjet(lintCptActu) = lrow.Objet
            lintRowIndex = gri_ListeOpport.GetSelection_NextRowIndex(lintRowIndex)
        End While
        ' On les supprimes 1 par 1
        For lintCptActu = 0 To lintSelectionCount - 1
            ' A refused or failed deletion leaves the offset unchanged, since that row is still
            ' present.
            If iForm.Opport_Externe_Supprimer(larrOpporId(lintCptActu), larrObjet(lintCptActu)) Then
                gri_ListeOpport.UnselectRemovedRow(larrRowIndex(lintCptActu) - lintRemovedLine)
                lintRemovedLine += 1
            End If
        Next

        iForm = Nothing
    End Sub

    ''' <summary>
    ''' Toggling the closed filter rebuilds the row filter at once.
    ''' </summary>
    Private Sub chk_FiltreOpport_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles chk_FiltreOpport_Cloture.Click
        Opport_Filtrer_Liste()
    End Sub

    Private Sub btn_ts_Opport_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Modifier.Click
        Opport_Modifier()
    End Sub

    Private Sub btn_ts_Opport_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Supprimer.Click
        Opport_Supprimer()
    End Sub

	''' <summary>
	''' Every row of company p_id_societe gets this group's id when p_blnAjout is true, and 0
	''' otherwise. AcceptChanges leaves each edit unchanged rather than pending. A row set to 0 no
	''' longer matches the id_groupe condition of the filter and drops out of the view. Nothing
	''' happens when the view is empty, even if the table holds matching rows.
	''' </summary>
	Private Sub Opport_Rafraichir_Liste_Update(ByVal p_id_societe As Integer, ByVal p_blnAjout As Boolean)

		Dim lCol As StorageArea.dsOpport1.crmd_opport_infoRow
		Dim lRows() As DataRow

		' TopMost is raised for the duration of the update, then dropped, and the form is brought
		' to the front.
		Me.TopMost = True

        If dv_ListeOpport.Count > 0 Then

            lRows = ds_ListeOpport.crmd_opport_info.Select("id_societe = " + p_id_societe.ToString)
            Dim i As Integer
            For i = 0 To lRows.Length - 1

                lCol = CType(lRows(i), StorageArea.dsOpport1.crmd_opport_infoRow)

                If Not lCol Is Nothing Then
                    With lCol
                        If p_blnAjout Then
                            .id_groupe = row_DetailGroupe.Id_Groupe
                        Else
                            .id_groupe = 0
                        End If
                        .AcceptChanges()
                    End With
                End If
            Next i
        End If
        Me.TopMost = False
        Me.BringToFront()

	End Sub

    ' Concurrents

	Private Sub Opport_conc_Init_Grille()

		' Slot 0 of the array stays empty: only columns 1 to 9 are created and added. Grid
		' positions therefore run one below the constructor numbers.
		Dim oGridStyle As New DataGridTableStyle
		Dim oColumns(9) As VSDataGridTextBoxColumn
		Dim iCpt As Integer

		For iCpt = 1 To 9
			oColumns(iCpt) = New VSDataGridTextBoxColumn(iCpt)
			AddHandler oColumns(iCpt).CellFormat, AddressOf Opport_conc_FormatterCellules
		Next iCpt

		lbl_ts_Concurrent_Titre.Text = g_Local.GetText("_#0136", "Liste de nos concurrents pour ce groupe")

        gri_ListeConc.TableStyles.Add(oGridStyle)

        With oGridStyle
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {oColumns(1), oColumns(2), _
                                                                    oColumns(3), oColumns(4), _
                                                                    oColumns(5), oColumns(6), _
                                                                    oColumns(7), oColumns(8), oColumns(9)})
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With oColumns(1)
            .HeaderText = ""
            .MappingName = "favori"
            .Width = 0
        End With

        With oColumns(2)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
        End With

        With oColumns(3)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = "lib_groupe"
            .Width = 70
        End With

        With oColumns(4)
            .HeaderText = g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            ' The width equals the image width so the potential icon fills the column.
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With

        With oColumns(5)
            .HeaderText = g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With

        With oColumns(6)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 85
        End With

        With oColumns(7)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 65
        End With

        With oColumns(8)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 75
        End With

        With oColumns(9)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

    End Sub

    ''' <summary>
    ''' The case label 4 equals the number given to the potential column's constructor. Item(e.Row,
    ''' 3) reads that column by its grid position, because slot 0 was never added.
    ''' </summary>
    Private Sub Opport_conc_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeConc.SetRowBrushes(e)
        Select Case e.Column
            Case 4
                e.ImageIndex = CType(gri_ListeConc.Item(e.Row, 3), Integer)
        End Select
        ' The favori value comes from Set_Column_Favori_BrowsingList. Favourite companies are
        ' drawn in blue except when selected, where the selection brushes stay.
        If gri_ListeConc.Item(e.Row, 0) = True And _
           e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If
	End Sub

	''' <summary>
	''' Clearing the dataset before binding shows an empty competitor grid; the filter and status
	''' bar are still reapplied.
	''' </summary>
	Public Sub Opport_conc_Init_Liste()

		ds_ListeConc.Clear()

		dv_ListeConc = New DataView
		dv_ListeConc.Table = ds_ListeConc.crmd_societe
		gri_ListeConc.DataSource = dv_ListeConc
		gri_ListeConc.DataMember = ""

		Opport_conc_Filtrer_Liste()

	End Sub

	''' <summary>
	''' Needs row_DetailGroupe to be set, since its group id selects the competitors to load.
	''' Favourites are marked before binding, so the formatter finds the favori column already
	''' filled.
	''' </summary>
	Public Sub Opport_conc_Charger_Liste()

		_App_Societe.Fill_Liste_Concurrents_Groupe(ds_ListeConc, row_DetailGroupe.Id_Groupe)
		_App_Favoris.Set_Column_Favori_BrowsingList(ds_ListeConc, ds_ListeFavoris)

		dv_ListeConc = New DataView
		dv_ListeConc.Table = ds_ListeConc.crmd_societe
		gri_ListeConc.DataSource = dv_ListeConc
		gri_ListeConc.DataMember = ""

		Opport_conc_Filtrer_Liste()

	End Sub

	''' <summary>
	''' Only rows flagged filtre_visible are shown, sorted by company name, and the first row is
	''' selected when any remain.
	''' </summary>
	Private Sub Opport_conc_Filtrer_Liste()

		dv_ListeConc.RowFilter = "filtre_visible = true"
		dv_ListeConc.Sort = "lib_societe"

		If dv_ListeConc.Count > 0 Then
			gri_ListeConc.Select(0)
		End If

		Formulaire_Rafraichir_Bar_Statut()

	End Sub

	''' <summary>
	''' A group id of -1 reloads the list whatever group is shown; any other id reloads only when it
	''' is the current group.
	''' </summary>
	Public Sub Opport_Conc_Externe_Rafraichir_Liste(ByVal p_Id_Groupe As Integer)

		If row_DetailGroupe Is Nothing Then Exit Sub

        If p_Id_Groupe = row_DetailGroupe.Id_Groupe Or p_Id_Groupe = -1 Then
            Opport_conc_Charger_Liste()
            Opport_conc_Filtrer_Liste()
        End If

	End Sub

	Private Sub Opport_conc_Modifier()

		' The grid itself is passed, and the main form works out from it which company to edit.
		frmMain.DefInstance.Societe_Modifier(gri_ListeConc)

	End Sub

	Private Sub gri_ListeConc_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeConc.DoubleClick
		Opport_conc_Modifier()
	End Sub

End Class
