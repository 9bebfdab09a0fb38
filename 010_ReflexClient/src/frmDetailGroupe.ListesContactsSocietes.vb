' Shows, filters and edits two read-only grids on the group detail form: the group's contacts and
' the group's companies. For each grid, the `Init_Grille` routine builds the column styles,
' `Plug_Liste` binds a new `DataView` over the matching dataset table, and `Filtrer_Liste` keeps
' only this group's rows, sorts them and selects the first row. That is the order they must run
' in, since the filter works on the view that `Plug_Liste` creates. Most actions are passed to
' `frmMain.DefInstance` along with the grid. Including or excluding a company first writes the
' change to the database through `_App_Societe.Update_Groupe`. It then patches the in-memory
' company and contact rows, refilters, and reloads the opportunity and action lists.
Option Explicit On
Option Strict Off
Imports CalreVo.Controls
Imports CalreVo.Kernel

Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form
#Region "Variables Contact"
#End Region

#Region "Composants interface"
#End Region

#Region "Contact - Grille - Initialisation"
    ''' <summary>
    ''' Builds the contact grid's layout. The array has 8 slots but slot 0 is never filled or added,
    ''' so the grid gets 7 columns. Each column is built with its array index, and every column
    ''' sends its `CellFormat` event to `Contact_FormatterCellules`.
    ''' </summary>
    Public Sub Contact_Init_Grille()
        Const cl_NbCol As Short = 8
        Dim ct_GridTableStyle As New DataGridTableStyle
        Dim DataGridCols(cl_NbCol - 1) As VSDataGridTextBoxColumn
        Dim i As Integer


        'Attribution des colonnes et la sous fonction qui gerera la mise en forme 
        'des cellules en fonction du contenu
        For i = 1 To cl_NbCol - 1
            DataGridCols(i) = New VSDataGridTextBoxColumn(i)
            AddHandler DataGridCols(i).CellFormat, AddressOf Contact_FormatterCellules
        Next i

        ' The `principal` column is displayed as a boolean cell rather than as text.
        DataGridCols(7).ColumnType = eTextBoxColumnType.Boolean

        'Titre du formulaire
        lbl_ts_Contact_Titre.Text = [Global].g_Local.GetText("_#0096", "Liste des contacts dans le groupe")

        'Config générale de la grille
        gri_ListeContact.TableStyles.Add(ct_GridTableStyle)
        ' The table style and column mapping names must match the table and field names of the
        ' bound view's table, or the style does not apply to it.
        With ct_GridTableStyle
            With .GridColumnStyles
                ' The order given to `AddRange` sets the grid positions 0 to 6, so grid position =
                ' array index minus 1. `Contact_FormatterCellules` relies on position 0 being
                ' `favori`.
                .AddRange(New DataGridColumnStyle() {DataGridCols(1), DataGridCols(2), DataGridCols(3), DataGridCols(4), DataGridCols(5), DataGridCols(6), DataGridCols(7)})
            End With
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_Contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Config spéciale de chaque colonne 
        With DataGridCols(1)
            .HeaderText = ""
            .MappingName = "favori"
            ' A width of 0 hides the `favori` flag, but the column is kept so the formatter can
            ' still read it by position and colour favourite rows.
            .Width = 0
        End With
        With DataGridCols(2)
            .HeaderText = [Global].g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .Width = 40
        End With
        With DataGridCols(3)
            .HeaderText = [Global].g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .Width = 200
        End With
        With DataGridCols(4)
            .HeaderText = [Global].g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 200
        End With
        With DataGridCols(5)
            .HeaderText = [Global].g_Local.GetText("_#0017", "Relation")
            .MappingName = "lib_type_relation"
            .Width = 50
        End With
        With DataGridCols(6)
            .HeaderText = [Global].g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .Width = 120
        End With
        With DataGridCols(7)
            .HeaderText = [Global].g_Local.GetText("_#0029", "Ppal")
            .MappingName = "principal"
            .Width = 32
        End With
    End Sub
#End Region

#Region "Contact - Grille - Plugger la source"
    ''' <summary>
    ''' Each call replaces the view, which drops any earlier filter and sort.
    ''' `Contact_Filtrer_Liste` must therefore be run after it. `DataMember` is empty because the
    ''' source is the view itself, not a dataset.
    ''' </summary>
    Public Sub Contact_Plug_Liste()
        dv_ListeContact = New DataView
        dv_ListeContact.Table = ds_ListeContact.crmd_contact
        gri_ListeContact.DataSource = dv_ListeContact
        gri_ListeContact.DataMember = ""
    End Sub
