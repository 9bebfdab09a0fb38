' Builds and drives the company detail form's opportunity list: a read-only grid over the
' crmd_opport_info table of ds_ListeOpport_Soc, seen through the DataView dv_ListeOpport.
' Opport_Init_Grille sets up the columns once, and Opport_Formatter_Cellules colours rows and
' picks icons from hidden column values. Opport_Charger_Liste refills the data for the current
' company and rebinds a fresh view, so Opport_Filtrer_Liste must run after it to apply the
' checkbox and "voir" filters again. Whole-list and selection totals are kept in the _MtOpport_*
' fields. Creating, editing and deleting go through the shared frmDetailOpport instance, which is
' fed a navigation list of opportunity ids.
Option Explicit On 

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " ************************* 2 - CHAMPS PRIVES   ************************* "

#End Region

#Region " *************************** 5 - Module Opport externe ****************************** "

#Region " ********************  TRAVAUX SUR GRILLE ******************** "

    ''' <summary>
    ''' Creates the 13 grid columns (indexes 0 to 12) and binds each one to a field by MappingName.
    ''' Opport_Formatter_Cellules reads cells by column index (0, 2, 5, 9 and 12), so reordering or
    ''' inserting columns here breaks the icons and row colours.
    ''' </summary>
    Private Sub Opport_Init_Grille()
        Dim l_DataGridTableStyle As New DataGridTableStyle

        Dim Acolumns(12) As VSDataGridTextBoxColumn
        Dim l_index As Integer

        ' Creer les colonnes, et les abonner a leur evenement de formatage de cellule
        For l_index = 0 To 12
            ' Every column shares the same CellFormat handler, so formatting is decided per cell
            ' from e.Column.
            Acolumns(l_index) = New VSDataGridTextBoxColumn(l_index)
            AddHandler Acolumns(l_index).CellFormat, AddressOf Opport_Formatter_Cellules
        Next

        ' Titre du composant
        lbl_ts_Opport_Titre.Text = g_Local.GetText("_#0138", _
               "Liste des opportunités de la société")

        With gri_ListeOpport
            .TableStyles.Add(l_DataGridTableStyle)
            With l_DataGridTableStyle
                .GridColumnStyles.AddRange(Acolumns)
                .GridLineStyle = DataGridLineStyle.None
                .HeaderForeColor = SystemColors.ControlText
                ' A DataGrid table style only applies when its MappingName equals the bound
                ' table's name, which here is the crmd_opport_info table of the DataView.
                .MappingName = "crmd_opport_info"
                .ReadOnly = True
                .RowHeadersVisible = False
                .AllowSorting = True
            End With

            ' For the icon columns (0, 2 and 5) the cell's integer value is used as an index into
            ' the given ImageList by the formatter.
            With Acolumns(0)
                .HeaderText = ""
                .MappingName = "rang"
                .Width = 52
                .ImageList = ima_Led
            End With
            With Acolumns(1)
                .HeaderText = "%"
                .MappingName = "probabilite"
                .ColumnType = eTextBoxColumnType.Integer
                .TextAlignment = StringAlignment.Far
                ' A probability of zero is shown as a blank cell rather than "0 %".
                .ZeroValue = eTextBoxZero.Display_EmptyString
                .RightUnit = "%"
                .Width = 35
            End With
            With Acolumns(2)
                .HeaderText = g_Local.GetText("_#0127", "Pri")
                .MappingName = "id_priorite"
                .Width = 20
                .ImageList = ima_priorite
            End With
            With Acolumns(3)
                .HeaderText = g_Local.GetText("_#0128", "Etape de vente")
                .MappingName = "lib_etape_vente"
                .Width = 110
                .Autosize = True
            End With
            With Acolumns(4)
                .HeaderText = g_Local.GetText("_#0129", "Objet")
                .MappingName = "objet"
                .Width = 100
                .Autosize = True
            End With
            With Acolumns(5)
                .HeaderText = g_Local.GetText("_#0130", "Rel")
                .MappingName = "id_type_relation"
                .Width = 25
                .ImageList = ima_Type_Relation
            End With
            With Acolumns(6)
                .HeaderText = g_Local.GetText("_#0026", "Société")
                .MappingName = "lib_societe"
                .Width = 100
            End With
            With Acolumns(7)
                .HeaderText = g_Local.GetText("_#0165", "Montant")
                .MappingName = "montant"
                .ColumnType = eTextBoxColumnType.Integer
                .TextAlignment = StringAlignment.Far
                .RightUnit = g_AppLayer.Symb_Devise
                .ThousandsVisible = True
                .Width = 70
            End With
            With Acolumns(8)
                .HeaderText = g_Local.GetText("_#0131", "Mt pondéré")
                .MappingName = "montant_pondere"
                .ColumnType = eTextBoxColumnType.Integer
                .TextAlignment = StringAlignment.Far
                .RightUnit = g_AppLayer.Symb_Devise
                .ThousandsVisible = True
                .Width = 70
            End With
            ' Width 0 hides the state column, but its value is still read by the formatter to grey
            ' out closed opportunities.
            With Acolumns(9)
                .HeaderText = ""
                .MappingName = "id_etat_opport"
                .Width = 0
            End With
            With Acolumns(10)
                .HeaderText = g_Local.GetText("_#0132", "Etat")
                .MappingName = "lib_etat_opport"
                .Width = 60
            End With
            With Acolumns(11)
                .HeaderText = g_Local.GetText("_#0133", "Signature")
                .MappingName = "date_sign_prevue"
                .ColumnType = eTextBoxColumnType.DateOnly
                .Width = 70
            End With
            ' Hidden lateness flag: the formatter shows 1 in orange and 2 in red.
            With Acolumns(12)
                .HeaderText = ""
                .MappingName = "retard"
                .Width = 0
            End With

            ' Runs after every column is configured, so the Autosize flags on columns 3 and 4 are
            ' taken into account.
            gri_ListeOpport.CalcAutosize()
        End With
    End Sub

    ''' <summary>
    ''' Called for each cell drawn. It sets the default brushes first, then overrides the image
    ''' index and text colour from the row's own values.
    ''' </summary>
    Private Sub Opport_Formatter_Cellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        ' Mise en page de la cellule
        gri_ListeOpport.SetRowBrushes(e)

        ' Image ImageList a afficher, selon la valeur de la cellule
        ' NB: -1 = pas d'image, n: nº de l'image dans la liste
        Select Case e.Column
            ' Casting with CInt assumes the rang, id_priorite and id_type_relation values are
            ' non-null integers.
            Case 0 : e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 0))
            Case 2 : e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 2))
            Case 5 : e.ImageIndex = CInt(gri_ListeOpport.Item(e.Row, 5))
        End Select

        ' The checks are ordered, so a closed opportunity (id_etat_opport > 0) is grey even when
        ' its lateness flag is also set; selected rows get a lighter shade so they stay readable
        ' on the selection background.
        If gri_ListeOpport.Item(e.Row, 9) > 0 Then
            ' Opportunité close : en gris
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.SELECTED, _
                              New SolidBrush(Color.LightGray), _
                              New SolidBrush(Color.Gray))

        ElseIf gri_ListeOpport.Item(e.Row, 12) = 1 Then
            ' Opportunité en retard : en orange
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.SELECTED, _
                              New SolidBrush(Color.LightPink), _
                              New SolidBrush(Color.Orange))

        ElseIf gri_ListeOpport.Item(e.Row, 12) = 2 Then
            ' Opportunité très en retard : en rouge
            e.ForeBrush = IIf(e.RowState = eDataGridRowState.SELECTED, _
                              New SolidBrush(Color.LightPink), _
                              New SolidBrush(Color.Red))
        End If
    End Sub

#End Region

#Region " ********************  CHARGEMENT DES DONNEES ******************** "

    ''' <summary>
    ''' Empties the dataset and binds the grid to a new, unfiltered view over the now-empty table.
    ''' </summary>
    Private Sub Opport_Init_Liste()
        ds_ListeOpport_Soc.Clear()

        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport_Soc.crmd_opport_info

        With gri_ListeOpport
            .DataSource = dv_ListeOpport
            .DataMember = ""
        End With
    End Sub

    ''' <summary>
    ''' Loads the opportunities linked to the displayed company, then lets claAppRecents mark recent
    ''' items against ds_ListeRecents before rebinding.
    ''' </summary>
    Private Sub Opport_Charger_Liste()
        Dim l_App_Recent As New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' Charger la liste des opportunités
        _App_Opport.Fill_Xref_Societe(ds_ListeOpport_Soc, Row_DetailSociete.id_societe)

        ' Recents
        l_App_Recent.Set_Column_Recent(ds_ListeOpport_Soc, ds_ListeRecents)

        ' A new DataView starts with no RowFilter, so callers must run Opport_Filtrer_Liste
        ' afterwards to apply the filters again.
        dv_ListeOpport = New DataView
        dv_ListeOpport.Table = ds_ListeOpport_Soc.crmd_opport_info

        With gri_ListeOpport
            .DataSource = dv_ListeOpport
            .DataMember = ""
        End With
    End Sub

