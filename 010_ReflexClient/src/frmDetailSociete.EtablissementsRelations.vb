' Drives two tabs of the company detail form: the list of establishments and the relations
' diagram. The establishment list is loaded into ds_ListeEtablis and shown through
' dv_ListeEtablis, which only Etablis_Filtrer_Liste filters and sorts. Grid events open the shared
' frmDetailEtablis.DefInstance for creation or modification, filling its _oNavigation with the ids
' to browse, or delete rows through that same instance. For relations, Relation_Charger_Dataset
' fills ds_ListeFiliale and drops rows whose companies are hidden, then Relation_Charger_Diagramme
' draws boxes and links from it according to the filter combo, adding group members read through
' dv_ListeSocieteGroupe. The diagram click handlers turn toolbar buttons, menu items and popup
' entries on or off from the clicked element and from whether _ModeSaisie is Consultation.
Option Strict Off
Option Explicit On

Imports CalreVo.Kernel
Imports System.Windows.Forms
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsSociete1

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

#Region "TAB ETABLISSEMENTS"

#Region "LISTE"

    ''' <summary>
    ''' Empties the establishment dataset and binds the grid to a fresh view, so the grid shows an
    ''' empty list before any load.
    ''' </summary>
    Public Sub Etablis_Init_Liste()
        ds_ListeEtablis.Clear()
        dv_ListeEtablis = New DataView()
        ' A new view carries no RowFilter or Sort, so any filter set earlier is lost until
        ' Etablis_Filtrer_Liste runs again.
        dv_ListeEtablis.Table = ds_ListeEtablis.crmd_etablissement
        gri_ListeEtablis.DataSource = dv_ListeEtablis
        gri_ListeEtablis.DataMember = ""
    End Sub

    ''' <summary>
    ''' Fills the establishments of the company shown in Row_DetailSociete, then rebinds a new
    ''' unfiltered view. Cancelled rows and rows with an id of 0 or less stay visible until
    ''' Etablis_Filtrer_Liste is called.
    ''' </summary>
    Public Sub Etablis_Charger_Liste()
        _App_Etablis.Fill_Liste_Etablis(ds_ListeEtablis, Row_DetailSociete.id_societe)
        dv_ListeEtablis = New DataView()
        dv_ListeEtablis.Table = ds_ListeEtablis.crmd_etablissement
        gri_ListeEtablis.DataSource = dv_ListeEtablis
        gri_ListeEtablis.DataMember = ""
    End Sub

    Private Sub Etablis_Filtrer_Liste()
        ' Keeps only rows with a positive id that are not cancelled: a row with id_etablissement
        ' 0, or one with annule = 1, is hidden. The rows are shown sorted by name.
        dv_ListeEtablis.RowFilter = "id_etablissement > 0 and annule = 0 "
        dv_ListeEtablis.Sort = "lib_etablis"

        '-----------------------------------------------------------
        ' Initialiser la sélection et l’affichage
        '-----------------------------------------------------------
        gri_ListeEtablis.UnSelectAllRows()

        ' Sélectionner la première ligne
        If dv_ListeEtablis.Count > 0 Then gri_ListeEtablis.Select(0)

        ' Rafraichissement des compteurs de la barre d'état
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    '-----------------------------------------------------------
    ' Formatage des cellules de la liste
    '-----------------------------------------------------------
    Private Sub Etablis_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' Row colouring is left entirely to the grid's own brushes.
        gri_ListeEtablis.SetRowBrushes(e)
    End Sub

    Private Sub gri_Listeetablis_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeEtablis.DoubleClick
        ' Opens the detail form on the current grid selection, with the same single or multiple
        ' selection rules as the menu command.
        Etablis_Modifier(gri_ListeEtablis)
    End Sub

    Private Sub gri_Listeetablis_BackgroundDoubleClick() Handles gri_ListeEtablis.BackgroundDoubleClick
        ' Creation is allowed only when the menu item is enabled, so double-clicking the empty
        ' part of the grid follows the same rights as the menu. The company's id_type_relation is
        ' passed as the type of the new establishment.
        If mnu_NouveauEtablis.Enabled Then Etablis_Nouveau(Row_DetailSociete.id_societe, Row_DetailSociete.id_type_relation)
    End Sub

    Private Sub gri_Listeetablis_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeEtablis.LeftClick
        ' Shows the clicked cell's value as a tooltip. DBNull cells are skipped because they have
        ' no text to show.
        If Not IsDBNull(gri_ListeEtablis.Item(e.Row, e.Column)) Then _ToolTip.SetToolTip(gri_ListeEtablis, gri_ListeEtablis.Item(e.Row, e.Column))
    End Sub


    Private Sub gri_Listeetablis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles gri_ListeEtablis.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' The Delete key goes through the enabled state of the menu item, so it cannot delete
            ' when the menu command is disabled.
            If mnu_SupprimerEtablis.Enabled Then
                Etablis_Supprimer(gri_ListeEtablis)
            End If
        End If
    End Sub

#End Region

#Region "DETAIL"

    '-----------------------------------------------------------
    ' Création d'un nouveau établissement
    '-----------------------------------------------------------
    Private Sub Etablis_Nouveau(ByVal p_Id_Societe As Int32, Optional ByVal p_TypeRelation As Int32 = 0)
        '-----------------------------------------------------------
        ' Changer l'affichage dans le formulaire maitre comme 
        ' si il avait le focus 
        '-----------------------------------------------------------
        Etablis_plug_formulaire_detail()

        '-----------------------------------------------------------
        ' Créer une nouvelle instance du formulaire de détail 
        '-----------------------------------------------------------
        With frmDetailEtablis.DefInstance
            ' Renseigner sur la société parente
            ._oNavigation.Reset(0)
            ' The new establishment is attached to the company given by the caller. The type
            ' defaults to 0 when the caller gives none.
            ._Id_Societe_Parente = p_Id_Societe
            .Type_Relation = p_TypeRelation

            ' Affichage du formulaire de création
            If Not .Formulaire_Configurer(eModeSaisie.Creation) Then Exit Sub
        End With

        '-----------------------------------------------------------
        ' Afficher l'instance 
        '-----------------------------------------------------------
        Etablis_show_formulaire_detail()
    End Sub

    '-----------------------------------------------------------
    ' Modification une ou plusieurs établissements sélectionnés
    '-----------------------------------------------------------
    Private Sub Etablis_Modifier(ByVal p_grille As CalreVo.Controls.VSDataGrid)
        ' The grid's DataSource is taken as a DataView, as bound by Etablis_Init_Liste and
        ' Etablis_Charger_Liste. Row indices in the grid are used directly as indices into this
        ' view.
        Dim View As DataView
        Dim key As Int32
        Dim Index As Int32
        Dim iCount As Int32

        '-----------------------------------------------------------
        ' Récupérer la liste affichée du VSDatagrid
        '-----------------------------------------------------------
        View = p_grille.DataSource

        '-----------------------------------------------------------
        ' Changer l'affichage dans le formulaire maitre comme 
        ' si il avait le focus 
        '-----------------------------------------------------------
        Etablis_plug_formulaire_detail()

        '-----------------------------------------------------------
        ' Créer une nouvelle instace du formulaire de détail 
        '-----------------------------------------------------------
        With frmDetailEtablis.DefInstance
            '-----------------------------------------------------------
            ' Renseigner les ID établissement à modifier 
            '-----------------------------------------------------------
            iCount = p_grille.GetSelection_Count()

            '-----------------------------------------------------------
            ' Pas de sélection valide, pas d’affichage de la fiche
            '-----------------------------------------------------------
            If iCount = 0 Then
                ' With no selection the method returns without showing the form, although
                ' Etablis_plug_formulaire_detail has already run.
                Exit Sub
                '-----------------------------------------------------------
                ' Une seule sélection
                '-----------------------------------------------------------
            ElseIf iCount = 1 Then
                ' Si le curseur est pointé sur la ligne sélectionnée
                ' alors on pointe sur la ligne (en gérant le tri
                ' On aurait pu passer directement l'ID établissement au formulaire
                ' mais on peut aussi directement agir sur l'objet passé par référence.
                iCount = View.Count

                ' With one row selected, the navigation list receives every visible row and not
                ' only the selected one, so the user can page through the whole filtered list. For
                ' example, with 5 visible rows and the cursor on row 2, the navigation holds 5 ids
                ' and starts at index 2.
                If iCount = 0 Then Exit Sub
                ._oNavigation.Reset(iCount)
                ' The index matches the grid cursor because the loop below adds ids in the view's
                ' sorted, filtered order, which is the grid's row order.
                ._oNavigation.Index = p_grille.CurrentRowIndex


                Dim x As DataRowView
                Dim Row_Etablis As dsEtablissement1.crmd_etablissementRow
                For Each x In View
                    Row_Etablis = CType(x.Row, dsEtablissement1.crmd_etablissementRow)
                    ._oNavigation.Add(Row_Etablis.id_etablissement)
                Next
                '-----------------------------------------------------------
                ' Plusieurs établissements sélectionnés
                '-----------------------------------------------------------
            Else
                ' Sinon on pointe sur la premiere ligne venue dans la selection
                ' On réinitilise le nombre de lignes sélectionnées et on remplit la collection
                ._oNavigation.Reset(iCount)

                ' Se positionner sur la première ligne sélectionnée
                Index = p_grille.GetSelection_FirstRowIndex()

                ' With several rows selected, only those rows are added, walking the selection
                ' from the first index until GetSelection_NextRowIndex returns -1. The key
                ' returned by Add for the row under the cursor becomes the starting index. For
                ' example, with rows 1, 3 and 4 selected and the cursor on row 3, three ids are
                ' added and Index takes the key returned for row 3. If the cursor is not on a
                ' selected row, Index keeps the value set by Reset.
                Dim Row_Etablis As ReflexClient.StorageArea.dsEtablissement1.crmd_etablissementRow

                ' Parcourir la selection
                While Index > -1

                    ' Récupérer l’identifant de la ligne : 
                    Row_Etablis = CType(View(Index).Row, dsEtablissement1.crmd_etablissementRow)

                    ' ajouter cet ID identifiant à la liste en bloc
                    key = ._oNavigation.Add(Row_Etablis.id_etablissement)

                    '-----------------------------------------------------------
                    ' On pointe sur une ligne sélectionnée, celle ci sera marquée
                    ' comme le curseur en entrant dans le formulaire de détail
                    '-----------------------------------------------------------
                    If (Index = p_grille.CurrentRowIndex) Then ._oNavigation.Index = key

                    '-----------------------------------------------------------
                    ' Passer au suivant la ligne sélectionnée
                    '-----------------------------------------------------------
                    Index = p_grille.GetSelection_NextRowIndex(Index)
                End While
            End If

            ' In modification the relation type comes from this form's _Formulaire_Type_Relation,
            ' while creation uses the caller's parameter.
            .Type_Relation = Me._Formulaire_Type_Relation

            ' Affichage du formulaire de modification
            If Not .Formulaire_Configurer(eModeSaisie.Modification) Then Exit Sub
        End With

        '-----------------------------------------------------------
        ' Afficher l'instance 
        '-----------------------------------------------------------
        Etablis_show_formulaire_detail()
    End Sub

    '-----------------------------------------------------------
    ' Suppression un ou plusieurs établissements
    '-----------------------------------------------------------
    Private Sub Etablis_Supprimer(ByVal p_grille As CalreVo.Controls.VSDataGrid)
        Dim View As DataView
        Dim Index As Int32
        Dim iRow As Int32

        ' Like Etablis_Modifier, this reads the rows through the grid's DataView, using grid row
        ' indices as view indices.
        View = p_grille.DataSource
        Dim Row_Etablis As dsEtablissement1.crmd_etablissementRow

        Dim iDeleted As Int32 = 0
        Etablis_plug_formulaire_detail()
        Dim iCount As Int32 = p_grille.GetSelection_Count()
        ' The plug step runs even when nothing is selected, and the method then returns without
        ' deleting.
        If iCount = 0 Then Exit Sub

        ' Index, id and name of every selected row are copied first, because each deletion shifts
        ' the rows of the view and would break a walk over the live selection.
        Dim TabIndex(iCount - 1) As Int32
        Dim TabId(iCount - 1) As Int32
        Dim TabLib(iCount - 1) As String

        ' Starts at -1 so the first increment writes slot 0, which fills exactly iCount slots.
        iRow = -1
        Index = p_grille.GetSelection_FirstRowIndex()
        While Index > -1
            Row_Etablis = CType(View(Index).Row, dsEtablissement1.crmd_etablissementRow)
            iRow += 1
            TabIndex(iRow) = Index
            TabId(iRow) = Row_Etablis.id_etablissement
            TabLib(iRow) = Row_Etablis.lib_etablis
            Index = p_grille.GetSelection_NextRowIndex(Index)
        End While

        ' Appel de la session interactive : 
        '   .visible = true, interaction avec l’utilisateur
        '   .visible = false, pas d’interaction avec l’utilisateur
        For iRow = 0 To iCount - 1
            ' Each deletion is handed to the detail form, which returns True only when the
            ' establishment was actually removed. Refused or failed deletions leave the grid
            ' untouched.
            If frmDetailEtablis.DefInstance.Etablis_Externe_Supprimer(TabId(iRow), TabLib(iRow)) Then
                ' Each earlier successful removal shifts later rows up by one, so the stored index
                ' is reduced by the number already deleted. For example, with rows 2 and 5
                ' selected and row 2 deleted first, row 5 is unselected at position 4.
                p_grille.UnselectRemovedRow(TabIndex(iRow) - iDeleted)
                iDeleted += 1

            End If
        Next
    End Sub

    ''' <summary>
    ''' An image's position in this list is the index that link labels use through LabelImageIndex,
    ''' both num_icone from the relation table and _cIdx_image_groupe, so the order of the Add calls
    ''' matters. The size is set before adding so the images are stored at 16x16.
    ''' </summary>
    Private Sub Relation_Charger_Images()
        With ima_Relation.Images
            ima_Relation.ImageSize = New System.Drawing.Size(16, 16)
            .Add(resImages.vide)
            .Add(resImages.crm_proximite)
            .Add(resImages.restaurant)
            .Add(resImages.hotel)
            .Add(resImages.crm_concurrent)
            .Add(resImages.crm_partenaire)
            .Add(resImages.concurrent_du_client)
            .Add(resImages.partenaire_du_client)
            .Add(resImages.fournisseur_du_client)
            .Add(resImages.crm_groupe)
        End With
    End Sub

    ''' <summary>
    ''' Fills the filter combo with two fixed entries followed by one entry per relation row, in
    ''' table order, so combo index k from 2 upward maps to row k - 2. This mapping is used by
    ''' Relation_Charger_Diagramme. It also sets _Id_relation_groupe to the highest id_relation plus
    ''' one, for example 8 for ids 1, 3 and 7, or 0 for an empty table, so the group stack never
    ''' shares an id with a real relation.
    ''' </summary>
    Private Sub Relation_Charger_ComboBox()
        Dim Row_Relation As dsRelation0.crmp_relationRow
        Dim i As Integer
        _Id_relation_groupe = 0
        cbo_ts_Filiale_Filtre.Items.Clear()
        cbo_ts_Filiale_Filtre.Items.Add(g_Local.GetText("_#0721", "Toutes les relations"))
        cbo_ts_Filiale_Filtre.Items.Add(g_Local.GetText("_#0722", "Dans le même groupe"))
        With g_AppCache.ds_Relation.crmp_relation
            For i = 0 To .Rows.Count - 1
                Row_Relation = .Rows(i)
                cbo_ts_Filiale_Filtre.Items.Add(Row_Relation.lib_relation)
                If Row_Relation.id_relation >= _Id_relation_groupe Then _Id_relation_groupe = Row_Relation.id_relation + 1
            Next
        End With
        cbo_ts_Filiale_Filtre.SelectedIndex = 0
    End Sub

    Private Sub Relation_Init_Diagramme()
        dia_Filiale.Clear()
    End Sub


    ''' <summary>
    ''' Reloads the company's links, then keeps only those whose subsidiary and parent companies are
    ''' both found in ds_ListeSociete with filtre_visible set. A missing company counts as hidden.
    ''' </summary>
    Private Sub Relation_Charger_Dataset()
        _App_Filiale.Fill_Liste_Filiale(ds_ListeFiliale, Row_DetailSociete.id_societe)
        Dim Row_Filiale As dsFiliale1.crmd_filialeRow
        Dim Row_Societe As dsSociete1.crmd_societeRow

        '-----------------------------------------------------------
        ' 02/08/2008 : On ne garde pas les filiales qui ont 
        ' les sociétés liées qui sont masquées. 
        '-----------------------------------------------------------
        For Each Row_Filiale In ds_ListeFiliale.crmd_filiale.Rows
            Row_Societe = ds_ListeSociete.crmd_societe.FindByid_societe(Row_Filiale.id_societe_filiale)
            If Row_Societe Is Nothing OrElse Row_Societe.filtre_visible = False Then
                ' Delete only marks the row here. The AcceptChanges below removes the marked rows
                ' from the table.
                Row_Filiale.Delete()
            Else
                Row_Societe = ds_ListeSociete.crmd_societe.FindByid_societe(Row_Filiale.id_societe_mere)
                If Row_Societe Is Nothing OrElse Row_Societe.filtre_visible = False Then Row_Filiale.Delete()
            End If
        Next

        ' Without this step, the For Each loops in Relation_Charger_Diagramme would meet rows in
        ' the Deleted state, whose fields cannot be read.
        ds_ListeFiliale.AcceptChanges()
    End Sub

    ''' <summary>
    ''' Redraws the whole diagram from ds_ListeFiliale, so Relation_Charger_Dataset must have run
    ''' first for the diagram to reflect the latest links.
    ''' </summary>
    Private Sub Relation_Charger_Diagramme()
        Dim Id_Relation_Filtre As Integer = -1
        Dim Row_Relation As dsRelation0.crmp_relationRow
        Dim Row_Filiale As dsFiliale1.crmd_filialeRow
        Dim Box_Centrale As CalreVo.Controls.VSDiagramBox

        ' Turns the combo index into a mode: -2 shows all relations, -1 shows the same group, and
        ' 0 or more is a position in the relation table. With no selection, i is -3, so no links
        ' are drawn but group members still are.
        Dim i As Integer = cbo_ts_Filiale_Filtre.SelectedIndex - 2

        '-----------------------------------------------------------
        ' Récupérer l'ID correspondant au filtre sélectionné
        '-----------------------------------------------------------
        If i > -1 Then
            With g_AppCache.ds_Relation.crmp_relation
                ' The position lookup relies on the combo listing the relations in the same order
                ' as the table rows.
                Row_Relation = .Rows(i)
                If Not Row_Relation Is Nothing Then Id_Relation_Filtre = Row_Relation.id_relation
            End With
        End If

        '-----------------------------------------------------------
        ' Vider le diagramme et renseigner le nombre max de relation
        '-----------------------------------------------------------
        dia_Filiale.Clear()
        ' One slot per relation type, so every stack of relation boxes has room in the diagram.
        dia_Filiale.SetMaxRelation(g_AppCache.ds_Relation.crmp_relation.Rows.Count)

        '-----------------------------------------------------------
        ' Charger l'entreprise centrale
        '-----------------------------------------------------------
        Box_Centrale = dia_Filiale.AddCentralBox(Row_DetailSociete.id_societe)
        ' The current company is the central box. It shows the group name on a second line only
        ' when the company belongs to a group.
        If Not Box_Centrale Is Nothing Then
            Box_Centrale.Text(0) = Row_DetailSociete.lib_societe
            If Row_DetailSociete.id_groupe > 0 Then Box_Centrale.Text(1) = g_Local.GetText("_#0016", "Groupe") & " " & txt_Groupe.Text
            Box_Centrale.BackColor = Color.Khaki
        End If

        If i = -2 Then
            '-----------------------------------------------------------
            ' Filtre actif : "Toutes les relations" : charger toutes les relations
            '-----------------------------------------------------------
            For Each Row_Filiale In ds_ListeFiliale.crmd_filiale.Rows
                ' A row with id_relation 0 is a subsidiary link drawn as a single box. Any other
                ' value is a typed relation drawn in a stack for that type.
                If (Row_Filiale.id_relation = 0) Then 'Filiale
                    Relation_Charger_Boite_Filiale(Row_Filiale)
                Else                                 'Relation
                    Relation_Charger_Boite_Relation(Row_Filiale)
                End If
            Next

        ElseIf i > -1 Then
            '-----------------------------------------------------------
            ' Filtre actif : Une relation en particulier
            '-----------------------------------------------------------
            For Each Row_Filiale In ds_ListeFiliale.crmd_filiale.Rows
                ' Only rows of the chosen relation type are drawn. If the relation row was not
                ' found, the filter stays -1 and no row matches.
                If Row_Filiale.id_relation = Id_Relation_Filtre Then

                    '-----------------------------------------------------------
                    ' Charger une relation
                    '-----------------------------------------------------------
                    If (Row_Filiale.id_relation = 0) Then 'Filiale
                        Relation_Charger_Boite_Filiale(Row_Filiale)
                    Else                                 'Relation
                        Relation_Charger_Boite_Relation(Row_Filiale)
                    End If

                End If
            Next
        End If

        ' Group members are added for "All relations", for "In the same group" and when nothing is
        ' selected, but never when one particular relation is chosen.
        If (i < 0) AndAlso (Row_DetailSociete.id_groupe > 0) Then
            '-----------------------------------------------------------
            ' Charger les membres du groupe 
            '-----------------------------------------------------------
            Dim Row_Societe As ReflexClient.StorageArea.dsSociete1.crmd_societeRow

            ' 20/10/06 : DTS-2006-155 affichage de toutes les soc du groupe
            SocieteGroupe_Filtrer_Liste()
            ' The view is already filtered to other visible companies of the same group and sorted
            ' by name, so the boxes appear in alphabetical order.
            If dv_ListeSocieteGroupe.Count > 0 Then
                For Each drv_SocieteGroupe As DataRowView In dv_ListeSocieteGroupe
                    Row_Societe = CType(drv_SocieteGroupe.Row, ReflexClient.StorageArea.dsSociete1.crmd_societeRow)
                    Relation_Charger_Boite_Groupe(Row_Societe)
                Next
            End If
        End If

        ' On appelle donc cette procédure a la fin du chargement manuel du diagramme
        ' pour mettre ok les boutons du menu contextuel filiales
        dia_Filiale_DiagramClick()

    End Sub

    ''' <summary>
    ''' When the current company is the subsidiary of the row, the other company goes above it as a
    ''' box keyed by the parent id. Otherwise it goes below, keyed by the subsidiary id. The link
    ''' uses id_filiale as its id, which is the value that Relation_Modifier and Relation_Supprimer
    ''' later read back from Id_Link.
    ''' </summary>
    Private Sub Relation_Charger_Boite_Filiale(ByVal p_row As dsFiliale1.crmd_filialeRow)
        Dim Box_Filiale As CalreVo.Controls.VSDiagramBox
        Dim Link_Filiale As CalreVo.Controls.VSDiagramLink

        With dia_Filiale
            If p_row.id_societe_filiale = Row_DetailSociete.id_societe Then
                Box_Filiale = .AddTopBox(p_row.id_societe_mere)
            Else
                Box_Filiale = .AddBottomBox(p_row.id_societe_filiale)
            End If

            If Not Box_Filiale Is Nothing Then
                Box_Filiale.Text(0) = p_row.lib_societe
                Box_Filiale.MaxLinksIn = p_row.nb_societe_mere
                Box_Filiale.MaxLinksOut = p_row.nb_societe_filiale

                If p_row.id_societe_filiale = Row_DetailSociete.id_societe Then
                    Link_Filiale = .AddTopLink(p_row.id_filiale, p_row.id_societe_mere, p_row.id_relation)
                Else
                    Link_Filiale = .AddBottomLink(p_row.id_filiale, p_row.id_societe_filiale, p_row.id_relation)
                End If

                If Not Link_Filiale Is Nothing Then
                    ' A zero percentage hides the label. Any other value is shown in a label 38
                    ' wide, for example 51 is shown as "51%".
                    If p_row.pourcentage = 0 Then
                        Link_Filiale.LabelVisible = False
                    Else
                        Link_Filiale.LabelWith = 38
                        Link_Filiale.LabelText = p_row.pourcentage.ToString & "%"
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same top or bottom placement as subsidiaries, but boxes and links are stacked per relation
    ''' type. The links cannot be selected and are labelled with the relation's name and icon, found
    ''' by id in the cached relation table.
    ''' </summary>
    Private Sub Relation_Charger_Boite_Relation(ByVal p_row As dsFiliale1.crmd_filialeRow)
        Dim Box_Relation As CalreVo.Controls.VSDiagramBox
        Dim Link_Filiale As CalreVo.Controls.VSDiagramLink
        Dim Row_Relation As dsRelation0.crmp_relationRow

        With dia_Filiale
            If p_row.id_societe_filiale = Row_DetailSociete.id_societe Then
                Box_Relation = .AddTopStackBox(p_row.id_societe_mere, p_row.id_relation)
            Else
                Box_Relation = .AddBottomStackBox(p_row.id_societe_filiale, p_row.id_relation)
            End If

            If Not Box_Relation Is Nothing Then
                Box_Relation.Text(0) = p_row.lib_societe
                Box_Relation.MaxLinksIn = p_row.nb_societe_mere
                Box_Relation.MaxLinksOut = p_row.nb_societe_filiale

                If p_row.id_societe_filiale = Row_DetailSociete.id_societe Then
                    Link_Filiale = .AddTopStackLink(p_row.id_filiale, p_row.id_societe_mere, p_row.id_relation)
                Else
                    Link_Filiale = .AddBottomStackLink(p_row.id_filiale, p_row.id_societe_filiale, p_row.id_relation)
                End If

                If Not Link_Filiale Is Nothing Then
                    Link_Filiale.Selectable = False
                    Row_Relation = g_AppCache.ds_Relation.crmp_relation.FindByid_relation(p_row.id_relation)
                    If Not Row_Relation Is Nothing Then
                        Link_Filiale.LabelText = Row_Relation.lib_relation
                        Link_Filiale.LabelImageIndex = Row_Relation.num_icone
                    End If
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Every group member goes below the central box, in the stack reserved by _Id_relation_groupe.
    ''' Each member box accepts one incoming link and no outgoing link. All of their links share the
    ''' id _cId_link_groupe and cannot be selected.
    ''' </summary>
    Private Sub Relation_Charger_Boite_Groupe(ByVal p_row As dsSociete1.crmd_societeRow)
        Dim Box_Relation As CalreVo.Controls.VSDiagramBox
        Dim Link_Filiale As VSDiagramLink

        With dia_Filiale
            Box_Relation = .AddBottomStackBox(p_row.id_societe, _Id_relation_groupe)

            If Not Box_Relation Is Nothing Then
                Box_Relation.Text(0) = p_row.lib_societe
                Box_Relation.MaxLinksIn = 1
                Box_Relation.MaxLinksOut = 0

                Link_Filiale = .AddBottomStackLink(_cId_link_groupe, p_row.id_societe, _Id_relation_groupe)

                If Not Link_Filiale Is Nothing Then
                    Link_Filiale.Selectable = False
                    Link_Filiale.LabelText = g_Local.GetText("_#0722", "Dans le même groupe")
                    Link_Filiale.LabelImageIndex = _cIdx_image_groupe
                End If

            End If
        End With
    End Sub


    ''' <summary>
    ''' Opens the relation dialog in creation mode with both company and link datasets. On OK the
    ''' dataset is reloaded before the diagram is redrawn, because the diagram reads
    ''' ds_ListeFiliale. The dialog is disposed whether or not it was confirmed.
    ''' </summary>
    Private Sub Relation_Nouveau()
        With New frmDialogFiliale

            .ds_ListeSociete = ds_ListeSociete
            .ds_ListeFiliale = ds_ListeFiliale

            ._Id_Societe = Row_DetailSociete.id_societe
            ._Lib_Societe = Row_DetailSociete.lib_societe
            .StartPosition = FormStartPosition.CenterParent

            If .Formulaire_Configurer(eModeSaisie.Creation) AndAlso .ShowDialog() = DialogResult.OK Then
                Relation_Charger_Dataset()
                Relation_Charger_Diagramme()
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Id_Link is the id_filiale given when the link was drawn. Nothing happens when no link is
    ''' selected.
    ''' </summary>
    Private Sub Relation_Modifier()
        Dim Link_Filiale As CalreVo.Controls.VSDiagramLink
        Link_Filiale = dia_Filiale.GetLinkSelected()
        If Not Link_Filiale Is Nothing Then Relation_Modifier(Link_Filiale.Id_Link)
    End Sub

    ''' <summary>
    ''' Opens the link identified by p_Id_Filiale in modification mode. Unlike creation, only the
    ''' link dataset is passed to the dialog.
    ''' </summary>
    Private Sub Relation_Modifier(ByVal p_Id_Filiale As Int32)
        With New frmDialogFiliale

            .ds_ListeFiliale = ds_ListeFiliale

            ._Id_Societe = Row_DetailSociete.id_societe
            ._Lib_Societe = Row_DetailSociete.lib_societe
            ._Id_Filiale = p_Id_Filiale
            .StartPosition = FormStartPosition.CenterParent

            If .Formulaire_Configurer(eModeSaisie.Modification) AndAlso .ShowDialog() = DialogResult.OK Then
                Relation_Charger_Dataset()
                Relation_Charger_Diagramme()
            End If
            .Dispose()
        End With
    End Sub

    ''' <summary>
    ''' Prefers the selected link. If no link is selected, it falls back to the link attached to the
    ''' selected box, found by the box key.
    ''' </summary>
    Private Sub Relation_Supprimer()
        Dim Box_Filiale As CalreVo.Controls.VSDiagramBox
        Dim Link_Filiale As CalreVo.Controls.VSDiagramLink

        Link_Filiale = dia_Filiale.GetLinkSelected()
        If Not Link_Filiale Is Nothing Then
            Relation_Supprimer(Link_Filiale.Id_Link)
        Else
            Box_Filiale = dia_Filiale.GetBoxSelected()
            If Not Box_Filiale Is Nothing Then
                Link_Filiale = dia_Filiale.GetLink(Box_Filiale.Key)
                If Not Link_Filiale Is Nothing Then
                    Relation_Supprimer(Link_Filiale.Id_Link)
                End If
            End If
        End If
    End Sub

    Private Sub Relation_Supprimer(ByVal p_Id_Filiale As Int32)
        Dim Row_Filiale As dsFiliale1.crmd_filialeRow
        Dim str_Question As String
        Dim str_NomSociete1 As String
        Dim str_NomSociete2 As String
        Dim str_Titre As String

        '-----------------------------------------------------------
        ' Récupérer la ligne dans le dataset étendu
        '-----------------------------------------------------------
        Row_Filiale = ds_ListeFiliale.crmd_filiale.FindByid_filiale(p_Id_Filiale)
        ' An id that is no longer in the dataset, for example after the reload removed it, ends
        ' the method silently.
        If Row_Filiale Is Nothing Then Exit Sub

        ' The order of the two names in the question depends on which side of the link the current
        ' company is on.
        If Row_Filiale.id_societe_filiale = Row_DetailSociete.id_societe Then
            str_NomSociete1 = Row_Filiale.lib_societe
            str_NomSociete2 = Row_DetailSociete.lib_societe
        Else
            str_NomSociete1 = Row_DetailSociete.lib_societe
            str_NomSociete2 = Row_Filiale.lib_societe
        End If

        '-----------------------------------------------------------
        ' Confirmer la suppression 
        '-----------------------------------------------------------
        str_Question = g_Local.GetText("_#0104", "La relation entre %1 et %2 va être supprimée.", str_NomSociete1, str_NomSociete2) & vbCrLf & g_Local.GetText("_#0044", "Confirmez-vous ?")
        str_Titre = g_Local.GetText("_#0105", "Suppression d'une relation")
        ' Answering No leaves the dataset and the diagram untouched.
        If MsgBox(str_Question, MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, str_Titre) = MsgBoxResult.No Then Exit Sub

        '-----------------------------------------------------------
        ' Exécuter la demande de suppression 
        '-----------------------------------------------------------
        If _App_Filiale.Remove_Filiale(p_Id_Filiale) Then
            Relation_Charger_Dataset()
            Relation_Charger_Diagramme()
        Else
            str_Question = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Filiale.ErrorMsg
            MsgBox(str_Question, MsgBoxStyle.Critical, str_Titre)
        End If

    End Sub

    Private Sub Relation_Recentrer()
        Dim Box_Filiale As CalreVo.Controls.VSDiagramBox
        Box_Filiale = dia_Filiale.GetBoxSelected()
        ' Recentring uses the Id_Box of the selected box. Nothing happens when no box is selected.
        If Not Box_Filiale Is Nothing Then Relation_Recentrer(Box_Filiale.Id_Box)
    End Sub

    Private Sub Relation_Recentrer(ByVal p_Id_Societe As Int32)
        ' The current entry is saved first. Only if saving succeeds does the navigation hold the
        ' single chosen company, which is then loaded, so a failed save keeps the current company
        ' on screen.
        If Societe_Saisie_Enregistrer(True) Then
            _oNavigation.Reset(0)
            _oNavigation.Add(p_Id_Societe)
            Societe_Saisie_Charger(False)
        End If
    End Sub

