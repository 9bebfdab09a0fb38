' Sets up and runs the cube analysis window. It handles one-time layout, configuration from a
' settings bag, the side-panel toggles, and the chart type tree with the helpers that feed a
' ZedGraph control. Formulaire_Initialiser arranges and scales controls. Formulaire_Configurer
' then creates the cube objects, loads the reference tables and either opens a file or starts an
' empty cube, and only at its end sets _FormulaireCharge. Toolbar buttons and menu items share
' panel state through the two Formulaire_Gerer_Affichage methods. The chart tree's node tags pick
' a drawing routine in Graphic_Calculer, and any recalculation request switches export and
' charting off until a new result exists.
Option Explicit On 

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ZedGraph
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region " Subclasses "

#End Region

#Region " Methodes "

    Private Sub Formulaire_Initialiser()

        ' Records this form as the shared default instance before any other set-up.
        s_DefInstance = Me

        ' Active the display of tooltip
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' Fills _XScaleFactor and _YScaleFactor for the current display. The toolbar button
        ' heights below are multiplied by the vertical factor so they keep their size on scaled
        ' screens.
        CalreVo.Kernel.SystemTools.SetScaleFactor(Me, _XScaleFactor, _YScaleFactor)

        btn_ts_ChoixPanel_Construction.Height *= _YScaleFactor
        btn_ts_ChoixPanel_Selection.Height *= _YScaleFactor
        btn_ts_ChoixPanel_FiltresTemporels.Height *= _YScaleFactor
        btn_ts_ChoixPanelGraphique_Construction.Height *= _YScaleFactor

        _Win_Print = New claWinPrint(PrintDocument1)
        _Win_Print.AdjustmentVisible = True

        ' All three option panels start just right of the toolbar strip and are docked left. Only
        ' one of them is made visible at a time by Formulaire_Gerer_Affichage_Panels_Tableau.
        pan_Construction.Location = New Point(ts_ChoixPanelTableau.Width, 0)
        pan_Selection1.Location = New Point(ts_ChoixPanelTableau.Width, 0)
        pan_Selection2.Location = New Point(ts_ChoixPanelTableau.Width, 0)

        pan_Construction.Dock = DockStyle.Left
        pan_Selection1.Dock = DockStyle.Left
        pan_Selection2.Dock = DockStyle.Left
        ' In WinForms, docking is laid out from the back of the z-order. Bringing the Fill-docked
        ' cube panel to the front lets it take only the space left after the left-docked panels.
        pan_Cube.BringToFront()
        pan_Cube.Dock = DockStyle.Fill

        pan_Graphic.Dock = DockStyle.Left
        pan_Zedgraph.Dock = DockStyle.Fill

        bar_Status_Label1.Text = ""

        ' Must come before Formulaire_Charger_Images, which reads the filter textboxes through the
        ' _tab_txt_Filtre array filled here.
        Formulaire_Grouper_Controles()
        Formulaire_Charger_Images()

        ' Row and column drop zones start with empty tags. Zoom flags are kept only for the second
        ' and third level zones, R1, R2, C1 and C2, not for R0 or C0.
        pan_R0.Tag = "" : pan_R1.Tag = "" : pan_R2.Tag = ""
        pan_C0.Tag = "" : pan_C1.Tag = "" : pan_C2.Tag = ""
        _Flag_Zoom_pose.Add("pan_R1", False) : _Flag_Zoom_pose.Add("pan_R2", False)
        _Flag_Zoom_pose.Add("pan_C1", False) : _Flag_Zoom_pose.Add("pan_C2", False)

        ' The group boxes for the different document types share one position. The cost-price
        ' group sits 10 pixels below the order group, and the probability group sits 10 pixels
        ' below the opportunity group.
        grp_GraphicOptionsCam.Top = grp_GraphicOptionshisto.Top
        grp_Devis.Location = grp_Commande.Location
        grp_PrixRevient.Location = grp_Commande.Location : grp_PrixRevient.Top = grp_Commande.Bottom + 10
        grp_Opport.Location = grp_Commande.Location
        grp_Opport_Probabilite.Location = grp_Commande.Location : grp_Opport_Probabilite.Top = grp_Opport.Bottom + 10

        ' Opens with the construction panel and the chart construction panel shown, and the table
        ' tab selected.
        btn_ts_ChoixPanel_Construction.Checked = True
        btn_ts_ChoixPanel_Selection.Checked = False
        btn_ts_ChoixPanel_FiltresTemporels.Checked = False
        Formulaire_Gerer_Affichage_Panels_Tableau()

        btn_ts_ChoixPanelGraphique_Construction.Checked = True
        Formulaire_Gerer_Affichage_Panels_Graphique()

        tab_Principal.SelectedTab = ong_Tableau

    End Sub

    ''' <summary>
    ''' Returns False and leaves _FormulaireCharge unset when the cube provider yields nothing, no
    ''' environment is defined for the user, a company-sheet call lacks both id and code, or
    ''' opportunity stages are missing. Otherwise it loads everything and opens the file named in
    ''' the context, or an empty cube.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_Bag As claBag) As Boolean

        Dim s As String

        Me._oBag = p_Bag

        With g_AppLayer.UserBaseSettings
            Me.WindowState = .frmCube_State
            ' Saved bounds are applied only to a normal window. Top and size must be positive,
            ' while Left only needs to be non-zero, so negative left positions are restored.
            If Me.WindowState = FormWindowState.Normal Then
                If .frmCube_Location.Top > 0 Then
                    Me.Top = .frmCube_Location.Top
                End If

                If .frmCube_Location.Left <> 0 Then
                    Me.Left = .frmCube_Location.Left
                End If

                If .frmCube_Location.Width > 0 Then
                    Me.Width = .frmCube_Location.Width
                End If

                If .frmCube_Location.Height > 0 Then
                    Me.Height = .frmCube_Location.Height
                End If
            End If
        End With

        With _oBag.UserGlobalSettings
            ' The export button and its menu twin get the same icon and caption, chosen by the
            ' user's spreadsheet program. An unknown program leaves the icon empty.
            Select Case .Tableur
                Case eLogiciel.excel
                    btn_ts_Actions_ExportTableur.Image = resImages.excel
                Case eLogiciel.OpenOfficeCalc
                    btn_ts_Actions_ExportTableur.Image = resImages.OpenOffice_Calc_16
                Case Else
                    btn_ts_Actions_ExportTableur.Image = Nothing
            End Select
            btn_ts_Actions_ExportTableur.Text = g_Local.GetText("_#1031", "Export %1", .NomTableur)
            mnu_ExportTableur.Text = btn_ts_Actions_ExportTableur.Text
            mnu_ExportTableur.Image = btn_ts_Actions_ExportTableur.Image
        End With

        Me._ValueTitleText = g_Local.GetText("_#0619", "Valeur")

        ' _Win_Cube is built here and has to exist before Formulaire_Charger_Combo_Periode, which
        ' reads its fiscal-month setting.
        _App_Cube = claAppCubeProvider.NewCube(Me._oBag, _Contexte_TypeCube, False, _Contexte_AppelDepuisFicheSociete)
        If _App_Cube Is Nothing Then Return False

        _Win_Cube = New claWinCube(Me, Me._oBag, _App_Cube)

        If Not g_WinUser.EnvironnementDefini Then
            s = g_Local.GetText("_#0620", "Vous devez être connecté avec un utilisateur associé à un environnement.")
            MsgBox(s, MsgBoxStyle.Information, "")
            Return False
        End If

        If _Contexte_AppelDepuisFicheSociete AndAlso _Contexte_IdSociete = -1 AndAlso _Contexte_CodeSociete.Length = 0 Then
            s = g_Local.GetText("_#0621", "Cette fiche n'est associée à aucun 'code société ERP'.")
            MsgBox(s, MsgBoxStyle.Information, "")
            Return False
        End If

        _dt_CatGroupe = _App_Cube.Get_table_Groupe()
        _dt_CatRef = _App_Cube.Get_table_Categorie()
        _dt_MesureRef = _App_Cube.Get_table_Mesure(True)
        _dt_AxeTemporel = _App_Cube.Get_table_AxeTemporel()

        ' Keeps only the category rows whose trimmed ParentFieldName is non-empty, that is the
        ' categories that hang under another one.
        _tab_CatEnfant = _dt_CatRef.Select("TRIM(ParentFieldName) <> ''")

        Formulaire_Charger_Combo_SortOrder()

        Formulaire_Charger_Combo_Periode()

        If _Contexte_TypeCube = eTypeCube.CRMOpport Then
            If Not Formulaire_Charger_Combo_Opport_Etape() Then
                Return False
            End If
        End If

        Graphic_Charger_TreeView()

        Cube_Effacer_Selection()

        Construction_RAZ()

        Export_Autoriser(False)
        Graphic_Autoriser(False)
        ' Fills the available-categories tree from the root, passed as an empty parent name, and
        ' expands it fully.
        Construction_Charger_Treeview_Categories(Me.tvw_Disponible.Nodes, "")
        Me.tvw_Disponible.ExpandAll()

        Construction_Agencer_Filtres()

        Formulaire_Lire_Settings()

        ' An empty context file name starts a blank cube; any other name is read from disk.
        If _Contexte_NomFichier.Length = 0 Then
            Call _Win_Cube.Fichier_Initialiser_Cube_Vide()
        Else
            Call _Win_Cube.Fichier_Lire(_Contexte_NomFichier)
        End If

        ' Set last, so it is true only after every earlier step has succeeded.
        Me._FormulaireCharge = True

        Return True

    End Function

    ''' <summary>
    ''' Gathers the ten filter textboxes into an indexed array, slots 0 to 9, so loops can address
    ''' them by number.
    ''' </summary>
    Private Sub Formulaire_Grouper_Controles()

        _tab_txt_Filtre(0) = txt_Filtre0
        _tab_txt_Filtre(1) = txt_Filtre1
        _tab_txt_Filtre(2) = txt_Filtre2
        _tab_txt_Filtre(3) = txt_Filtre3
        _tab_txt_Filtre(4) = txt_Filtre4
        _tab_txt_Filtre(5) = txt_Filtre5
        _tab_txt_Filtre(6) = txt_Filtre6
        _tab_txt_Filtre(7) = txt_Filtre7
        _tab_txt_Filtre(8) = txt_Filtre8
        _tab_txt_Filtre(9) = txt_Filtre9

    End Sub

    Private Sub Formulaire_Charger_Images()

        Dim i As Integer

        ' Each filter textbox shows its right-button image on the left button too. The loop relies
        ' on every slot up to _ctMaxFiltre having been filled by Formulaire_Grouper_Controles.
        For i = 0 To _ctMaxFiltre
            _tab_txt_Filtre(i).LbtnImage = _tab_txt_Filtre(i).RbtnImage
        Next

        ' The five end-of-range date filters all use the first image of iml_Textbox as their right
        ' button.
        Me.txt_FiltreJourFin.RbtnImage = iml_Textbox.Images(0)
        Me.txt_FiltreSemFin.RbtnImage = iml_Textbox.Images(0)
        Me.txt_FiltreMoisFin.RbtnImage = iml_Textbox.Images(0)
        Me.txt_FiltreTrimestreFin.RbtnImage = iml_Textbox.Images(0)
        Me.txt_FiltreAnneeFin.RbtnImage = iml_Textbox.Images(0)

    End Sub

    Private Sub Formulaire_Lire_Settings()

        ' The settings section name depends on the cube type; for example, eTypeCube.Commande
        ' gives "decomposition_cube_Commande". Each cube type therefore keeps its own context-menu
        ' settings.
        _Settings_Section_MenuContextuel = "decomposition_cube_" & System.Enum.GetName(GetType(eTypeCube), _Contexte_TypeCube)

        MenuContextuel_Settings_Lire()

    End Sub

    ''' <summary>
    ''' Checks the type-specific checkboxes first, then the value textboxes of the time-filter
    ''' panel. At the first failure it shows a message, puts focus on the first checkbox of the
    ''' group and returns False.
    ''' </summary>
    Private Function Formulaire_Saisie_Valider() As Boolean

        Dim s As String

        Select Case _Contexte_TypeCube
            Case eTypeCube.Commande, eTypeCube.Facture
                If chk_Cde_commerciale.Checked = False AndAlso chk_Cde_production.Checked = False AndAlso chk_Cde_Autre.Checked = False Then
                    s = g_Local.GetText("_#0572", "Il faut cocher au moins un type de commande")
                    MsgBox(s, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Me.chk_Cde_commerciale.Select()
                    Return False
                End If
            Case eTypeCube.CRMOpport
                If chk_Opport_Ouvert.Checked = False AndAlso chk_Opport_Gagne.Checked = False AndAlso _
                    chk_Opport_Perdu.Checked = False AndAlso chk_Opport_Abandon.Checked = False Then
                    s = g_Local.GetText("_#1339", "Il faut cocher au moins un état d'opportunité")
                    MsgBox(s, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, Me.Text)
                    Me.chk_Opport_Ouvert.Select()
                    Return False
                End If
        End Select

        If _oVSCtlManager.Valider_Saisie_VSTextBox(pan_Selection2.Controls) = False Then
            Return False
        End If

        Return True

    End Function

    Private Sub Formulaire_Afficher_Chrono(ByVal p_temps As TimeSpan)

        ' A zero duration clears the status label. Any other value is shown with three decimals;
        ' for example, 1.23456 seconds is shown as 1.235 in the current culture's format.
        If p_temps = New TimeSpan(0) Then
            bar_Status_Label1.Text = ""
        Else
            bar_Status_Label1.Text = "Calculé en " & String.Format("{0:0.000}", p_temps.TotalSeconds) & " secondes"
        End If
    End Sub

    ''' <summary>
    ''' Resets the panels to construction mode before showing the form, and maximises it only on
    ''' request.
    ''' </summary>
    Public Sub Formulaire_Afficher(ByVal p_Maximiser As Boolean)

        btn_ts_ChoixPanel_Construction.Checked = True
        btn_ts_ChoixPanel_Selection.Checked = False
        btn_ts_ChoixPanel_FiltresTemporels.Checked = False
        Formulaire_Gerer_Affichage_Panels_Tableau()

        btn_ts_ChoixPanelGraphique_Construction.Checked = True
        Formulaire_Gerer_Affichage_Panels_Graphique()

        If p_Maximiser Then Me.WindowState = FormWindowState.Maximized

        Me.Show()
        Me.BringToFront()

    End Sub

    Public Sub Formulaire_CalculerEtAfficher()

        btn_ts_ChoixPanel_Construction.Checked = True
        btn_ts_ChoixPanel_Selection.Checked = False
        btn_ts_ChoixPanel_FiltresTemporels.Checked = False
        Formulaire_Gerer_Affichage_Panels_Tableau()

        btn_ts_ChoixPanelGraphique_Construction.Checked = True
        Formulaire_Gerer_Affichage_Panels_Graphique()

        ' When the cube is computed at opening, every side panel is hidden so the result grid and
        ' chart get the whole window.
        If Cube_Calculer_a_l_Ouverture() Then
            btn_ts_ChoixPanel_Construction.Checked = False
            btn_ts_ChoixPanel_Selection.Checked = False
            btn_ts_ChoixPanel_FiltresTemporels.Checked = False
            Formulaire_Gerer_Affichage_Panels_Tableau()

            btn_ts_ChoixPanelGraphique_Construction.Checked = False
            Formulaire_Gerer_Affichage_Panels_Graphique()
        End If

        Me.WindowState = FormWindowState.Maximized

        Me.Show()
        Me.BringToFront()

    End Sub

    ''' <summary>
    ''' Marks the cube as needing a new calculation. It clears the timing text and disables export
    ''' and charting, which also disposes any chart on screen, so no stale result can be exported or
    ''' drawn.
    ''' </summary>
    Private Sub Formulaire_Demande_Recalcul()

        _RecalculerCube = True
        bar_Status_Label1.Text = ""

        Export_Autoriser(False)
        Graphic_Autoriser(False)

    End Sub

    ''' <summary>
    ''' Returns all six row and column drop zones to the unselected white background.
    ''' </summary>
    Private Sub Formulaire_Unselect_Panels()

        pan_R0.BackColor = Color.White
        pan_R1.BackColor = Color.White
        pan_R2.BackColor = Color.White

        pan_C0.BackColor = Color.White
        pan_C1.BackColor = Color.White
        pan_C2.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Each sort combo gets index 0 for ascending and index 1 for descending. Items are appended,
    ''' so a second call would add duplicates.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_SortOrder()

        Me.cbo_SortOrder_R0.Items.Add("Asc")
        Me.cbo_SortOrder_R0.Items.Add("Desc")

        Me.cbo_SortOrder_R1.Items.Add("Asc")
        Me.cbo_SortOrder_R1.Items.Add("Desc")

        Me.cbo_SortOrder_R2.Items.Add("Asc")
        Me.cbo_SortOrder_R2.Items.Add("Desc")

        Me.cbo_SortOrder_C0.Items.Add("Asc")
        Me.cbo_SortOrder_C0.Items.Add("Desc")

        Me.cbo_SortOrder_C1.Items.Add("Asc")
        Me.cbo_SortOrder_C1.Items.Add("Desc")

        Me.cbo_SortOrder_C2.Items.Add("Asc")
        Me.cbo_SortOrder_C2.Items.Add("Desc")

    End Sub

    Private Sub Formulaire_Charger_Combo_Periode()

        Dim i_SelectedIndex As Integer
        Dim b_FormulaireCharge As Boolean

        ' Items.Clear drops the selection, so the old index is saved and restored afterwards. On
        ' the first fill this is -1, which leaves nothing selected. _FormulaireCharge is cleared
        ' while the list is rebuilt and then put back to its saved value.
        i_SelectedIndex = cbo_FiltreNbPeriodes.SelectedIndex
        b_FormulaireCharge = _FormulaireCharge
        _FormulaireCharge = False

        cbo_FiltreNbPeriodes.Items.Clear()
        ' Entry 0 reads years when no fiscal start month is set (value 0), and fiscal years
        ' otherwise. The remaining entries are always quarters, months, weeks and days, in that
        ' order.
        If _Win_Cube._Config_Exercice_Mois = 0 Then
            cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#0575", "Années"))
        Else
            cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#1059", "Exercices"))
        End If
        cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#0686", "Trimestres"))
        cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#0687", "Mois"))
        cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#0753", "Semaines"))
        cbo_FiltreNbPeriodes.Items.Add(g_Local.GetText("_#0792", "Jours"))

        cbo_FiltreNbPeriodes.SelectedIndex = i_SelectedIndex
        _FormulaireCharge = b_FormulaireCharge

    End Sub

    Private Function Formulaire_Charger_Combo_Opport_Etape() As Boolean

        ' With no sale stages in the cache the opportunity cube cannot be used, so the caller
        ' aborts configuration.
        If g_AppCache.ds_EtapeVente.crmp_etape_vente.Count = 0 Then
            Dim s As String = g_Local.GetText("_#1388", "Vous devez configurer les opportunités avant de pouvoir utiliser ce cube.")
            MsgBox(s, MsgBoxStyle.Critical, "")
            Return False
        End If

        ' Binds the combo to the cached stages, showing the stage label and using its order number
        ' as the selected value.
        With cbo_Opport_Etape
            .DataSource = g_AppCache.ds_EtapeVente.crmp_etape_vente
            .DisplayMember = "lib_etape_vente"
            .ValueMember = "num_ordre"
            .Item0ForeColor = System.Drawing.Color.Black
        End With

        Return True

    End Function

    ''' <summary>
    ''' Each option panel's visibility follows its toolbar button, and the matching menu item
    ''' mirrors the same checked state.
    ''' </summary>
    Private Sub Formulaire_Gerer_Affichage_Panels_Tableau()
        Me.pan_Construction.Visible = btn_ts_ChoixPanel_Construction.Checked
        Me.mnu_PanConstruction.Checked = btn_ts_ChoixPanel_Construction.Checked
        Me.pan_Selection1.Visible = btn_ts_ChoixPanel_Selection.Checked
        Me.mnu_PanSelection1.Checked = btn_ts_ChoixPanel_Selection.Checked
        Me.pan_Selection2.Visible = btn_ts_ChoixPanel_FiltresTemporels.Checked
        Me.mnu_PanSelection2.Checked = btn_ts_ChoixPanel_FiltresTemporels.Checked
    End Sub


    Private Sub Formulaire_Gerer_Affichage_Panels_Graphique()
        Me.pan_Graphic.Visible = btn_ts_ChoixPanelGraphique_Construction.Checked
        Me.mnu_PanGraphique.Checked = btn_ts_ChoixPanelGraphique_Construction.Checked
    End Sub

#Region " Gestion de la toolbar "

    ''' <summary>
    ''' Checking one panel button unchecks the other two, which makes them mutually exclusive. Those
    ''' unchecks raise the other handlers, but they act only when their own button is checked, so
    ''' there is no loop. Unchecking the active button leaves all three panels hidden.
    ''' </summary>
    Private Sub btn_ts_ChoixPanel_Construction_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ChoixPanel_Construction.CheckedChanged
        If btn_ts_ChoixPanel_Construction.Checked Then
            btn_ts_ChoixPanel_Selection.Checked = False
            btn_ts_ChoixPanel_FiltresTemporels.Checked = False
        End If

        Formulaire_Gerer_Affichage_Panels_Tableau()
    End Sub

    Private Sub btn_ts_ChoixPanel_Selection_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ChoixPanel_Selection.CheckedChanged
        If btn_ts_ChoixPanel_Selection.Checked Then
            btn_ts_ChoixPanel_Construction.Checked = False
            btn_ts_ChoixPanel_FiltresTemporels.Checked = False
        End If

        Formulaire_Gerer_Affichage_Panels_Tableau()
    End Sub

    Private Sub btn_ts_ChoixPanel_FiltresTemporels_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ChoixPanel_FiltresTemporels.CheckedChanged
        If btn_ts_ChoixPanel_FiltresTemporels.Checked Then
            btn_ts_ChoixPanel_Selection.Checked = False
            btn_ts_ChoixPanel_Construction.Checked = False
        End If

        Formulaire_Gerer_Affichage_Panels_Tableau()
    End Sub

    Private Sub btn_ts_ChoixPanel_Graphique_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_ChoixPanelGraphique_Construction.CheckedChanged

        Formulaire_Gerer_Affichage_Panels_Graphique()

    End Sub

#End Region

#Region " Graphique "

    ''' <summary>
    ''' Builds a fixed two-level tree. Each leaf tag is a chart code that Graphic_Calculer
    ''' dispatches on. Leaf image indexes tell Graphic_Autoriser whether to show the histogram or
    ''' the pie options. Sorting is off so the tree keeps the insertion order.
    ''' </summary>
    Private Sub Graphic_Charger_TreeView()

        Dim node_cat As TreeNode
        Dim node_feuille As TreeNode

        Cursor.Current = Cursors.WaitCursor

        Me.tvw_Graphic.BeginUpdate()
        Me.tvw_Graphic.Nodes.Clear()
        Me.tvw_Graphic.Sorted = False

        node_cat = Me.tvw_Graphic.Nodes.Add(g_Local.GetText("_#0576", "Histogramme"))
        node_cat.Tag = "Histo"
        node_cat.ImageIndex = _cIndex_Tvw_Reduit
        node_cat.SelectedImageIndex = _cIndex_Tvw_Reduit
        ' The simple histogram leaf is kept as the node that Graphic_Autoriser selects when
        ' nothing is selected.
        Me._tvw_Graphic_DefaultNode = node_cat.Nodes.Add(g_Local.GetText("_#0577", "Simple"))
        Me._tvw_Graphic_DefaultNode.Tag = "HistoSimple"
        Me._tvw_Graphic_DefaultNode.ImageIndex = _cIndex_Tvw_Histo
        Me._tvw_Graphic_DefaultNode.SelectedImageIndex = _cIndex_Tvw_Histo

        node_feuille = node_cat.Nodes.Add(g_Local.GetText("_#0579", "Détaillé"))
        node_feuille.Tag = "HistoDetail"
        node_feuille.ImageIndex = _cIndex_Tvw_Histo
        node_feuille.SelectedImageIndex = _cIndex_Tvw_Histo
        node_feuille = node_cat.Nodes.Add(g_Local.GetText("_#0580", "Détaillé cumulé"))
        node_feuille.Tag = "HistoDetailCumul"
        node_feuille.ImageIndex = _cIndex_Tvw_Histo
        node_feuille.SelectedImageIndex = _cIndex_Tvw_Histo
        node_feuille = node_cat.Nodes.Add(g_Local.GetText("_#0584", "Détaillé cumulé en pourcentage"))
        node_feuille.Tag = "HistoDetailPourcent"
        node_feuille.ImageIndex = _cIndex_Tvw_Histo
        node_feuille.SelectedImageIndex = _cIndex_Tvw_Histo

        node_cat = Me.tvw_Graphic.Nodes.Add(g_Local.GetText("_#0585", "Camembert"))
        node_cat.Tag = "Cam"
        node_cat.ImageIndex = _cIndex_Tvw_Reduit
        node_cat.SelectedImageIndex = _cIndex_Tvw_Reduit
        node_feuille = node_cat.Nodes.Add(g_Local.GetText("_#0593", "En valeurs"))
        node_feuille.Tag = "CamSimple"
        node_feuille.ImageIndex = _cIndex_Tvw_Cam
        node_feuille.SelectedImageIndex = _cIndex_Tvw_Cam
        node_feuille = node_cat.Nodes.Add(g_Local.GetText("_#0594", "En pourcentages"))
        node_feuille.Tag = "CamPourcent"
        node_feuille.ImageIndex = _cIndex_Tvw_Cam
        node_feuille.SelectedImageIndex = _cIndex_Tvw_Cam

        Me.tvw_Graphic.ExpandAll()
        Me.tvw_Graphic.EndUpdate()
        Cursor.Current = Cursors.Default

    End Sub


    ''' <summary>
    ''' Keeps the export menu item and the export toolbar button enabled or disabled together.
    ''' </summary>
    Private Sub Export_Autoriser(ByVal p_Autoriser As Boolean)
        mnu_ExportTableur.Enabled = p_Autoriser
        btn_ts_Actions_ExportTableur.Enabled = p_Autoriser
    End Sub

    ''' <summary>
    ''' Always removes the current chart, whether enabling or disabling, so a chart is shown only
    ''' after a new draw.
    ''' </summary>
    Private Sub Graphic_Autoriser(ByVal p_Autoriser As Boolean)

        Me.lbl_Graphic_Message.Visible = False
        If _zgh IsNot Nothing Then _zgh.Dispose() : _zgh = Nothing
        pan_Zedgraph.Controls.Clear()

        tvw_Graphic.Enabled = p_Autoriser
        btn_Graphic.Enabled = p_Autoriser
        btn_ts_Actions_Graphique.Enabled = p_Autoriser
        mnu_GraphiqueActualiser.Enabled = p_Autoriser

        ' With no selection, the default simple histogram is selected and the histogram options
        ' are shown. A node with the histogram image shows the histogram options, and any other
        ' image index shows the pie options.
        If p_Autoriser Then
            If tvw_Graphic.SelectedNode Is Nothing Then
                tvw_Graphic.SelectedNode = _tvw_Graphic_DefaultNode
                Me.grp_GraphicOptionshisto.Visible = True
            ElseIf tvw_Graphic.SelectedNode.ImageIndex = _cIndex_Tvw_Histo Then
                Me.grp_GraphicOptionshisto.Visible = True
                Me.grp_GraphicOptionsCam.Visible = False
            Else
                Me.grp_GraphicOptionshisto.Visible = False
                Me.grp_GraphicOptionsCam.Visible = True
            End If
        Else
            Me.grp_GraphicOptionshisto.Visible = False
            Me.grp_GraphicOptionsCam.Visible = False
        End If

        Graphic_Agencer()

    End Sub

    ''' <summary>
    ''' The total option is available only when a row or a column sum is reported. When it goes from
    ''' disabled to enabled it is checked automatically, and disabling it always unchecks it.
    ''' </summary>
    Private Sub Graphic_Agencer()
        If Me.Chk_Sum_C_Report.Checked = True Or Me.Chk_Sum_R_Report.Checked = True Then
            If Me.chk_HistoTotal.Enabled = False Then Me.chk_HistoTotal.Checked = True
            Me.chk_HistoTotal.Enabled = True
        Else
            Me.chk_HistoTotal.Enabled = False
            Me.chk_HistoTotal.Checked = False
        End If
    End Sub

    Private Sub Graphic_Calculer(ByVal p_Code_Graphique As String)

        Cursor.Current = Cursors.WaitCursor

        ' Nothing is drawn when the report table has no rows.
        If vs_Cube.ReportTable.Rows.Count = 0 Then Exit Sub

        ' Maps each tree tag to a drawing routine. The three detailed histograms differ only in
        ' the ZedGraph bar type: side by side, overlaid, or stacked to 100 percent. The two pies
        ' differ in label type, showing values or percentages. An unknown code draws nothing.
        Select Case p_Code_Graphique
            Case "HistoSimple"
                Graphic_HistoriqueSimple()
            Case "HistoDetail"
                Graphic_HistoriqueDetaille(BarType.Cluster)
            Case "HistoDetailCumul"
                Graphic_HistoriqueDetaille(BarType.SortedOverlay)
            Case "HistoDetailPourcent"
                Graphic_HistoriqueDetaille(BarType.PercentStack)
            Case "CamSimple"
                Graphic_CamembertSimple(PieLabelType.Name_Value)
            Case "CamPourcent"
                Graphic_CamembertSimple(PieLabelType.Name_Percent)
        End Select
        Cursor.Current = Cursors.Default
        Refresh()

    End Sub

    ''' <summary>
    ''' Hands out colours in a fixed cycle of 16 through a Static counter that persists between
    ''' calls. Passing index 0 restarts the cycle at blue. Calls 1 to 15 return the listed colours,
    ''' the 16th returns pink and resets the counter, so the 17th returns blue again.
    ''' </summary>
    Private Function Graphic_Distributeur_couleurs(ByVal p_Index As Integer) As System.Drawing.Color

        Static _Couleur As Integer

        If p_Index = 0 Then _Couleur = 0

        _Couleur += 1
        Select Case _Couleur
            Case 1
                Return Color.Blue
            Case 2
                Return Color.Red
            Case 3
                Return Color.Yellow
            Case 4
                Return Color.Green
            Case 5
                Return Color.Orange
            Case 6
                Return Color.Navy
            Case 7
                Return Color.Salmon
            Case 8
                Return Color.MediumSpringGreen
            Case 9
                Return Color.SkyBlue
            Case 10
                Return Color.LemonChiffon
            Case 11
                Return Color.MediumPurple
            Case 12
                Return Color.PaleGreen
            Case 13
                Return Color.Silver
            Case 14
                Return Color.SteelBlue
            Case 15
                Return Color.Moccasin
            Case Else
                _Couleur = 0
                Return Color.Pink
        End Select

    End Function

    ''' <summary>
    ''' Returns a new array of the same size. A label longer than 12 characters is cut to its first
    ''' 11 plus a dot, so "Département Nord" becomes "Départemen…" with a dot in place of the
    ''' twelfth character. Shorter labels are only trimmed.
    ''' </summary>
    Private Function Graphic_Tronconneuse_Labels(ByVal p_Labels() As String) As String()

        Dim i As Integer
        Dim tab(p_Labels.GetUpperBound(0)) As String

        For i = 0 To p_Labels.GetUpperBound(0)
            If p_Labels(i).Length > 12 Then
                tab(i) = p_Labels(i).Substring(0, 11) & "."
            Else
                tab(i) = p_Labels(i).Trim
            End If
        Next

        Return tab

    End Function


    ''' <summary>
    ''' Replaces any existing chart with a new ZedGraph control that fills the chart panel. The old
    ''' control is disposed before the panel is cleared.
    ''' </summary>
    Private Sub Graphic_Nouveau()

        If _zgh IsNot Nothing Then _zgh.Dispose()
        Me.pan_Zedgraph.Controls.Clear()

        _zgh = New ZedGraph.ZedGraphControl
        _zgh.Dock = DockStyle.Fill

        Me.pan_Zedgraph.Controls.Add(_zgh)

    End Sub

#End Region

#End Region

End Class
