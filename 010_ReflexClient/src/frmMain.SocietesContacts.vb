' Links the main window's company, contact and group lists to their detail forms, and builds,
' loads, filters and ranks the contact grid. Edit and delete routines call a plug routine before
' touching a detail form's DefInstance. Edit routines then fill that form's _oNavigation with ids
' taken from the grid, configure the form, and show it only if configuration succeeds.
' Contact_Charger_Liste creates dv_ListeContact and ends by calling Contact_Filtrer_Liste, which
' relies on that view and rebuilds its RowFilter and Sort from the check boxes, the search box and
' the view combo. Grid events send double-click, background double-click and the Delete key to the
' edit, create and delete routines.
Imports CalreVo.Kernel.shell_lib
Imports CalreVo.Controls
Imports CalreVo.Kernel.gabarit_lib
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Grille Contact"

    'getmember declaration !Datasets

    'local var declarations
#End Region

#Region "Modification d'une liste de sociétés"
    ''' <summary>
    ''' Opens the company detail form in modification mode with a list of company ids to step
    ''' through. When one row is selected, or row selection is off, every row of the view is loaded
    ''' and navigation starts on the current row. Otherwise only the selected rows are loaded.
    ''' </summary>
    Public Sub Societe_Modifier(ByVal p_grille As VSDataGrid)
        Dim oRowView As DataRowView
        Dim oDataView As DataView
        Dim oRow As DataRow
        Dim iSelectedIndex As Integer
        Dim nCount As Integer
        Dim lIndex As Integer
        Dim lFormulaire As eModeSaisie

        'ecoute des même evenements que dans frmdetaillist_select
        oDataView = CType(CType(p_grille, System.Windows.Forms.DataGrid).DataSource, DataView)

        ' Called before the With block reads frmDetailSociete.DefInstance, in the same order the
        ' contact and group routines use.
        Societe_plug_formulaire_detail()

        With frmDetailSociete.DefInstance
            'collection of ALL selected rows
            nCount = p_grille.GetSelection_Count
            ' With row selection on, the selection count decides whether anything is selected.
            ' With it off, only the current row matters, and -1 means there is none. And/Or do not
            ' short-circuit here, so every part is evaluated.
            If (nCount = 0 And p_grille.RowSelectionEnabled) Or (p_grille.CurrentRowIndex = -1 And Not (p_grille.RowSelectionEnabled)) Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            ElseIf nCount = 1 Or Not (p_grille.RowSelectionEnabled) Then
                'keep current selected line = current datagrid line
                nCount = oDataView.Count
                ' nCount now holds the view's row count rather than the selection count. An empty
                ' view leaves without any message.
                If nCount = 0 Then Exit Sub

                ' Index is set before the ids are added. Ids are added in view order, so position
                ' i in the navigation list is grid row i. For example, in a view of 5 rows with
                ' current row 2, the form opens on the third id and can move across all five.
                ._oNavigation.Reset(nCount)
                ._oNavigation.Index = p_grille.CurrentRowIndex
                For Each oRowView In oDataView
                    oRow = oRowView.Row
                    ._oNavigation.Add(CInt(oRow("id_societe")))
                Next
            Else
                ' The list is sized by the selection count. The selection is walked until the next
                ' index is -1. The position returned by Add is kept only for the current row, so
                ' the form opens on it. If the current row is not among the selected rows, Index
                ' is not set here.
                ._oNavigation.Reset(nCount)
                lIndex = p_grille.GetSelection_FirstRowIndex
                While (lIndex > -1)
                    oRowView = oDataView.Item(lIndex)
                    oRow = oRowView.Row
                    iSelectedIndex = ._oNavigation.Add(CInt(oRow("id_societe")))
                    If lIndex = p_grille.CurrentRowIndex Then
                        ._oNavigation.Index = iSelectedIndex
                    End If
                    lIndex = p_grille.GetSelection_NextRowIndex(lIndex)
                End While
            End If

            lFormulaire = eModeSaisie.Modification
            ' If configuration fails, the routine stops before the form is shown. The relation
            ' argument is 0 converted to eSchemaTypeRelation.
            If Not (.Formulaire_Configurer(lFormulaire, CType(0, eSchemaTypeRelation), False)) Then
                Exit Sub
            End If
        End With

        ' Reached only after Formulaire_Configurer returned True.
        Societe_show_formulaire_detail()
    End Sub
#End Region

#Region "Suppression d'une liste de sociétés"
    ''' <summary>
    ''' Deletes the selected companies of a VSDataGrid. Ids, labels and view indexes are first read
    ''' into arrays while the view still holds every selected row. Each deletion is then requested
    ''' from the company detail form with the id and label.
    ''' </summary>
    Public Sub Societe_Supprimer(ByVal p_grille As VSDataGrid)
        Dim oRowView As DataRowView
        Dim oDataView As DataView
        Dim lIndex As Integer
        Dim nCount As Integer
        Dim nOffset As Integer = 0

        Dim iIdList() As Integer
        Dim iIndexList() As Integer
        Dim sLibList() As String
        Dim oRow As dsSociete1.crmd_societeRow

        oDataView = CType(CType(p_grille, System.Windows.Forms.DataGrid).DataSource, DataView)
        Societe_plug_formulaire_detail()

        With frmDetailSociete.DefInstance
            nCount = p_grille.GetSelection_Count
            If nCount = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If

            ' The three arrays are sized by the selection count. The walk below fills one slot per
            ' selected row, starting from slot 0 because i begins at -1.
            ReDim iIndexList(nCount - 1)
            ReDim iIdList(nCount - 1)
            ReDim sLibList(nCount - 1)

            Dim i As Integer
            i = -1
            lIndex = p_grille.GetSelection_FirstRowIndex
            While (lIndex > -1)
                'récuperation données avant suppression
                oRow = CType(oDataView.Item(lIndex).Row, dsSociete1.crmd_societeRow)

                i = i + 1
                iIndexList(i) = lIndex
                iIdList(i) = oRow.id_societe
                sLibList(i) = oRow.lib_societe
                lIndex = p_grille.GetSelection_NextRowIndex(lIndex)
            End While

            ' Each successful deletion removes one row from the view, so later stored indexes are
            ' reduced by the number of rows already removed. For example, with stored indexes 2
            ' and 5, both deleted, the grid unselects row 2 and then row 5-1=4. A refused deletion
            ' leaves nOffset unchanged.
            For i = 0 To nCount - 1
                If .Societe_Externe_Supprimer(iIdList(i), sLibList(i)) Then
                    p_grille.UnselectRemovedRow(iIndexList(i) - nOffset)
                    nOffset = nOffset + 1
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Same deletion for a VSDataGridView. Rows come from SelectedRows through each row's
    ''' DataBoundItem rather than from an index walk. The id and label are captured for every row
    ''' before any deletion is requested.
    ''' </summary>
    Public Sub Societe_Supprimer(ByVal p_grille As VSDataGridView)
        Dim oDataGridViewRow As System.Windows.Forms.DataGridViewRow
        Dim oRowView As DataRowView
        Dim oDataView As DataView
        Dim oRow As dsSociete1.crmd_societeRow
        Dim nCount, i As Integer

        Dim iIdList() As Integer
        Dim iIndexList() As Integer
        Dim sLibList() As String
        oDataView = CType(CType(p_grille, System.Windows.Forms.DataGridView).DataSource, DataView)
        Societe_plug_formulaire_detail()

        With frmDetailSociete.DefInstance
            ' Counted on the grid as a System.Windows.Forms.DataGridView, so only whole-row
            ' selection counts. Selected cells alone give 0 and show the message.
            nCount = CType(p_grille, System.Windows.Forms.DataGridView).SelectedRows.Count
            If nCount = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If

            ReDim iIndexList(nCount - 1)
            ReDim iIdList(nCount - 1)
            ReDim sLibList(nCount - 1)

            i = -1
            For Each oDataGridViewRow In CType(p_grille, System.Windows.Forms.DataGridView).SelectedRows
                i = i + 1
                oRowView = CType(oDataGridViewRow.DataBoundItem, DataRowView)
                oRow = CType(oRowView.Row, dsSociete1.crmd_societeRow)
                iIdList(i) = oRow.id_societe
                sLibList(i) = oRow.lib_societe
            Next
            For i = 0 To nCount - 1
                .Societe_Externe_Supprimer(iIdList(i), sLibList(i))
            Next
        End With
    End Sub
#End Region

    ''' <summary>
    ''' Creates the contact detail form when DefInstance is Nothing and initialises it with _oBag.
    ''' The With block then reads DefInstance again. On every call it hands the form this window's
    ''' company, contact and recent datasets, so the form works on the same dataset objects as the
    ''' lists.
    ''' </summary>
    Public Sub Contact_plug_formulaire_detail()
        If frmDetailContact.DefInstance Is Nothing Then
            Dim o As New frmDetailContact
            o.Formulaire_Initialiser(_oBag)
        End If
        With frmDetailContact.DefInstance
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeContact = ds_ListeContact
            .ds_ListeRecents = ds_ListeRecents
        End With
    End Sub

    ''' <summary>
    ''' A minimized form is restored; otherwise it is shown. In both cases it is brought to the
    ''' front, so repeated calls reuse the open window.
    ''' </summary>
    Public Sub Contact_show_formulaire_detail()
        With frmDetailContact.DefInstance
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With
    End Sub

#Region "Initialisation Contact"
    ''' <summary>
    ''' Builds the contact grid's table style from nine text columns stored in array slots 1 to 9.
    ''' Slot 0 is left empty so each slot matches the number passed to its column's constructor.
    ''' Every column shares Contact_FormatterCellules for cell formatting, and column 9 is shown as
    ''' a boolean.
    ''' </summary>
    Public Sub Contact_InitGrille()
        Dim i As Integer
        Dim oTableStyle As DataGridTableStyle
        Dim oTextBoxColumn() As VSDataGridTextBoxColumn

        oTableStyle = New DataGridTableStyle
        ReDim oTextBoxColumn(9)

        For i = 1 To 9
            oTextBoxColumn(i) = New VSDataGridTextBoxColumn(i)
            AddHandler oTextBoxColumn(i).CellFormat, AddressOf Contact_FormatterCellules
        Next

        oTextBoxColumn(9).ColumnType = eTextBoxColumnType.Boolean

        With gri_ListeContact
            .CaptionText = g_Local.GetText("_#0024", "Liste des contacts")
            ' The style is added to the grid before its columns and mapping are filled in. The
            ' same object is then configured through oTableStyle.
            .TableStyles.Add(oTableStyle)
        End With

        With oTableStyle
            .GridColumnStyles.AddRange(New System.Windows.Forms.DataGridColumnStyle() {oTextBoxColumn(1), oTextBoxColumn(2), oTextBoxColumn(3), oTextBoxColumn(4), oTextBoxColumn(5), oTextBoxColumn(6), oTextBoxColumn(7), oTextBoxColumn(8), oTextBoxColumn(9)})
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_Contact"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With oTextBoxColumn(1)
            .HeaderText = g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            ' The rank column starts hidden. Contact_Filtrer_Liste widens it to the image width
            ' while a search is active and sets it back to 0 otherwise.
            .Width = 0 'laisser le rang caché
            .ImageList = ima_Rang
        End With

        '********** Col 2 "Favoris"
        With oTextBoxColumn(2)
            .HeaderText = ""
            .MappingName = "favori"
            ' Hidden, yet it is grid column 1, which Contact_FormatterCellules reads to draw
            ' favourite rows in blue.
            .Width = 0 'laisser Favori caché
        End With

        '********* Col 3 "Civilité"
        With oTextBoxColumn(3)
            .HeaderText = g_Local.GetText("_#0052", "Civilité")
            .MappingName = "lib_civilite"
            .Width = 40
        End With

        '********* Col 4 "Nom, prénom"
        With oTextBoxColumn(4)
            .HeaderText = g_Local.GetText("_#0025", "Nom, prénom")
            .MappingName = "nom_prenom_contact"
            .Width = 150
            .Autosize = True
        End With

        '********* Col 5 "Titre"
        With oTextBoxColumn(5)
            .HeaderText = g_Local.GetText("_#0028", "Titre")
            .MappingName = "lib_titre"
            .Width = 150
            .Autosize = True
        End With

        '********* Col 6 "Relation"
        With oTextBoxColumn(6)
            .HeaderText = g_Local.GetText("_#0017", "Relation")
            .MappingName = "lib_type_relation"
            .Width = 60
        End With

        '********* Col 7 "Societe "
        With oTextBoxColumn(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 200
            .Autosize = True
        End With

        '********* Col 8 "Téléphone "
        With oTextBoxColumn(8)
            .HeaderText = g_Local.GetText("_#0030", "Téléphone")
            .MappingName = "telephone_1"
            .Width = 80
        End With

        '********* Col 9 société "Principale"
        With oTextBoxColumn(9)
            .HeaderText = g_Local.GetText("_#0029", "Ppal")
            .MappingName = "principal"
            .Width = 32
        End With

        ' Runs after all widths are set, so the Autosize columns (name, title and company) are
        ' sized from their initial widths.
        gri_ListeContact.CalcAutosize()
    End Sub
#End Region

#Region "Chargment de la liste des contacts"
    ''' <summary>
    ''' Reloads contacts from the data layer and marks the favori and recent columns from the
    ''' favourites and recent datasets of the current user. It then binds a new DataView on
    ''' crmd_contact to the grid. The grid is detached before the dataset is refilled and rebound
    ''' only once the new view exists.
    ''' </summary>
    Public Sub Contact_Charger_Liste()
        Dim oAppContact As New claAppContact(_oBag)
        Dim oAppFavoris As New Global.ReflexClient.AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Dim oAppRecents As New Global.ReflexClient.AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        'reset du datagrid avant réattribution des data
        gri_ListeContact.DataSource = Nothing
        gri_ListeContact.DataMember = ""

        oAppContact.Fill_Liste_Contacts(ds_ListeContact)
        oAppFavoris.Set_Column_Favori(ds_ListeContact, ds_ListeFavoris)
        oAppRecents.Set_Column_Recent(ds_ListeContact, ds_ListeRecents)

        dv_ListeContact = New DataView
        dv_ListeContact.Table = ds_ListeContact.crmd_contact
        gri_ListeContact.DataSource = dv_ListeContact
        gri_ListeContact.DataMember = ""

        ' A new DataView has no filter or sort, so this call applies the current filters, which
        ' include excluding id 0 and cancelled contacts.
        Call Contact_Filtrer_Liste()
    End Sub


    ''' <summary>
    ''' Applies the grid's row brushes first. For column 1, the number given to the rank column when
    ''' it was built, the image index is the rank value read from grid column 0 and picked from
    ''' ima_Rang. Rows whose favori value in grid column 1 is True are drawn in blue unless
    ''' selected, so the selection colours stay readable.
    ''' </summary>
    Private Sub Contact_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)
        gri_ListeContact.SetRowBrushes(e)

        If e.Column = 1 Then
            e.ImageIndex = CInt(gri_ListeContact.Item(e.Row, 0))
        End If

        If gri_ListeContact.Item(e.Row, 1) = True AndAlso e.RowState <> CalreVo.Controls.eDataGridRowState.Selected Then
            e.ForeBrush = System.Drawing.Brushes.Blue
        End If
    End Sub

    ''' <summary>
    ''' Double-click edits the contacts currently selected in the grid, the same as the modify
    ''' action.
    ''' </summary>
    Private Sub gri_ListeContact_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeContact.DoubleClick
        Contact_Modifier(gri_ListeContact)
    End Sub

    ''' <summary>
    ''' Follows the state of the New Contact menu. Zero ids and an empty country code create a
    ''' contact with no forced company or establishment.
    ''' </summary>
    Private Sub gri_Listecontact_BackgroundDoubleClick() Handles gri_ListeContact.BackgroundDoubleClick
        If Me.mnu_NouveauContact.Enabled Then
            Contact_Nouveau(0, 0, "")
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked cell's value as the grid tooltip. Null cells leave the previous tooltip in
    ''' place.
    ''' </summary>
    Private Sub gri_ListeContact_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeContact.LeftClick
        If Not (IsDBNull(gri_ListeContact.Item(e.Row, e.Column))) Then
            _ToolTip.SetToolTip(gri_ListeContact, gri_ListeContact.Item(e.Row, e.Column))
        End If
    End Sub

    ''' <summary>
    ''' The Delete key deletes only when the delete menu item is enabled, so the keyboard follows
    ''' the same rights as the menu.
    ''' </summary>
    Private Sub gri_ListeContact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeContact.KeyDown
        If e.KeyCode = Keys.Delete Then
            If Me.mnu_SupprimerContact.Enabled Then
                Contact_Supprimer(gri_ListeContact)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the RowFilter for dv_ListeContact in a fixed order: relation and no-company check
    ''' boxes, then search text, then id_contact &gt; 0, then the view combo. It applies the filter
    ''' and chooses the sort. While a search is active, it also computes a rank per visible contact
    ''' and sorts by it.
    ''' </summary>
    Private Sub Contact_Filtrer_Liste()
        Dim oDataRowView As DataRowView
        Dim sSqlFilter As String
        Dim sOrDefFilter As String
        Dim sOrUserFilter As String
        Dim bActif As Boolean
        Dim oRowContact As dsContact1.crmd_contactRow
        Dim hash_search_rank As New Dictionary(Of Integer, Integer)

        sSqlFilter = ""
        sOrDefFilter = ""
        sOrUserFilter = ""
        bActif = False

        System.Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        gri_ListeContact.UnSelectAllRows()

        'Initialisation des variables de recherche
        bActif = _oSoundex.InitSearchRank(Me.txt_RechercherContact.BoxText)

        'Ajout des filtres invariants
        '----------------------------
        'Filtres sur la relation
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Suspects.Checked, "id_type_relation", 1)
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Prospects.Checked, "id_type_relation", 2)
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Clients.Checked, "id_type_relation", 3)
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Fournisseurs.Checked, "id_type_relation", 4)
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Partenaires.Checked, "id_type_relation", 5)
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Concurrents.Checked, "id_type_relation", 6)
        'Filtres sur l'activation de la case sans societe
        SqlTools.addCheckedFilter(sOrDefFilter, sOrUserFilter, chk_FiltreContact_Sans_Societe.Checked, "id_societe", 0)

        'Ajout des filtres saisies utilisateur
        '-------------------------------------
        If Me.txt_RechercherContact.BoxText.StartsWith("#") AndAlso Me.txt_RechercherContact.BoxText.Length > 1 Then
            SqlTools.addAnd(sSqlFilter, " id_contact = " & Me.txt_RechercherContact.BoxText.Substring(1))
        Else
            'Filtres sur les noms et contacts par passage exact
            SqlTools.addLikeStartFilter(sSqlFilter, _oSoundex.Ref_Exactly, "nom_prenom_contact")
            'Filtres sur les noms et contacts par speeling
            If Me.chk_FiltreContact_RechercheIntelligente.Checked Then
                SqlTools.addLikeMidFilter(sSqlFilter, _oSoundex.Ref_Spelling, "soundex")
                'Filtres sur les noms et contacts par homofunction
                SqlTools.addLikeMidFilter(sSqlFilter, _oSoundex.Ref_Soundex, "soundex")
            End If
        End If

        SqlTools.addAnd(sSqlFilter, sOrDefFilter)
        SqlTools.addAnd(sSqlFilter, sOrUserFilter)

        'Filtre pour ne pas prendre en compte l'id contact 0
        SqlTools.addAnd(sSqlFilter, " id_contact > 0")

        'Filtres pour les favoris, mes, ou établi   -  attention hérite du filtre précédent
        '-------------------------------------------
        If Me.cbo_VoirContact.SelectedIndex > -1 Then
            Select Case CType(Me.cbo_VoirContact.SelectedValueMember, Int16)
                Case _iVoirContact_Tous ' Tous
                    SqlTools.addAnd(sSqlFilter, " annule = 0 ")
                Case _iVoirContact_Equipe 'Tous de mon équipe
                    SqlTools.addAnd(sSqlFilter, " filtre_equipe = true")
                    SqlTools.addAnd(sSqlFilter, " annule = 0 ")
                Case _iVoirContact_Mes 'Tous de moi
                    SqlTools.addAnd(sSqlFilter, " filtre_mes = true")
                    SqlTools.addAnd(sSqlFilter, " annule = 0 ")
                Case _iVoirContact_Favoris 'Favoris
                    SqlTools.addAnd(sSqlFilter, " filtre_visible = true ")
                    SqlTools.addAnd(sSqlFilter, " favori = true")
                    SqlTools.addAnd(sSqlFilter, " annule = 0 ")
                Case _iVoirContact_Recents 'Récents
                    SqlTools.addAnd(sSqlFilter, " filtre_visible = true ")
                    SqlTools.addAnd(sSqlFilter, " recent = true")
                    SqlTools.addAnd(sSqlFilter, " annule = 0 ")
                Case _iVoirContact_Annules 'Annulé
                    SqlTools.addAnd(sSqlFilter, " filtre_visible = true ")
                    SqlTools.addAnd(sSqlFilter, " annule = 1 ")
            End Select
        Else
            SqlTools.addAnd(sSqlFilter, " annule = 0 ")
        End If

        ' CaseSensitive is turned off so the LIKE filters ignore case. If the DataView rejects the
        ' string, for instance "#abc" giving " id_contact = abc", the filter is cleared, so all
        ' rows show, and a message is displayed.
        Try
            dv_ListeContact.Table.CaseSensitive = False
            dv_ListeContact.RowFilter = sSqlFilter
        Catch
            dv_ListeContact.RowFilter = ""
            MsgBox("Erreur interne : : Invalid Filter String")
        End Try

        ' Ranks are computed only for rows that passed the filter. They are collected first and
        ' written afterwards because the view may still be sorted on rang from an earlier search,
        ' and changing rang inside the loop would reorder the rows being enumerated. The rows are
        ' found again by primary key through FindByid_contact.
        If bActif Then
            gri_ListeContact.TableStyles(0).GridColumnStyles(0).Width = ima_Rang.ImageSize.Width
            'remplis le hash contact/rang
            For Each oDataRowView In dv_ListeContact
                oRowContact = CType(oDataRowView.Row, dsContact1.crmd_contactRow)
                hash_search_rank.Add(oRowContact.id_contact, _oSoundex.CalcSearchRank(oRowContact.nom_prenom_contact))
            Next

            'remplir la table ds_listecontact avec les données du hash (colonne rang)
            For Each oKeyValuePair As KeyValuePair(Of Integer, Integer) In hash_search_rank
                oRowContact = ds_ListeContact.crmd_contact.FindByid_contact(oKeyValuePair.Key)
                oRowContact.rang = oKeyValuePair.Value
            Next

            'trier le dataview par ordre de rang decroissant
            dv_ListeContact.Sort = "rang DESC, nom_prenom_contact"
        ElseIf Me.cbo_VoirContact.SelectedValueMember = _iVoirContact_Recents Then
            gri_ListeContact.TableStyles(0).GridColumnStyles(0).Width = 0
            dv_ListeContact.Sort = "date_consultation DESC"
        Else
            gri_ListeContact.TableStyles(0).GridColumnStyles(0).Width = 0
            dv_ListeContact.Sort = "nom_prenom_contact"
        End If

        ' Menus and the status bar are refreshed after the filter so they reflect the new row set.
        ' Select(0) then puts the selection on the first row.
        Call Formulaire_Rafraichir_Menus_Conditionnels()
        Call Formulaire_Rafraichir_Bar_Statut()
        gri_ListeContact.Select(0)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub
#End Region

#Region "Nouveau contact"
    ''' <summary>
    ''' Opens the contact form in creation mode with an empty navigation list. The forced company
    ''' and establishment ids are stored on the form, and a company id above 0 tells
    ''' Formulaire_Configurer that the company is imposed.
    ''' </summary>
    Public Sub Contact_Nouveau(ByVal p_Id_Societe_Forcee As Integer, ByVal p_Id_Etablis_Force As Integer, ByVal p_Cod_Pays As String)
        Contact_plug_formulaire_detail()
        With frmDetailContact.DefInstance
            ._oNavigation.Reset(0)
            ._Id_Societe_Forcee = p_Id_Societe_Forcee
            ._Id_Etablis_Force = p_Id_Etablis_Force
            If Not (.Formulaire_Configurer(eModeSaisie.Creation, (p_Id_Societe_Forcee > 0))) Then
                Exit Sub
            End If
        End With

        Contact_show_formulaire_detail()
    End Sub