#End Region

#Region " ********************  EVENEMENT GRILLE ********************* "

    ''' <summary>
    ''' Double-clicking a row opens the detail form on the current selection.
    ''' </summary>
    Private Sub gri_Listeopport_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.DoubleClick
        Opport_Modifier()
    End Sub

    ''' <summary>
    ''' Double-clicking an empty area creates an opportunity, but only when the menu item is
    ''' enabled, so its state also acts as the permission check here.
    ''' </summary>
    Private Sub gri_Listeopport_BackgroundDoubleClick() Handles gri_ListeOpport.BackgroundDoubleClick
        If mnu_NouveauOpportunite.Enabled Then
            Opport_Nouveau()
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked cell's value as a tooltip; null cells are skipped and leave the tooltip
    ''' unchanged.
    ''' </summary>
    Private Sub gri_Listeopport_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeOpport.LeftClick
        If Not IsDBNull(gri_ListeOpport.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeOpport, gri_ListeOpport.Item(e.Row, e.Column))
        End If
    End Sub

    ''' <summary>
    ''' The Delete key goes through the same enabled check as the delete menu item.
    ''' </summary>
    Private Sub gri_Listeopport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeOpport.KeyDown
        If e.KeyCode = Keys.Delete AndAlso mnu_SupprimerOpportunite.Enabled Then
            Opport_Supprimer()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes the selection sums for the new selection before refreshing the status bar.
    ''' </summary>
    Private Sub gri_ListeOpport_SelectionChanged() Handles gri_ListeOpport.SelectionChanged
        Opport_Comptage_Selection()
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

#End Region

#Region " ***************** LISTE avec FILTRES *************** "

    ''' <summary>
    ''' Builds one RowFilter expression from the checkboxes and the "voir" combo and applies it to
    ''' dv_ListeOpport, then recounts totals and selects the first visible row.
    ''' </summary>
    Private Sub Opport_Filtrer_Liste()
        Dim Str_Filter_Prefixe As String = ""
        Dim Str_Filter_Relation As String = ""
        Dim Str_Filter_Elements As String = ""

        Cursor.Current = Cursors.WaitCursor

        ' Selection is cleared first, because the selected positions refer to rows of the view
        ' before the filter changes.
        gri_ListeOpport.UnSelectAllRows()

        ' Each checked relation checkbox adds a test on id_type_relation with the values 3, 5 or
        ' 6.
        addCheckedFilter(Str_Filter_Relation, Str_Filter_Elements, chk_FiltreOpport_Societe.Checked, "id_type_relation", 3)
        addCheckedFilter(Str_Filter_Relation, Str_Filter_Elements, chk_FiltreOpport_Part.Checked, "id_type_relation", 5)
        addCheckedFilter(Str_Filter_Relation, Str_Filter_Elements, chk_FiltreOpport_Conc.Checked, "id_type_relation", 6)

        addAnd(Str_Filter_Prefixe, Str_Filter_Relation)
        addAnd(Str_Filter_Prefixe, Str_Filter_Elements)
        ' Rows with id_opport <= 0 are always left out.
        addAnd(Str_Filter_Prefixe, " id_opport > 0")

        ' Unless the closed checkbox is checked, only opportunities whose state is 0 are kept,
        ' which are the rows the formatter would not grey out.
        If Not chk_FiltreOpport_Cloture.Checked Then
            addAnd(Str_Filter_Prefixe, " id_etat_opport = 0")
        End If

        ' ChoixTous/Mes/Mon equipe
        Select Case CType(cbo_VoirOpport.SelectedValueMember, Short)
            ' The combo value picks which boolean column of the table must be true; any other
            ' value adds no condition.
            Case _iVoirOpport_Tous : addAnd(Str_Filter_Prefixe, " filtre_visible = true")
            Case _iVoirOpport_Equipe : addAnd(Str_Filter_Prefixe, " filtre_equipe = true")
            Case _iVoirOpport_Mes : addAnd(Str_Filter_Prefixe, " filtre_mes = true")
        End Select

        Try
            ' Makes string comparisons in the filter expression case-insensitive.
            dv_ListeOpport.Table.CaseSensitive = False
            dv_ListeOpport.RowFilter = Str_Filter_Prefixe
        Catch
            ' If the expression is rejected, the filter is cleared, so every row is shown and a
            ' message is displayed.
            dv_ListeOpport.RowFilter = ""
            MsgBox("Interne error !")
        End Try

        Opport_Comptage_Total()
        Formulaire_Rafraichir_Bar_Statut()

        ' Selectionne la premiere ligne
        If dv_ListeOpport.Count > 0 Then
            ' Position 0 is the first row in the view's current sort and filter order.
            gri_ListeOpport.Select(0)
        End If

        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region " ********************  GESTION des COMPTAGES ******************** "

    ''' <summary>
    ''' Totals follow the view's current RowFilter, so they cover only the rows the grid shows.
    ''' </summary>
    Private Sub Opport_Comptage_Total()
        ' An empty view sets 0 directly, because Compute's SUM over no rows returns DBNull and
        ' CInt would throw.
        If dv_ListeOpport.Count = 0 Then
            _MtOpport_Total = 0
            _MtOpport_Pondere_Total = 0

        Else
            ' Total : Toute la liste
            _MtOpport_Total = CInt(ds_ListeOpport_Soc.crmd_opport_info.Compute("SUM(montant)", dv_ListeOpport.RowFilter))
            ' Example: with visible rows of montant 1000 and 500, _MtOpport_Total becomes 1500.
            _MtOpport_Pondere_Total = CInt(ds_ListeOpport_Soc.crmd_opport_info.Compute("SUM(montant_pondere)", dv_ListeOpport.RowFilter))
        End If
    End Sub

    ''' <summary>
    ''' Walks the grid selection and sums montant and montant_pondere of each selected row into the
    ''' selection fields, which are reset to zero first.
    ''' </summary>
    Private Sub Opport_Comptage_Selection()
        ' Comptage de la montant des lignes selectionnées de la grille opportunité
        Dim l_index As Integer
        Dim l_DView As DataRowView
        Dim l_Row_Opport As StorageArea.dsOpport1.crmd_opport_infoRow

        _MtOpport_Selection = 0
        _MtOpport_Pondere_Selection = 0

        l_index = gri_ListeOpport.GetSelection_FirstRowIndex()
        While l_index > -1
            ' Selection indexes are positions in the view, so they go through dv_ListeOpport to
            ' reach the underlying typed row.
            l_DView = dv_ListeOpport(l_index)
            l_Row_Opport = CType(l_DView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)

            _MtOpport_Selection += l_Row_Opport.montant
            _MtOpport_Pondere_Selection += l_Row_Opport.montant_pondere

            l_index = gri_ListeOpport.GetSelection_NextRowIndex(l_index)
        End While
    End Sub

