' Keeps the list datasets shared with the main window in step with edits made in this company
' detail form, and builds the contact and establishment grids shown inside it. After a save, the
' refresh routines find each affected row by its id in a list dataset, copy the company's label,
' group and relation ids onto it, and call AcceptChanges so the lists show the new values without
' holding them as pending edits. Several routines then ask frmMain.DefInstance to reload its own
' lists or its status bar. Each Rafraichir_Liste routine sets TopMost while it works, then clears
' it and calls BringToFront so this form stays above the main window. The duplicate search filters
' the company list with patterns built from the typed name, ranks every match, then keeps only
' rank 4 and above.
#Region "Imports"
Imports CalreVo.Kernel
Imports CalreVo.Controls

Imports System.ComponentModel
#End Region

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form


#Region "Service Societe"


    ''' <summary>
    ''' Runs after a company save. It merges the detail data into the list dataset, fills the
    ''' display-only label columns of the matching list row, and commits that row. When the group
    ''' was changed, it also reloads the opportunity and action lists of the main window.
    ''' </summary>
    Private Sub Societe_Rafraichir_Liste_Update()

        Dim drwliste As StorageArea.dsSociete1.crmd_societeRow
        Dim strLibGroupe As String

        ' TopMost stays on while the main window is updated, so that window cannot cover this
        ' form; it is cleared at the end of the routine.
        Me.TopMost = True

        ' The Update of the groups details cannot be duplicated on the update of societe
        If Row_DetailSociete.id_groupe = 0 Then
            ' An id_groupe of 0 means the company has no group, so the list shows a blank group
            ' label instead of whatever is left in txt_Groupe.
            strLibGroupe = ""
        Else
            strLibGroupe = txt_Groupe.Text
        End If

        'Mise à jour du dataset de la liste dans frmlist() avec les donnees societe

        ds_ListeSociete.Merge(ds_DetailSociete, False, MissingSchemaAction.Ignore)

        ' Returns Nothing when the list does not hold this company. In that case only the group
        ' and status-bar refreshes below take place.
        drwliste = ds_ListeSociete.crmd_societe.FindByid_societe(Row_DetailSociete.id_societe)

        If Not drwliste Is Nothing Then

            With drwliste

                .lib_groupe = strLibGroupe
                ' With no selection, the value is forced to 0 so that SelectedDisplayMember on the
                ' next line reads the label of that entry rather than an empty selection. The same
                ' pattern is repeated for the other three combos.
                If cbo_Sect_geo.SelectedIndex = -1 Then
                    cbo_Sect_geo.SelectedValue = 0
                End If
                .lib_sect_geo = CStr(cbo_Sect_geo.SelectedDisplayMember)
                If cbo_Sect_activite.SelectedIndex = -1 Then
                    cbo_Sect_activite.SelectedValue = 0
                End If
                .lib_sect_activite = CStr(cbo_Sect_activite.SelectedDisplayMember)
                If cbo_Categorie.SelectedIndex = -1 Then
                    cbo_Categorie.SelectedValue = 0
                End If
                .lib_categorie = CStr(cbo_Categorie.SelectedDisplayMember)

                If cbo_Dern_Etat.SelectedIndex = -1 Then
                    cbo_Dern_Etat.SelectedValue = 0
                End If

                .lib_dern_etat = CStr(cbo_Dern_Etat.SelectedDisplayMember)
                ' These three labels come from the application cache, keyed by the ids saved in
                ' Row_DetailSociete, not from controls on the form.
                .lib_type_relation = g_AppCache.LibFix_TypeRelation(Row_DetailSociete.id_type_relation)
                .lib_suivi_affaire = g_AppCache.Get_Lib_SuiviAffaire(Row_DetailSociete.id_suivi_affaire)
                .lib_commercial = g_AppCache.Get_Lib_Commercial(Row_DetailSociete.id_commercial)
                ' Called only after every label column above has been filled, so it sees the row
                ' in its final state.
                _App_Societe.Set_Filter_Row(drwliste)

                ' Marks the row as Unchanged, so the label edits made here are not kept as pending
                ' modifications in the list dataset.
                .AcceptChanges()

            End With

        End If

        ' We also update the groups...
        If _Flag_groupe_modifie Then
            ' The opportunity and action lists also show group data, so they are reloaded when the
            ' group was modified.
            frmMain.DefInstance.Opport_Externe_Rafraichir_Liste(-1)
            frmMain.DefInstance.Action_Externe_Rafraichir_Liste()
        End If

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    Private Sub Contact_Rafraichir_Liste_Update()

        Dim drwCur As DataRowView
        Dim drwvue As StorageArea.dsContact1.crmd_contactRow
        Dim drwliste As StorageArea.dsContact1.crmd_contactRow

        ' Copies the company name, group and relation type onto every contact shown in
        ' dv_ListeContact, matching each one to its row in ds_ListeContact by id_contact.
        Me.TopMost = True

        If dv_ListeContact.Count > 0 Then

            For Each drwCur In dv_ListeContact

                drwvue = drwCur.Row

                drwliste = ds_ListeContact.crmd_contact.FindByid_contact(drwvue.id_contact)
                If Not drwliste Is Nothing Then

                    With drwliste
                        .lib_societe = Row_DetailSociete.lib_societe
                        .id_groupe = Row_DetailSociete.id_groupe
                        .id_type_relation = Row_DetailSociete.id_type_relation
                        ' The label is derived from the form-level _Formulaire_Type_Relation, not
                        ' from the id_type_relation written on the line above.
                        .lib_type_relation = g_AppCache.LibFix_TypeRelation(_Formulaire_Type_Relation)
                        ' Each patched row is committed at once, so these copied values never show
                        ' up as user edits.
                        .AcceptChanges()
                    End With

                End If

            Next drwCur

        End If

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    ' Apres la creation d'une opport, elle apparait dans la vue detailSociete puis elle doit aussi etre ajoutee a la liste detaillee de la liste detaillee des opports
    Private Sub Opport_Rafraichir_Liste_Update()

        Dim drwCur As DataRowView
        Dim drwvue As StorageArea.dsOpport1.crmd_opport_infoRow
        Dim drwliste As StorageArea.dsOpport1.crmd_opport_infoRow

        Me.TopMost = True

        ' When the company has no opportunities in view, the whole refresh is skipped, including
        ' the reloads below.
        If dv_ListeOpport.Count > 0 Then

            For Each drwCur In dv_ListeOpport

                drwvue = drwCur.Row

                ' Rows the list does not hold are skipped. Only the company name, group and
                ' relation type are copied onto the rows it does hold.
                drwliste = ds_ListeOpport.crmd_opport_info.FindByid_opport(drwvue.id_opport)
                If Not drwliste Is Nothing Then

                    With drwliste
                        .lib_societe = Row_DetailSociete.lib_societe
                        .id_groupe = Row_DetailSociete.id_groupe
                        .id_type_relation = Row_DetailSociete.id_type_relation
                        .AcceptChanges()
                    End With

                End If

            Next drwCur

            ' Once the rows are patched, this form reloads and refilters its own opportunity list.
            ' The main window is then told to refresh its list as well.
            Opport_Charger_Liste()
            Opport_Filtrer_Liste()

            frmMain.DefInstance.Opport_Externe_Rafraichir_Liste(-1)

        End If

        Me.TopMost = False
        Me.BringToFront()


    End Sub

    Private Sub Action_Rafraichir_Liste_Update()

        Dim drwCur As DataRowView
        Dim drwvue As StorageArea.dsAction1.crmd_actionRow
        Dim drwliste As StorageArea.dsAction1.crmd_actionRow

        Me.TopMost = True

        ' Same pattern as the opportunity refresh, but only the company name and group are copied,
        ' because action rows carry no relation type here.
        If dv_ListeAction.Count > 0 Then

            For Each drwCur In dv_ListeAction

                drwvue = drwCur.Row

                drwliste = ds_ListeAction.crmd_action.FindByid_action(drwvue.id_action)
                If Not drwliste Is Nothing Then

                    With drwliste
                        .lib_societe = Row_DetailSociete.lib_societe
                        .id_groupe = Row_DetailSociete.id_groupe
                        .AcceptChanges()
                    End With

                End If

            Next drwCur

            ' The main window's action list is refreshed only when this form had at least one
            ' action in view.
            Action_Charger_Liste()
            Action_Filtrer_Liste()

            frmMain.DefInstance.Action_Externe_Rafraichir_Liste()

        End If

        Me.TopMost = False
        Me.BringToFront()


    End Sub

    ''' <summary>
    ''' Deletion is soft: the row stays in the list with annule set to True. AcceptChanges is called
    ''' on the whole dataset, so it commits any pending change in ds_ListeSociete, not just this
    ''' row. The company is also removed from the main window's recents and favourites.
    ''' </summary>
    Private Sub Societe_Rafraichir_Liste_Delete(ByVal Id_Societe As Integer)

        Dim drwliste As StorageArea.dsSociete1.crmd_societeRow

        Me.TopMost = True

        drwliste = ds_ListeSociete.crmd_societe.FindByid_societe(Id_Societe)
        If Not drwliste Is Nothing Then
            drwliste.annule = True
            ds_ListeSociete.AcceptChanges()
        End If

        frmMain.DefInstance.Recents_SupprimerElement(StorageArea.eSchemaTable.crmd_societe, Id_Societe)
        frmMain.DefInstance.Favoris_SupprimerElement(StorageArea.eSchemaTable.crmd_societe, Id_Societe)

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Undoes the soft delete by clearing annule. It does not put the company back into the recents
    ''' or favourites that the delete removed.
    ''' </summary>
    Private Sub Societe_Rafraichir_Liste_UnDelete(ByVal Id_Societe As Integer)

        Dim drwliste As StorageArea.dsSociete1.crmd_societeRow

        Me.TopMost = True

        drwliste = ds_ListeSociete.crmd_societe.FindByid_societe(Id_Societe)
        If Not drwliste Is Nothing Then
            drwliste.annule = False
            ds_ListeSociete.AcceptChanges()
        End If

        frmMain.DefInstance.Formulaire_Rafraichir_Bar_Statut()

        Me.TopMost = False
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Public entry point. It does nothing unless a company is loaded and the form is in
    ''' Modification mode.
    ''' </summary>
    Public Sub Societe_Externe_Recharger_Contact_Principal()

        Dim oElement As StorageArea.claStoElement

        If Row_DetailSociete Is Nothing Then Exit Sub
        If _ModeSaisie <> eModeSaisie.Modification Then Exit Sub
        oElement = _App_Societe.Get_Contact_Principal(Row_DetailSociete.id_societe)

        ' The complement row and the picker text are written only when the principal contact id
        ' has changed. Champs_Verrouiller_Picker runs in either case.
        If Row_ComplementSociete.id_contact <> oElement.Id Then
            Row_ComplementSociete.id_contact = CInt(oElement.Id)
            Row_ComplementSociete.nom_prenom_contact = oElement.Libelle
            txt_Contact_Principal.BoxText = oElement.Libelle
        End If

        Champs_Verrouiller_Picker()

    End Sub

    ' Remplissage de la grille doublon en fonction du filtre societe
    Private Sub Societe_Chercher_doublons()

        Dim drwCur As DataRowView
        Dim drwDoublon As StorageArea.dsSociete1.crmd_societeRow
        Dim filter As String

        ' The helper calls below append clauses to filter, so it must start empty for each search.
        filter = ""

        ' Each search creates a new view over the full company list table, so a filter left over
        ' from an earlier search is never reused.
        dv_ListeDoublon = New DataView
        dv_ListeDoublon.Table = ds_ListeSociete.crmd_societe

        ' Prepares the three patterns used next: an exact-start match on lib_societe, and spelling
        ' and soundex matches anywhere in the soundex column.
        _oSoundex.InitSearchRank(txt_Societe.BoxText)

        addLikeStartFilter(filter, _oSoundex.Ref_Exactly, New String() {"lib_societe"})
        addLikeMidFilter(filter, _oSoundex.Ref_Spelling, New String() {"soundex"})
        addLikeMidFilter(filter, _oSoundex.Ref_Soundex, New String() {"soundex"})

        ' Keeps only rows whose id_societe is greater than 0.
        addAnd(filter, " id_societe > 0")
        Try
            ' CaseSensitive is a property of the shared list table, so this setting affects every
            ' view of crmd_societe, not only this one.
            dv_ListeDoublon.Table.CaseSensitive = False
            dv_ListeDoublon.RowFilter = filter
        Catch
            ' If the filter string is invalid, the view is left unfiltered, and the ranking loop
            ' below then runs over every company.
            dv_ListeDoublon.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try

        ' Calculate the Search Ranking for each row
        For Each drwCur In dv_ListeDoublon
            drwDoublon = CType(drwCur.Row, StorageArea.dsSociete1.crmd_societeRow)
            ' The rank is written into the list rows themselves. This lets the second filter test
            ' the rang column. These writes are not accepted, so the rows stay modified.
            drwDoublon.rang = _oSoundex.CalcSearchRank(drwDoublon.lib_societe)
        Next drwCur

        ' Narrows the candidate set to close matches. For example, a row matched only by soundex
        ' whose rank comes back as 3 is dropped, while one ranked 4 is kept.
        addAnd(filter, " rang >= 4")
        Try
            dv_ListeDoublon.RowFilter = filter
        Catch
            dv_ListeDoublon.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try

    End Sub

    Private Sub Recents_New()

        Dim drwliste As StorageArea.dsSociete1.crmd_societeRow
        Dim dtNow As Date

        ' A single timestamp is taken so that the recents entry and the row's date_consultation
        ' hold exactly the same time.
        dtNow = Now()

        drwliste = ds_ListeSociete.crmd_societe.FindByid_societe(Row_DetailSociete.id_societe)

        If Not drwliste Is Nothing Then


            With drwliste
                ' On cree le fichier recents associe
                _App_Recents.Add_Recent(ds_ListeRecents, StorageArea.eSchemaTable.crmd_societe, Row_DetailSociete.id_societe, dtNow)
                ' Et on rajoute le flag recents dans la liste
                .recent = True
                .date_consultation = dtNow
                .AcceptChanges()
            End With

            ' The main window's company grid is repainted so the new recent flag shows at once.
            frmMain.DefInstance.gri_ListeSociete.Refresh()

            Me.BringToFront()

        End If

    End Sub

