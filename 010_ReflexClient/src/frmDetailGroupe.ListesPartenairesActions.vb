' Shows the partner and action lists of the group detail form and handles clicks on the competitor
' grid. Each Init_Grille routine builds a DataGridTableStyle whose columns all send CellFormat to
' one formatter, which picks icons and text colours from hidden or image columns of the row. Each
' Init_Liste routine binds an empty DataView, and each Charger_Liste routine fills the typed
' dataset for row_DetailGroupe.id_groupe and binds a new view. The partner view is then filtered
' on filtre_visible, sorted by name and refreshed in the status bar. Double-clicks, toolbar
' buttons and the Delete key pass the grid to frmMain.DefInstance, which edits or deletes the
' current row.
Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

    'ITEM : Listes de favoris
    'USE: Objet DataSet contenant la liste des organismes favoris de l'utilisateur

    'ITEM : Propriété ADO.net
    'USE: Contient la ligne de la table qui est traitée par le formulaire

    'ITEM : Objets graphiques
    'USE : Stocke les images dans un composant ImageList


    'ITEM : Evenement de la grille
    'USE : Evenement généré lorsqu'une cellule est cliquée une fois
    Private Sub gri_ListeConc_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeConc.LeftClick
        ' Null cells are skipped before the CType to String, so the tooltip only ever shows the
        ' full text of a non-null cell that may be cut off by the column width.
        If Not IsDBNull(gri_ListeConc.Item(e.Row, e.Column)) Then
            'Affichage de la valeur complete de la cellule sous forme de tooltips
            _ToolTip.SetToolTip(gri_ListeConc, CType(gri_ListeConc.Item(e.Row, e.Column), String))
        End If
    End Sub

    Private Sub btn_ts_Concurrent_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Concurrent_Modifier.Click
        ' The toolbar button uses the same edit routine as the rest of the competitor list.
        Opport_conc_Modifier()
    End Sub

    Private Sub Opport_part_Init_Grille()

        Dim style As DataGridTableStyle 'Creation du style de tableau
        ' The array has ten slots but only 1 to 9 are filled, so slot 0 stays Nothing; each slot
        ' number is passed to the column constructor.
        Dim dgcVSB(9) As CalreVo.Controls.VSDataGridTextBoxColumn

        style = New System.Windows.Forms.DataGridTableStyle()

        'Creation des styles de colonne
        Dim i As Integer
        For i = 1 To 9
            dgcVSB(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            ' All nine columns share one formatter, which branches on e.Column to handle each
            ' column.
            AddHandler dgcVSB(i).CellFormat, AddressOf Opport_part_FormatterCellules
        Next i

        Me.lbl_ts_Partenaire_Titre.Text = g_Local.GetText("_#0137", "Liste de nos partenaires pour ce groupe")

        ' The style is added before it is configured; the grid holds this same object, so the
        ' settings made below still apply.
        gri_ListePart.TableStyles.Add(style) 'Ajout du style à la grille

        With style
            ' The order here sets the display order, and the formatter reads cells by that
            ' position from 0: favori is 0 and id_potentiel is 3.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {dgcVSB(1), dgcVSB(2), dgcVSB(3), dgcVSB(4), dgcVSB(5), dgcVSB(6), dgcVSB(7), dgcVSB(8), dgcVSB(9)})
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Positionnement des propriétés propres aux colonnes : Caption, MappingName et Largeur visible

        '-- Mappage des colonnes
        With dgcVSB(1)
            .HeaderText = ""
            .MappingName = "favori"
            ' Zero width hides the favourite flag, but the formatter can still read it at position
            ' 0 to colour the row.
            .Width = 0
        End With

        With dgcVSB(2)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
        End With

        With dgcVSB(3)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = "lib_groupe"
            .Width = 70
        End With

        With dgcVSB(4)
            .HeaderText = g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            ' The column is exactly one icon wide, so only the potentiel image chosen by the
            ' formatter is visible.
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With

        With dgcVSB(5)
            .HeaderText = g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With

        With dgcVSB(6)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 85
        End With

        With dgcVSB(7)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 65
        End With

        With dgcVSB(8)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 75
        End With

        With dgcVSB(9)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

    End Sub

    ''' <summary>
    ''' Runs for every cell drawn in the partner grid; SetRowBrushes sets the default row colours
    ''' first, then this routine overrides the icon or text colour.
    ''' </summary>
    Private Sub Opport_part_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_ListePart.SetRowBrushes(e)

        Select Case e.Column
            Case 4
                ' e.Column counts from 1 while Item counts from 0, so column 4 reads id_potentiel
                ' at position 3; a value of 2 shows the third image of ima_Potentiel.
                e.ImageIndex = CType(gri_ListePart.Item(e.Row, 3), Integer)
        End Select

        ' Favourite rows are drawn in blue only when they are not selected, so selected rows keep
        ' the colours set by SetRowBrushes.
        If (gri_ListePart.Item(e.Row, 0) = True) _
            And (Not e.RowState = CalreVo.Controls.eDataGridRowState.Selected) Then
            'Afficher les lignes des partenaires favoris en bleu
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    Public Sub Opport_part_Init_Liste()

        ' The dataset is emptied and an empty view is bound, so the grid shows no rows; the filter
        ' call still refreshes the status bar.
        ds_ListePart.Clear()
        ' A new DataView has no filter or sort, which is why Opport_part_Filtrer_Liste is called
        ' after every rebind.
        dv_ListePart = New DataView
        dv_ListePart.Table = ds_ListePart.crmd_societe
        gri_ListePart.DataSource = dv_ListePart
        gri_ListePart.DataMember = ""

        Opport_part_Filtrer_Liste()

    End Sub

    Public Sub Opport_part_Charger_Liste()

        ' Needs row_DetailGroupe to be set, because its id_groupe selects which partners are
        ' loaded.
        _App_Societe.Fill_Liste_Partenaires_Groupe(ds_ListePart, row_DetailGroupe.id_groupe)

        ' Sets the favori column from the user's favourites dataset; the formatter uses it to draw
        ' those rows in blue.
        _App_Favoris.Set_Column_Favori_BrowsingList(ds_ListePart, ds_ListeFavoris)

        dv_ListePart = New DataView
        dv_ListePart.Table = ds_ListePart.crmd_societe
        gri_ListePart.DataSource = dv_ListePart
        gri_ListePart.DataMember = ""

        Opport_part_Filtrer_Liste()

    End Sub

    Private Sub Opport_part_Filtrer_Liste()

        ' Hides rows whose filtre_visible flag is false and sorts the rest alphabetically by
        ' company name.
        dv_ListePart.RowFilter = "filtre_visible = true" 'Filtre les opportunités en fonction du choix de l'utilisateur
        dv_ListePart.Sort = "lib_societe"

        'Selectionner la premiere société
        If dv_ListePart.Count > 0 Then
            ' Selecting the first row gives the edit commands a current row; an empty view leaves
            ' nothing selected.
            gri_ListePart.Select(0)
        End If

        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    ''' <summary>
    ''' Lets other forms ask for a reload: if this form shows group 12, a call with 12 or with -1
    ''' reloads the list, while a call with 7 does nothing.
    ''' </summary>
    Public Sub Opport_Part_Externe_Rafraichir_Liste(ByVal p_Id_Groupe As Integer)

        'Sortie si l'objet datarow n'est pas initialisé
        If row_DetailGroupe Is Nothing Then Exit Sub

        'Si la liste modifiée a elle meme été modifiée
        If p_Id_Groupe = row_DetailGroupe.id_groupe Or p_Id_Groupe = -1 Then
            Opport_part_Charger_Liste()
            ' Opport_part_Charger_Liste has already filtered the list, so this call runs the
            ' filter, the first-row selection and the status refresh a second time.
            Opport_part_Filtrer_Liste()
        End If

    End Sub

    ''' <summary>
    ''' The main form receives the grid so it can read the selected company and open it for editing.
    ''' </summary>
    Private Sub Opport_part_Modifier()

        'Modification de la societe courante
        frmMain.DefInstance.Societe_Modifier(gri_ListePart)

    End Sub

    Private Sub gri_listepart_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListePart.DoubleClick
        Opport_part_Modifier()
    End Sub

    Private Sub gri_listepart_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListePart.LeftClick
        If Not IsDBNull(gri_ListePart.Item(e.Row, e.Column)) Then
            'Affichage de la valeur complete de la cellule sous forme de tooltips
            _ToolTip.SetToolTip(gri_ListePart, CType(gri_ListePart.Item(e.Row, e.Column), String))
        End If
    End Sub

    Private Sub btn_ts_Partenaire_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_ts_Partenaire_Modifier.Click
        Opport_part_Modifier()
    End Sub

    Private Sub Action_Init_Grille()

        Dim style As DataGridTableStyle 'Creation du style de tableau
        ' Twenty slots are declared and only 1 to 19 are filled; slot 0 stays Nothing.
        Dim dgcVSB(19) As CalreVo.Controls.VSDataGridTextBoxColumn

        style = New System.Windows.Forms.DataGridTableStyle()

        'Creation des styles de colonne
        Dim i As Integer
        For i = 1 To 19
            dgcVSB(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler dgcVSB(i).CellFormat, AddressOf Action_FormatterCellules
        Next i

        Me.lbl_ts_Action_Titre.Text = g_Local.GetText("_#0336", "Liste des actions")

        gri_ListeAction.TableStyles.Add(style) 'Ajout du style à la grille

        With style
            ' The two AddRange calls append in order, giving 19 columns: recu is position 0,
            ' id_famille_action 1, recu_2 2, id_priorite 3, id_etat_action 5 and retard 18.
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {dgcVSB(1), dgcVSB(2), dgcVSB(3), dgcVSB(4), dgcVSB(5), dgcVSB(6), dgcVSB(7), dgcVSB(8), dgcVSB(9), dgcVSB(10)})
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {dgcVSB(11), dgcVSB(12), dgcVSB(13), dgcVSB(14), dgcVSB(15), dgcVSB(16), dgcVSB(17), dgcVSB(18), dgcVSB(19)})
            .GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmd_Action"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        'Positionnement des propriétés propres aux colonnes : Caption, MappingName et Largeur visible
        '-- Mappage des colonnes
        With dgcVSB(1)
            .HeaderText = ""
            .MappingName = "recu"
            .Width = 20
            ' recu and recu_2 share the ima_SensAction image list, and the formatter uses image 0
            ' for one and image 1 for the other.
            .ImageList = ima_SensAction
        End With

        With dgcVSB(2)
            .HeaderText = ""
            .MappingName = "id_famille_action"
            .Width = 20
            .ImageList = ima_FamilleAction
        End With

        With dgcVSB(3)
            .HeaderText = ""
            .MappingName = "recu_2"
            .Width = 20
            .ImageList = ima_SensAction
        End With

        With dgcVSB(4)
            .HeaderText = g_Local.GetText("_#0127", "Pri")
            .MappingName = "id_priorite"
            .Width = 20
            .ImageList = ima_priorite
        End With

        With dgcVSB(5)
            .HeaderText = g_Local.GetText("_#0252", "Action")
            .MappingName = "lib_type_action"
            .Width = 100
        End With

        With dgcVSB(6)
            .HeaderText = g_Local.GetText("_#0337", "Eta")
            .MappingName = "id_etat_action"
            .Width = 20
            .ImageList = ima_EtatAction
        End With

        With dgcVSB(7)
            .HeaderText = g_Local.GetText("_#0026", "Société")
            .MappingName = "lib_societe"
            .Width = 100
        End With

        With dgcVSB(8)
            .HeaderText = g_Local.GetText("_#0129", "Objet")
            .MappingName = "objet"
            .Width = 140
        End With

        With dgcVSB(9)
            .HeaderText = g_Local.GetText("_#0125", "Opportunité")
            .MappingName = "objet_opport"
            .Width = 140
        End With

        With dgcVSB(10)
            .HeaderText = g_Local.GetText("_#0338", "A faire le")
            .MappingName = "date_action"
            .Width = 80
        End With

        With dgcVSB(11)
            .HeaderText = g_Local.GetText("_#0339", "Echéance le")
            .MappingName = "date_echeance"
            .Width = 80
        End With

        With dgcVSB(12)
            .HeaderText = g_Local.GetText("_#0340", "A faire par")
            .MappingName = "lib_user_action"
            .Width = 80
        End With

        With dgcVSB(13)
            .HeaderText = g_Local.GetText("_#0341", "Categorie")
            .MappingName = "categorie"
            .Width = 80
        End With

        With dgcVSB(14)
            .HeaderText = g_Local.GetText("_#0342", "Sous categorie")
            .MappingName = "sous_categorie"
            .Width = 80
        End With

        With dgcVSB(15)
            .HeaderText = g_Local.GetText("_#0274", "Créée le")
            .MappingName = "date_creation"
            .Width = 80
        End With

        With dgcVSB(16)
            .HeaderText = g_Local.GetText("_#0275", "Créée par")
            .MappingName = "lib_user_creation"
            .Width = 80
        End With

        With dgcVSB(17)
            .HeaderText = g_Local.GetText("_#0343", "Cloturée le")
            .MappingName = "date_cloture"
            .Width = 80
        End With

        With dgcVSB(18)
            .HeaderText = g_Local.GetText("_#0344", "Cloturée par")
            .MappingName = "lib_user_cloture"
            .Width = 80
        End With

        With dgcVSB(19)
            .HeaderText = ""
            .MappingName = "retard"
            ' Zero width hides the retard value, which the formatter reads at position 18 to
            ' colour late actions.
            .Width = 0
        End With

    End Sub

    ''' <summary>
    ''' Runs for each cell of the action grid; e.Column counts from 1, so each case reads the cell
    ''' one position lower through Item.
    ''' </summary>
    Private Sub Action_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_ListeAction.SetRowBrushes(e)

        Select Case e.Column
            Case 1 'Types d'action
                ' Image 0 is shown only when recu is true; other rows get no image index from this
                ' case.
                If gri_ListeAction.Item(e.Row, 0) = True Then
                    e.ImageIndex = 0 'Action d'envoi
                End If

            Case 2 'Famille d'action
                ' Family ids start at 1 while images start at 0, so family 3 shows image 2.
                e.ImageIndex = CType(gri_ListeAction.Item(e.Row, 1) - 1, Integer)

            Case 3 'Types d'action typé
                ' Unlike column 1, this column shows image 1 when recu_2 is false.
                If gri_ListeAction.Item(e.Row, 2) = False Then
                    e.ImageIndex = 1 'Action d'envoi
                End If

            Case 4 'Priorités
                e.ImageIndex = CType(gri_ListeAction.Item(e.Row, 3), Integer)

            Case 6 'Etat
                e.ImageIndex = CType(gri_ListeAction.Item(e.Row, 5), Integer)

        End Select

        ' retard 1 gives orange text and 2 or more gives red, with light pink on selected rows in
        ' both cases; a retard of 0 keeps the colours from SetRowBrushes.
        If gri_ListeAction.Item(e.Row, 18) = 1 Then
            e.ForeBrush = IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, _
                                System.Drawing.Brushes.LightPink, _
                            System.Drawing.Brushes.Orange)

        ElseIf gri_ListeAction.Item(e.Row, 18) >= 2 Then
            e.ForeBrush = IIf(e.RowState = CalreVo.Controls.eDataGridRowState.Selected, _
                                System.Drawing.Brushes.LightPink, _
                            System.Drawing.Brushes.Red)
        End If

    End Sub

    Private Sub gri_ListeAction_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeAction.DoubleClick
        ' The main form receives the grid and opens the action in the selected row for editing.
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub gri_ListeAction_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) _
    Handles gri_ListeAction.LeftClick
        If Not IsDBNull(gri_ListeAction.Item(e.Row, e.Column)) Then
            'Affichage de la valeur complete de la cellule sous forme de tooltips
            _ToolTip.SetToolTip(gri_ListeAction, CType(gri_ListeAction.Item(e.Row, e.Column), String))
        End If
    End Sub

    Private Sub gri_ListeAction_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles gri_ListeAction.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete only works while the delete menu item is enabled, so the keyboard follows the
            ' same rule as the menu.
            If mnu_SupprimerAction.Enabled = True Then
                frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
            End If
        End If
    End Sub

    Public Sub Action_Init_Liste()
        ' Unlike the partner list, the action list gets no filter or sort and does not refresh the
        ' status bar.
        ds_ListeAction.Clear()
        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""
    End Sub

    Public Sub Action_Charger_Liste()

        ' Loads the actions of the current group; the new view shows every row of crmd_action in
        ' table order, with no filter.
        _App_Action.Fill_Liste_Action(ds_ListeAction, row_DetailGroupe.id_groupe)

        dv_ListeAction = New DataView
        dv_ListeAction.Table = ds_ListeAction.crmd_action
        gri_ListeAction.DataSource = dv_ListeAction
        gri_ListeAction.DataMember = ""

    End Sub

End Class