#End Region

#Region " ********************  GESTION APPEL EXTERNE ******************** "

    ''' <summary>
    ''' Lets other parts of the application refresh this form after an opportunity changes. It does
    ''' nothing while no company is loaded or the form is hidden.
    ''' </summary>
    Public Sub Opport_Externe_Rafraichir_Liste(ByVal p_Id_Societe As Integer, ByVal p_id_Opport As Integer)
        If Row_DetailSociete Is Nothing Or Not Me.Visible Then Exit Sub

        ' A company id of -1 forces a reload whatever company is displayed.
        If p_Id_Societe = Row_DetailSociete.id_societe _
            OrElse p_Id_Societe = -1 Then

            ' Detail opport d'une autre instance de l'appli
            ' Rafraichir la liste des opportunités
            Opport_Charger_Liste()
            ' Needed after the reload because Opport_Charger_Liste rebinds an unfiltered view.
            Opport_Filtrer_Liste()

            ' Maj des comptages
            Opport_Comptage_Total()
            Formulaire_Rafraichir_Bar_Statut()
        End If

        ' The opportunity is looked for in the current view even when the list was not reloaded,
        ' and nothing is selected if it is filtered out.
        If p_id_Opport > 0 Then
            Opport_Selectionner(p_id_Opport)
        End If
    End Sub

    ''' <summary>
    ''' Linear scan of the view in display order; only the first matching row is selected, replacing
    ''' any previous selection.
    ''' </summary>
    Public Sub Opport_Selectionner(ByVal p_id_Opport As Integer)
        Dim i As Integer

        For i = 0 To dv_ListeOpport.Count - 1
            If dv_ListeOpport.Item(i).Item("id_opport") = p_id_Opport Then
                gri_listeOpport.UnSelectAllRows()
                gri_ListeOpport.Select(i)
                Exit For
            End If
        Next
    End Sub