#End Region

#Region "Service Contact"

    Private Sub Contact_Init_Grille()

        Dim tsDetail As New DataGridTableStyle()
        ' The array runs from 0 to 9, but only indexes 1 to 9 are filled and used. Each column is
        ' built with its own position number.
        Dim colcbo(9) As VSDataGridTextBoxColumn
        Dim intCpt As Integer

        ' Creation Dynamique de colonnes en fonction du profil utilisateur
        For intCpt = 1 To 9
            colcbo(intCpt) = New VSDataGridTextBoxColumn(intCpt)
            ' Every column sends its cell formatting through Contact_FormatterCellules, which
            ' colours whole rows.
            AddHandler colcbo(intCpt).CellFormat, AddressOf Contact_FormatterCellules
        Next intCpt

        ' On specifie les colonnes de type numerique
        For intCpt = 6 To 9
            ' Columns 6 to 9 hold the principal, establishment-principal, decision-maker and
            ' signatory flags.
            colcbo(intCpt).ColumnType = eTextBoxColumnType.Numeric
        Next intCpt

        lbl_ts_Contact_Titre.Text = g_Local.GetText("_#0095", "Liste des contacts dans la société")

        ' DataGrid Contrôle Liste contact
        With gri_ListeContact
            .DataSource = dv_ListeContact
            .DataMember = ""
            .TableStyles.Add(tsDetail)
        End With

        ' Propriétés TableStyles
        With tsDetail
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {colcbo(1), colcbo(2), colcbo(3), _
                                       colcbo(4), colcbo(5), colcbo(6), colcbo(7), _
                                       colcbo(8), colcbo(9)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' This must match the DataTable name of the bound view for the grid to apply this
            ' style instead of its default columns.
            .MappingName = "crmd_contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        ' Propriétés Colcbo
        With colcbo(1)
            .HeaderText = ""
            .MappingName = "favori"
            .ReadOnly = True
            ' A width of 0 hides the favourite flag while keeping it as column 0.
            ' Contact_FormatterCellules reads that column to colour favourite rows.
            .Width = 0
        End With

        With colcbo(2)
            .HeaderText = g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .ReadOnly = True
            .Width = 40
        End With

        With colcbo(3)
            .HeaderText = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .ReadOnly = True
            .Width = 180

        End With

        With colcbo(4)
            .HeaderText = g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .ReadOnly = True
            .Width = 120
        End With

        With colcbo(5)
            .HeaderText = g_Local.GetText("_#0047", "Etablissement")
            .MappingName = "lib_etablis"
            .ReadOnly = True
            .Width = 120
        End With

        With colcbo(6)
            .HeaderText = g_Local.GetText("_#0053", "Ppal Soc.")
            .MappingName = "principal"
            .ReadOnly = True
            .Width = 50
        End With

        With colcbo(7)
            .HeaderText = g_Local.GetText("_#0054", "Ppal Etab.")
            .MappingName = "principal_etablis"
            .ReadOnly = True
            .Width = 50
        End With

        With colcbo(8)
            .HeaderText = g_Local.GetText("_#0055", "Déci")
            .MappingName = "decideur"
            .ReadOnly = True
            .Width = 32
        End With

        With colcbo(9)
            .HeaderText = g_Local.GetText("_#0056", "Sign")
            .MappingName = "signataire"
            .ReadOnly = True
            .Width = 32
        End With

    End Sub

    Public Sub Contact_Plug_Liste()

        ' Replaces the view bound to the grid, so any earlier filter and sort are lost until
        ' Contact_Filtrer_Liste runs again.
        dv_ListeContact = New DataView
        dv_ListeContact.Table = ds_ListeContact.crmd_contact
        gri_ListeContact.DataSource = dv_ListeContact
        gri_ListeContact.DataMember = ""

    End Sub

    Private Sub Contact_Filtrer_Liste()
        ' Shows only the contacts of this company that are not cancelled, sorted by name. The
        ' selection is then reset to the first row when there is one, and the status bar is
        ' refreshed.
        dv_ListeContact.RowFilter = "id_societe = " & Row_DetailSociete.id_societe & " and annule = 0 "
        dv_ListeContact.Sort = "nom_prenom_contact"
        gri_ListeContact.UnSelectAllRows()
        If dv_ListeContact.Count > 0 Then
            gri_ListeContact.Select(0)
        End If
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    Private Sub Contact_Supprimer()
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
    End Sub

    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        ' Normal row brushes are applied first. The check below then only overrides the text
        ' colour.
        gri_ListeContact.SetRowBrushes(e)

        ' A favourite row is drawn in blue unless it is selected, in which case it keeps the
        ' selection colours set above.
        If gri_ListeContact(e.Row, 0) = True AndAlso e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    Private Sub btn_ts_Contact_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Nouveau.Click
        ' The new contact is pre-filled with this company's id and country code; the middle
        ' argument is passed as 0.
        frmMain.DefInstance.Contact_Nouveau(Row_DetailSociete.id_societe, 0, Row_DetailSociete.cod_pays)
    End Sub

    Private Sub btn_ts_Contact_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Modifier.Click
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub

    Private Sub btn_ts_Contact_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Supprimer.Click
        Contact_Supprimer()
    End Sub

    Private Sub btn_ts_Contact_Favoris_Ajouter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Ajouter.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)
    End Sub

    Private Sub btn_ts_Contact_Favoris_Retirer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Contact_Favoris_Retirer.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)
    End Sub

    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeContact.DoubleClick
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub

    Private Sub gri_Listecontact_BackgroundDoubleClick() Handles gri_ListeContact.BackgroundDoubleClick

        ' Double-clicking empty grid space creates a contact only when the matching menu item is
        ' enabled, so it follows the same state as the menu.
        If mnu_NouveauContact.Enabled Then frmMain.DefInstance.Contact_Nouveau(Row_DetailSociete.id_societe, 0, Row_DetailSociete.cod_pays)

    End Sub

    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.LeftClick

        If Not IsDBNull(gri_ListeContact(e.Row, e.Column)) Then
            ' The tooltip shows the clicked cell's value. DBNull cells leave the previous tooltip
            ' in place.
            _ToolTip.SetToolTip(gri_ListeContact, gri_ListeContact(e.Row, e.Column))
        End If

    End Sub

    Private Sub gri_ListeContact_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeContact.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            ' The Delete key obeys the same enabled state as the delete menu item.
            If mnu_SupprimerContact.Enabled Then Contact_Supprimer()
        End If
    End Sub

