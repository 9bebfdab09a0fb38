' Drives the opportunity and action lists on the establishment detail form. Opportunities are
' narrowed with a DataView row filter built from the closed-state checkbox and the visibility
' combo. The same filter string feeds the totals in Opport_Comptage_Total, while selection totals
' are summed row by row from the grid's selection. New, edit and delete requests are handed to the
' shared frmDetailOpport instance, which is first plugged through frmMain and loaded with a
' navigation list of opportunity ids. The action grid gets 19 styled columns, and a cell-format
' handler turns id values into image indexes and colours late rows.
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Kernel.SqlTools

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

    '
    '
    '
    '
    '
    '
    '
    '

    '-------------------------------------------------------------------------------
    ' Opportunité
    '-------------------------------------------------------------------------------


    Private Sub gri_Listeopport_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick

        ' A DBNull cell is skipped because CStr on DBNull throws; any other cell value becomes the
        ' grid's tooltip text.
        If Not IsDBNull(gri_ListeOpport(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeOpport, CStr(gri_ListeOpport(e.Row, e.Column)))
        End If

    End Sub

    Private Sub gri_Listeopport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpport.KeyDown

        ' Delete only acts while the delete menu item is enabled, so the key obeys the same
        ' enabled state as the menu.
        If e.KeyCode = Keys.Delete Then
            '
            If mnu_SupprimerOpportunite.Enabled Then
                Call Opport_Supprimer()
            End If
            '
        End If
        '
    End Sub

    Private Sub gri_ListeOpport_SelectionChanged() Handles gri_ListeOpport.SelectionChanged

        ' Selection totals are recomputed before the status bar is refreshed, so the bar shows the
        ' new sums.
        Call Opport_Comptage_Selection()
        Call Formulaire_Rafraichir_Bar_Statut()

    End Sub

    ''' <summary>
    ''' Rebuilds the opportunity row filter, then refreshes the totals, the status bar and the
    ''' first-row selection. Selection is cleared first so that no stale row indexes survive the
    ''' change of filter.
    ''' </summary>
    Private Sub Opport_Filtrer_Liste()

        Dim filtre As String = ""
        Dim tri_champ As String
        Dim tri_ordre As String = ""

        tri_champ = ""
        Cursor.Current = Cursors.WaitCursor

        Call gri_ListeOpport.UnSelectAllRows()

        ' Each condition is added through addAnd, so the final filter is the conjunction of the
        ' id, establishment, state and visibility tests.
        addAnd(filtre, " id_opport > 0")
        addAnd(filtre, " id_etablissement = " & row_DetailEtablis.id_etablissement.ToString)

        ' Unless closed opportunities are requested, only rows with id_etat_opport = 0 pass.
        If Not chk_FiltreOpport_Cloture.Checked Then
            addAnd(filtre, " id_etat_opport = 0")
        End If
        '
        Select Case CShort(cbo_VoirOpport.SelectedValueMember)
            ' The combo value picks one boolean flag column; a value matching no case adds no
            ' visibility condition.
            Case _iVoirOpport_Tous
                addAnd(filtre, " filtre_visible = true")
            Case _iVoirOpport_Equipe
                addAnd(filtre, " filtre_equipe = true")
            Case _iVoirOpport_Mes
                addAnd(filtre, " filtre_mes = true")
        End Select

        '
        Try
            '
            dv_ListeOpport.Table.CaseSensitive = False
            ' An expression the DataView rejects falls into the Catch. The filter is then emptied,
            ' so every loaded row shows and the totals below are computed with no filter.
            dv_ListeOpport.RowFilter = filtre
            '
        Catch
            '
            dv_ListeOpport.RowFilter = ""
            MsgBox("Interne error !")
            '
        End Try


        Call Opport_Comptage_Total()
        Call Formulaire_Rafraichir_Bar_Statut()

        If dv_ListeOpport.Count > 0 Then
            ' Selecting row 0 when rows remain raises the selection path, which fills the
            ' selection totals.
            gri_ListeOpport.Select(0)
        End If

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Totals come from DataTable.Compute on the underlying table with the view's current
    ''' RowFilter, so they cover the same rows as the grid. The Count = 0 branch avoids converting
    ''' the DBNull that SUM returns when no row matches.
    ''' </summary>
    Private Sub Opport_Comptage_Total()

        If dv_ListeOpport.Count = 0 Then
            _MtOpport_Total = 0
            _MtOpport_Pondere_Total = 0
        Else
            ' CInt rounds the summed montant to an Integer, so fractional amounts are not kept in
            ' the totals.
            _MtOpport_Total = CInt(ds_ListeOpport_Soc.crmd_opport_info.Compute("SUM(montant)", dv_ListeOpport.RowFilter))
            _MtOpport_Pondere_Total = CInt(ds_ListeOpport_Soc.crmd_opport_info.Compute("SUM(montant_pondere)", dv_ListeOpport.RowFilter))
        End If

    End Sub

    ''' <summary>
    ''' Walks the grid selection as view indexes, from GetSelection_FirstRowIndex and then
    ''' GetSelection_NextRowIndex until -1, and adds each row's montant and montant_pondere. With no
    ''' selection, both sums stay 0.
    ''' </summary>
    Private Sub Opport_Comptage_Selection()

        Dim drvOpport As DataRowView
        Dim rowOpport As dsOpport1.crmd_opport_infoRow
        Dim vn_Index As Integer

        _MtOpport_Selection = 0
        _MtOpport_Pondere_Selection = 0

        vn_Index = gri_ListeOpport.GetSelection_FirstRowIndex
        '
        While vn_Index > -1
            '
            drvOpport = dv_ListeOpport.Item(vn_Index)
            rowOpport = CType(drvOpport.Row, dsOpport1.crmd_opport_infoRow)
            '
            _MtOpport_Selection = _MtOpport_Selection + rowOpport.montant
            _MtOpport_Pondere_Selection = _MtOpport_Pondere_Selection + rowOpport.montant_pondere
            '
            vn_Index = gri_ListeOpport.GetSelection_NextRowIndex(vn_Index)
            '
        End While

    End Sub

    ''' <summary>
    ''' Public entry point for reloading the list from outside this form. It returns at once when no
    ''' establishment row is loaded or the form is hidden, because the filter reads
    ''' row_DetailEtablis.id_etablissement.
    ''' </summary>
    Public Sub Opport_Externe_Rafraichir_Liste(ByVal p_Id_Societe As Integer)

        If row_DetailEtablis Is Nothing Or Me.Visible = False Then
            Exit Sub
        End If

        '
        Call Opport_Charger_Liste()
        ' Filtering must follow the reload so that the new rows get the current filter.
        Call Opport_Filtrer_Liste()
        Call Opport_Comptage_Total()
        Call Formulaire_Rafraichir_Bar_Statut()
        '
    End Sub

    ''' <summary>
    ''' Opens the shared opportunity detail form in creation mode for this establishment.
    ''' </summary>
    Private Sub Opport_Nouveau()

        Call frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            '
            ._oNavigation.Reset(0)
            ' Forced ids preset the new opportunity with this establishment's company and
            ' establishment; a contact id of 0 leaves the contact unset.
            ._Id_Societe_Forcee = row_DetailEtablis.id_societe
            ._Id_Etablis_Force = row_DetailEtablis.id_etablissement
            ._Id_Contact_Force = 0
            '
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then
                ' When configuration fails, the method leaves before the detail form is shown.
                Exit Sub
            End If
            '
        End With


        Call frmMain.DefInstance.Opport_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' Opens the shared detail form in modification mode and fills its navigation list first, so
    ''' the user can step through records from the opened one.
    ''' </summary>
    Private Sub Opport_Modifier()

        Dim vn_SelectionCount As Integer
        '
        Dim drvOpport As DataRowView
        Dim rowOpport As dsOpport1.crmd_opport_infoRow
        '
        Dim vn_IndexChoisi As Integer
        Dim vn_Index As Integer

        '
        Call frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            '
            ' --------------------------------------------------------------------------------------------------
            ' Préparation de la navigation à l'interieur du formulaire "detail" / "Modification" / "Bornes"
            ' --------------------------------------------------------------------------------------------------
            vn_SelectionCount = gri_ListeOpport.GetSelection_Count()

            ' With nothing selected, the method leaves after plugging but before configuring or
            ' showing the detail form.
            If vn_SelectionCount = 0 Then
                Exit Sub
            End If
            '
            If vn_SelectionCount = 1 Then
                '
                vn_SelectionCount = dv_ListeOpport.Count

                If vn_SelectionCount = 0 Then
                    Exit Sub
                End If

                ' A single selection puts every row of the filtered view into navigation, in view
                ' order. Index is set to the grid's current row, which matches that row's position
                ' because the ids are added in the same order.
                ._oNavigation.Reset(vn_SelectionCount)
                ._oNavigation.Index = gri_ListeOpport.CurrentRowIndex
                '
                For Each drvOpport In dv_ListeOpport
                    rowOpport = CType(drvOpport.Row, dsOpport1.crmd_opport_infoRow)
                    Call ._oNavigation.Add(rowOpport.id_opport)
                Next
            Else
                ' With several rows selected, only the selected ids are navigable. Index becomes
                ' the position that Add returns for the grid's current row. For example, with rows
                ' 2, 5 and 7 selected and row 5 current, Index takes whatever Add returned for row
                ' 5. If the current row is not selected, Index is never set here.
                ._oNavigation.Reset(vn_SelectionCount)
                vn_Index = gri_ListeOpport.GetSelection_FirstRowIndex
                '
                While vn_Index > -1
                    '
                    drvOpport = dv_ListeOpport(vn_Index)
                    rowOpport = CType(drvOpport.Row, dsOpport1.crmd_opport_infoRow)
                    vn_IndexChoisi = ._oNavigation.Add(rowOpport.id_opport)
                    '
                    If vn_Index = gri_ListeOpport.CurrentRowIndex Then
                        ._oNavigation.Index = vn_IndexChoisi
                    End If
                    '
                    vn_Index = gri_ListeOpport.GetSelection_NextRowIndex(vn_Index)
                    '
                End While
            End If
            '
            ._Id_Societe_Forcee = 0
            ' Forced ids are zeroed so that leftovers from an earlier creation do not preset the
            ' edited record.
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0

            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then
                Exit Sub
            End If
            '
        End With

        Call frmMain.DefInstance.Opport_show_formulaire_detail()

    End Sub

    ''' <summary>
    ''' Clears the whole grid selection when a row is deleted, since the stored selection indexes
    ''' would no longer match the view.
    ''' </summary>
    Private Sub ds_ListeOpport_soc_RowDeleted(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)

        Call gri_ListeOpport.UnSelectAllRows()

    End Sub

    ''' <summary>
    ''' Deletes every selected opportunity through the detail form's Opport_Externe_Supprimer, which
    ''' returns whether each delete happened.
    ''' </summary>
    Private Sub Opport_Supprimer()

        Dim vn_NbOpportSelectionnees As Integer
        Dim vn_NbOpportSupprimees As Integer = 0
        Dim vn_CptSelection As Integer
        Dim rowOpport As dsOpport1.crmd_opport_infoRow
        '
        Dim vn_Index As Integer
        '
        Dim tvn_IndexSelectionnes() As Integer
        Dim tvn_IdOpportSelectionnees() As Integer
        Dim tvs_ObjetOpportSelectionnees As String()
        '
        Call frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance

            ' With nothing selected, the method leaves before any array is sized.
            vn_NbOpportSelectionnees = gri_ListeOpport.GetSelection_Count()

            If vn_NbOpportSelectionnees = 0 Then
                Exit Sub
            End If
            '
            ReDim tvn_IndexSelectionnes(vn_NbOpportSelectionnees - 1)
            ReDim tvn_IdOpportSelectionnees(vn_NbOpportSelectionnees - 1)
            ReDim tvs_ObjetOpportSelectionnees(vn_NbOpportSelectionnees - 1)
            '
            vn_CptSelection = -1
            vn_Index = gri_ListeOpport.GetSelection_FirstRowIndex()
            '
            While vn_Index > -1
                rowOpport = CType(dv_ListeOpport(vn_Index).Row, dsOpport1.crmd_opport_infoRow)
                vn_CptSelection = vn_CptSelection + 1
                tvn_IndexSelectionnes(vn_CptSelection) = vn_Index
                tvn_IdOpportSelectionnees(vn_CptSelection) = rowOpport.id_opport
                tvs_ObjetOpportSelectionnees(vn_CptSelection) = rowOpport.objet
                vn_Index = gri_ListeOpport.GetSelection_NextRowIndex(vn_Index)
            End While
            '
            For vn_CptSelection = 0 To vn_NbOpportSelectionnees - 1
                ' Each successful delete moves the later rows up by one, so the stored index is
                ' reduced by the number already deleted. For example, with indexes 2, 5 and 7 all
                ' deleted, the rows unselected are 2, 4 and 5. A failed delete adds nothing to the
                ' count, so later offsets stay right. This works only if the selection walk gave
                ' indexes in increasing order.
                If .Opport_Externe_Supprimer(tvn_IdOpportSelectionnees(vn_CptSelection), tvs_ObjetOpportSelectionnees(vn_CptSelection)) Then
                    Call gri_ListeOpport.UnselectRemovedRow(tvn_IndexSelectionnes(vn_CptSelection) - vn_NbOpportSupprimees)
                    vn_NbOpportSupprimees = vn_NbOpportSupprimees + 1
                End If
            Next
            '
        End With

    End Sub

    Private Sub chk_FiltreOpport_CheckBoxes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreOpport_Cloture.Click

        ' Toggling the closed-opportunity checkbox reapplies the whole filter at once.
        Call Opport_Filtrer_Liste()

    End Sub

    Private Sub btn_ts_Opport_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Nouveau.Click

        Call Opport_Nouveau()

    End Sub

    Private Sub btn_ts_Opport_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Modifier.Click

        Call Opport_Modifier()

    End Sub

    Private Sub btn_ts_Opport_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Supprimer.Click

        Call Opport_Supprimer()

    End Sub

    '-------------------------------------------------------------------------------
    ' Action
    '-------------------------------------------------------------------------------

    Private Sub Action_Init_Grille()

        Dim gts_ListeAction As New DataGridTableStyle
        ' The array is sized 0 to 19 and slot 0 is never filled. Columns are numbered 1 to 19 and
        ' constructed with that same number.
        Dim vc_ListeAction(19) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim vn_i As Integer

        For vn_i = 1 To 19
            vc_ListeAction(vn_i) = New CalreVo.Controls.VSDataGridTextBoxColumn(vn_i)
            ' Every column shares one CellFormat handler, which branches on the column number.
            AddHandler vc_ListeAction(vn_i).CellFormat, AddressOf Action_FormatterCellules
        Next

        lbl_ts_Action_Titre.Text = g_Local.GetText("_#0336", "Liste des actions")

        ' The table style is added before its properties and columns are set. Its MappingName has
        ' to match the bound table for these styles to be used.
        Me.gri_ListeAction.TableStyles.Add(gts_ListeAction)
        With gts_ListeAction

            ' The columns are added in two AddRange batches. The grid order is 1 to 19, which
            ' fixes the zero-based positions that Action_FormatterCellules reads.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {vc_ListeAction(1), _
                                                                vc_ListeAction(2), _
                                                                vc_ListeAction(3), _
                                                                vc_ListeAction(4), _
                                                                vc_ListeAction(5), _
                                                                vc_ListeAction(6), _
                                                                vc_ListeAction(7), _
                                                                vc_ListeAction(8), _
                                                                vc_ListeAction(9), _
                                                                vc_ListeAction(10)})

            .GridColumnStyles.AddRange(New DataGridColumnStyle() {vc_ListeAction(11), _
                                                                vc_ListeAction(12), _
                                                                vc_ListeAction(13), _
                                                                vc_ListeAction(14), _
                                                                vc_ListeAction(15), _
                                                                vc_ListeAction(16), _
                                                                vc_ListeAction(17), _
                                                                vc_ListeAction(18), _
                                                                vc_ListeAction(19)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_Action"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True

        End With

        ' The first three columns and the priority column show images, not text; the formatter
        ' chooses the image index.
        With vc_ListeAction(1)
            .HeaderText = ""
            .MappingName = "recu"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With vc_ListeAction(2)
            .HeaderText = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With vc_ListeAction(3)
            .HeaderText = ""
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With vc_ListeAction(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With

        With vc_ListeAction(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 100
        End With

        With vc_ListeAction(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With vc_ListeAction(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
        End With

        With vc_ListeAction(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 140
        End With

        With vc_ListeAction(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")
            .MappingName = "objet_opport"
            .Width = 140
        End With

        With vc_ListeAction(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
        End With

        With vc_ListeAction(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
        End With

        With vc_ListeAction(12)
            .HeaderText = g_Local.GetText("_#0340", "A faire par")
            .MappingName = "lib_user_action"
            .Width = 80
        End With

        With vc_ListeAction(13)
            .HeaderText = g_Local.GetText("_#0341", "Categorie")
            .MappingName = "categorie"
            .Width = 80
        End With

        With vc_ListeAction(14)
            .HeaderText = g_Local.GetText("_#0342", "Sous categorie")
            .MappingName = "sous_categorie"
            .Width = 80
        End With

        With vc_ListeAction(15)
            .HeaderText = g_Local.GetText("_#0274", "Créée le")
            .MappingName = "date_creation"
            .Width = 80
        End With

        With vc_ListeAction(16)
            .HeaderText = g_Local.GetText("_#0275", "Créée par")
            .MappingName = "lib_user_creation"
            .Width = 80
        End With

        With vc_ListeAction(17)
            .HeaderText = g_Local.GetText("_#0343", "Cloturée le")
            .MappingName = "date_cloture"
            .Width = 80
        End With

        With vc_ListeAction(18)
            .HeaderText = g_Local.GetText("_#0344", "Cloturée par")
            .MappingName = "lib_user_cloture"
            .Width = 80
        End With

        With vc_ListeAction(19)
            .HeaderText = ""
            .MappingName = "retard"
            ' With a width of 0, the retard column stays hidden but remains in the grid at
            ' position 18, where the formatter reads it to colour the row.
            .Width = 0
        End With

    End Sub

    ''' <summary>
    ''' Runs for each cell painted in the action grid. The case numbers follow the 1-based column
    ''' numbers, while the grid indexer is read at one less, so each case reads its own cell.
    ''' </summary>
    Private Sub Action_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        Call gri_ListeAction.SetRowBrushes(e)
        Select Case e.Column
            Case 1
                ' A true recu value shows image 0 of ima_SensAction; otherwise no image index is
                ' set.
                If gri_ListeAction(e.Row, 0) = True Then
                    e.ImageIndex = 0
                End If
            Case 2
                ' Family ids start at 1 and images at 0, so id 3 shows image 2.
                e.ImageIndex = CInt(gri_ListeAction(e.Row, 1) - 1)
            Case 3
                ' The same image list is used again here: a false recu_2 value shows image 1.
                If gri_ListeAction(e.Row, 2) = False Then
                    e.ImageIndex = 1
                End If
            Case 4
                ' Priority and action-state values are used directly as image indexes.
                e.ImageIndex = CInt(gri_ListeAction(e.Row, 3))
            Case 6
                e.ImageIndex = CInt(gri_ListeAction(e.Row, 5))
        End Select

        ' The retard value at position 18 colours the whole row: 1 gives orange and 2 or more
        ' gives red. A selected row gets light pink in both cases, and any other value keeps the
        ' brush set by SetRowBrushes.
        If gri_ListeAction(e.Row, 18) = 1 Then
            e.ForeBrush = CType(IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, Brushes.LightPink, Brushes.Orange), Brush)
        ElseIf gri_ListeAction(e.Row, 18) >= 2 Then
            e.ForeBrush = CType(IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, Brushes.LightPink, Brushes.Red), Brush)
        End If

    End Sub

    ''' <summary>
    ''' Double-click hands the grid to frmMain, which edits the action from it.
    ''' </summary>
    Private Sub gri_ListeAction_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.DoubleClick

        '
        Call frmMain.DefInstance.Action_Modifier(gri_ListeAction)

    End Sub

    Private Sub gri_Listeaction_BackgroundDoubleClick() Handles gri_ListeAction.BackgroundDoubleClick

        If mnu_NouveauAction.Enabled Then
            ' A new action is preset with this establishment's company and establishment; the last
            ' two arguments are passed as 0.
            Call frmMain.DefInstance.Action_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, 0, 0)
        End If

    End Sub

    Private Sub gri_ListeAction_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeAction.LeftClick

        ' As for opportunities, a DBNull cell is skipped before CStr, and any other cell value
        ' becomes the tooltip text.
        If Not IsDBNull(gri_ListeAction(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeAction, CStr(gri_ListeAction(e.Row, e.Column)))
        End If

    End Sub

    Private Sub gri_ListeAction_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeAction.KeyDown

        If e.KeyCode = Keys.Delete Then

            ' Delete works only while the delete-action menu item is enabled; the delete itself is
            ' done by frmMain from the grid.
            If mnu_SupprimerAction.Enabled Then
                Call frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Empties the action dataset and binds a fresh DataView over crmd_action. DataMember is blank
    ''' because the view itself is the data source.
    ''' </summary>
    Public Sub Action_Init_Liste()

        ds_ListeAction.Clear()

        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action

        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub

    Public Sub Action_Charger_Liste()

        ' The action rows for this establishment are fetched into ds_ListeAction;
        ' row_DetailEtablis must already be set.
        Call _App_Action.Fill_Liste_Action(ds_ListeAction, row_DetailEtablis.id_etablissement)

        ' A new DataView is bound after the fill, so any sort or filter on the old view is
        ' dropped.
        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub

End Class