#End Region

#Region "Contact - Grille - Appliquer les filtres"
    ''' <summary>
    ''' Restricts the contact view to the current group and refreshes the status bar. Any row
    ''' selection is cleared first, so nothing stays selected from a previous filter.
    ''' </summary>
    Private Sub Contact_Filtrer_Liste()
        Dim ls_SQL As String = ""

        'Refermeture de toutes les lignes ouvertes
        gri_ListeContact.UnSelectAllRows()

        ' The three conditions together keep only contacts of this group that are flagged visible
        ' and have `annule` equal to 0. The group id comes from `row_DetailGroupe`, so that row
        ' must be loaded before filtering.
        SqlTools.addAnd(ls_SQL, "id_groupe = " & row_DetailGroupe.id_groupe)
        SqlTools.addAnd(ls_SQL, "filtre_visible = true")
        SqlTools.addAnd(ls_SQL, "annule = 0")

        'Test de bon déroulement du filtre. En cas d'erreur la requete contient
        'surement une erreur de syntaxe ( ou un bug interne que je n'ai pas vu...)
        Try
            ' Makes text comparisons in the filter and the sort ignore case.
            dv_ListeContact.Table.CaseSensitive = False
            dv_ListeContact.RowFilter = ls_SQL
        Catch
            ' If the filter string is rejected, the filter is cleared, so the grid shows the whole
            ' contact table rather than nothing.
            dv_ListeContact.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try
        dv_ListeContact.Sort = "nom_prenom_contact"

        ' The first row is selected only when the view has rows, so an empty group leaves nothing
        ' selected.
        If dv_ListeContact.Count > 0 Then gri_ListeContact.Select(0)

        Formulaire_Rafraichir_Bar_Statut()

    End Sub
#End Region