#End Region

#Region "Modification des contacts"
    ''' <summary>
    ''' Same flow as Societe_Modifier but with id_contact, and Formulaire_Configurer takes only the
    ''' mode and False. A single selection loads the whole view starting at the current row; a
    ''' multiple selection loads only the selected rows.
    ''' </summary>
    Public Sub Contact_Modifier(ByVal p_grille As VSDataGrid)
        Dim oRowView As DataRowView
        Dim oDataView As DataView
        Dim oRow As DataRow
        Dim iSelectedIndex As Integer
        Dim nCount As Integer
        Dim lIndex As Integer
        Dim lFormulaire As eModeSaisie

        'ecoute des même evenements que dans frmdetaillist_select
        oDataView = CType(CType(p_grille, System.Windows.Forms.DataGrid).DataSource, DataView)

        Contact_plug_formulaire_detail()

        With frmDetailContact.DefInstance
            'collection of ALL selected rows
            nCount = p_grille.GetSelection_Count
            If (nCount = 0 And p_grille.RowSelectionEnabled) Or (p_grille.CurrentRowIndex = -1 And Not (p_grille.RowSelectionEnabled)) Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            ElseIf nCount = 1 Or Not (p_grille.RowSelectionEnabled) Then
                'keep current selected line = current datagrid line
                nCount = oDataView.Count
                If nCount = 0 Then Exit Sub

                ._oNavigation.Reset(nCount)
                ._oNavigation.Index = p_grille.CurrentRowIndex
                For Each oRowView In oDataView
                    oRow = oRowView.Row
                    ._oNavigation.Add(CInt(oRow("id_contact")))
                Next
            Else
                ._oNavigation.Reset(nCount)
                lIndex = p_grille.GetSelection_FirstRowIndex
                While (lIndex > -1)
                    oRowView = oDataView.Item(lIndex)
                    oRow = oRowView.Row
                    iSelectedIndex = ._oNavigation.Add(CInt(oRow("id_contact")))
                    If lIndex = p_grille.CurrentRowIndex Then
                        ._oNavigation.Index = iSelectedIndex
                    End If
                    lIndex = p_grille.GetSelection_NextRowIndex(lIndex)
                End While
            End If

            lFormulaire = eModeSaisie.Modification
            If Not (.Formulaire_Configurer(lFormulaire, False)) Then
                Exit Sub
            End If
        End With

        Contact_show_formulaire_detail()
    End Sub
#End Region

#Region "Suppression des contacts"
    ''' <summary>
    ''' Same two-step deletion as for companies. Ids, names and indexes are captured first, then
    ''' each deletion is requested through Contact_Externe_Supprimer. Each accepted deletion shifts
    ''' later stored indexes down by one before the grid unselects them.
    ''' </summary>
    Public Sub Contact_Supprimer(ByVal p_grille As VSDataGrid)
        Dim oDataView As DataView
        Dim lIndex As Integer
        Dim nCount As Integer
        Dim nOffset As Integer = 0

        Dim iIdList() As Integer
        Dim iIndexList() As Integer
        Dim sLibList() As String
        Dim oRow As dsContact1.crmd_contactRow

        oDataView = CType(CType(p_grille, System.Windows.Forms.DataGrid).DataSource, DataView)
        Contact_plug_formulaire_detail()

        nCount = p_grille.GetSelection_Count
        If nCount = 0 Then
            MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
            Exit Sub
        End If

        ReDim iIndexList(nCount - 1)
        ReDim iIdList(nCount - 1)
        ReDim sLibList(nCount - 1)

        Dim i As Integer
        i = -1
        lIndex = p_grille.GetSelection_FirstRowIndex
        While (lIndex > -1)
            'récuperation données avant suppression
            oRow = CType(oDataView.Item(lIndex).Row, dsContact1.crmd_contactRow)
            i = i + 1
            iIndexList(i) = lIndex
            iIdList(i) = oRow.id_contact
            sLibList(i) = oRow.nom_prenom_contact
            lIndex = p_grille.GetSelection_NextRowIndex(lIndex)
        End While

        For i = 0 To nCount - 1
            If frmDetailContact.DefInstance.Contact_Externe_Supprimer(iIdList(i), sLibList(i)) Then
                p_grille.UnselectRemovedRow(iIndexList(i) - nOffset)
                nOffset = nOffset + 1
            End If
        Next
    End Sub
#End Region

#Region "Initialisation de la gestion des groupes"
    ''' <summary>
    ''' Creates the group detail form when needed and, on every call, hands it six of this window's
    ''' datasets (groups, companies, contacts, opportunities, recents and favourites).
    ''' </summary>
    Public Sub Groupe_plug_formulaire_detail()
        If frmDetailGroupe.DefInstance Is Nothing Then
            Dim o As New frmDetailGroupe
            o.Formulaire_Initialiser(_oBag)
        End If
        With frmDetailGroupe.DefInstance
            .ds_ListeGroupe = ds_ListeGroupe
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeContact = ds_ListeContact
            .ds_ListeOpport = ds_ListeOpport
            .ds_ListeRecents = ds_ListeRecents
            .ds_ListeFavoris = ds_ListeFavoris
        End With
    End Sub

    ''' <summary>
    ''' Restores the group form if minimized, otherwise shows it, then brings it to the front, the
    ''' same way as the contact form.
    ''' </summary>
    Public Sub Groupe_show_formulaire_detail()
        With frmDetailGroupe.DefInstance
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With
    End Sub
#End Region


End Class