#End Region

#Region " ********************  GESTION BOUTONS/MENU ********************* "

    ''' <summary>
    ''' Prepares the shared detail form for creation with an empty navigation list and the company
    ''' forced to the displayed one; it is shown only if Formulaire_Configurer succeeds.
    ''' </summary>
    Private Sub Opport_Nouveau()
        frmMain.DefInstance.Opport_plug_formulaire_detail()
        With frmDetailOpport.DefInstance
            ._oNavigation.Reset(0)
            ._Id_Societe_Forcee = Row_DetailSociete.id_societe
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With
        frmMain.DefInstance.Opport_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Fills the detail form's navigation list with opportunity ids and opens it in modification
    ''' mode.
    ''' </summary>
    Private Sub Opport_Modifier()
        Dim i As Integer, j As Integer
        Dim l_DView As DataRowView
        Dim l_Row_Opport As StorageArea.dsOpport1.crmd_opport_infoRow
        Dim l_pos As Integer

        frmMain.DefInstance.Opport_plug_formulaire_detail()

        j = gri_ListeOpport.GetSelection_Count

        With frmDetailOpport.DefInstance
            If j = 0 Then Exit Sub

            ' With a single selected row, navigation covers every row of the view in display
            ' order, starting at the current row.
            If j = 1 Then
                ' Selection consecutive
                j = dv_ListeOpport.Count
                If j = 0 Then Exit Sub

                ._oNavigation.Reset(j)
                ._oNavigation.Index = gri_ListeOpport.CurrentRowIndex
                For Each l_DView In dv_ListeOpport
                    l_Row_Opport = CType(l_DView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
                    ._oNavigation.Add(l_Row_Opport.id_opport)
                Next

            Else
                ' Selection non consecutive ?
                ._oNavigation.Reset(j)
                i = gri_ListeOpport.GetSelection_FirstRowIndex()
                While i > -1
                    l_DView = dv_ListeOpport(i)
                    l_Row_Opport = CType(l_DView.Row, StorageArea.dsOpport1.crmd_opport_infoRow)
                    l_pos = ._oNavigation.Add(l_Row_Opport.id_opport)

                    If i = gri_ListeOpport.CurrentRowIndex Then ._oNavigation.Index = l_pos

                    i = gri_ListeOpport.GetSelection_NextRowIndex(i)
                End While
            End If

            ' Forced ids are cleared so that values left from an earlier creation do not carry
            ' over.
            ._Id_Societe_Forcee = 0
            ._Id_Etablis_Force = 0
            ._Id_Contact_Force = 0
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With
        frmMain.DefInstance.Opport_show_formulaire_detail()
    End Sub

    ''' <summary>
    ''' Clears the grid selection whenever a row of the table is deleted.
    ''' </summary>
    Private Sub ds_ListeOpport_RowDeleted(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        gri_ListeOpport.UnSelectAllRows()
    End Sub

    ''' <summary>
    ''' Removes each selected opportunity through frmDetailOpport.Opport_Externe_Supprimer. Ids,
    ''' objects and positions are stored first, because deleting rows changes both the view and the
    ''' selection.
    ''' </summary>
    Private Sub Opport_Supprimer()
        Dim l_Nb_Supprime As Integer = 0
        Dim j As Integer, k As Integer, i As Integer
        Dim l_Row_Opport As StorageArea.dsOpport1.crmd_opport_infoRow
        Dim ai_index() As Integer
        Dim ai_Id() As Integer
        Dim ai_Objet() As String

        frmMain.DefInstance.Opport_plug_formulaire_detail()

        With frmDetailOpport.DefInstance
            j = gri_ListeOpport.GetSelection_Count
            If j = 0 Then Exit Sub

            ReDim ai_index(j - 1)
            ReDim ai_Id(j - 1)
            ReDim ai_Objet(j - 1)

            ' Mémoriser les lignes selectionnées à effacer
            k = -1 : i = gri_ListeOpport.GetSelection_FirstRowIndex()
            While i > -1
                l_Row_Opport = CType(dv_ListeOpport(i).Row, StorageArea.dsOpport1.crmd_opport_infoRow)
                k += 1
                ai_index(k) = i
                ai_Id(k) = l_Row_Opport.id_opport
                ai_Objet(k) = l_Row_Opport.objet
                i = gri_ListeOpport.GetSelection_NextRowIndex(i)
            End While

            ' deselectionner toutes les lignes
            ' pour ne pas boucler sur l'evenement RowDeleted de la DataTable
            RemoveHandler ds_ListeOpport_Soc.crmd_opport_info.RowDeleted, AddressOf ds_ListeOpport_RowDeleted

            ' Poour chaque ligne, demander la suppresion, la faire et mettre a jour la grille
            For k = 0 To j - 1
                ' The deletion can fail or be refused; the grid is updated and the offset counted
                ' only when it returns True.
                If .Opport_Externe_Supprimer(ai_Id(k), ai_Objet(k)) Then
                    ' Each earlier successful deletion shifts later rows up by one. For stored
                    ' positions 2, 5 and 7 with the first two deleted, the third is unselected at
                    ' 7 - 2 = 5.
                    gri_ListeOpport.UnselectRemovedRow(ai_index(k) - l_Nb_Supprime)
                    l_Nb_Supprime += 1
                End If
            Next

            ' Put back after the loop so later single deletions clear the selection again.
            AddHandler ds_ListeOpport_Soc.crmd_opport_info.RowDeleted, AddressOf ds_ListeOpport_RowDeleted
        End With
    End Sub

    ''' <summary>
    ''' Any filter checkbox click applies all the filters again.
    ''' </summary>
    Private Sub chk_FiltreOpport_CheckBoxes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_FiltreOpport_Part.Click, chk_FiltreOpport_Conc.Click, chk_FiltreOpport_Cloture.Click, chk_FiltreOpport_Societe.Click
        Opport_Filtrer_Liste()
    End Sub

    Private Sub btn_ts_Opport_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Nouveau.Click
        Opport_Nouveau()
    End Sub

    Private Sub btn_ts_Opport_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Modifier.Click
        Opport_Modifier()
    End Sub

    Private Sub btn_ts_Opport_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Supprimer.Click
        Opport_Supprimer()
    End Sub

#End Region

#End Region

End Class
