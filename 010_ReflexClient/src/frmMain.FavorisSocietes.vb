' Manages the company list on the main form, along with the favourite and recent-item marks for
' companies, contacts and groups. Loading fills ds_ListeSociete, copies the favourite and recent
' flags from ds_ListeFavoris and ds_ListeRecents, binds a new dv_ListeSociete and then filters it.
' Societe_Filtrer_Liste depends on that view already existing. Toggling a favourite records it
' through Switch_Favori in ds_ListeFavoris and mirrors the flag on the list row. The grid's cell
' formatter and the favourites filter read that flag. The company detail form shares this form's
' dataset objects, so both work on the same rows.
Option Explicit On

Imports System.Data.SqlClient

Imports CalreVo.Kernel
Imports CalreVo.Controls

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Favoris - Métiers"

    ''' <summary>
    ''' Walks the selected rows of the grid and casts each bound DataRowView to a company row. It
    ''' records the favourite change in ds_ListeFavoris and sets the row's own favori flag. The save
    ''' runs once for the whole selection, not once per row.
    ''' </summary>
    Public Sub Favoris_BasculerSociete(ByVal p_grille As VSDataGridView, ByVal Value As Boolean)

        Dim _View As DataView = CType(p_grille.DataSource, DataView)
        Dim _oAppFavoris As New AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)

        With p_grille
            For Each _row As DataGridViewRow In .SelectedRows
                Dim _RowView As DataRowView = CType(_row.DataBoundItem, DataRowView)
                Dim _oSocieteRow As dsSociete1.crmd_societeRow = CType(_RowView.Row, dsSociete1.crmd_societeRow)
                _oAppFavoris.Switch_Favori(ds_ListeFavoris, eSchemaTable.crmd_societe, _
                                        _oSocieteRow.id_societe, Value)
                ' Updating the list row keeps the blue text in Societe_FormatterCellules and the "
                ' favori = true" filter in line with ds_ListeFavoris without reloading the list.
                _oSocieteRow.favori = Value
            Next
        End With

        ' Resets row states in the list dataset so the flag edits are not left pending there; the
        ' favourite itself lives in ds_ListeFavoris.
        ds_ListeSociete.AcceptChanges()
        Favoris_Enregistrer()

    End Sub

    ''' <summary>
    ''' Same toggle for contacts, but this grid exposes its selection as view indexes, walked from
    ''' the last selected one back to the first. Going backwards means that if a change drops a row
    ''' out of a filtered view, the indexes still to visit are all smaller and do not shift.
    ''' </summary>
    Public Sub Favoris_BasculerContact(ByVal p_grille As VSDataGrid, ByVal Value As Boolean)

        Dim _View As DataView = CType(p_grille.DataSource, DataView)
        Dim _oAppFavoris As New AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Dim _row As dsContact1.crmd_contactRow
        Dim _row_index As Integer

        With p_grille
            _row_index = .GetSelection_LastRowIndex()
            ' GetSelection_LastRowIndex or GetSelection_PrevRowIndex returning -1 ends the loop,
            ' so an empty selection saves without changing any row.
            While _row_index > -1
                _row = CType(_View.Item(_row_index).Row, dsContact1.crmd_contactRow)
                _oAppFavoris.Switch_Favori(ds_ListeFavoris, eSchemaTable.crmd_contact, _
                                        _row.id_contact, Value)
                _row.favori = Value
                _row_index = .GetSelection_PrevRowIndex(_row_index)
            End While
        End With

        ds_ListeContact.AcceptChanges()
        Favoris_Enregistrer()

    End Sub

    ''' <summary>
    ''' Group version of the same toggle, bound to gri_ListeGroupe and dv_ListeGroupe rather than
    ''' taking a grid as a parameter.
    ''' </summary>
    Private Sub Favoris_BasculerGroupe(ByVal Value As Boolean)

        Dim _oAppFavoris As New AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Dim _row As dsGroupe1.crmd_groupeRow
        Dim _row_index As Integer

        With gri_ListeGroupe
            _row_index = .GetSelection_LastRowIndex()
            While _row_index > -1
                _row = CType(dv_ListeGroupe.Item(_row_index).Row, dsGroupe1.crmd_groupeRow)
                _oAppFavoris.Switch_Favori(ds_ListeFavoris, eSchemaTable.crmd_groupe, _
                                        _row.id_groupe, Value)
                _row.favori = Value
                _row_index = .GetSelection_PrevRowIndex(_row_index)
            End While
        End With

        ds_ListeGroupe.AcceptChanges()
        Favoris_Enregistrer()

    End Sub

    Public Sub Favoris_SupprimerElement(ByVal id_table As eSchemaTable, ByVal id_favori As Integer)

        ' Delete keeps the row marked Deleted until the save, which then removes it from the base.
        Dim _favori As dsFavoris1.crmc_favorisRow = ds_ListeFavoris.crmc_favoris.FindByid_tableid_favori(CType(id_table, Integer), id_favori)
        ' The lookup uses the composite key (table enum as an integer, element id); when no
        ' favourite matches, nothing is deleted and no save is made.
        If Not _favori Is Nothing Then
            _favori.Delete()
            Favoris_Enregistrer()
        End If

    End Sub

