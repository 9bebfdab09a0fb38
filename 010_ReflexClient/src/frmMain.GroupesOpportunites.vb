' Drives the group list and the opportunity list of the main form. It builds the DataGrid column
' styles, loads groups into a dataset, filters and ranks them through a DataView, and opens or
' feeds the group and opportunity detail forms. Loading fills ds_ListeGroupe, marks favourite and
' recent rows, binds a fresh dv_ListeGroupe to gri_ListeGroupe and then filters, so the grid init
' must run before loading, and loading before any filter, edit or delete. Create, edit and delete
' all prepare frmDetailGroupe.DefInstance first, then work through its navigation list or its
' delete method. Option Strict Off lets cell values be compared, assigned and cast from Object
' without explicit conversions.
Option Strict Off
Option Explicit On

Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "Champs membres"
	'Dataset
	'Dataview
#End Region

#Region "Groupe - InitGrille"
    ''' <summary>
    ''' Builds the group grid's table style. Its column order fixes the positions that
    ''' Groupe_FormatterCellules reads (0 for rang, 1 for favori) and the position that
    ''' Groupe_Filtrer_Liste resizes (0 for rang).
    ''' </summary>
    Private Sub Groupe_InitGrille()

        '------------------------------------------------------------------------------
        'Déclarations des variables
        '------------------------------------------------------------------------------
        Dim oColStyle(6) As VSDataGridTextBoxColumn
        Dim oGridStyle As Windows.Forms.DataGridTableStyle
        Dim i As Integer

        '------------------------------------------------------------------------------
        'Création de la grille
        '------------------------------------------------------------------------------
        oGridStyle = New Windows.Forms.DataGridTableStyle

        ' Only indices 1 to 6 are filled, matching the six entries passed to AddRange below. Each
        ' column raises CellFormat into Groupe_FormatterCellules for every cell it paints.
        For i = 1 To 6
            oColStyle(i) = New VSDataGridTextBoxColumn(i)
            AddHandler oColStyle(i).CellFormat, AddressOf Groupe_FormatterCellules
        Next i

        With gri_ListeGroupe
            .CaptionText = g_Local.GetText("_#0031", "Liste des groupes")
            .TableStyles.Add(oGridStyle)
        End With

        With oGridStyle
            .GridColumnStyles.AddRange(New Windows.Forms.DataGridColumnStyle() {oColStyle(1), oColStyle(2), oColStyle(3), oColStyle(4), oColStyle(5), oColStyle(6)})
            .GridLineStyle = Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' A DataGrid applies a table style only to the bound table whose name equals
            ' MappingName. This value must therefore match the crmd_groupe table that
            ' Groupe_Charger_Liste binds through dv_ListeGroupe.
            .MappingName = "crmd_groupe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        '------------------------------------------------------------------------------
        'Colonne 01 - Rang
        '------------------------------------------------------------------------------
        With oColStyle(1)
            .HeaderText = g_Local.GetText("_#0014", "Rang")
            .MappingName = "rang"
            ' Width 0 hides the rank column by default. Groupe_Filtrer_Liste widens it to the
            ' ima_Rang image width only during a ranked name search, and the formatter uses its
            ' value as the image index.
            .Width = 0
            .ImageList = Me.ima_Rang
        End With

        '------------------------------------------------------------------------------
        'Colonne 02 - favori
        '------------------------------------------------------------------------------
        With oColStyle(2)
            .HeaderText = ""
            .MappingName = "favori"
            ' Kept at width 0 so favori stays in the column set without being shown. The formatter
            ' reads it at position 1 to colour favourites blue.
            .Width = 0
        End With

        '------------------------------------------------------------------------------
        'Colonne 03 - Nom du groupe
        '------------------------------------------------------------------------------
        With oColStyle(3)
            .HeaderText = g_Local.GetText("_#0032", "Nom du groupe")
            .MappingName = "lib_groupe"
            .Width = 330
            ' Autosize marks this column for the adjustment made by CalcAutosize at the end of the
            ' routine; 330 is its starting width.
            .Autosize = True
        End With

        '------------------------------------------------------------------------------
        'Colonne 04 - Nationalité
        '------------------------------------------------------------------------------
        With oColStyle(4)
            .HeaderText = g_Local.GetText("_#0033", "Nationalité")
            .MappingName = "lib_nationalite"
            .Width = 100
        End With

        '------------------------------------------------------------------------------
        'Colonne 05 - NB sites
        '------------------------------------------------------------------------------
        With oColStyle(5)
            .HeaderText = g_Local.GetText("_#0034", "Nombre sites")
            .MappingName = "nb_sites"
            .Width = 100
            ' Far alignment right-aligns the counts so their digits line up in the column.
            .TextAlignment = StringAlignment.Far
        End With

        '------------------------------------------------------------------------------
        'Colonne 06 - NB salariés
        '------------------------------------------------------------------------------
        With oColStyle(6)
            .HeaderText = g_Local.GetText("_#0035", "Nombre salariés")
            .MappingName = "nb_salaries"
            .Width = 100
            .TextAlignment = StringAlignment.Far
        End With

        '------------------------------------------------------------------------------
        'Dimensionnement de la taille de la grille pour ne pas avoir oublié de colonne dans l'affichage
        '------------------------------------------------------------------------------
        Me.gri_ListeGroupe.CalcAutosize()


    End Sub
#End Region

#Region "Groupe - Charger La liste"
    '********************************************************************
    'Sub          : Groupe_Charger_Liste
    'Description  : Charge la liste des groupes
    '********************************************************************
    Public Sub Groupe_Charger_Liste()

        '------------------------------------------------------------------------------
        'Déclaration des variables
        '------------------------------------------------------------------------------
        Dim oApp As New claAppGroupe(_oBag)
        ' Favourites and recents are scoped to the current environment and user, so the favori and
        ' recent flags differ from one logged-in user to another.
        Dim oAppFavoris As New claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Dim oAppRecents As New claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)

        '------------------------------------------------------------------------------
        'On vide la grille pour ne pas avoir de bug lors du rafraichissement
        '------------------------------------------------------------------------------
        gri_ListeGroupe.DataSource = Nothing
        ' The grid is unbound before the refill so it does not read or paint rows while
        ' Fill_Liste_Groupe rewrites the table it was bound to.
        gri_ListeGroupe.DataMember = ""

        '------------------------------------------------------------------------------
        'On remplit le dataset
        '------------------------------------------------------------------------------
        oApp.Fill_Liste_Groupe(Me.ds_ListeGroupe)

        ' These two calls run after the fill and before the filter. Groupe_Filtrer_Liste tests the
        ' favori and recent columns, and the formatter reads favori.
        oAppFavoris.Set_Column_Favori(Me.ds_ListeGroupe, Me.ds_ListeFavoris)

        oAppRecents.Set_Column_Recent(Me.ds_ListeGroupe, Me.ds_ListeRecents)

        ' A new DataView is created on every load, so any RowFilter and Sort from a previous load
        ' are gone until Groupe_Filtrer_Liste sets them again.
        Me.dv_ListeGroupe = New DataView()
        Me.dv_ListeGroupe.Table = Me.ds_ListeGroupe.crmd_groupe
        Me.gri_ListeGroupe.DataSource = Me.dv_ListeGroupe
        Me.gri_ListeGroupe.DataMember = ""

        '------------------------------------------------------------------------------
        'On crée le filtre
        '------------------------------------------------------------------------------
        Groupe_Filtrer_Liste()

    End Sub
#End Region

#Region "Groupe - FormatterCellules"
    '********************************************************************
    'Evénement  : Groupe_Formatter_Cellules
    'Description  : Formate les couleurs et les images de la liste
    '********************************************************************
    Private Sub Groupe_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        '------------------------------------------------------------------------------
        'Formatage des couleurs des lignes
        '------------------------------------------------------------------------------
        gri_ListeGroupe.SetRowBrushes(e)

        '------------------------------------------------------------------------------
        'Image selon le rang
        '------------------------------------------------------------------------------
        If e.Column = 1 Then e.ImageIndex = gri_ListeGroupe.Item(e.Row, 0)

        '------------------------------------------------------------------------------
        'Couleur bleue pour les groupes favoris
        '------------------------------------------------------------------------------
        If (gri_ListeGroupe.Item(e.Row, 1) = True) Then
            ' Favourite rows get a blue foreground only when they are not selected, which leaves
            ' the selection colours from SetRowBrushes in place. Under Option Strict Off the cell
            ' value is compared with True directly.
            If (e.RowState <> eDataGridRowState.Selected) Then e.ForeBrush = System.Drawing.Brushes.Blue
        End If

    End Sub
#End Region

#Region "Groupe - Double Click sur la grille"
    '********************************************************************
    'Evénement  : Groupe_DoubleClick
    'Description  : Affiche le formulaire de Detail
    '********************************************************************
    Private Sub gri_Listegroupe_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeGroupe.DoubleClick
        ' Double-clicking a row opens the detail form in modification mode over the current
        ' selection.
        Groupe_Modifier()
    End Sub
#End Region

#Region "Groupe - Backround DoubleClick sur la grille"
    '********************************************************************
    'Evénement  : Groupe_DoubleClick
    'Description  : Affiche le formulaire de Detail
    '********************************************************************
    Private Sub gri_Listegroupe_BackgroundDoubleClick() Handles gri_ListeGroupe.BackgroundDoubleClick
        ' The enabled state of the New menu acts as the gate, so a background double-click never
        ' creates a group while that menu is disabled.
        If Me.mnu_NouveauGroupe.Enabled Then
            Groupe_Nouveau()
        End If
    End Sub
#End Region

	Private Sub gri_Listegroupe_LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeGroupe.LeftClick
		' DBNull cells are skipped because converting DBNull to String would throw. Other values,
		' numbers included, are converted to text for the tooltip.
		If Not IsDBNull(Me.gri_ListeGroupe.Item(e.Row, e.Column)) Then
			Me._ToolTip.SetToolTip(Me.gri_ListeGroupe, CType(Me.gri_ListeGroupe.Item(e.Row, e.Column), String))
		End If
	End Sub

#Region "Groupe - On appuie sur une touche de suppression"
    Private Sub gri_Listegroupe_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeGroupe.KeyDown
		' Delete acts only when the Delete menu is enabled, so the key follows the same
		' availability as the menu.
		If (e.KeyCode = Keys.Delete) AndAlso (Me.mnu_SupprimerGroupe.Enabled) Then Groupe_Supprimer()
	End Sub
#End Region

#Region "Groupe - Filtrer la liste"
    '********************************************************************
    'Sub          : Groupe_Filtrer_Liste
    'Description  : Filtre la liste
    '********************************************************************
    Private Sub Groupe_Filtrer_Liste()

        '------------------------------------------------------------------------------
        'Déclaration des variables
        '------------------------------------------------------------------------------
        Dim v_Filtre As String = ""
        Dim v_OrderBy As String = ""
        Dim v_Message As String = ""
        Dim v_UseSoundex As Boolean = False
        Dim oRowView As DataRowView
        Dim oRowGroupe As StorageArea.dsGroupe1.crmd_groupeRow
        ' Maps each id_groupe to its computed search rank. Ranks are collected here first and
        ' written back to the rows in a separate pass.
        Dim oHashRank As New Dictionary(Of Integer, Integer)
        Dim oEntry As KeyValuePair(Of Integer, Integer)

        ' The wait cursor is set back to Default as the routine's last step.
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        '------------------------------------------------------------------------------
        ' Décoche toutes les lignes
        '------------------------------------------------------------------------------
        Me.gri_ListeGroupe.UnSelectAllRows()

        '------------------------------------------------------------------------------
        'On applique un filtre temporaire sur le datagrid !
        '------------------------------------------------------------------------------
        v_UseSoundex = Me._oSoundex.InitSearchRank(Me.txt_RechercherGroupe.BoxText)
        ' A search text starting with # and followed by at least one more character switches to
        ' lookup by identifier. For example, '#42' yields ' id_groupe = 42'. A lone '#' falls
        ' through to the name search.
        If Me.txt_RechercherGroupe.BoxText.StartsWith("#") AndAlso Me.txt_RechercherGroupe.BoxText.Length > 1 Then
            ' The text after # goes into the filter expression as it stands. A non-numeric rest
            ' such as '#abc' makes the RowFilter assignment below throw, which is handled by the
            ' Try block.
            SqlTools.addAnd(v_Filtre, " id_groupe = " + Me.txt_RechercherGroupe.BoxText.Substring(1))
        Else
            ' The name search adds conditions built from the three references prepared by
            ' InitSearchRank: one on lib_groupe and two on the soundex column.
            SqlTools.addLikeStartFilter(v_Filtre, Me._oSoundex.Ref_Exactly, "lib_groupe")
            SqlTools.addLikeMidFilter(v_Filtre, Me._oSoundex.Ref_Spelling, "soundex")
            SqlTools.addLikeMidFilter(v_Filtre, Me._oSoundex.Ref_Soundex, "soundex")
        End If
        ' Applies to every search, so rows whose id_groupe is zero or below never appear.
        SqlTools.addAnd(v_Filtre, " id_groupe > 0")

        '------------------------------------------------------------------------------
        'tri et filtres complémentaires
        '------------------------------------------------------------------------------
        If (Me.cbo_VoirGroupe.SelectedIndex > -1) Then
            ' The selected value is converted to Short and compared with the view constants. Every
            ' choice except the cancelled view also adds annule = 0, while the cancelled view
            ' shows only rows with annule = 1.
            Select Case CType(Me.cbo_VoirGroupe.SelectedValueMember, Short)
                Case _iVoirGroupe_Tous : SqlTools.addAnd(v_Filtre, " annule = 0 ") 'Tous les groupes
                Case _iVoirGroupe_Equipe : SqlTools.addAnd(v_Filtre, " filtre_equipe = true") : SqlTools.addAnd(v_Filtre, " annule = 0 ")
                Case _iVoirGroupe_Mes : SqlTools.addAnd(v_Filtre, " filtre_mes = true") : SqlTools.addAnd(v_Filtre, " annule = 0 ")
                Case _iVoirGroupe_Favoris : SqlTools.addAnd(v_Filtre, " favori = true") : SqlTools.addAnd(v_Filtre, " annule = 0 ")
                Case _iVoirGroupe_Recents : SqlTools.addAnd(v_Filtre, " recent = true") : SqlTools.addAnd(v_Filtre, " annule = 0 ")
                Case _iVoirGroupe_Annules : SqlTools.addAnd(v_Filtre, " annule = 1 ")
            End Select
        Else
            ' With no view chosen (index -1), the list behaves like the all-groups choice and
            ' keeps only rows with annule = 0.
            SqlTools.addAnd(v_Filtre, " annule = 0 ")
        End If

        '------------------------------------------------------------------------------
        'filtre effectif du datagrid
        '------------------------------------------------------------------------------
        Try
            ' CaseSensitive False makes string comparisons in the filter ignore case, so 'dupont'
            ' matches 'Dupont'.
            Me.dv_ListeGroupe.Table.CaseSensitive = False
            Me.dv_ListeGroupe.RowFilter = v_Filtre
        Catch ex As Exception
            ' If the DataView rejects the filter, the filter is cleared so every row of the table
            ' shows, and a message is displayed. The sort below still runs afterwards.
            Me.dv_ListeGroupe.RowFilter = ""
            MsgBox("Internal error !")
        End Try

        '------------------------------------------------------------------------------
        'tri effectif du datagrid
        '------------------------------------------------------------------------------
        If v_UseSoundex Then
            '------------------------------------------------------------------------------
            'Colonne rang visible uniquement si affichage par pertinence de nom
            '------------------------------------------------------------------------------
            Me.gri_ListeGroupe.TableStyles(0).GridColumnStyles(0).Width = Me.ima_Rang.ImageSize.Width
            '------------------------------------------------------------------------------
            'Hash des pertinences
            '------------------------------------------------------------------------------
            For Each oRowView In Me.dv_ListeGroupe
                ' Enumerating the view visits only rows that passed the filter. The DataRow is
                ' turned into the typed group row by implicit conversion.
                oRowGroupe = oRowView.Row
                ' Each id must be unique here, because Dictionary.Add throws on a duplicate key.
                ' FindByid_groupe below also treats id_groupe as the table key.
                oHashRank.Add(oRowGroupe.id_groupe, Me._oSoundex.CalcSearchRank(oRowGroupe.lib_groupe))
            Next oRowView
            ' Ranks are written in this second loop rather than while enumerating the view. The
            ' view may still carry a sort on rang from an earlier search, and changing rang
            ' mid-enumeration could move rows under the loop.
            For Each oEntry In oHashRank
                oRowGroupe = Me.ds_ListeGroupe.crmd_groupe.FindByid_groupe(oEntry.Key)
                ' Example: rank 80 for id 12 and rank 40 for id 7 make the sort below list group
                ' 12 first. Equal ranks fall back to lib_groupe order.
                oRowGroupe.rang = oEntry.Value
            Next oEntry
            '------------------------------------------------------------------------------
            'Tri effectif
            '------------------------------------------------------------------------------
            Me.dv_ListeGroupe.Sort = "rang DESC, lib_groupe"
        Else
            ' Without a ranked search, the recents view orders by consultation date, newest first,
            ' and every other view orders by name. Both branches hide the rank column again.
            If Me.cbo_VoirGroupe.SelectedValueMember = _iVoirGroupe_Recents Then
                '------------------------------------------------------------------------------
                'Tris spécifiques au complément d'information
                '------------------------------------------------------------------------------
                Me.gri_ListeGroupe.TableStyles(0).GridColumnStyles(0).Width = 0
                Me.dv_ListeGroupe.Sort = "date_consultation DESC"
            Else
                '------------------------------------------------------------------------------
                'Tri standard
                '------------------------------------------------------------------------------
                Me.gri_ListeGroupe.TableStyles(0).GridColumnStyles(0).Width = 0
                Me.dv_ListeGroupe.Sort = "lib_groupe"
            End If
        End If

        '------------------------------------------------------------------------------ 
        'Refresh the toolbar menus
        '------------------------------------------------------------------------------
        Formulaire_Rafraichir_Menus_Conditionnels()
        ' The conditional menus and the status bar are refreshed only after the filter and sort
        ' are in place.
        Formulaire_Rafraichir_Bar_Statut()

        '------------------------------------------------------------------------------
        'Select the first row in the grid
        '------------------------------------------------------------------------------
        Me.gri_ListeGroupe.Select(0)
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub
#End Region

#Region "Groupe - Nouveau"
    '********************************************************************
    'Sub          : Groupe_Nouveau
    'Description  : Affiche le formulaire de création
    '********************************************************************
    Private Sub Groupe_Nouveau()
        '------------------------------------------------------------------------------
        'Paramétrage du formulaire
        '------------------------------------------------------------------------------
        Groupe_plug_formulaire_detail()
        ' Reset(0) empties the navigation list, since creation has no existing rows to step
        ' through.
        With frmDetailGroupe.DefInstance
            '------------------------------------------------------------------------------
            'Paramétrage de la navigation
            '------------------------------------------------------------------------------
            ._oNavigation.Reset(0)
            '------------------------------------------------------------------------------
            'Paramétrage du formulaire
            '------------------------------------------------------------------------------
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With
        ' Reached only if Formulaire_Configurer accepted creation mode. On False the routine exits
        ' and the form is not shown.
        Groupe_show_formulaire_detail()

    End Sub
#End Region

#Region "Groupe - Modifier un groupe"
    '********************************************************************
    'Sub          : Groupe_Modifier
    'Description  : Affiche le formulaire de modification
    '********************************************************************
    Private Sub Groupe_Modifier()
        '------------------------------------------------------------------------------
        'Déclaration des variables
        '------------------------------------------------------------------------------
        Dim v_index_ini As Integer '--- Index initial dans la grille
        Dim v_index_fin As Integer '--- Index d'insertion dans la table virtuelle
        Dim oRowView As System.Data.DataRowView
        Dim oRowGroupe As StorageArea.dsGroupe1.crmd_groupeRow
        Dim v_groupe As Integer

        '------------------------------------------------------------------------------
        'Préparation du formulaire de détail
        '------------------------------------------------------------------------------
        Groupe_plug_formulaire_detail()

        '------------------------------------------------------------------------------
        'Déclaration et paramétrage du formulaire
        '------------------------------------------------------------------------------
        With frmDetailGroupe.DefInstance

            '------------------------------------------------------------------------------
            'Boucle de lecture de la grille pour remplissage de la table
            '------------------------------------------------------------------------------
            v_groupe = Me.gri_ListeGroupe.GetSelection_Count()
            ' With no row selected, a message asks the user to pick one and the detail form is not
            ' opened.
            If v_groupe = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            ElseIf v_groupe = 1 Then
                ' With exactly one selected row, the navigation covers every row of the filtered
                ' view in its displayed order, starting at the current row. This lets the detail
                ' form step through the whole list.
                v_groupe = Me.dv_ListeGroupe.Count
                ' An empty view leaves nothing to navigate, so the routine stops here.
                If v_groupe = 0 Then Exit Sub
                ._oNavigation.Reset(v_groupe)
                ._oNavigation.Index = Me.gri_ListeGroupe.CurrentRowIndex
                For Each oRowView In Me.dv_ListeGroupe
                    oRowGroupe = CType(oRowView.Row, dsGroupe1.crmd_groupeRow)
                    ._oNavigation.Add(oRowGroupe.id_groupe)
                Next
            Else
                ' With several selected rows, only those rows enter the navigation. Example: rows
                ' 2, 5 and 7 selected with row 5 current give ids at positions 0, 1 and 2, and
                ' Index is set to 1, the position Add returned for row 5.
                ._oNavigation.Reset(v_groupe)
                v_index_ini = Me.gri_ListeGroupe.GetSelection_FirstRowIndex()
                ' Walks the selection in row order; the loop ends once the next index falls to -1
                ' or below.
                Do While (v_index_ini > -1)
                    oRowView = Me.dv_ListeGroupe.Item(v_index_ini)
                    oRowGroupe = CType(oRowView.Row, dsGroupe1.crmd_groupeRow)
                    v_index_fin = ._oNavigation.Add(oRowGroupe.id_groupe)
                    If v_index_ini = Me.gri_ListeGroupe.CurrentRowIndex Then
                        ._oNavigation.Index = v_index_fin
                    End If
                    v_index_ini = Me.gri_ListeGroupe.GetSelection_NextRowIndex(v_index_ini)
                Loop
            End If

            '------------------------------------------------------------------------------
            'Paramétrage du formulaire
            '------------------------------------------------------------------------------
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        ' Shown only after Formulaire_Configurer returned True for modification mode.
        Groupe_show_formulaire_detail()

    End Sub
#End Region

#Region "Groupe - Supprimer"
    '********************************************************************
    'Sub          : Groupe_Supprimer
    'Description  : Supprime un groupe
    '********************************************************************
    Private Sub Groupe_Supprimer()
        '------------------------------------------------------------------------------
        'Déclaration des variables
        '------------------------------------------------------------------------------
        Dim v_NbLignesSuppr As Integer = 0
        Dim v_ROW As StorageArea.dsGroupe1.crmd_groupeRow
        Dim v_NbLignesSele As Integer
        Dim v_GridRowToSupprr As Integer
        Dim v_IdGroupeToSupprr As Integer
        Dim v_NomGroupeToSupprr As String
        Dim v_IndexArray As Integer
        ' The grid row, id and name of each selected row are stored in parallel arrays before
        ' anything is deleted. Removing a row shifts the positions of later rows and could change
        ' what the selection calls return.
        Dim v_ArrayGridRowToSupprr() As Integer
        Dim v_ArrayIdGroupeToSupprr() As Integer
        Dim v_ArrayNomGroupeToSupprr() As String

        '------------------------------------------------------------------------------
        'Préparation du formulaire de détail
        '------------------------------------------------------------------------------
        Groupe_plug_formulaire_detail()
        With frmDetailGroupe.DefInstance

            '------------------------------------------------------------------------------
            'Récupère le nombre de ligne selectionnées
            '------------------------------------------------------------------------------
            v_NbLignesSele = Me.gri_ListeGroupe.GetSelection_Count()
            If v_NbLignesSele = 0 Then
                MsgBox(g_Local.GetText("_#0405", "Merci de sélectionner une ligne au préalable."), MsgBoxStyle.Information, "")
                Exit Sub
            End If
            ' The arrays are sized to the selection count, and the loop below fills one slot per
            ' selected row.
            ReDim v_ArrayGridRowToSupprr(v_NbLignesSele - 1)
            ReDim v_ArrayIdGroupeToSupprr(v_NbLignesSele - 1)
            ReDim v_ArrayNomGroupeToSupprr(v_NbLignesSele - 1)

            '------------------------------------------------------------------------------
            'On parcours la liste des lignes selectionnés pour constituer notre des de suppression
            '------------------------------------------------------------------------------
            v_IndexArray = -1
            v_GridRowToSupprr = Me.gri_ListeGroupe.GetSelection_FirstRowIndex()
            Do While v_GridRowToSupprr > -1
                v_ROW = CType(Me.dv_ListeGroupe.Item(v_GridRowToSupprr).Row, dsGroupe1.crmd_groupeRow)
                v_IndexArray = v_IndexArray + 1
                v_ArrayGridRowToSupprr(v_IndexArray) = v_GridRowToSupprr
                v_ArrayIdGroupeToSupprr(v_IndexArray) = v_ROW.id_groupe
                v_ArrayNomGroupeToSupprr(v_IndexArray) = v_ROW.lib_groupe
                v_GridRowToSupprr = Me.gri_ListeGroupe.GetSelection_NextRowIndex(v_GridRowToSupprr)
            Loop

            '------------------------------------------------------------------------------
            'boucle de suppression multiple
            '------------------------------------------------------------------------------
            For v_IndexArray = 0 To v_NbLignesSele - 1
                ' Each group is deleted through the detail form, which receives its id and name.
                ' Only a True result counts as a removal.
                If .Groupe_Externe_Supprimer(v_ArrayIdGroupeToSupprr(v_IndexArray), v_ArrayNomGroupeToSupprr(v_IndexArray)) Then
                    ' Each earlier removal shifts later rows up by one, so the stored position is
                    ' reduced by the number already removed. Example: rows 3 and 8 selected and
                    ' row 3 removed, so row 8 is now row 7, and 8 - 1 = 7 is unselected. A failed
                    ' deletion does not shift later rows.
                    Me.gri_ListeGroupe.UnselectRemovedRow(v_ArrayGridRowToSupprr(v_IndexArray) - v_NbLignesSuppr)
                    v_NbLignesSuppr = v_NbLignesSuppr + 1
                End If
            Next v_IndexArray

        End With

    End Sub
#End Region

#Region "Opportunité - Initialiser le frmDetailOpport"
    ''' <summary>
    ''' Prepares the opportunity detail form. If none exists, one is created and initialised with
    ''' _oBag; then the main form's opportunity, company, contact and recents datasets are handed to
    ''' it.
    ''' </summary>
    Public Sub Opport_plug_formulaire_detail()
        ' The With block below reads DefInstance, so this creation path must leave DefInstance
        ' referring to a form.
        If frmDetailOpport.DefInstance Is Nothing Then
            Dim newFrmDetailOpport As New frmDetailOpport
            newFrmDetailOpport.Formulaire_Initialiser(_oBag)
        End If

        With frmDetailOpport.DefInstance
            .ds_ListeOpport = Me.ds_ListeOpport
            .ds_ListeSociete = Me.ds_ListeSociete
            .ds_ListeContact = Me.ds_ListeContact
            .ds_ListeRecents = Me.ds_ListeRecents
        End With
    End Sub