#End Region

#Region "DIAGRAMME"

    ''' <summary>
    ''' Boxes at level 1 allow only creation, other boxes allow deletion and recentring, and
    ''' modification always stays off for boxes. Consultation mode removes creation and deletion but
    ''' keeps recentring. On a right-click the popup opens at the box's top right corner, and only
    ''' when its New or Recenter entry is visible.
    ''' </summary>
    Private Sub dia_Filiale_BoxClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSDiagramBoxClicEventArgs) Handles dia_Filiale.BoxClick
        Dim bAdd As Boolean
        Dim bRecentrer As Boolean

        btn_ts_Filiale_Nouveau.Enabled = Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Modifier.Enabled = False
        btn_ts_Filiale_Supprimer.Enabled = (e.Box.Level <> 1) And Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Recentrer.Enabled = (e.Box.Level <> 1)

        mnu_NouveauFiliale.Enabled = btn_ts_Filiale_Nouveau.Enabled
        mnu_ModifierFiliale.Enabled = btn_ts_Filiale_Modifier.Enabled
        mnu_SupprimerFiliale.Enabled = btn_ts_Filiale_Supprimer.Enabled
        mnu_RecentrerFiliale.Enabled = btn_ts_Filiale_Recentrer.Enabled

        If (e.MouseButton = MouseButtons.Right) Then
            bAdd = (e.Box.Level = 1) And Not (_ModeSaisie = eModeSaisie.Consultation)
            pop_ts_NouveauFiliale.Visible = bAdd

            bRecentrer = (e.Box.Level <> 1)
            pop_ts_RecentrerFiliale.Visible = bRecentrer

            pop_ts_ModifierFiliale.Visible = False
            pop_ts_SupprimerFiliale.Visible = (e.Box.Level <> 1) And Not (_ModeSaisie = eModeSaisie.Consultation)

            ' On affiche le menu popup que si un menu nouveau / recentrer est active
            If bAdd OrElse bRecentrer Then
                popr_ts_DiagramFiliale.Show(sender, New Point(e.Box.X + e.Box.Width, e.Box.Y))
            End If

        End If
    End Sub

    ''' <summary>
    ''' A link click enables creation, modification and deletion except in consultation mode, and
    ''' never allows recentring. The popup opens at the click position, only on a right-click
    ''' outside consultation.
    ''' </summary>
    Private Sub dia_Filiale_LinkClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSDiagramLinkClicEventArgs) Handles dia_Filiale.LinkClick
        Dim p As Point
        p = New Point

        btn_ts_Filiale_Nouveau.Enabled = Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Modifier.Enabled = Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Supprimer.Enabled = Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Recentrer.Enabled = False

        mnu_NouveauFiliale.Enabled = btn_ts_Filiale_Nouveau.Enabled
        mnu_ModifierFiliale.Enabled = btn_ts_Filiale_Modifier.Enabled
        mnu_SupprimerFiliale.Enabled = btn_ts_Filiale_Supprimer.Enabled
        mnu_RecentrerFiliale.Enabled = False

        If (e.MouseButton = MouseButtons.Right) And (Not (_ModeSaisie = eModeSaisie.Consultation)) Then
            pop_ts_NouveauFiliale.Visible = False
            pop_ts_ModifierFiliale.Visible = True
            pop_ts_SupprimerFiliale.Visible = True
            pop_ts_RecentrerFiliale.Visible = False

            If e.Link.IsTopLink Then
                p = New Point(e.Link.Anchor1.X, e.Link.Anchor1.Y + (e.Link.Anchor2.Y - e.Link.Anchor1.Y) \ 2)
            Else
                p = New Point(e.Link.Anchor2.X, e.Link.Anchor2.Y - (e.Link.Anchor2.Y - e.Link.Anchor1.Y) \ 2)
            End If

            popr_ts_DiagramFiliale.Show(sender, e.Location)

        End If
    End Sub

    ''' <summary>
    ''' Resets the commands to their state with nothing selected, where only creation is possible
    ''' outside consultation. It is also called at the end of Relation_Charger_Diagramme.
    ''' </summary>
    Private Sub dia_Filiale_DiagramClick() Handles dia_Filiale.DiagramClick
        btn_ts_Filiale_Nouveau.Enabled = Not (_ModeSaisie = eModeSaisie.Consultation)
        btn_ts_Filiale_Modifier.Enabled = False
        btn_ts_Filiale_Supprimer.Enabled = False
        btn_ts_Filiale_Recentrer.Enabled = False

        mnu_NouveauFiliale.Enabled = btn_ts_Filiale_Nouveau.Enabled
        mnu_ModifierFiliale.Enabled = btn_ts_Filiale_Modifier.Enabled
        mnu_SupprimerFiliale.Enabled = btn_ts_Filiale_Supprimer.Enabled
        mnu_RecentrerFiliale.Enabled = btn_ts_Filiale_Recentrer.Enabled
    End Sub

    Private Sub pan_Filiales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pan_Filiales.Click
        ' A click on the surrounding panel is passed on to the diagram so it is handled like a
        ' click on the diagram itself.
        dia_Filiale.ClickInDiagram()
    End Sub

    Private Sub dia_Filiale_BoxDoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSDiagramBoxClicEventArgs) Handles dia_Filiale.BoxDoubleClick
        ' A level 1 box creates a relation outside consultation. Every other case recentres,
        ' including a level 1 box in consultation mode.
        If e.Box.Level = 1 And (Not (_ModeSaisie = eModeSaisie.Consultation)) Then
            Relation_Nouveau()
        Else
            Relation_Recentrer(e.Box.Id_Box)
        End If
    End Sub

    Private Sub dia_Filiale_LinkDoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSDiagramLinkClicEventArgs) Handles dia_Filiale.LinkDoubleClick
        ' Link double-clicks do nothing in consultation mode.
        If Not _ModeSaisie = eModeSaisie.Consultation Then Relation_Modifier(e.Link.Id_Link)
    End Sub

#End Region

#Region "Groupe"


    ''' <summary>
    ''' Creates the view over the company table. It must exist before SocieteGroupe_Filtrer_Liste
    ''' sets its filter.
    ''' </summary>
    Public Sub SocieteGroupe_Plug_Liste()
        dv_ListeSocieteGroupe = New DataView()
        dv_ListeSocieteGroupe.Table = ds_ListeSociete.crmd_societe
    End Sub

    Private Sub SocieteGroupe_Filtrer_Liste()
        Dim wFilter As String = ""
        ' The conditions, joined with SqlTools.addAnd, keep companies of the same group, exclude
        ' the current company and keep only visible companies.
        SqlTools.addAnd(wFilter, "id_groupe = " & Row_DetailSociete.id_groupe)
        SqlTools.addAnd(wFilter, "id_societe <> " & Row_DetailSociete.id_societe)
        SqlTools.addAnd(wFilter, "filtre_visible = true")
        Try
            ' Case sensitivity is turned off on the underlying table, so the setting also applies
            ' to every other view over ds_ListeSociete.crmd_societe.
            dv_ListeSocieteGroupe.Table.CaseSensitive = False
            dv_ListeSocieteGroupe.RowFilter = wFilter
        Catch e As Exception
            ' If the filter string is rejected, the filter is cleared, so the view then shows
            ' every company row.
            dv_ListeSocieteGroupe.RowFilter = ""
            MsgBox("Internal error : Invalid Filter String : Societe Groupe")
        End Try
        dv_ListeSocieteGroupe.Sort = "lib_societe"
    End Sub


#End Region

#Region "Dossier"

#End Region

#End Region

End Class
