' Shows, for the company currently loaded in Row_DetailSociete, two read-only grids of related
' companies (competitors and partners), two lists of cube and cube-list model files that open
' report forms, a name duplicate check during creation, and the NAF and relation-type labels. Each
' grid follows the same sequence: Init_Grille builds its column styles, Init_Liste binds an empty
' view, Charger_Liste fills the dataset and marks favourites, and Filtrer_Liste filters, sorts,
' selects the first row and refreshes the status bar. The cube toolbar buttons and "Aller à" menu
' items are rebuilt from the user's cube list into two arrays indexed by cube type. Shared form
' state (Row_DetailSociete, _Contexte_TypeCube, _Contexte_TableListe, _oBag) carries the company
' and context into every form opened here.
Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form


#Region "Opport_conc (Opportunités passées avec les concurrents)"

    ' Routines communes Grille/Liste '
    ' ------------------------------ '
    Private Sub Opport_conc_Init_Grille()

        ' The array has ten slots but only 1 to 9 are filled. The formatter tests e.Column = 4 for
        ' tbcs_Grille(4), the Potentiel column, while it reads that column's value through the
        ' zero-based cell index 3.
        Dim l_style_table As New DataGridTableStyle
        Dim tbcs_Grille(9) As VSDataGridTextBoxColumn
        Dim l_no As Integer

        For l_no = 1 To 9
            tbcs_Grille(l_no) = New VSDataGridTextBoxColumn(l_no)
            ' Every column raises CellFormat to the same formatter, so row colouring and the
            ' favourite highlight apply to every cell of a row.
            AddHandler tbcs_Grille(l_no).CellFormat, AddressOf Opport_conc_FormatterCellules
        Next l_no

        lbl_ts_Concurrent_Titre.Text = g_Local.GetText("_#0144", "Liste de nos concurrents pour cette société")
        ' The style's MappingName "crmd_societe" must equal the name of the table behind
        ' dv_ListeConc, or the DataGrid falls back to its default columns.
        gri_ListeConc.TableStyles.Add(l_style_table)
        With l_style_table
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {tbcs_Grille(1), tbcs_Grille(2), tbcs_Grille(3), tbcs_Grille(4), tbcs_Grille(5), tbcs_Grille(6), tbcs_Grille(7), tbcs_Grille(8), tbcs_Grille(9)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        ' The favori column is kept at zero width so that it stays at cell index 0, where the
        ' formatter reads it to colour favourite rows, without being visible.
        With tbcs_Grille(1)
            .HeaderText = ""
            .MappingName = "favori"
            .Width = 0
        End With

        With tbcs_Grille(2)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
        End With

        With tbcs_Grille(3)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = "lib_groupe"
            .Width = 70
        End With

        With tbcs_Grille(4)
            .HeaderText = g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            ' The column is exactly one image wide because the formatter draws an image from
            ' ima_Potentiel instead of text. The id_potentiel value is used directly as the image
            ' index, so a value of 2 shows the third image.
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With

        With tbcs_Grille(5)
            .HeaderText = g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With

        With tbcs_Grille(6)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 85
        End With

        With tbcs_Grille(7)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 65
        End With

        With tbcs_Grille(8)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 75
        End With

        With tbcs_Grille(9)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

    End Sub


    ''' <summary>
    ''' SetRowBrushes is called first to set the row's base brushes, and the lines after it override
    ''' them. Otherwise the base brushes would replace the image index and the blue text.
    ''' </summary>
    Private Sub Opport_conc_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        gri_ListeConc.SetRowBrushes(e)

        Select Case e.Column
            Case 4
                e.ImageIndex = CInt(gri_ListeConc.Item(e.Row, 3))
        End Select

        ' Favourite rows (cell 0 true) are drawn in blue except while selected, so that the
        ' selection colours stay in force on the selected row.
        If gri_ListeConc.Item(e.Row, 0) = True AndAlso e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    ' Routines spécifiques Liste '
    ' -------------------------- '
    Public Sub Opport_conc_Init_Liste()

        ' Empties the dataset and binds a fresh view, so the grid shows no rows until
        ' Charger_Liste runs. Filtering here also updates the status bar for the empty list.
        ds_ListeConc.Clear()

        dv_ListeConc = New DataView
        dv_ListeConc.Table = ds_ListeConc.crmd_societe
        gri_ListeConc.DataSource = dv_ListeConc
        gri_ListeConc.DataMember = ""

        Opport_conc_Filtrer_Liste()

    End Sub


    ''' <summary>
    ''' Row_DetailSociete must be set, because its id_societe is read without a check. The favourite
    ''' column is filled before the new DataView is bound, so the blue highlight is correct on the
    ''' first paint. Because the view is recreated, Filtrer_Liste must run again to restore the
    ''' filter and sort.
    ''' </summary>
    Public Sub Opport_conc_Charger_Liste()

        ' Charger la liste et filtrer les données (soc concurrentes) de la société en cours '
        _App_Societe.Fill_Liste_Concurrents(ds_ListeConc, Row_DetailSociete.id_societe)
        _App_Favoris.Set_Column_Favori_BrowsingList(ds_ListeConc, ds_ListeFavoris)
        dv_ListeConc = New DataView
        dv_ListeConc.Table = ds_ListeConc.crmd_societe

        gri_ListeConc.DataSource = dv_ListeConc
        gri_ListeConc.DataMember = ""

        Opport_conc_Filtrer_Liste()

    End Sub


    Private Sub Opport_conc_Filtrer_Liste()

        ' Only rows whose filtre_visible column is true are shown, and they are ordered by company
        ' name. A row is selected only when the view has at least one row.
        dv_ListeConc.RowFilter = "filtre_visible = true"
        dv_ListeConc.Sort = "lib_societe"

        If dv_ListeConc.Count > 0 Then
            gri_ListeConc.Select(0)
        End If
        Formulaire_Rafraichir_Bar_Statut()

    End Sub


    ''' <summary>
    ''' Called from outside the form. Passing -1 reloads whatever company is shown, while a specific
    ''' ID reloads only when it matches: for example, 42 while company 17 is displayed does nothing.
    ''' </summary>
    Public Sub Opport_Conc_Externe_Rafraichir_Liste(ByVal p_Id_Societe As Integer)

        ' Exécuter uniquement si une société est affichée
        If Row_DetailSociete Is Nothing Then
            Exit Sub
        End If

        ' Recharger la liste que si :
        ' *  La fiche affichée est en cours de connexion
        ' *  La fiche, utilisée pour afficher l'historique des modifs
        '    de cette société, est affichée en avant-plan
        If p_Id_Societe = Row_DetailSociete.id_societe _
        OrElse p_Id_Societe = -1 Then
            Opport_conc_Charger_Liste()
            ' Charger_Liste already ends with Filtrer_Liste, so this second call repeats the same
            ' filter, sort, first-row selection and status bar refresh.
            Opport_conc_Filtrer_Liste()
        End If

    End Sub


    Private Sub Opport_conc_Modifier()

        ' The grid itself is handed to the main form, which opens the company edit from it.
        frmMain.DefInstance.Societe_Modifier(gri_ListeConc)

    End Sub


    Private Sub gri_ListeConc_DoubleClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeConc.DoubleClick

        Opport_conc_Modifier()

    End Sub


    Private Sub gri_ListeConc_LeftClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListeConc.LeftClick

        ' A click puts the full text of the clicked cell in a tooltip, which helps read truncated
        ' values in narrow columns. DBNull cells are skipped because CStr cannot convert DBNull.
        If IsDBNull(gri_ListeConc.Item(e.Row, e.Column)) = False Then
            _ToolTip.SetToolTip(gri_ListeConc, CStr(gri_ListeConc.Item(e.Row, e.Column)))
        End If

    End Sub


    Private Sub btn_ts_concurrent_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Concurrent_Modifier.Click

        Opport_conc_Modifier()

    End Sub


#End Region


#Region "Opport_part (Opportunités gagnées avec les partenaires)"

    ' Routines communes Grille/Liste '
    ' ------------------------------ '
    Private Sub Opport_part_Init_Grille()

        ' Same layout as the competitors grid, bound to gri_ListePart. Its style also maps to
        ' "crmd_societe" with favori hidden at index 0 and the potentiel image read from cell 3.
        Dim l_style_table As New DataGridTableStyle
        Dim tbcs_Grille(9) As VSDataGridTextBoxColumn
        Dim l_no As Integer

        For l_no = 1 To 9
            tbcs_Grille(l_no) = New VSDataGridTextBoxColumn(l_no)
            AddHandler tbcs_Grille(l_no).CellFormat, AddressOf Opport_part_FormatterCellules
        Next l_no

        lbl_ts_Partenaire_Titre.Text = g_Local.GetText("_#0145", "Liste de nos partenaires pour cette société")
        gri_ListePart.TableStyles.Add(l_style_table)
        With l_style_table
            .GridColumnStyles.AddRange(New DataGridColumnStyle() {tbcs_Grille(1), tbcs_Grille(2), tbcs_Grille(3), tbcs_Grille(4), tbcs_Grille(5), tbcs_Grille(6), tbcs_Grille(7), tbcs_Grille(8), tbcs_Grille(9)})

            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = SystemColors.ControlText
            .MappingName = "crmd_societe"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
        End With

        With tbcs_Grille(1)
            .HeaderText = ""
            .MappingName = "favori"
            .Width = 0
        End With

        With tbcs_Grille(2)
            .HeaderText = g_Local.GetText("_#0015", "Dénomination sociale")
            .MappingName = "lib_societe"
            .Width = 170
        End With

        With tbcs_Grille(3)
            .HeaderText = g_Local.GetText("_#0016", "Groupe")
            .MappingName = "lib_groupe"
            .Width = 70
        End With

        With tbcs_Grille(4)
            .HeaderText = g_Local.GetText("_#0018", "Potentiel")
            .MappingName = "id_potentiel"
            .Width = ima_Potentiel.ImageSize.Width
            .ImageList = ima_Potentiel
        End With

        With tbcs_Grille(5)
            .HeaderText = g_Local.GetText("_#0019", "Dernier état")
            .MappingName = "lib_dern_etat"
            .Width = 85
        End With

        With tbcs_Grille(6)
            .HeaderText = g_Local.GetText("_#0020", "Activité")
            .MappingName = "lib_sect_activite"
            .Width = 85
        End With

        With tbcs_Grille(7)
            .HeaderText = g_Local.GetText("_#0021", "Secteur")
            .MappingName = "lib_sect_geo"
            .Width = 65
        End With

        With tbcs_Grille(8)
            .HeaderText = g_Local.GetText("_#0022", "Ville")
            .MappingName = "ville"
            .Width = 75
        End With

        With tbcs_Grille(9)
            .HeaderText = g_Local.GetText("_#0023", "C.Postal")
            .MappingName = "code_postal"
            .Width = 50
        End With

    End Sub


    Private Sub Opport_part_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        gri_ListePart.SetRowBrushes(e)

        Select Case e.Column
            Case 4
                e.ImageIndex = CInt(gri_ListePart.Item(e.Row, 3))
        End Select

        If gri_ListePart.Item(e.Row, 0) = True AndAlso e.RowState <> eDataGridRowState.Selected Then
            e.ForeBrush = Brushes.Blue
        End If

    End Sub

    ' Routines spécifiques Liste '
    ' -------------------------- '
    Public Sub Opport_part_Init_Liste()

        ' Clears the partners dataset and binds an empty view until a company is loaded.
        ds_ListePart.Clear()

        dv_ListePart = New DataView
        dv_ListePart.Table = ds_ListePart.crmd_societe
        gri_ListePart.DataSource = dv_ListePart
        gri_ListePart.DataMember = ""

        Opport_part_Filtrer_Liste()

    End Sub


    ''' <summary>
    ''' Same sequence as the competitors load, using Fill_Liste_Partenaires. Row_DetailSociete must
    ''' not be Nothing here either.
    ''' </summary>
    Public Sub Opport_part_Charger_Liste()

        ' Charger la liste et filtrer les données (soc partenaires) de la société en cours '
        _App_Societe.Fill_Liste_Partenaires(ds_ListePart, Row_DetailSociete.id_societe)
        _App_Favoris.Set_Column_Favori_BrowsingList(ds_ListePart, ds_ListeFavoris)
        dv_ListePart = New DataView
        dv_ListePart.Table = ds_ListePart.crmd_societe

        gri_ListePart.DataSource = dv_ListePart
        gri_ListePart.DataMember = ""

        Opport_part_Filtrer_Liste()

    End Sub


    Private Sub Opport_part_Filtrer_Liste()

        dv_ListePart.RowFilter = "filtre_visible = true"
        dv_ListePart.Sort = "lib_societe"

        If dv_ListePart.Count > 0 Then
            gri_ListePart.Select(0)
        End If
        Formulaire_Rafraichir_Bar_Statut()

    End Sub


    ''' <summary>
    ''' Same reload rule as the competitors list: -1 or the displayed company's ID triggers a
    ''' reload, and nothing happens when no company is shown.
    ''' </summary>
    Public Sub Opport_Part_Externe_Rafraichir_Liste(ByVal p_Id_Societe As Integer)

        ' Exécuter uniquement si une société est affichée
        If Row_DetailSociete Is Nothing Then
            Exit Sub
        End If

        If p_Id_Societe = Row_DetailSociete.id_societe _
        OrElse p_Id_Societe = -1 Then
            Opport_part_Charger_Liste()
            Opport_part_Filtrer_Liste()
        End If

    End Sub


    Private Sub Opport_part_Modifier()

        ' Edits the company selected in the partners grid through the main form.
        frmMain.DefInstance.Societe_Modifier(gri_ListePart)

    End Sub


    Private Sub gri_listepart_DoubleClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListePart.DoubleClick

        Opport_part_Modifier()

    End Sub


    Private Sub gri_listepart_LeftClick(ByVal Sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_ListePart.LeftClick

        ' The tooltip shows the clicked cell's text, and DBNull values are left without a tooltip.
        If IsDBNull(gri_ListePart.Item(e.Row, e.Column)) = False Then
            _ToolTip.SetToolTip(gri_ListePart, CStr(gri_ListePart.Item(e.Row, e.Column)))
        End If

    End Sub


    Private Sub btn_ts_partenaire_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Partenaire_Modifier.Click

        Opport_part_Modifier()

    End Sub


#End Region


#Region "Cubes"

    ''' <summary>
    ''' The first loop detaches handlers and removes the items from the previous build, so that
    ''' repeated calls neither duplicate buttons nor keep stale handlers. Only non-empty slots are
    ''' handled because only the user's cube types were filled. Each filled button slot is expected
    ''' to have a matching menu slot.
    ''' </summary>
    Private Sub Cube_Generer_boutons_menus()

        Dim l_IdxMenu As Integer
        Dim l_InfoCube As dsCubeSchema.dtCubeInfoRow
        Dim l_TypeCube As eTypeCube
        Dim l_Dimension As Integer

        ' Vider '
        For l_IdxMenu = ts_btn_Cube.GetLowerBound(0) To ts_btn_Cube.GetUpperBound(0)
            If ts_btn_Cube(l_IdxMenu) IsNot Nothing Then
                RemoveHandler ts_btn_Cube(l_IdxMenu).Click, AddressOf ts_btn_CubeListe_Click
                ts_Donnees.Items.Remove(ts_btn_Cube(l_IdxMenu))

                RemoveHandler mnu_Aller_Cube(l_IdxMenu).Click, AddressOf mnu_Aller_Cube_Click
                mnu_AllerA.DropDownItems.Remove(mnu_Aller_Cube(l_IdxMenu))

            End If
        Next l_IdxMenu

        ' Calcul de la dimension '
        l_Dimension = System.Enum.GetNames(GetType(eTypeCube)).GetUpperBound(0)

        ' ReDim without Preserve discards the old items, which the loop above has already detached
        ' from the toolbar and the menu.
        ReDim ts_btn_Cube(l_Dimension)
        ReDim mnu_Aller_Cube(l_Dimension)

        ' Reconstruire '
        For Each l_TypeCube In g_WinUser.Liste_Cube_User

            ' Rechercher l'état du cube '
            l_InfoCube = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(CShort(l_TypeCube))

            ' Générer le bouton '
            ts_btn_Cube(l_TypeCube) = New ToolStripButton
            With ts_btn_Cube(l_TypeCube)
                .Name = "ts_btn_Cube_" & l_TypeCube.ToString
                ' The button uses the cube's short name and the menu item the full name. Both keep
                ' the cube type in Tag, which is the only per-item data on items that share one
                ' Click handler each.
                .CheckOnClick = True
                .Image = resImages.cube
                .ImageAlign = ContentAlignment.MiddleLeft
                .ImageScaling = ToolStripItemImageScaling.None
                .Text = l_InfoCube.NomCourtCube
                .Tag = l_TypeCube
            End With
            AddHandler ts_btn_Cube(l_TypeCube).Click, AddressOf ts_btn_CubeListe_Click
            ts_Donnees.Items.Add(ts_btn_Cube(l_TypeCube))

            ' Générer le menu '
            mnu_Aller_Cube(l_TypeCube) = New ToolStripMenuItem
            With mnu_Aller_Cube(l_TypeCube)
                .Image = resImages.cube
                .Name = "mnu_AllerA_Cube_" & l_TypeCube.ToString
                .Text = l_InfoCube.NomCube
                .Tag = l_TypeCube
            End With
            AddHandler mnu_Aller_Cube(l_TypeCube).Click, AddressOf mnu_Aller_Cube_Click
            mnu_AllerA.DropDownItems.Add(mnu_Aller_Cube(l_TypeCube))

        Next l_TypeCube

    End Sub


    ''' <summary>
    ''' The cube form receives its context before Formulaire_Configurer is called, and it is shown
    ''' only when configuration succeeds. p_CalculerEtAfficher chooses between computing and then
    ''' showing, or showing without computing.
    ''' </summary>
    Private Sub Cube_Show_Formulaire(ByVal p_CalculerEtAfficher As Boolean, ByVal p_NomFichier As String, ByVal p_Id_Societe_Cube As Integer, ByVal p_Cod_Societe_Cube As String)

        Dim l_Frm As frmCube
        Dim l_TypeCube As eTypeCube

        l_Frm = New frmCube
        With l_Frm
            ._Contexte_TypeCube = _Contexte_TypeCube
            ._Contexte_AppelDepuisFicheSociete = True
            ._Contexte_NomFichier = p_NomFichier
            ' L'ID SOCIETE recherché peut être soit l'ID agence
            ' soit l'ID du groupe, 
            ' le cube paramètre chacun des deux cas grâce à l'info "bln_Par_Société"
            ' du groupe.
            l_TypeCube = _Contexte_TypeCube
            ' An invoice cube filters by the numeric company ID, and every other cube type filters
            ' by the ERP company code, so only one of the two identifiers reaches the form.
            Select Case l_TypeCube
                Case eTypeCube.Facture
                    ._Contexte_IdSociete = p_Id_Societe_Cube
                Case Else
                    ._Contexte_CodeSociete = p_Cod_Societe_Cube
            End Select

            If .Formulaire_Configurer(_oBag) Then
                If p_CalculerEtAfficher Then
                    .Formulaire_CalculerEtAfficher()
                Else
                    .Formulaire_Afficher(True)
                End If
            End If

        End With   ' l_Frm

    End Sub


    Public Sub Cube_Externe_Recharger_Liste()
        ' The file list is reloaded only when the context cube type's numeric value is greater
        ' than zero.
        If CInt(_Contexte_TypeCube) > 0 Then
            Cube_Recharger_Liste_Fichiers()
        End If
    End Sub

    Private Sub Cube_Recharger_Liste_Fichiers()

        Dim l_App As claAppCubeAbstract
        Dim l_View As DataView

        ' If no cube object comes back, the list keeps its current contents.
        l_App = claAppCubeProvider.NewCube(_oBag, _Contexte_TypeCube, False, True)
        If l_App Is Nothing Then
            Exit Sub
        End If

        ' Stocker l'info '
        l_View = New DataView(l_App.dt_ListeModeles)
        ' The sorted view shows model names but returns the file name as SelectedValue, which the
        ' view handler passes on as the file to open.
        l_View.Sort = "nom"
        With lst_Cubes
            .DataSource = l_View
            .DisplayMember = "nom"
            .ValueMember = "fichier"
            .Refresh()
        End With

    End Sub

    ''' <summary>
    ''' One handler serves double-clicking the list, the menu item and the toolbar button. Nothing
    ''' opens without a selection, and Row_DetailSociete must be set to supply the ID and the ERP
    ''' code.
    ''' </summary>
    Private Sub btn_ts_Cubes_Voir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst_Cubes.DoubleClick, mnu_VoirCube.Click, btn_ts_Cubes_Voir.Click

        Dim l_Fichier As String

        If lst_Cubes.SelectedValue IsNot Nothing Then
            l_Fichier = CStr(lst_Cubes.SelectedValue)
            Cube_Show_Formulaire(True, l_Fichier, Row_DetailSociete.id_societe, Row_DetailSociete.cod_societe_erp)
        End If

    End Sub


#End Region


#Region "Listes Cubes"


    ''' <summary>
    ''' Unlike the cube form, the list form receives both the company ID and the ERP code, plus the
    ''' list table context and this form's icon.
    ''' </summary>
    Private Sub Liste_Show_Formulaire(ByVal p_CalculerEtAfficher As Boolean, ByVal p_NomFichier As String, ByVal p_Id_Societe As Integer, ByVal p_Cod_Societe_Cube As String)

        Dim l_Frm As frmListe

        l_Frm = New frmListe
        With l_Frm
            ._Contexte_TableListe = _Contexte_TableListe
            ._Contexte_TypeCube = _Contexte_TypeCube
            ._Contexte_AppelDepuisFicheSociete = True
            ._Contexte_IdSociete = p_Id_Societe
            ._Contexte_CodeSociete = p_Cod_Societe_Cube
            ._Contexte_NomFichier = p_NomFichier
            .Icon = Me.Icon

            If .Formulaire_Configurer(_oBag) Then
                If p_CalculerEtAfficher Then
                    .Formulaire_CalculerEtAfficher()
                Else
                    .Formulaire_Afficher()
                End If
            End If

        End With   ' l_Frm

    End Sub


    Public Sub Liste_Externe_Recharger_Liste()
        ' Unlike the cube reload, this one runs without checking the cube type.
        ListeCube_Recharger_Liste_Fichiers()
    End Sub


    Private Sub ListeCube_Recharger_Liste_Fichiers()

        Dim l_CubeListeGestion As claWinListe
        Dim l_VueTrie As DataView

        ' The list model table is read straight from a new claWinListe built from the current
        ' table and cube context, with no Nothing check on the result.
        l_CubeListeGestion = New claWinListe(_Contexte_TableListe, _Contexte_TypeCube, True)

        ' Stocker l'info '
        l_VueTrie = New DataView(l_CubeListeGestion.dt_ListeModeles)
        l_VueTrie.Sort = "nom"
        With lst_ListesCube
            .DataSource = l_VueTrie
            .DisplayMember = "nom"
            .ValueMember = "fichier"
            .Refresh()
        End With

    End Sub


    ''' <summary>
    ''' Opens the selected list model for the displayed company, computing before showing. Without a
    ''' selection nothing happens.
    ''' </summary>
    Private Sub btn_ts_ListesCube_Voir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ListesCube_Voir.Click, mnu_VoirListeCube.Click, lst_ListesCube.DoubleClick

        Dim l_Fichier As String

        If lst_ListesCube.SelectedValue IsNot Nothing Then
            l_Fichier = CStr(lst_ListesCube.SelectedValue)
            Liste_Show_Formulaire(True, l_Fichier, Row_DetailSociete.id_societe, Row_DetailSociete.cod_societe_erp)
        End If

    End Sub

#End Region


#Region "Saisie"


    ''' <summary>
    ''' Runs only while creating a company with a non-empty name. The name turns red when
    ''' dv_ListeDoublon holds at least one homonym after the search, and is reset to the normal
    ''' colour otherwise.
    ''' </summary>
    Private Sub txt_Societe_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Societe.Validated

        If _ModeSaisie = eModeSaisie.Creation _
        AndAlso txt_Societe.BoxText.Length > 0 Then
            Societe_Chercher_doublons()

            If dv_ListeDoublon.Count = 0 Then
                ' Pas de soc homonyme trouvée '
                txt_Societe.BoxForeColor = SystemColors.WindowText
            Else
                ' Harmonisation à rouge des codes && des noms
                txt_Societe.BoxForeColor = Color.Red
            End If
        End If

    End Sub


    ''' <summary>
    ''' Opens the phonetic duplicate dialog on the typed name and reacts to its result: Abort
    ''' abandons creation and hides this form, Ignore abandons creation and loads the chosen
    ''' company. Any other result leaves creation in progress.
    ''' </summary>
    Private Sub btn_Doublons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Doublons.Click

        Dim l_Resultat As DialogResult
        Dim l_IdSociete As Integer
        Dim l_Msg As String
        Dim l_Titre As String
        Dim l_Frm As frmDialogSocieteDoublon

        If _ModeSaisie = eModeSaisie.Creation _
        AndAlso txt_Societe.BoxText.Length > 0 Then

            ' Chercher par ressemblance phonétique '
            l_Frm = New frmDialogSocieteDoublon
            l_Frm.Formulaire_Initialiser(_oBag)
            With l_Frm
                ._Lib_societe_ref = txt_Societe.BoxText
                .ds_ListeSociete = ds_ListeSociete

                ' Configurer le formulaire de doublons '
                If .Formulaire_Configurer Then

                    ' The returned ID is read before Dispose so that it is taken while the dialog
                    ' is still live.
                    l_Resultat = .ShowDialog
                    ' Récupérer l'ID séléctionné ('0' si aucune sélection)
                    l_IdSociete = ._Id_societe_retour
                    .Dispose()

                    ' Fermer la création '
                    If l_Resultat = DialogResult.Abort Then
                        Societe_Saisie_Abandonner()
                        Me.Hide()
                        ' Afficher la fiche
                    ElseIf l_Resultat = DialogResult.Ignore Then
                        Societe_Saisie_Abandonner()
                        ' Mettre à jour la navigation '
                        _oNavigation.Reset(0)
                        _oNavigation.Add(l_IdSociete)
                        Societe_Saisie_Charger(False)
                    End If

                Else
                    ' A false result from Formulaire_Configurer is reported to the user as no
                    ' company found, after the dialog is disposed and this form is brought back to
                    ' the front.
                    l_Frm.Dispose()
                    Me.BringToFront()
                    l_Titre = g_Local.GetText("_#0364", "Recherche d'une raison sociale phonétiquement approchante")
                    l_Msg = g_Local.GetText("_#0365", "Aucune société trouvée.")
                    MsgBox(l_Msg, MsgBoxStyle.Information, l_Titre)
                End If

            End With

        End If

    End Sub


#End Region


#Region "Affichage"


    Private Sub Champs_Charger_Naf()

        Dim l_tsTabLibelle() As String

        ' Lecture de naf '
        ReDim l_tsTabLibelle(1)
        ' The cache is expected to return at least two strings: the NAF code at index 0 and its
        ' label at index 1.
        l_tsTabLibelle = g_AppCache.Get_Cod_Lib_Naf(Row_DetailSociete.id_naf)
        ' Affichage du code naf, du libellé '
        txt_Cod_Naf.BoxText = l_tsTabLibelle(0)
        txt_Lib_Naf.BoxText = l_tsTabLibelle(1)

    End Sub

    Private Sub Champs_Charger_Type_Relation()

        ' The relation type label is looked up in the application cache from the record's
        ' id_type_relation.
        txt_type_relation.BoxText = g_AppCache.LibFix_TypeRelation(Row_DetailSociete.id_type_relation)

    End Sub

#End Region


End Class