#End Region

#Region "Récents - Métiers"

    ''' <summary>
    ''' Reloads ds_ListeRecents for the current environment and user.
    ''' </summary>
    Private Sub Recents_Charger_Liste()

        Dim _oAppRecents As New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        _oAppRecents.Fill_Liste_Recents(ds_ListeRecents)

    End Sub

    Private Sub Recents_Enregistrer()

        Dim _oAppRecents As New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' Changes are accepted only when the update reports success, so after a failure the edits
        ' and Deleted rows stay pending and go out again on the next save.
        If _oAppRecents.Update_Liste_Recents(ds_ListeRecents) Then
            ds_ListeRecents.AcceptChanges()
        End If

    End Sub

    ''' <summary>
    ''' Marks the matching recent entry Deleted and saves at once; an id not found in
    ''' ds_ListeRecents is ignored.
    ''' </summary>
    Public Sub Recents_SupprimerElement(ByVal id_table As eSchemaTable, ByVal id_recent As Integer)

        Dim _recent As dsRecents1.crmc_recentsRow = ds_ListeRecents.crmc_recents.FindByid_tableid_recent(CType(id_table, Integer), id_recent)
        If Not _recent Is Nothing Then
            _recent.Delete()
            Recents_Enregistrer()
        End If

    End Sub

#End Region

#Region "Société - Formulaire"

    ''' <summary>
    ''' Builds the detail form only when DefInstance is Nothing; the lines after rely on
    ''' Formulaire_Initialiser leaving DefInstance set. Each call then hands over this form's
    ''' dataset objects, so edits made in the detail form land in the same datasets the lists show.
    ''' </summary>
    Public Sub Societe_plug_formulaire_detail()

        If frmDetailSociete.DefInstance Is Nothing Then
            Dim f As New frmDetailSociete
            f.Formulaire_Initialiser(_oBag)
        End If

        With frmDetailSociete.DefInstance
            .ds_ListeGroupe = ds_ListeGroupe
            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeContact = ds_ListeContact
            .ds_ListeOpport = ds_ListeOpport
            .ds_ListeRecents = ds_ListeRecents
            .ds_ListeFavoris = ds_ListeFavoris
        End With

    End Sub

    ''' <summary>
    ''' A minimized form is restored instead of shown again; in both cases it is brought to the
    ''' front.
    ''' </summary>
    Public Sub Societe_show_formulaire_detail()

        With frmDetailSociete.DefInstance
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With

    End Sub

#End Region

