' Runs the opportunity list and the memo list of the main form. Opport_Charger_Liste refills
' ds_ListeOpport, rebinds gri_ListeOpport to a new dv_ListeOpport and calls Opport_Filtrer_Liste,
' which builds a RowFilter string from the filter controls, sorts, and refreshes the totals, menus
' and status bar. Selection changes re-sum the selected amounts, and create, modify and delete go
' through frmDetailOpport.DefInstance after Opport_plug_formulaire_detail. dv_ListeOpport must be
' created by a load before any filter, count or selection method reads it. Memo grid, toolbar and
' menu events all hand off to _Win_Memo_News.
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "Declarations des variables"

    ''' <summary>
    ''' Paints each opportunity cell. Columns 0 and 2 show an icon, and the text colour comes from
    ''' columns 8 and 12. Column 8 is checked first, so a row with column 8 above zero stays gray
    ''' whatever column 12 holds. For example, column 8 = 0, column 12 = 2 and an unselected row
    ''' gives red text.
    ''' </summary>
    Private Sub Opport_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Called before the colour tests, so any ForeBrush set below is the last one assigned in
        ' this handler.
        gri_ListeOpport.SetRowBrushes(e)

        Select Case e.Column
            Case 0   'afficher l'icone de récurrence
                ' The cell's integer value is used directly as the image index, so the column must
                ' hold a valid index.
                e.ImageIndex = (CType(gri_ListeOpport.Item(e.Row, 0), Integer))

            Case 2   'afficher l'icone de récurrence
                e.ImageIndex = (CType(gri_ListeOpport.Item(e.Row, 2), Integer))
        End Select

        'METTRE EN GRIS CLAIR LES OPPORTUNITES PERDUES
        If gri_ListeOpport.Item(e.Row, 8) > 0 Then
            e.ForeBrush = If(e.RowState = eDataGridRowState.Selected, Brushes.LightGray, _
                                                                                Brushes.Gray)

            'METTRE EN ROSE ET EN ROUGE LES OPPORTUNITES ACHEVEES POSITIVEMENT
        ElseIf gri_ListeOpport.Item(e.Row, 12) = 1 Then
            ' Selected rows with state 1 or 2 both turn light pink; only unselected rows tell
            ' orange from red.
            e.ForeBrush = If(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, _
                                                                                Brushes.Orange)
        ElseIf gri_ListeOpport.Item(e.Row, 12) = 2 Then
            e.ForeBrush = If(e.RowState = eDataGridRowState.Selected, Brushes.LightPink, _
                                                                                Brushes.Red)
        End If
    End Sub

    ''' <summary>
    ''' Reloads all opportunities from the application layer, then reapplies the current filters
    ''' through Opport_Filtrer_Liste.
    ''' </summary>
    Public Sub Opport_Charger_Liste()
        Dim oAppOpport As New AppLayer.claAppOpport(_oBag)
        Dim oAppRecents As New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' The grid is detached before the dataset is refilled and rebound only once the new view
        ' is ready.
        gri_ListeOpport.DataSource = Nothing
        gri_ListeOpport.DataMember = ""

        oAppOpport.Fill_Liste_Opport(ds_ListeOpport)
        ' Runs after the fill so it works on the freshly loaded rows, using ds_ListeRecents.
        oAppRecents.Set_Column_Recent(ds_ListeOpport, ds_ListeRecents)

        ' A new DataView is built on every load, so the previous RowFilter and Sort are gone until
        ' Opport_Filtrer_Liste sets them again.
        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport.crmd_opport_info

        gri_ListeOpport.DataSource = dv_ListeOpport
        gri_ListeOpport.DataMember = ""

        CType(gri_ListeOpport.TableStyles(0).GridColumnStyles("montant"), VSDataGridTextBoxColumn).RightUnit = g_AppLayer.Symb_Devise
        CType(gri_ListeOpport.TableStyles(0).GridColumnStyles("montant_pondere"), VSDataGridTextBoxColumn).RightUnit = g_AppLayer.Symb_Devise

        ' Both signature dates are cleared, so a reload always drops any date range the user had
        ' set.
        dat_Opport_Signature_Du.SetNullDate()
        dat_Opport_Signature_Au.SetNullDate()

        Opport_Filtrer_Liste()
    End Sub

    Private Sub gri_Listeopport_DoubleClick(ByVal sender As Object, _
                                            ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpport.DoubleClick
        ' Double-click opens the current selection in modify mode, with the navigation list built
        ' by Opport_Modifier.
        Opport_Modifier(gri_ListeOpport)
    End Sub

    Private Sub gri_Listeopport_BackgroundDoubleClick() Handles gri_ListeOpport.BackgroundDoubleClick
        ' The menu item's Enabled state also governs this shortcut, so the same rules apply to
        ' mouse creation.
        If mnu_NouveauOpport.Enabled Then Opport_Nouveau()
    End Sub

    Private Sub gri_Listeopport_LeftClick(ByVal sender As Object, _
                                          ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick
        ' DBNull cells are skipped because converting them to String would fail.
        If Not IsDBNull(gri_ListeOpport.Item(e.Row, e.Column)) Then _
            _ToolTip.SetToolTip(gri_ListeOpport, CType(gri_ListeOpport.Item(e.Row, e.Column), String))
    End Sub

    Private Sub gri_Listeopport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpport.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key only acts when the delete menu item is enabled.
            If mnu_SupprimerOpport.Enabled Then Opport_Supprimer()
        End If
    End Sub

    Private Sub gri_ListeOpport_SelectionChanged() Handles gri_ListeOpport.SelectionChanged
        ' The selection sums are recomputed before the status bar is refreshed.
        Opport_Comptage_Selection()
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    ''' <summary>
    ''' Opens a project picker whose first entry is "Tous". On OK it stores the chosen id in
    ''' txt_Opport_Projet.Tag, which the filter reads, and refilters. Cancel leaves the Tag
    ''' unchanged. The picker is disposed either way.
    ''' </summary>
    Private Sub Opport_Ouvrir_Picker_Projet()
        Dim oPicker As New frmPickerStandard

        With oPicker
            ._Id_Choisi = -1
            ._Item0Text = "<" & g_Local.GetText("_#0515", "Tous") & ">"
            .Formulaire_Configurer(_oBag, eSchemaTable.crmd_projet)
            .StartPosition = FormStartPosition.CenterParent

            If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                txt_Opport_Projet.Tag = ._Id_Choisi
                txt_Opport_Projet.BoxText = ._Lib_Choisi
                Me.Select(True, True)
                Opport_Filtrer_Liste()
            End If

            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Builds one DataView RowFilter from every filter control, joining clauses with addAnd, and
    ''' applies it with a fixed sort. It then updates the totals, menus and status bar and selects
    ''' the first row.
    ''' </summary>
    Private Sub Opport_Filtrer_Liste()
        Dim bLegacy As Boolean
        Dim sFilter As String = ""
        Dim sFilter_Commun As String
        Dim sFilter_Exotique As String = ""
        Dim sMessageError As String
        Dim sMessage As String
        Dim nProbability As Integer

        sFilter_Commun = ""

        If Not dat_Opport_Signature_Du.IsNullDate Then
            If Not dat_Opport_Signature_Au.IsNullDate Then

                ' With both dates set and reversed, the method leaves before the cursor, selection
                ' or filter is touched, so the previous filter stays in force.
                If dat_Opport_Signature_Du.BoxDate > dat_Opport_Signature_Au.BoxDate Then
                    sMessageError = g_Local.GetText("_#0142", "Liste des opportunités")
                    sMessage = g_Local.GetText("_#0610", "Les dates d'horizon de signature doivent être dans l'ordre chronologique.")
                    MsgBox(sMessage, MsgBoxStyle.Information, sMessageError)
                    Exit Sub
                End If
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        gri_ListeOpport.UnSelectAllRows()

        ' The search text is loaded into _oSoundex here, before its Ref_Exactly is read for the
        ' text search below.
        bLegacy = _oSoundex.InitSearchRank(txt_RechercherOpport.BoxText)

        ' The three priority boxes map to id_priorite values 0, 1 and 2. Their clauses collect in
        ' two separate strings that are each ANDed into the filter further down.
        addCheckedFilter(sFilter_Commun, sFilter_Exotique, _
                    chk_FiltreOpport_Bas.Checked, "id_priorite", 0)
        addCheckedFilter(sFilter_Commun, sFilter_Exotique, _
                    chk_FiltreOpport_Normal.Checked, "id_priorite", 1)
        addCheckedFilter(sFilter_Commun, sFilter_Exotique, _
                    chk_FiltreOpport_Haut.Checked, "id_priorite", 2)

        ' A "#" followed by at least one character searches by id. The rest of the text is
        ' appended as is, so "#125" gives " id_opport = 125". A lone "#" falls through to the text
        ' search.
        If txt_RechercherOpport.BoxText.StartsWith("#") AndAlso _
                    txt_RechercherOpport.BoxText.Length > 1 Then

            addAnd(sFilter, " id_opport = " & txt_RechercherOpport.BoxText.Substring(1))
        Else
            ' Otherwise the search text is matched from the start of the objet and lib_societe
            ' columns.
            addLikeStartFilter(sFilter, _oSoundex.Ref_Exactly, _
                                                        "objet")
            addLikeStartFilter(sFilter, _oSoundex.Ref_Exactly, _
                                                        "lib_societe")
        End If

        addAnd(sFilter, sFilter_Commun)
        addAnd(sFilter, sFilter_Exotique)
        ' Always added, so rows whose id_opport is zero or negative never show.
        addAnd(sFilter, " id_opport > 0")

        If chk_FiltreOpport_Cloture.Checked = False Then
            ' Unless the closed box is checked, only rows with id_etat_opport = 0 are kept.
            addAnd(sFilter, " id_etat_opport = 0")
        End If

        If Not dat_Opport_Signature_Du.IsNullDate Then
            addAnd(sFilter, " date_sign_prevue >= " & DateTimeToLitteral(dat_Opport_Signature_Du.BoxDate))
        End If

        If Not dat_Opport_Signature_Au.IsNullDate Then
            addAnd(sFilter, " date_sign_prevue <= " & DateTimeToLitteral(dat_Opport_Signature_Au.BoxDate))
        End If

        ' Each view adds its own flag and annule clauses and shows or hides the salesperson combo.
        ' That visibility is what decides below whether the salesperson filter applies. The
        ' cancelled view is the only one that keeps annule = 1.
        If cbo_VoirOpport.SelectedIndex > -1 Then
            Select Case CType(cbo_VoirOpport.SelectedValueMember, Short)
                Case _iVoirOpport_Tous
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = True

                Case _iVoirOpport_SocieteEquipe
                    addAnd(sFilter, " filtre_societeequipe = true")
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = True

                Case _iVoirOpport_Equipe
                    addAnd(sFilter, " filtre_equipe = true")
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = True

                Case _iVoirOpport_MesSocietes
                    addAnd(sFilter, " filtre_messocietes = true")
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = True

                Case _iVoirOpport_Mes
                    addAnd(sFilter, " filtre_mes = true")
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = False

                Case _iVoirOpport_Recents
                    addAnd(sFilter, " filtre_visible = true ")
                    addAnd(sFilter, " recent = true")
                    addAnd(sFilter, " annule = 0 ")
                    cbo_Opport_Commercial.Visible = False

                Case _iVoirOpport_Annules
                    addAnd(sFilter, " filtre_visible = true ")
                    addAnd(sFilter, " annule = 1 ")
                    cbo_Opport_Commercial.Visible = False

            End Select
        Else
            ' With no view chosen, cancelled rows are excluded and the salesperson filter is
            ' disabled.
            addAnd(sFilter, " annule = 0 ")
            cbo_Opport_Commercial.Visible = False
        End If

        ' Index 0 means no step filter. Any other entry keeps rows at or past that step's
        ' num_ordre.
        If cbo_Opport_Etape.SelectedIndex > 0 Then
            addAnd(sFilter, " num_ordre >= " & cbo_Opport_Etape.SelectedValueMember.ToString)
        End If

        If cbo_Opport_Pourcent.SelectedIndex > 0 Then
            ' The threshold is ten times the combo index, so index 3 keeps rows with probabilite
            ' >= 30.
            nProbability = cbo_Opport_Pourcent.SelectedIndex * 10
            addAnd(sFilter, " probabilite >= " & nProbability.ToString)
        End If

        If cbo_Opport_Commercial.Visible Then
            If cbo_Opport_Commercial.SelectedIndex > 0 Then
                addAnd(sFilter, " id_commercial = " & cbo_Opport_Commercial.SelectedValueMember.ToString)
            End If
        End If


        ' Val turns an empty or non-numeric Tag into 0, so only a real project id adds a clause.
        If Val(txt_Opport_Projet.Tag) > 0 Then addAnd(sFilter, " id_projet = " & txt_Opport_Projet.Tag)
        If cbo_Opport_Famille.SelectedIndex > 0 Then
            addAnd(sFilter, " id_fam_opport = " & cbo_Opport_Famille.SelectedValueMember.ToString)
        End If


        ' An invalid expression throws when assigned, for example a "#" search followed by text
        ' that is not a number. In that case the filter is cleared and every row shows.
        Try
            ' Makes the string comparisons in the filter ignore case.
            dv_ListeOpport.Table.CaseSensitive = False
            dv_ListeOpport.RowFilter = sFilter
            dv_ListeOpport.Sort = "probabilite DESC, id_priorite DESC, montant_pondere DESC"


        Catch
            dv_ListeOpport.RowFilter = ""
            MsgBox("Internal error !")
        End Try

        ' The totals come before the menu and status bar refresh, and the first row is then
        ' selected.
        Opport_Comptage_Total()
        Formulaire_Rafraichir_Menus_Conditionnels()
        Formulaire_Rafraichir_Bar_Statut()

        gri_ListeOpport.Select(0)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sums montant and montant_pondere over the rows that pass the view's own RowFilter, so the
    ''' totals match the visible list.
    ''' </summary>
    Private Sub Opport_Comptage_Total()
        ' An empty view is handled apart, since SUM over no rows returns DBNull rather than zero.
        If dv_ListeOpport.Count = 0 Then
            _MtOpport_Total = 0
            _MtOpport_Pondere_Total = 0
        Else
            _MtOpport_Total = ds_ListeOpport.crmd_opport_info.Compute("SUM(montant)", dv_ListeOpport.RowFilter)
            _MtOpport_Pondere_Total = ds_ListeOpport.crmd_opport_info.Compute("SUM(montant_pondere)", dv_ListeOpport.RowFilter)
        End If
    End Sub

    ''' <summary>
    ''' Adds up the amounts of the selected rows by walking the grid's selection indices until -1.
    ''' The indices are positions in dv_ListeOpport, so they follow its filter and sort. For
    ''' example, selected rows worth 100 and 250 give 350.
    ''' </summary>
    Private Sub Opport_Comptage_Selection()
        Dim nIndex As Integer
        Dim oRowView As DataRowView
        Dim oRow As dsOpport1.crmd_opport_infoRow

        _MtOpport_Selection = 0
        _MtOpport_Pondere_Selection = 0

        nIndex = gri_ListeOpport.GetSelection_FirstRowIndex()
        Do While nIndex > -1
            oRowView = dv_ListeOpport.Item(nIndex)
            oRow = CType(oRowView.Row, dsOpport1.crmd_opport_infoRow)
            _MtOpport_Selection = _MtOpport_Selection + oRow.montant
            _MtOpport_Pondere_Selection = _MtOpport_Pondere_Selection + oRow.montant_pondere
            nIndex = gri_ListeOpport.GetSelection_NextRowIndex(nIndex)
        Loop
    End Sub

    ''' <summary>
    ''' Reloads and refilters the list after a change made elsewhere. When p_id_Opport is positive,
    ''' that opportunity is reselected.
    ''' </summary>
    Public Sub Opport_Externe_Rafraichir_Liste(ByVal p_id_Opport As Int32)
        Dim nRow_Index As Integer

        nRow_Index = gri_ListeOpport.CurrentRowIndex
        Opport_Charger_Liste()
        Opport_Filtrer_Liste()
        Opport_Comptage_Total()
        Formulaire_Rafraichir_Bar_Statut()

        ' Reselection runs last, after the reload and filter have reset the grid selection.
        If p_id_Opport > 0 Then Opport_Selectionner(p_id_Opport)
    End Sub

    ''' <summary>
    ''' Scans the view in display order and selects the first row whose id matches. If no row
    ''' matches, the selection is left as it is.
    ''' </summary>
    Public Sub Opport_Selectionner(ByVal p_id_Opport As Int32)
        Dim nRow As Int32

        For nRow = 0 To dv_ListeOpport.Count - 1
            If dv_ListeOpport(nRow).Item("id_opport") = p_id_Opport Then
                gri_ListeOpport.UnSelectAllRows()
                gri_ListeOpport.Select(nRow)
                Exit For
            End If
        Next
    End Sub

    Private Sub Opport_Nouveau()
        ' The detail form is prepared first, so DefInstance is set up before its fields are
        ' written.
        Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            ' An empty navigation list and zeroed forced company, site and contact ids make the
            ' form start blank.
            ._oNavigation.Reset(0)
            ._Id_Societe_Forcee = 0
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0

            ' If configuration fails, the form is not shown.
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With

        Opport_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Opens the detail form in modify mode with a navigation list of opportunity ids taken from
    ''' any grid bound to a DataView. In row-selection mode it needs a selected row, and in cell
    ''' mode it needs a current row.
    ''' </summary>
    Public Sub Opport_Modifier(ByRef p_grille As VSDataGrid)
        Dim nRow_Id_Opport As Integer
        Dim nSelectCount As Integer
        Dim oDataView As DataView
        Dim oDataRowView As DataRowView
        Dim oDataRow As DataRow
        Dim nRow As Integer

        oDataView = CType(p_grille.DataSource, DataView)

        Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance

            nSelectCount = p_grille.GetSelection_Count

            If (nSelectCount = 0 And (p_grille.RowSelectionEnabled = True)) OrElse _
        (p_grille.CurrentRowIndex = -1 And p_grille.RowSelectionEnabled = False) Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), _
                       MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            ' With one selected row, or in cell mode, every row of the view goes into the
            ' navigation list and the current row index is the start position. This works because
            ' the For Each runs in the same view order.
            If nSelectCount = 1 OrElse p_grille.RowSelectionEnabled = False Then
                nSelectCount = oDataView.Count
                If nSelectCount = 0 Then Exit Sub

                ._oNavigation.Reset(nSelectCount)
                ._oNavigation.Index = p_grille.CurrentRowIndex

                For Each oDataRowView In oDataView
                    oDataRow = oDataRowView.Row
                    ._oNavigation.Add(CType(oDataRow.Item("id_opport"), Integer))
                Next
            Else

                ' With several rows selected, only those go into the list. The value returned by
                ' Add for the current row becomes the start index.
                ._oNavigation.Reset(nSelectCount)

                nRow = p_grille.GetSelection_FirstRowIndex()
                Do While nRow > -1
                    oDataRowView = oDataView.Item(nRow)
                    oDataRow = oDataRowView.Row
                    nRow_Id_Opport = ._oNavigation.Add(CType(oDataRow.Item("id_opport"), Integer))
                    If nRow = p_grille.CurrentRowIndex Then ._oNavigation.Index = nRow_Id_Opport
                    nRow = p_grille.GetSelection_NextRowIndex(nRow)
                Loop
            End If

            ._Id_Societe_Forcee = 0
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0

            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        Opport_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Deletes each selected opportunity through the detail form, which is given the id and objet.
    ''' All ids and names are gathered before any deletion, because removing rows shifts the view's
    ''' indices.
    ''' </summary>
    Private Sub Opport_Supprimer()
        Dim oDataRowView As DataRowView
        Dim oDataRow As dsOpport1.crmd_opport_infoRow
        Dim nSelectCount As Integer
        Dim nRow As Integer
        Dim nRowIndex As Integer = 0
        Dim aRowIndex() As Integer
        Dim aIndex_ID_Opport() As Integer
        Dim aIndex_Nom_Opport() As String
        Dim nCounter As Integer


        Opport_plug_formulaire_detail()
        With frmDetailOpport.DefInstance
            nSelectCount = gri_ListeOpport.GetSelection_Count
            If nSelectCount = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), _
                       MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "")
                Exit Sub
            End If

            ReDim aRowIndex(nSelectCount - 1)
            ReDim aIndex_ID_Opport(nSelectCount - 1)
            ReDim aIndex_Nom_Opport(nSelectCount - 1)

            ' Starts at -1 so the first increment fills slot 0.
            nCounter = -1

            nRow = gri_ListeOpport.GetSelection_FirstRowIndex()
            Do While nRow > -1
                oDataRowView = dv_ListeOpport.Item(nRow)
                oDataRow = CType(oDataRowView.Row, dsOpport1.crmd_opport_infoRow)
                nCounter = nCounter + 1

                aRowIndex(nCounter) = nRow
                aIndex_ID_Opport(nCounter) = oDataRow.id_opport
                aIndex_Nom_Opport(nCounter) = oDataRow.objet
                nRow = gri_ListeOpport.GetSelection_NextRowIndex(nRow)
            Loop


            For nCounter = 0 To nSelectCount - 1
                If .Opport_Externe_Supprimer(aIndex_ID_Opport(nCounter), _
                                                aIndex_Nom_Opport(nCounter)) = True Then

                    ' Each earlier successful deletion moves later rows up by one, so nRowIndex
                    ' counts them. For example, after deleting row 2, row 5 is unselected as 4.
                    gri_ListeOpport.UnselectRemovedRow(aRowIndex(nCounter) - nRowIndex)
                    nRowIndex = nRowIndex + 1
                End If
            Next

        End With
    End Sub

    ''' <summary>
    ''' Memo grid, toolbar and menu actions below all hand off to _Win_Memo_News, which holds the
    ''' memo logic.
    ''' </summary>
    Private Sub gri_ListeMemo_DoubleClick(ByVal sender As Object, _
                                            ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeMemo.DoubleClick
        _Win_Memo_News.Memo_Modifier()
    End Sub

    Private Sub gri_Listememo_BackgroundDoubleClick() Handles gri_ListeMemo.BackgroundDoubleClick
        If mnu_NouveauMemo.Enabled Then _Win_Memo_News.Memo_Nouveau()
    End Sub

    Private Sub gri_ListeMemo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeMemo.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' As with opportunities, Delete only acts when the matching menu item is enabled.
            If mnu_SupprimerMemo.Enabled Then _Win_Memo_News.Memo_Supprimer()
        End If
    End Sub

    Private Sub cbo_CategorieMemo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _cbo_CategorieMemo.SelectedIndexChanged
        ' Ignored until _FormulaireCharge is set, so index changes made while the form loads do
        ' not trigger a filter.
        If _FormulaireCharge Then _Win_Memo_News.Filtrer_Liste()
    End Sub

    Protected Sub Txt_VisuMemo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txt_VisuMemo.MouseDown
        ' Only a left-button double-click opens the memo for editing.
        If e.Button = MouseButtons.Left AndAlso e.Clicks = 2 Then
            _Win_Memo_News.Memo_Modifier()
        End If
    End Sub

    Private Sub btn_ts_Memo_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Nouveau.Click
        _Win_Memo_News.Memo_Nouveau()
    End Sub

    Private Sub btn_ts_Memo_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Modifier.Click
        _Win_Memo_News.Memo_Modifier()
    End Sub

    Private Sub btn_ts_Memo_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Memo_Supprimer.Click
        _Win_Memo_News.Memo_Supprimer()
    End Sub

    Private Sub mnu_NouveauMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_nouveauMemo.Click, mnu_NouveauMemo.Click
        _Win_Memo_News.Memo_Nouveau()
    End Sub

    Private Sub mnu_ModifierMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierMemo.Click, mnu_ModifierMemo.Click
        _Win_Memo_News.Memo_Modifier()
    End Sub

    Private Sub mnu_SupprimerMemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerMemo.Click, mnu_SupprimerMemo.Click
        _Win_Memo_News.Memo_Supprimer()
    End Sub

    ''' <summary>
    ''' Sets up the two home action grids, the in-progress grid first and then the to-do grid.
    ''' </summary>
    Private Sub Accueil_InitGrilles()
        Accueil_InitGrille_Action_EnCours()
        Accueil_InitGrille_Action_AFaire()
    End Sub

#End Region

End Class