#End Region

#Region "Opportunité - Afficher le formulaire de detail"
    Public Sub Opport_show_formulaire_detail()
        With frmDetailOpport.DefInstance
            ' A minimized form is restored to Normal instead of being shown again. In both cases
            ' BringToFront raises it above other windows.
            If .WindowState = FormWindowState.Minimized Then
                .WindowState = FormWindowState.Normal
            Else
                .Show()
            End If
            .BringToFront()
        End With
    End Sub
#End Region

#Region "Opportunité - InitGrille"
    ''' <summary>
    ''' Builds the opportunity grid's table style with fifteen columns, using every index from 0 to
    ''' 14.
    ''' </summary>
    Private Sub Opport_InitGrille()

        '------------------------------------------------------------------------------
        'Déclarations des variables
        '------------------------------------------------------------------------------
        Dim oColStyle(14) As VSDataGridTextBoxColumn
        Dim oGridStyle As Windows.Forms.DataGridTableStyle
        Dim i As Integer

        '------------------------------------------------------------------------------
        'Création de la grille
        '------------------------------------------------------------------------------
        oGridStyle = New Windows.Forms.DataGridTableStyle

        For i = 0 To 14
            oColStyle(i) = New VSDataGridTextBoxColumn(i)
            ' Every column routes its CellFormat event to Opport_FormatterCellules.
            AddHandler oColStyle(i).CellFormat, AddressOf Opport_FormatterCellules
        Next i

        With gri_ListeOpport
            .CaptionText = g_Local.GetText("_#0142", "Liste des opportunités")
            .TableStyles.Add(oGridStyle)
        End With

        With oGridStyle
            ' The whole array is passed, so the display order is the array order, from rang first
            ' to lib_fam_opport last.
            .GridColumnStyles.AddRange(CType(oColStyle, Windows.Forms.DataGridColumnStyle()))
            .GridLineStyle = Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            ' This style applies only when the bound table is named crmd_opport_info.
            .MappingName = "crmd_opport_info"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        '------------------------------------------------------------------------------
        'Colonne 01 - Rang
        '------------------------------------------------------------------------------
        With oColStyle(0)
            .HeaderText = ""
            .MappingName = "rang"
            ' Unlike the rank column of the group grid, this one is visible at 52 pixels from the
            ' start, with ima_Led as its image list.
            .Width = 52
            .ImageList = Me.ima_Led
        End With

        '------------------------------------------------------------------------------
        'Colonne 02 - % de succès
        '------------------------------------------------------------------------------
        With oColStyle(1)
            .HeaderText = "%"
            .MappingName = "probabilite"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            ' A zero probability shows as an empty cell. Other values are shown numerically,
            ' right-aligned, with % as the unit on the right.
            .ZeroValue = eTextBoxZero.Display_EmptyString
            .RightUnit = "%"
            .Width = 35
        End With

        '------------------------------------------------------------------------------
        'Colonne 03 - Priorité
        '------------------------------------------------------------------------------
        With oColStyle(2)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            ' ima_Priorite is attached as this narrow column's image list.
            .ImageList = Me.ima_Priorite
        End With

        '------------------------------------------------------------------------------
        'Colonne 04 - Etape de vente
        '------------------------------------------------------------------------------
        With oColStyle(3)
            .HeaderText = g_Local.GetText("_#0128", "Etape de vente")
            .MappingName = "lib_etape_vente"
            .Width = 60
        End With

        '------------------------------------------------------------------------------
        'Colonne 05 - Objet
        '------------------------------------------------------------------------------
        With oColStyle(4)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 60
            .Autosize = True
        End With

        '------------------------------------------------------------------------------
        'Colonne 06 - Société
        '------------------------------------------------------------------------------
        With oColStyle(5)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 60
            .Autosize = True
        End With

        '------------------------------------------------------------------------------
        'Colonne 07 - Montant
        '------------------------------------------------------------------------------
        With oColStyle(6)
            .HeaderText = g_Local.GetText("_#0165", "Montant")
            .MappingName = "montant"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            ' ThousandsVisible adds thousand separators to the amount.
            .ThousandsVisible = True
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Colonne 08 - Montant pondéré
        '------------------------------------------------------------------------------
        With oColStyle(7)
            .HeaderText = g_Local.GetText("_#0131", "Mt pondéré")
            .MappingName = "montant_pondere"
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ThousandsVisible = True
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Colonne 09 - Code de l'état d'avancement
        '------------------------------------------------------------------------------
        With oColStyle(8)
            .HeaderText = ""
            .MappingName = "id_etat_opport"
            ' id_etat_opport, and retard further down, stay in the column set at width 0 and are
            ' not visible.
            .Width = 0
        End With

        '------------------------------------------------------------------------------
        'Colonne 10 - Etat
        '------------------------------------------------------------------------------
        With oColStyle(9)
            .HeaderText = g_Local.GetText("_#0132", "Etat")
            .MappingName = "lib_etat_opport"
            .Width = 65
        End With

        '------------------------------------------------------------------------------
        'Colonne 11 - Signature prévue au
        '------------------------------------------------------------------------------
        With oColStyle(10)
            .HeaderText = g_Local.GetText("_#0133", "Signature")
            .MappingName = "date_sign_prevue"
            ' DateOnly shows the planned signature date without its time part.
            .ColumnType = eTextBoxColumnType.DateOnly
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Colonne 12 - Commercial
        '------------------------------------------------------------------------------
        With oColStyle(11)
            .HeaderText = g_Local.GetText("_#0239", "Commercial")
            .MappingName = "lib_commercial"
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Colonne 13 - Retard
        '------------------------------------------------------------------------------
        With oColStyle(12)
            .HeaderText = ""
            .MappingName = "retard"
            .Width = 0
        End With

        '------------------------------------------------------------------------------
        'Colonne 14 - Projet
        '------------------------------------------------------------------------------
        With oColStyle(13)
            .HeaderText = g_Local.GetText("_#1368", "Projet")
            .MappingName = "lib_projet"
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Colonne 15 - Famille d'opportunité
        '------------------------------------------------------------------------------
        With oColStyle(14)
            .HeaderText = g_Local.GetText("_#1373", "Famille")
            .MappingName = "lib_fam_opport"
            .Width = 70
        End With

        '------------------------------------------------------------------------------
        'Dimensionnement de la taille de la grille pour ne pas avoir oublié de colonne dans l'affichage
        '------------------------------------------------------------------------------
        Me.gri_ListeOpport.CalcAutosize()

    End Sub
#End Region

End Class