#Region "Société - Grille"

    ''' <summary>
    ''' Builds 14 column styles, each constructed with its own index and routed to
    ''' Societe_FormatterCellules. Positions matter elsewhere: the formatter reads columns 0, 1 and
    ''' 8, Societe_AgencerGrille resizes column 4, and Societe_Filtrer_Liste resizes column 0.
    ''' </summary>
    Private Sub Societe_InitGrille()

        Dim _grid_tab_style As New DataGridTableStyle
        Dim _size As Integer = 14
        Dim _ColumnStyles(_size - 1) As VSDataGridTextBoxColumn
        For i As Integer = 0 To _size - 1
            _ColumnStyles(i) = New VSDataGridTextBoxColumn(i)
            AddHandler _ColumnStyles(i).CellFormat, AddressOf Societe_FormatterCellules
        Next

        With gri_ListeSociete
            .CaptionText = g_Local.GetText("_#0013", "Liste des sociétés")
            .TableStyles.Add(_grid_tab_style)
        End With

        With _grid_tab_style
            .GridColumnStyles.AddRange(_ColumnStyles)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' The mapping name must match the table name of ds_ListeSociete.crmd_societe, or the
            ' style is not applied to the bound view.
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With _ColumnStyles(0)
            .HeaderText = g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            ' Rang stays hidden until a ranked search widens it to the width of one ima_Rang
            ' image.
            .Width = 0
            .ImageList = ima_Rang
        End With

        With _ColumnStyles(1)
            .HeaderText = ""
            .MappingName = "favori"
            ' Favori is never shown, but its value is still read by the formatter to colour
            ' favourite rows.
            .Width = 0
        End With

        With _ColumnStyles(2)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
            .Autosize = True
        End With

        With _ColumnStyles(3)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = "lib_groupe"
            .Width = 70
            .Autosize = True
        End With

        With _ColumnStyles(4)
            .HeaderText = g_Local.GetText("_#0017", "Relation")
            .MappingName = "lib_type_relation"
            .Width = 50
        End With

        With _ColumnStyles(5)
            .HeaderText = g_Local.GetText("_#0239", "Commercial")
            .MappingName = "lib_commercial"
            .Width = 85
            .Autosize = True
        End With

        With _ColumnStyles(6)
            .HeaderText = g_Local.GetText("_#0240", "Correspondant interne")
            .MappingName = "lib_suivi_affaire"
            .Width = 82
        End With

        With _ColumnStyles(7)
            .HeaderText = g_Local.GetText("_#0277", "Catégorie")
            .MappingName = "lib_categorie"
            .Width = 50
        End With

        With _ColumnStyles(8)
            .HeaderText = g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            ' The column is exactly one image wide because the formatter draws the potential as an
            ' image whose index is the id_potentiel value.
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With

        With _ColumnStyles(9)
            .HeaderText = g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With

        With _ColumnStyles(10)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 85
        End With

        With _ColumnStyles(11)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 65
        End With

        With _ColumnStyles(12)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 75
        End With

        With _ColumnStyles(13)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

        ' Runs after every column is configured so the columns marked Autosize are measured with
        ' their final settings.
        gri_ListeSociete.CalcAutosize()

    End Sub

    ''' <summary>
    ''' Applies the normal row brushes first, then overrides per cell. Columns 0 and 8 take their
    ''' image index straight from the cell value; for example, id_potentiel 2 draws image 2 of
    ''' ima_Potentiel. A favourite row is drawn in blue except while selected, so the selection
    ''' colours still show.
    ''' </summary>
    Private Sub Societe_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        gri_ListeSociete.SetRowBrushes(e)

        Select Case e.Column
            Case 0 'Rang
                e.ImageIndex = CType(gri_ListeSociete(e.Row, 0), Integer)
            Case 8 'Potentiel
                e.ImageIndex = CType(gri_ListeSociete(e.Row, 8), Integer)
        End Select

        If gri_ListeSociete(e.Row, 1) = True AndAlso e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    ''' <summary>
    ''' The Relation column is 50 wide on the companies screen and collapsed to 0 on any other
    ''' screen.
    ''' </summary>
    Private Sub Societe_AgencerGrille(ByVal p_Ecran As Short)

        gri_ListeSociete.TableStyles(0).GridColumnStyles(4).Width = CType(IIf(p_Ecran = ECRAN_SOCIETES, 50, 0), Integer)

    End Sub

#End Region

#Region "Société - Liste"

    Public Sub Societe_Charger_Liste()

        Dim _oAppSociete As New AppLayer.claAppSociete(_oBag)
        Dim _oAppFavoris As New AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Dim _oAppRecents As New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        ' The grid is unbound while the table is refilled and only rebound to the finished view.
        gri_ListeSociete.DataSource = Nothing
        gri_ListeSociete.DataMember = ""
        _oAppSociete.Fill_Liste_Societes(ds_ListeSociete)
        ' The favourite and recent flags are set from ds_ListeFavoris and ds_ListeRecents as they
        ' stand when this runs.
        _oAppFavoris.Set_Column_Favori(ds_ListeSociete, ds_ListeFavoris)
        _oAppRecents.Set_Column_Recent(ds_ListeSociete, ds_ListeRecents)

        ' A new view starts with no filter or sort; the call to Societe_Filtrer_Liste below puts
        ' both back.
        dv_ListeSociete = New DataView
        dv_ListeSociete.Table = ds_ListeSociete.crmd_societe
        gri_ListeSociete.DataSource = dv_ListeSociete
        gri_ListeSociete.DataMember = ""

        Societe_Filtrer_Liste(ECRAN_SOCIETES)

    End Sub

    Private Sub gri_ListeSociete_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.DoubleClick

        Societe_Modifier(gri_ListeSociete)

    End Sub

    ''' <summary>
    ''' The New Company menu's enabled state decides whether a double-click on empty grid space may
    ''' create a company.
    ''' </summary>
    Private Sub gri_ListeSociete_BackgroundDoubleClick() Handles gri_ListeSociete.BackgroundDoubleClick

        If mnu_NouveauSociete.Enabled = True Then
            Element_Creer()
        End If

    End Sub

    Private Sub gri_ListeSociete_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeSociete.LeftClick

        ' The tooltip is set to the clicked cell's text; DBNull cells leave the previous tooltip
        ' in place.
        If Not IsDBNull(gri_ListeSociete(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_ListeSociete, CType(gri_ListeSociete(e.Row, e.Column), String))
        End If

    End Sub

    Private Sub gri_ListeSociete_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeSociete.KeyDown

        ' The Delete key follows the same rule as the delete menu, acting only while that menu
        ' item is enabled.
        If e.KeyCode = Keys.Delete Then
            If mnu_SupprimerSociete.Enabled Then
                Societe_Supprimer(gri_ListeSociete)
            End If
        End If

    End Sub

#End Region

#Region "Société - Métiers"

    ''' <summary>
    ''' Builds one RowFilter expression in _where1 from the relation checkboxes, the search box, the
    ''' view combo and the commercial, follow-up, category and state combos. It then picks the sort:
    ''' by search rank, by consultation date or by name. Finally it refreshes the menus, the status
    ''' bar and the grid.
    ''' </summary>
    Private Sub Societe_Filtrer_Liste(ByVal p_Ecran As Short)

        Dim _consult_recent As Boolean
        Dim _rowView As DataRowView
        Dim _rang As Boolean
        Dim _where1 As String = ""
        Dim _where3 As String = ""
        Dim _oAppSociete As AppLayer.claAppSociete
        Dim _where0 As String = ""
        Dim _where0_1 As String = ""
        Dim _row As dsSociete1.crmd_societeRow
        Dim _id_societe_mini As Integer
        Dim _filtre As Object
        Dim _orderby As Integer
        Dim _rank_list As New Dictionary(Of Integer, Integer)
        Dim _rank_pair As KeyValuePair(Of Integer, Integer)

        ' Afficher un sablier
        Cursor.Current = Cursors.WaitCursor

        ' Pour les recherches Intelli
        gri_ListeSociete.UnSelectAllRows()
        ' The result tells whether the search text calls for ranking; it decides the sort branch
        ' after filtering.
        _rang = _oSoundex.InitSearchRank(txt_RechercherSociete.BoxText)

        ' Filtrer sur le type de relation si besoin
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Suspects.Checked, "id_type_relation", CType(eSchemaTypeRelation.Suspect, Integer))
        ' Each checked relation type adds an id_type_relation criterion to _where0 or _where0_1;
        ' both strings are later ANDed into the main filter.
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Prospects.Checked, "id_type_relation", CType(eSchemaTypeRelation.Prospect, Integer))
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Clients.Checked, "id_type_relation", CType(eSchemaTypeRelation.Client, Integer))
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Fournisseurs.Checked, "id_type_relation", CType(eSchemaTypeRelation.Fournisseur, Integer))
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Partenaires.Checked, "id_type_relation", CType(eSchemaTypeRelation.Partenaire, Integer))
        addCheckedFilter(_where0, _where0_1, chk_FiltreSociete_Concurrents.Checked, "id_type_relation", CType(eSchemaTypeRelation.Concurrent, Integer))

        ' A "##" prefix treats the rest as an ERP company code. For example, "##ABC" passes "ABC"
        ' to GetId_ByCodSocieteERP, and the filter becomes id_societe equal to the returned id.
        If txt_RechercherSociete.BoxText.StartsWith("##") AndAlso txt_RechercherSociete.BoxText.Length > 1 Then
            _oAppSociete = New AppLayer.claAppSociete(_oBag)
            _id_societe_mini = _oAppSociete.GetId_ByCodSocieteERP(txt_RechercherSociete.BoxText.Substring(2))
            _oAppSociete = Nothing
            addAnd(_where1, " id_societe = " & CStr(_id_societe_mini))
        ElseIf txt_RechercherSociete.BoxText.StartsWith("#") AndAlso txt_RechercherSociete.BoxText.Length > 1 Then
            ' A "#" prefix filters on a numeric id parsed with Val. "#123" gives id_societe = 123,
            ' while "#abc" gives 0, which the id_societe > 0 criterion below then excludes.
            addAnd(_where1, " id_societe = " & CStr(Val(txt_RechercherSociete.BoxText.Substring(1))))
        Else
            'Recherche "classique"
            addLikeStartFilter(_where1, _oSoundex.Ref_Exactly, New String() {"lib_societe"})

            'Recherche "intelligente"
            If chk_FiltreSociete_RechercheIntelligente.Checked Then
                ' Intelligent search adds two mid-string LIKE criteria on the soundex column, one
                ' from the spelling form and one from the soundex form of the search text.
                addLikeMidFilter(_where1, _oSoundex.Ref_Spelling, New String() {"soundex"})
                addLikeMidFilter(_where1, _oSoundex.Ref_Soundex, New String() {"soundex"})
            End If
        End If

        addAnd(_where1, _where0)
        addAnd(_where1, _where0_1)
        ' Added to every filter, so rows with an id of 0 or below are never listed.
        addAnd(_where1, " id_societe > 0")

        ' The companies screen reads cbo_VoirSociete and any other screen reads
        ' cbo_VoirSociete_CFP. An index of -1 means nothing is selected and only the annule = 0
        ' criterion is applied.
        _orderby = CType(IIf(p_Ecran = ECRAN_SOCIETES, cbo_VoirSociete.SelectedIndex, cbo_VoirSociete_CFP.SelectedIndex), Integer)
        _filtre = IIf(p_Ecran = ECRAN_SOCIETES, cbo_VoirSociete.SelectedValueMember, cbo_VoirSociete_CFP.SelectedValueMember)
        _consult_recent = False
        If _orderby > -1 Then
            ' Each view adds its own criteria and sets whether the commercial combo is visible,
            ' which in turn decides whether the commercial filter below applies. The Annules view
            ' lists only annule = 1 rows, and Case Else adds no annule criterion at all.
            Select Case CShort(_filtre)
                Case _iVoirSociete_Tous 'Toutes
                    addAnd(_where1, " annule = 0 ")
                    cbo_Societe_Commercial.Visible = True
                Case _iVoirSociete_Equipe 'Toutes mon équipe
                    addAnd(_where1, " filtre_equipe = true")
                    addAnd(_where1, " annule = 0 ")
                    cbo_Societe_Commercial.Visible = True
                Case _iVoirSociete_Mes 'Les miennes
                    addAnd(_where1, " filtre_mes = true")
                    addAnd(_where1, " annule = 0 ")
                    cbo_Societe_Commercial.Visible = False
                Case _iVoirSociete_Favoris 'Favoris
                    addAnd(_where1, " filtre_visible = true ")
                    addAnd(_where1, " favori = true")
                    addAnd(_where1, " annule = 0 ")
                    cbo_Societe_Commercial.Visible = False
                Case _iVoirSociete_Recents 'Consultés récemment
                    addAnd(_where1, " filtre_visible = true ")
                    addAnd(_where1, " recent = true")
                    addAnd(_where1, " annule = 0 ")
                    cbo_Societe_Commercial.Visible = False
                    ' Makes the sort below use date_consultation, newest first.
                    _consult_recent = True
                Case _iVoirSociete_Annules 'Supprimés
                    addAnd(_where1, " filtre_visible = true ")
                    addAnd(_where1, " annule = 1 ")
                    cbo_Societe_Commercial.Visible = False
                Case Else
            End Select
        Else
            addAnd(_where1, " annule = 0 ")
        End If

        ' Only a selection past index 0 filters by commercial. The three OR criteria match a
        ' company whose id_commercial, id_commercial_2 or id_commercial_3 equals the chosen id,
        ' grouped in _where3 and then ANDed.
        If cbo_Societe_Commercial.Visible AndAlso cbo_Societe_Commercial.SelectedIndex > 0 Then
            addOr(_where3, "id_commercial = " + cbo_Societe_Commercial.SelectedValueMember.ToString)
            addOr(_where3, "id_commercial_2 = " + cbo_Societe_Commercial.SelectedValueMember.ToString)
            addOr(_where3, "id_commercial_3 = " + cbo_Societe_Commercial.SelectedValueMember.ToString)
            addAnd(_where1, _where3)
        End If

        If cbo_Societe_Suivi_affaire.SelectedIndex > 0 Then
            addAnd(_where1, " id_suivi_affaire = " + cbo_Societe_Suivi_affaire.SelectedValueMember.ToString)
        End If

        If cbo_Societe_Categorie.SelectedIndex > 0 Then
            addAnd(_where1, " id_categorie = " + cbo_Societe_Categorie.SelectedValueMember.ToString)
        End If

        If cbo_Societe_Dernier_Etat.SelectedIndex > 0 Then
            addAnd(_where1, " id_dern_etat = " + cbo_Societe_Dernier_Etat.SelectedValueMember.ToString)
        End If

        Try
            ' Case-insensitive matching applies to the LIKE search criteria. An expression the
            ' view rejects clears the filter, so all rows show and a message is displayed.
            dv_ListeSociete.Table.CaseSensitive = False
            dv_ListeSociete.RowFilter = _where1
        Catch
            dv_ListeSociete.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String")
        End Try

        ' Ranks are first gathered per visible row, keyed by id_societe, and written back through
        ' the table in a second pass, so the view is not edited while it is enumerated. The
        ' id_societe key is unique, so Add never meets a duplicate. Sorting by rang DESC, then
        ' lib_societe, puts a rank of 3 before a rank of 1 and orders ties by name.
        If _rang Then ' recherche intellignente
            gri_ListeSociete.TableStyles(0).GridColumnStyles(0).Width = ima_Rang.ImageSize.Width
            For Each _rowView In dv_ListeSociete
                _row = CType(_rowView.Row, dsSociete1.crmd_societeRow)
                _rank_list.Add(_row.id_societe, _oSoundex.CalcSearchRank(_row.lib_societe))
            Next
            For Each _rank_pair In _rank_list
                _row = ds_ListeSociete.crmd_societe.FindByid_societe(_rank_pair.Key)
                _row.rang = _rank_pair.Value
            Next
            dv_ListeSociete.Sort = "rang DESC, lib_societe"
        ElseIf _consult_recent Then
            gri_ListeSociete.TableStyles(0).GridColumnStyles(0).Width = 0
            dv_ListeSociete.Sort = "date_consultation DESC"
        Else
            gri_ListeSociete.TableStyles(0).GridColumnStyles(0).Width = 0
            dv_ListeSociete.Sort = "lib_societe"
        End If

        'Activation / Désactivation des menus
        Formulaire_Rafraichir_Menus_Conditionnels()

        'Maj de la status bar
        Formulaire_Rafraichir_Bar_Statut()

        ' Rafraichir la grille et selectionner la 1ere ligne
        gri_ListeSociete.Refresh()
        ' Selects the first row of the refreshed, filtered and sorted view.
        gri_ListeSociete.Select(0)

        ' Restauré le sablier par défaut
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Resets the detail form's navigation and passes it the forced group id. Configuration is
    ''' asked to lock the group only when that id is above 0, so a value of 0 passes False. If
    ''' Formulaire_Configurer returns False, the form is not shown; otherwise it is shown with focus
    ''' on txt_Societe.
    ''' </summary>
    Public Sub Societe_Nouveau(ByVal p_Type_Relation As eSchemaTypeRelation, ByVal p_Id_Groupe_Force As Integer)

        Dim frm As frmDetailSociete
        'Plug le formulaire de société si pas déjà fait
        Societe_plug_formulaire_detail()

        'Création
        frm = frmDetailSociete.DefInstance
        frm._oNavigation.Reset(0)
        frm._Id_Groupe_Force = p_Id_Groupe_Force
        If Not frm.Formulaire_Configurer(eModeSaisie.Creation, p_Type_Relation, p_Id_Groupe_Force > 0) Then
            Exit Sub
        End If
        frm = Nothing

        'Affichage
        Societe_show_formulaire_detail()
        frmDetailSociete.DefInstance.ActiveControl = frmDetailSociete.DefInstance.txt_Societe

    End Sub

#End Region

End Class