#Region "Contact - Grille - Gestion de l'apparence des cellules"
    ''' <summary>
    ''' `SetRowBrushes` applies the normal row colours first. Then favourite rows (grid position 0 =
    ''' `favori`) get blue text, unless the row is selected, where the selection colours are kept.
    ''' </summary>
    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeContact.SetRowBrushes(e)
        If gri_ListeContact.Item(e.Row, 0) = True And e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If
    End Sub
#End Region

#Region "Contact - Action - Ajouter / Modifier / ..."
    ''' <summary>
    ''' Editing is done by the main form, which works on the rows selected in the grid it is given.
    ''' </summary>
    Private Sub btn_ts_Contact_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Modifier.Click
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub
#End Region

#Region "Contact - Action - Supprimer"
    Private Sub btn_ts_Contact_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Supprimer.Click
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
    End Sub
#End Region

#Region "Contact - Action - Favoris - Ajouter / Retirer"
    Private Sub btn_ts_Contact_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Ajouter.Click
        ' The boolean tells the main form whether to add the selected contacts to the favourites
        ' (`True`) or remove them (`False`).
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)
    End Sub
    Private Sub btn_ts_Contact_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Retirer.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)
    End Sub
#End Region

#Region "Contact - Grille - Modifier, Nouveau, Supprimer, ..."
    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.DoubleClick
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub
#End Region

#Region "Contact - Grille - Affiche le contenu dans une bulle "
    ''' <summary>
    ''' Puts the clicked cell's value into the grid's tooltip. A null cell leaves the tooltip as it
    ''' was.
    ''' </summary>
    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.LeftClick
        If Not IsDBNull(gri_ListeContact.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeContact, CType(gri_ListeContact.Item(e.Row, e.Column), String))
        End If
    End Sub
#End Region

#Region "Contact - Grille - Suppression par touche supprimer"
    Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeContact.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            ' The Delete key only deletes when `mnu_SupprimerContact` is enabled, so the keyboard
            ' follows the same availability as the menu.
            If mnu_SupprimerContact.Enabled Then frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
        End If

    End Sub
#End Region

#Region "Societe - Grille - Initialisation"
    ''' <summary>
    ''' Builds the company grid the same way as the contact grid: 10 slots, slot 0 unused, 9 columns
    ''' at grid positions 0 to 8. Every column sends its formatting to `Societe_FormatterCellules`.
    ''' </summary>
    Private Sub Societe_Init_Grille()
        Const cl_NbCol As Short = 10
        Dim ct_GridTableStyle As New DataGridTableStyle
        Dim DataGridCols(cl_NbCol - 1) As VSDataGridTextBoxColumn

        Dim i As Integer

        'Attribution des colonnes et la sous fonction qui gerera la mise en forme 
        'des cellules en fonction du contenu
        For i = 1 To cl_NbCol - 1
            DataGridCols(i) = New VSDataGridTextBoxColumn(i)
            AddHandler DataGridCols(i).CellFormat, AddressOf Societe_FormatterCellules
        Next i


        'Titre du formulaire
        lbl_ts_Societe_Titre.Text = [Global].g_Local.GetText("_#0097", "Liste des sociétés du groupe")

        'Config générale de la grille
        gri_ListeSociete.TableStyles.Add(ct_GridTableStyle)
        With ct_GridTableStyle
            With .GridColumnStyles
                ' Here too grid position = array index minus 1. Position 0 is `favori` and
                ' position 3 is `id_potentiel`, and the formatter reads both by position.
                .AddRange(New DataGridColumnStyle() {DataGridCols(1), DataGridCols(2), DataGridCols(3), DataGridCols(4), DataGridCols(5), _
                                                     DataGridCols(6), DataGridCols(7), DataGridCols(8), DataGridCols(9)})
            End With
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Config spéciale de chaque colonne 
        With DataGridCols(1)
            .HeaderText = ""
            .MappingName = "favori"
            .Width = 0
        End With
        With DataGridCols(2)
            .HeaderText = [Global].g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
        End With
        With DataGridCols(3)
            .HeaderText = [Global].g_Local.GetText("_#0017", "Relation")
            .MappingName = "lib_type_relation"
            .Width = 50
        End With
        With DataGridCols(4)
            .HeaderText = [Global].g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            ' The column is exactly as wide as one image in `ima_Potentiel`, because the cell
            ' shows an icon rather than the raw id.
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With
        With DataGridCols(5)
            .HeaderText = [Global].g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With
        With DataGridCols(6)
            .HeaderText = [Global].g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 90
        End With
        With DataGridCols(7)
            .HeaderText = [Global].g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 70
        End With
        With DataGridCols(8)
            .HeaderText = [Global].g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 80
        End With
        With DataGridCols(9)
            .HeaderText = [Global].g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With
    End Sub
#End Region

#Region "Societe - Grille - Plug"
    ''' <summary>
    ''' Same binding as for contacts. The new view has no filter until `Societe_Filtrer_Liste` runs.
    ''' </summary>
    Public Sub Societe_Plug_Liste()
        dv_ListeSociete = New DataView
        dv_ListeSociete.Table = ds_ListeSociete.crmd_societe
        gri_ListeSociete.DataSource = dv_ListeSociete
        gri_ListeSociete.DataMember = ""
    End Sub
#End Region

#Region "Societe - Grille - Filtre"
    ''' <summary>
    ''' Same steps as the contact filter, but with no `annule` condition, sorted by company name.
    ''' </summary>
    Private Sub Societe_Filtrer_Liste()
        Dim ls_SQL As String = ""

        'Refermeture de toutes les lignes ouvertes
        gri_ListeSociete.UnSelectAllRows()

        ' Keeps companies whose `id_groupe` is this group's id and which are flagged visible. When
        ' `Societe_Rafraichir_Liste_Update_1_societe` changes a company's `id_groupe`, the next
        ' run of this filter adds or drops that company.
        SqlTools.addAnd(ls_SQL, "id_groupe = " & row_DetailGroupe.id_groupe)
        SqlTools.addAnd(ls_SQL, "filtre_visible = true")

        'Test de bon déroulement du filtre. En cas d'erreur la requete contient
        'surement une erreur de syntaxe ( ou un bug interne que je n'ai pas vu...)
        Try
            dv_ListeSociete.Table.CaseSensitive = False
            dv_ListeSociete.RowFilter = ls_SQL
        Catch
            dv_ListeSociete.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try
        dv_ListeSociete.Sort = "lib_societe"

        If dv_ListeSociete.Count > 0 Then gri_ListeSociete.Select(0)

        Formulaire_Rafraichir_Bar_Statut()

    End Sub
#End Region

#Region "Societe - Grille - Gestion de l'apparence des cellules"
    Private Sub Societe_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeSociete.SetRowBrushes(e)
        ' Column 4 is the one built as `DataGridCols(4)`, which is `id_potentiel`; it sits at grid
        ' position 3. Its value becomes the image index. For example, `id_potentiel` 2 shows image
        ' 2 of `ima_Potentiel`.
        If e.Column = 4 Then
            e.ImageIndex = CType(gri_ListeSociete.Item(e.Row, 3), Integer)
        End If

        ' Same favourite colouring as the contact grid, read from grid position 0.
        If gri_ListeSociete.Item(e.Row, 0) = True And e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub
#End Region

#Region "Societe - Action - Inclure"
    Private Sub btn_ts_societe_inclure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Inclure.Click
        Societe_Inclure_Liste()
    End Sub

    ''' <summary>
    ''' Opens the company picker on the same dataset. If the user confirms, the chosen company is
    ''' attached to this group. A company already in the filtered list is ignored without a message.
    ''' If the database update fails, an error is shown and no local data changes.
    ''' </summary>
    Private Sub Societe_Inclure_Liste()
        Dim lfrm_Picker As New frmPickerSociete
        Dim li_row_Subordonnee As Integer

        Dim ls_err_msg As String
        Dim ls_err_titre As String

        With lfrm_Picker
            .ds_ListeSociete = ds_ListeSociete
            ' Passes `False` to the picker's `_Option_Voir_Id_zero` option before it is
            ' configured.
            ._Option_Voir_Id_zero = False
            .StartPosition = FormStartPosition.CenterParent
            .Formulaire_Configurer()

            'Test si bien une ligne de sélectionnée
            If .ShowDialog() = DialogResult.OK Then

                ' `Find` searches on the view's sort key. The main view is sorted by
                ' `lib_societe`, so a temporary view is built with the same filter but sorted by
                ' `id_societe`. It returns -1 when the chosen company is not yet in the group's
                ' list.
                li_row_Subordonnee = New DataView(dv_ListeSociete.Table, dv_ListeSociete.RowFilter, "id_societe", DataViewRowState.CurrentRows).Find(._Id_Choisi)
                If li_row_Subordonnee = -1 Then

                    'Mise à jour dans la BD
                    If _App_Societe.Update_Groupe(._Id_Choisi, row_DetailGroupe.id_groupe) = True Then
                        ' The local rows are patched only after the database accepted the change,
                        ' so memory and database stay in step. Refiltering then brings the company
                        ' into the grid, because its `id_groupe` now matches.
                        Societe_Rafraichir_Liste_Update_1_societe(._Id_Choisi, row_DetailGroupe.id_groupe, row_DetailGroupe.lib_groupe)
                        Societe_Filtrer_Liste()
                        Opport_conc_Charger_Liste()
                        Opport_part_Charger_Liste()
                        Action_Charger_Liste()
                        Action_Filtrer_Liste()
                        ' `True` passes the include direction to the opportunity refresh;
                        ' exclusion passes `False`.
                        Opport_Rafraichir_Liste_Update(._Id_Choisi, True)
                    Else
                        ls_err_titre = [Global].g_Local.GetText("_#0027", "Intégration d'une société dans un groupe")
                        ls_err_msg = [Global].g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Societe.ErrorMsg
                        MsgBox(ls_err_msg, MsgBoxStyle.Critical, ls_err_titre)
                    End If
                End If
            End If
            'Unload du fiche de recherche
            .Dispose()
        End With
    End Sub
#End Region

#Region "Societe - Action - Exclure"
    Private Sub btn_ts_societe_Exclure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Exclure.Click
        Societe_Exclure_Liste()
    End Sub

    ''' <summary>
    ''' Detaches every selected company from the group by setting its group id to 0. Each is then
    ''' relabelled with the name returned for group 0 by `Get_Lib_Groupe`.
    ''' </summary>
    Private Sub Societe_Exclure_Liste()

        Dim li_nb_selection As Integer
        Dim i As Integer
        Dim ldv_liste As DataView

        Dim ls_err_msg As String
        Dim ls_err_titre As String

        Dim ls_LibGroupeParent As String

        Dim li_current_row As Integer
        Dim row_current As StorageArea.dsSociete1.crmd_societeRow
        Dim lTabNumeroSociete() As Integer

        With gri_ListeSociete
            'Récupération de la datagrid view pour gagner du temps
            'A la selection... !
            ldv_liste = CType(.DataSource, DataView)

            'Récupération du nom du groupe parent
            ls_LibGroupeParent = _App_Groupe.Get_Lib_Groupe(ds_ListeGroupe, 0)

            'Récupération des num de lignes selectionnées à rechercher
            li_nb_selection = .GetSelection_Count
            ' The ids are all collected before any update. Each update changes a row's
            ' `id_groupe`, which the view filters on, so rows would shift position during the
            ' loop. With no selection the array is empty and both loops are skipped.
            ReDim lTabNumeroSociete(li_nb_selection - 1)
            i = -1
            li_current_row = .GetSelection_FirstRowIndex

            ' The selection is walked from the first selected index to the next, until -1 is
            ' returned.
            Do While li_current_row > -1
                row_current = CType(ldv_liste(li_current_row).Row, StorageArea.dsSociete1.crmd_societeRow)
                i = i + 1
                lTabNumeroSociete(i) = row_current.id_societe
                li_current_row = .GetSelection_NextRowIndex(li_current_row)
            Loop
        End With

        'Mise à jour dans la BD
        For i = 0 To li_nb_selection - 1
            If _App_Societe.Update_Groupe(lTabNumeroSociete(i), 0) = True Then
                Societe_Rafraichir_Liste_Update_1_societe(lTabNumeroSociete(i), 0, ls_LibGroupeParent)
                Opport_conc_Charger_Liste()
                Opport_part_Charger_Liste()
                Action_Charger_Liste()
                Action_Filtrer_Liste()
                Opport_Rafraichir_Liste_Update(lTabNumeroSociete(i), False)
            Else
                ls_err_titre = [Global].g_Local.GetText("_#0103", "Exclusion d'une société d'un groupe")
                ls_err_msg = [Global].g_Local.GetText("_#0059", "Modification impossible") & " : " & _App_Societe.ErrorMsg
                MsgBox(ls_err_msg, MsgBoxStyle.Critical, ls_err_titre)
                Exit For
            End If
        Next
        ' One refilter after the loop removes the excluded companies from the grid, including
        ' after a partial failure.
        Societe_Filtrer_Liste()

    End Sub

    ''' <summary>
    ''' Copies the current group's label into every company row visible in the company view. The
    ''' form is held on top during the update and brought to the front afterwards.
    ''' </summary>
    Private Sub Societe_Rafraichir_Liste_Update()

        Me.TopMost = True

        Dim row_Societe As StorageArea.dsSociete1.crmd_societeRow
        Dim row_DataView As DataRowView
        Dim row_DataSet As StorageArea.dsSociete1.crmd_societeRow

        If dv_ListeSociete.Count > 0 Then
            For Each row_DataView In dv_ListeSociete
                row_Societe = CType(row_DataView.Row, StorageArea.dsSociete1.crmd_societeRow)
                ' The row is looked up again by id in the dataset table. A missing row returns
                ' `Nothing` and is skipped.
                row_DataSet = ds_ListeSociete.crmd_societe.FindByid_societe(row_Societe.id_societe)
                If Not row_DataSet Is Nothing Then
                    With row_DataSet
                        .lib_groupe = row_DetailGroupe.lib_groupe
                        ' `AcceptChanges` marks the edit as unchanged, so this display-only
                        ' relabelling is not left as a pending change.
                        .AcceptChanges()
                    End With
                End If
            Next
        End If

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Applies a group change already saved in the database to the local data. It sets the
    ''' company's group id and label, then moves that company's contacts to the same group id.
    ''' </summary>
    Private Sub Societe_Rafraichir_Liste_Update_1_societe(ByVal p_id_Societe As Integer, ByVal p_id_Groupe As Integer, ByVal p_lib_Groupe As String)
        Dim row_DataView As DataRowView
        ' This local variable hides the form's `dv_ListeContact` field. The filter set below
        ' therefore does not touch the contact grid's own view.
        Dim dv_ListeContact As New DataView
        Dim row_ContactDataSet As StorageArea.dsContact1.crmd_contactRow
        Dim row_SocieteDataSet As StorageArea.dsSociete1.crmd_societeRow

        Me.TopMost = True

        'On recalcule les lib_groupe
        row_SocieteDataSet = ds_ListeSociete.crmd_societe.FindByid_societe(p_id_Societe)
        ' If the company is not in the loaded table, only its contacts are updated.
        If Not row_SocieteDataSet Is Nothing Then
            With row_SocieteDataSet
                .id_groupe = p_id_Groupe
                .lib_groupe = p_lib_Groupe
                .AcceptChanges()
            End With
        End If

        'On recalcule les id_groupe des contacts
        dv_ListeContact.Table = ds_ListeContact.crmd_contact
        ' For example, `p_id_Societe` 42 keeps only rows whose `id_societe` is 42.
        dv_ListeContact.RowFilter = "id_societe = " & p_id_Societe

        If dv_ListeContact.Count > 0 Then
            For Each row_DataView In dv_ListeContact
                row_ContactDataSet = CType(row_DataView.Row, StorageArea.dsContact1.crmd_contactRow)
                row_ContactDataSet.id_groupe = p_id_Groupe
            Next
            ' This accepts every pending change in `ds_ListeContact`, not only the rows changed
            ' above.
            ds_ListeContact.AcceptChanges()
        End If

        Me.TopMost = False
        Me.BringToFront()
    End Sub

#End Region

#Region "Societe - Action - Nouveau"
    Private Sub btn_ts_societe_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Nouveau.Click
        ' The new company is created as a prospect and attached to this group from the start.
        frmMain.DefInstance.Societe_Nouveau(StorageArea.eSchemaTypeRelation.Prospect, row_DetailGroupe.id_groupe)
    End Sub
#End Region

#Region "Societe - Action - Modifier"
    Private Sub btn_ts_societe_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Modifier.Click
        frmMain.DefInstance.Societe_Modifier(gri_ListeSociete)
    End Sub
#End Region

#Region "Societe - Action - Supprimer"
    Private Sub btn_ts_societe_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Supprimer.Click
        ' Deletion is done by the main form on the grid's selected rows.
        frmMain.DefInstance.Societe_Supprimer(gri_ListeSociete)
    End Sub
#End Region

#Region "Societe - Action - Favoris - Ajouter / Retirer"
    Private Sub btn_ts_societe_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Favoris_Ajouter.Click
        ' `True` adds the selected companies to the favourites; `False`, in the handler below,
        ' removes them.
        frmMain.DefInstance.Favoris_BasculerSociete(gri_ListeSociete, True)
    End Sub
    Private Sub btn_ts_societe_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societe_Favoris_Retirer.Click
        frmMain.DefInstance.Favoris_BasculerSociete(gri_ListeSociete, False)
    End Sub
#End Region

#Region "Societe - Grille - Modifier, Gestion double-clic... suppression par touche"
    Private Sub gri_ListeSociete_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.DoubleClick
        frmMain.DefInstance.Societe_Modifier(gri_ListeSociete)
    End Sub
#End Region

#Region "Societe - Grille - Affiche le contenu dans une bulle "
    Private Sub gri_ListeSociete_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.LeftClick
        ' Same tooltip behaviour as the contact grid: the clicked cell's text is shown, and null
        ' cells are ignored.
        If Not IsDBNull(gri_ListeSociete.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeSociete, CType(gri_ListeSociete.Item(e.Row, e.Column), String))
        End If
    End Sub
#End Region

#Region "Societe - Grille - Suppression par touche supprimer"
    Private Sub gri_ListeSociete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeSociete.KeyDown
        If (e.KeyCode = Keys.Delete) Then
            ' As with contacts, Delete only acts when the matching menu entry is enabled.
            If mnu_SupprimerSociete.Enabled Then frmMain.DefInstance.Societe_Supprimer(gri_ListeSociete)
        End If
    End Sub
#End Region

End Class