#End Region

#Region "Service Etablis"

    Public Sub Etablis_plug_formulaire_detail()

        Dim frmEtablis As frmDetailEtablis

        ' A new detail form is created and initialised only when none exists. The block below
        ' expects DefInstance to be set by then.
        If frmDetailEtablis.DefInstance Is Nothing Then
            frmEtablis = New frmDetailEtablis
            frmEtablis.Formulaire_Initialiser(_oBag)
        End If

        With frmDetailEtablis.DefInstance
            ' These datasets are shared by reference, so edits made in the establishment form show
            ' up in this form's lists.
            .ds_ListeEtablis = ds_ListeEtablis
            .ds_ListeContact = ds_ListeContact
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeRecents = ds_ListeRecents

            ' DS_Copy for independent datasets
            .ds_ListeOpport_Soc = ds_ListeOpport_Soc.Copy
        End With

    End Sub

    Public Sub Etablis_show_formulaire_detail()

        With frmDetailEtablis.DefInstance
            ' A minimized form is restored instead of shown again. In both cases it is then
            ' brought to the front.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With

    End Sub

    Private Sub Etablis_Init_Grille()

        Dim tsListeEtablis As New DataGridTableStyle()
        ' Same layout as the contact grid: indexes 1 to 5 are used, and index 0 stays empty.
        Dim colcboEtablis(5) As VSDataGridTextBoxColumn
        Dim intCpt As Integer

        ' Creation Dynamique de colonnes en fonction du profil utilisateur (Maj Combos)


        For intCpt = 1 To 5
            colcboEtablis(intCpt) = New VSDataGridTextBoxColumn(intCpt)
            AddHandler colcboEtablis(intCpt).CellFormat, AddressOf Etablis_FormatterCellules
        Next intCpt

        lbl_ts_Etablis_Titre.Text = g_Local.GetText("_#0079", "Liste des établissements")

        ' DataGrid Contrôle Liste Etablis (Maj Combos)

        With gri_ListeEtablis
            .DataSource = dv_ListeEtablis
            .DataMember = ""
            .TableStyles.Add(tsListeEtablis)
        End With

        ' Propriétés TableStyles (Maj Combos)
        With tsListeEtablis
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {colcboEtablis(1), colcboEtablis(2), colcboEtablis(3), colcboEtablis(4), colcboEtablis(5)})
            .GridLineColor = System.Drawing.Color.White
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' Must match the establishment DataTable name behind dv_ListeEtablis, or the grid
            ' ignores this style.
            .MappingName = "crmd_etablissement"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        ' Propriétés Colcbo (Maj Combos)

        With colcboEtablis(1)
            .HeaderText = g_Local.GetText("_#0080", "Nom établissement")
            .MappingName = "lib_etablis"
            .ReadOnly = True
            .Width = 200
        End With

        With colcboEtablis(2)
            .HeaderText = g_Local.GetText("_#0081", "Type d'établissement")
            .MappingName = "lib_type_etablis"
            .ReadOnly = True
            .Width = 120
        End With

        With colcboEtablis(3)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .ReadOnly = True
            .Width = 100
        End With

        With colcboEtablis(4)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .ReadOnly = True
            .Width = 150
        End With

        With colcboEtablis(5)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            ' The postal code is mapped as a plain text column, because only the contact grid
            ' marks any column as Numeric.
            .MappingName = "code_postal"
            .ReadOnly = True
            .Width = 60
        End With

    End Sub

#End Region


End Class
