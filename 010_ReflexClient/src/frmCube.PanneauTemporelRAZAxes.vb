' Keeps the time-filter panel's controls consistent with each other and with the cube
' configuration, resets the cube builder to an empty layout, and handles drag-and-drop of
' categories onto three column panels and three row panels. Construction_RAZ rebuilds the working
' category and measure tables from the reference tables, then clears each axis panel through
' Construction_RAZ_Categorie_Axe, which gets that panel's child controls from
' Formulaire_Get_Controls_Axe. A drag starts in pan_xx_MouseDown, which stores the source name in
' _DragObjectName. The DragEnter handlers read that name to accept or refuse a drop, and
' pan_xx_DragDrop dispatches on it and then clears it.
Imports CalreVo.DBToolKit
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports CalreVo.ZedGraph
Imports System.IO.Packaging


Partial Public Class frmCube
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Only reads the current control and configuration state and rewrites control properties, so it
  ''' can be called again after any change to the time filters or the configuration.
  ''' </summary>
  Public Sub Construction_Agencer_Pan_Temporel()
    ' Each "end" box has its button enabled as soon as either bound of the same granularity has
    ' text. For example, a start year of "2020" with an empty end year enables the end year's
    ' button.
    Me.txt_FiltreAnneeFin.RbtnEnabled = Me.txt_FiltreAnneeDeb.Text.Length > 0 Or Me.txt_FiltreAnneeFin.Text.Length > 0
    Me.txt_FiltreTrimestreFin.RbtnEnabled = Me.txt_FiltreTrimestreDeb.Text.Length > 0 Or Me.txt_FiltreTrimestreFin.Text.Length > 0
    Me.txt_FiltreMoisFin.RbtnEnabled = Me.txt_FiltreMoisDeb.Text.Length > 0 Or Me.txt_FiltreMoisFin.Text.Length > 0
    Me.txt_FiltreSemFin.RbtnEnabled = Me.txt_FiltreSemDeb.Text.Length > 0 Or Me.txt_FiltreSemFin.Text.Length > 0
    Me.txt_FiltreJourFin.RbtnEnabled = Me.txt_FiltreJourDeb.Text.Length > 0 Or Me.txt_FiltreJourFin.Text.Length > 0

    Me.chk_AnneeACeJourAuto.Enabled = Me.chk_AnneeACeJour.Checked
    Me.txt_AnneeRef.Enabled = Me.rad_AnneeRef_Forcee.Checked
    Me.dat_AnneeACeJour.ReadOnly = Not Me.chk_AnneeACeJour.Checked
    Me.txt_AnneeRef.ReadOnly = Not Me.rad_AnneeRef_Forcee.Checked

    Me.upd_FiltreNbPeriodes.Enabled = Me.chk_FiltreNbPeriodes.Checked
    Me.cbo_FiltreNbPeriodes.Enabled = Me.chk_FiltreNbPeriodes.Checked

    ' When the period-count filter is on and the count is 0, the "current period" box is forced
    ' checked and locked. Turning the count filter off unchecks and disables it.
    If Me.chk_FiltreNbPeriodes.Checked Then
      If Me.upd_FiltreNbPeriodes.Value = 0 Then
        Me.chk_FiltrePeriodeEnCours.Enabled = False
        Me.chk_FiltrePeriodeEnCours.Checked = True
      Else
        Me.chk_FiltrePeriodeEnCours.Enabled = True
      End If
    Else
      Me.chk_FiltrePeriodeEnCours.Enabled = False
      Me.chk_FiltrePeriodeEnCours.Checked = False
    End If

    Dim v_LibPeriode As String
    ' Indexes 0 to 3 give year, quarter, month and week. Any other index, including -1 when
    ' nothing is selected, falls through to day. Index 0 uses the fiscal-year wording when
    ' _Config_Exercice_Mois is not 0.
    Select Case Me.cbo_FiltreNbPeriodes.SelectedIndex
      Case 0
        If _Win_Cube._Config_Exercice_Mois = 0 Then
          v_LibPeriode = g_Local.GetText("_#0840", "l'Année")
        Else
          v_LibPeriode = g_Local.GetText("_#1062", "l'Exercice")
        End If
      Case 1
        v_LibPeriode = g_Local.GetText("_#0841", "le Trimestre")
      Case 2
        v_LibPeriode = g_Local.GetText("_#0842", "le Mois")
      Case 3
        v_LibPeriode = g_Local.GetText("_#0843", "la Semaine")
      Case Else
        v_LibPeriode = g_Local.GetText("_#0844", "le Jour")
    End Select
    ' The %1 placeholder receives the period label chosen just above.
    Me.chk_FiltrePeriodeEnCours.Text = g_Local.GetText("_#0845", "Et intégrer %1 en cours", v_LibPeriode)

    ' A _Config_Exercice_Mois of 0 selects calendar wording, and any other value selects fiscal
    ' wording for the start labels, year-to-date and reference-year captions. The quarter and
    ' month end labels below are the same in both cases.
    If _Win_Cube._Config_Exercice_Mois = 0 Then
      Me.txt_FiltreAnneeDeb.LabelText = g_Local.GetText("_#0970", "De l'année")
      Me.txt_FiltreAnneeFin.LabelText = g_Local.GetText("_#0976", "à l'année")
      Me.txt_FiltreTrimestreDeb.LabelText = g_Local.GetText("_#0971", "Du trimestre")
      Me.txt_FiltreMoisDeb.LabelText = g_Local.GetText("_#0972", "Du mois")
      Me.dat_AnneeACeJour.LabelText = g_Local.GetText("_#1063", "Année à ce jour") & " :"
      Me.lbl_AnneeRef.Text = g_Local.GetText("_#1126", "L'année de référence 'N' est") & " :"
      Me.rad_AnneeRef_Encours.Text = g_Local.GetText("_#1127", "l'année en cours")
      Me.rad_AnneeRef_Forcee.Text = g_Local.GetText("_#0840", "l'Année") & " :"
    Else
      Me.txt_FiltreAnneeDeb.LabelText = g_Local.GetText("_#0973", "De l'exercice comptable")
      Me.txt_FiltreAnneeFin.LabelText = g_Local.GetText("_#1064", "à l'exercice")
      Me.txt_FiltreTrimestreDeb.LabelText = g_Local.GetText("_#0974", "Du trimestre comptable")
      Me.txt_FiltreMoisDeb.LabelText = g_Local.GetText("_#0975", "Du mois comptable")
      Me.dat_AnneeACeJour.LabelText = g_Local.GetText("_#1065", "Exercice à ce jour") & " :"
      Me.lbl_AnneeRef.Text = g_Local.GetText("_#1128", "L'exercice de référence 'N' est") & " :"
      Me.rad_AnneeRef_Encours.Text = g_Local.GetText("_#1129", "l'Exercice en cours")
      Me.rad_AnneeRef_Forcee.Text = g_Local.GetText("_#1062", "l'Exercice") & " :"
    End If

    Me.txt_FiltreTrimestreFin.LabelText = g_Local.GetText("_#0977", "au trimestre")
    Me.txt_FiltreMoisFin.LabelText = g_Local.GetText("_#0978", "au mois")

    ' Val reads the leading number of the box text, so empty or non-numeric text passes 0 to
    ' Get_Libelle_Mois_Comptable.
    Me.lbl_MoisDeb.Text = _Win_Cube.Get_Libelle_Mois_Comptable(CInt(Val(Me.txt_FiltreMoisDeb.BoxText)))
    Me.lbl_MoisFin.Text = _Win_Cube.Get_Libelle_Mois_Comptable(CInt(Val(Me.txt_FiltreMoisFin.BoxText)))

    ' _Config_Numerotation_Jours picks the day numbering: 0 is day of year (1 to 366), 1 is day of
    ' month (1 to 31), and any other value is weekday (1 to 7).
    Select Case _Win_Cube._Config_Numerotation_Jours
      Case 0
        Me.txt_FiltreJourDeb.MaxValue = 366
        Me.txt_FiltreJourFin.MaxValue = 366
        Me.lbl_AideFiltreJour.Text = "(" & g_Local.GetText("_#0846", "Jour dans l'année") & " : 1-->366)"
      Case 1
        Me.txt_FiltreJourDeb.MaxValue = 31
        Me.txt_FiltreJourFin.MaxValue = 31
        Me.lbl_AideFiltreJour.Text = "(" & g_Local.GetText("_#0847", "Jour dans le mois") & " : 1-->31)"
      Case Else
        Me.txt_FiltreJourDeb.MaxValue = 7
        Me.txt_FiltreJourFin.MaxValue = 7
        Me.lbl_AideFiltreJour.Text = "(" & g_Local.GetText("_#0848", "Jour dans la semaine") & " : 1-->7; " & g_Local.GetText("_#0849", "Lundi") & "=1; " & g_Local.GetText("_#0850", "Dimanche") & "=7)"
    End Select

    ' Existing day values above the new maximum are clamped down. For example, switching from
    ' day-of-year to weekday with 200 entered leaves 7. Empty text reads as 0 and is never
    ' clamped.
    If Val(Me.txt_FiltreJourDeb.BoxText) > Me.txt_FiltreJourDeb.MaxValue Then
      Me.txt_FiltreJourDeb.BoxText = Me.txt_FiltreJourDeb.MaxValue
    End If
    If Val(Me.txt_FiltreJourFin.BoxText) > Me.txt_FiltreJourFin.MaxValue Then
      Me.txt_FiltreJourFin.BoxText = Me.txt_FiltreJourFin.MaxValue
    End If

  End Sub

  ''' <summary>
  ''' Copies the reference-year choice into the configuration. A forced year whose text is empty or
  ''' reads as 0 reverts to not forced, so a stored year of 0 always goes with the flag off.
  ''' </summary>
  Public Sub Construction_Definir_AnneeRef()
    _Win_Cube._Config_AnneeRef_Forcee = Me.rad_AnneeRef_Forcee.Checked
    If Me.rad_AnneeRef_Forcee.Checked Then
      _Win_Cube._Config_AnneeRef = CInt(Val(Me.txt_AnneeRef.BoxText))
      If _Win_Cube._Config_AnneeRef = 0 Then
        _Win_Cube._Config_AnneeRef_Forcee = False
      End If
    Else
      _Win_Cube._Config_AnneeRef = 0
    End If
  End Sub

  ''' <summary>
  ''' Runs in this order: title, then clearing the file path and table name so the layout counts as
  ''' a new unsaved table, then clearing the grid, rebuilding the working tables and clearing the
  ''' six axes. After that it resets the report options and calls
  ''' Construction_Agencer_Pan_Construction and Cube_Effacer_Selection.
  ''' </summary>
  Public Sub Construction_RAZ()
    Me.Text = _App_Cube.Info.TitreCube & " - " & g_Local.GetText("_#0545", "Nouveau tableau") & " - " & g_AppLayer.Registry_Cli_Base_Description
    _Win_Cube._Path_Fichier_Tableau = ""
    _Win_Cube._Nom_Tableau = ""

    'Effacer le tableau
    Me.vs_Cube.Clear()
    Me.vs_Cube.Refresh()
    Me.pan_Cube.Refresh()

    Dim v_r_CatDispo As DataRow

    ' The available categories go into a fresh typed table filled by ImportRow, so later changes
    ' to it leave _dt_CatRef untouched.
    _dt_CatDispo = New dsCubeConfig.dtCubeCategorieDataTable
    _dt_CatDispo.TableName = "_dt_CatDispo"
    For Each v_r_CatDispo In _dt_CatRef.Rows
      _dt_CatDispo.ImportRow(v_r_CatDispo)
    Next

    ' Copy brings both schema and rows, so every reference measure starts as available. Clone
    ' below brings only the schema, so the selected measures start empty.
    _dt_MesureDispo = CType(_dt_MesureRef.Copy(), dsCubeConfig.dtCubeMesureDataTable)
    _dt_MesureDispo.TableName = "_dt_MesureDispo"

    _dt_MesureSelect = CType(_dt_MesureRef.Clone(), dsCubeConfig.dtCubeMesureDataTable)
    _dt_MesureSelect.TableName = "_dt_MesureSelect"
    ' The view orders the selected measures by their PositionSelect column.
    _dv_MesureSelect = New DataView(_dt_MesureSelect)
    _dv_MesureSelect.Sort = "PositionSelect"

    ' Each call overwrites the _DragDrop_* fields, so after these six calls they hold the values
    ' read from pan_R2.
    Construction_RAZ_Categorie_Axe("pan_C0")
    Construction_RAZ_Categorie_Axe("pan_C1")
    Construction_RAZ_Categorie_Axe("pan_C2")
    Construction_RAZ_Categorie_Axe("pan_R0")
    Construction_RAZ_Categorie_Axe("pan_R1")
    Construction_RAZ_Categorie_Axe("pan_R2")

    Me.Chk_Sum_C_Report.Checked = False
    Me.Chk_Cum_C_Report.Checked = False
    Me.Chk_Sum_R_Report.Checked = False
    _Win_Cube._Config_Classement = False
    _Win_Cube._Config_LimiterLignes = False
    _Win_Cube._Config_Limite_NbLignes = 50
    ' The default measure is the first reference measure. This needs _dt_MesureRef to have at
    ' least one row, or Rows(0) throws.
    _Win_Cube._Config_DefaultMeasure = _dt_MesureRef.Rows(0).Item("FieldName")

    Construction_Agencer_Pan_Construction()
    Cube_Effacer_Selection()

    Me.lbl_Message_Cube.Text = ""
    Me.lbl_Message_Cube.Visible = False
  End Sub

  ''' <summary>
  ''' Empties one axis panel and returns it. Before clearing, it saves the sort-name index (combo
  ''' boxes only), the sort-order index and the bar state in the _DragDrop_* fields. Those fields
  ''' are reset first, so a panel without such a control leaves 0 or False. The locals created here
  ''' are overwritten by Formulaire_Get_Controls_Axe, and an unknown panel name returns Nothing.
  ''' </summary>
  Private Function Construction_RAZ_Categorie_Axe(ByVal p_PanelName As String) As Panel
    'Vider le Panel
    Dim v_pan As New Panel
    Dim v_lbl_FieldName As New Label
    Dim v_ctl_SortName As New Control
    Dim v_cbo_SortOrder As New VSComboBox
    Dim v_chk_Sum As New CheckBox
    Dim v_chk_Barre As New CheckBox

    _DragDrop_SortName = 0
    _DragDrop_SortOrder = 0
    _DragDrop_BarreChecked = False

    Formulaire_Get_Controls_Axe(p_PanelName, v_pan, v_lbl_FieldName, _
    v_ctl_SortName, v_cbo_SortOrder, v_chk_Sum, v_chk_Barre)

    If Not v_pan Is Nothing Then
      'puis : liberer la categorie
      If v_pan.Tag.ToString.Length > 0 Then
        Dim v_tab As TreeNode() = tvw_Disponible.Nodes.Find(v_pan.Tag.ToString, True)
        If v_tab.Length > 0 Then
          v_tab(0).BackColor = Color.Empty
        End If
      End If
      v_pan.Tag = ""
    End If

    'RAZ de la Category  
    If Not v_lbl_FieldName Is Nothing Then
      v_lbl_FieldName.Text = ""
    End If
    If Not v_ctl_SortName Is Nothing Then
      v_ctl_SortName.Visible = False
      ' Column panels show the sort name in a Label, and row panels use a VSComboBox. Only the
      ' combo box has an index to save and items to clear.
      If TypeOf v_ctl_SortName Is VSComboBox Then
        _DragDrop_SortName = CType(v_ctl_SortName, VSComboBox).SelectedIndex
        CType(v_ctl_SortName, VSComboBox).Items.Clear()
      End If
    End If
    'RAZ du sens de tri
    If Not v_cbo_SortOrder Is Nothing Then
      _DragDrop_SortOrder = v_cbo_SortOrder.SelectedIndex
      v_cbo_SortOrder.SelectedIndex = 0
      v_cbo_SortOrder.Visible = False
    End If

    'RAZ case à cocher 'sum'
    If Not v_chk_Sum Is Nothing Then
      v_chk_Sum.Checked = False
      v_chk_Sum.Visible = False
    End If

    'RAZ case à cocher 'barre';
    If Not v_chk_Barre Is Nothing Then
      _DragDrop_BarreChecked = v_chk_Barre.Checked
      v_chk_Barre.Checked = False
      v_chk_Barre.Visible = False
    End If

    ' The zoom flag is reset only for panels that already have an entry in the dictionary.
    If _Flag_Zoom_pose.ContainsKey(p_PanelName) Then
      _Flag_Zoom_pose(p_PanelName) = False
    End If

    Construction_RAZ_Categorie_Axe = v_pan

  End Function

  ''' <summary>
  ''' Returns a panel's controls through ByRef arguments, all set to Nothing first. C2 and R2 have
  ''' no sum box, column panels have no bar box, and an unknown name leaves everything Nothing.
  ''' Callers must test each output for Nothing.
  ''' </summary>
  Private Sub Formulaire_Get_Controls_Axe(ByVal p_panelName As String, _
  ByRef p_panel As Panel, _
  ByRef p_lbl As Label, _
  ByRef p_ctl_sortname As Control, _
  ByRef p_cbo_sortorder As VSComboBox, _
  ByRef p_chk_Sum As CheckBox, _
  ByRef p_chk_Barre As CheckBox)

    p_panel = Nothing
    p_lbl = Nothing
    p_ctl_sortname = Nothing
    p_cbo_sortorder = Nothing
    p_chk_Sum = Nothing
    p_chk_Barre = Nothing

    Select Case p_panelName
      Case "pan_C0"
        p_panel = pan_C0
        p_lbl = lbl_FieldName_C0
        p_ctl_sortname = lbl_SortName_C0
        p_cbo_sortorder = cbo_SortOrder_C0
        p_chk_Sum = Chk_Sum_C0
        p_chk_Barre = Nothing
      Case "pan_C1"
        p_panel = pan_C1
        p_lbl = lbl_FieldName_C1
        p_ctl_sortname = lbl_SortName_C1
        p_cbo_sortorder = cbo_SortOrder_C1
        p_chk_Sum = Chk_Sum_C1
        p_chk_Barre = Nothing
      Case "pan_C2"
        p_panel = pan_C2
        p_lbl = lbl_FieldName_C2
        p_ctl_sortname = lbl_SortName_C2
        p_cbo_sortorder = cbo_SortOrder_C2
        p_chk_Sum = Nothing
        p_chk_Barre = Nothing
      Case "pan_R0"
        p_panel = pan_R0
        p_lbl = lbl_FieldName_R0
        p_ctl_sortname = cbo_SortName_R0
        p_cbo_sortorder = cbo_SortOrder_R0
        p_chk_Sum = Chk_Sum_R0
        p_chk_Barre = chk_Barre_R0
      Case "pan_R1"
        p_panel = pan_R1
        p_lbl = lbl_FieldName_R1
        p_ctl_sortname = cbo_SortName_R1
        p_cbo_sortorder = cbo_SortOrder_R1
        p_chk_Sum = Chk_Sum_R1
        p_chk_Barre = chk_Barre_R1
      Case "pan_R2"
        p_panel = pan_R2
        p_lbl = lbl_FieldName_R2
        p_ctl_sortname = cbo_SortName_R2
        p_cbo_sortorder = cbo_SortOrder_R2
        p_chk_Sum = Nothing
        p_chk_Barre = chk_Barre_R2
    End Select
  End Sub

  ''' <summary>
  ''' Maps a panel name to its panel. Any other name, such as "tvw_Disponible", gives Nothing.
  ''' </summary>
  Private Function Formulaire_Get_Panel(ByVal p_PanelName As String) As Panel
    Select Case p_PanelName
      Case "pan_C0"
        Formulaire_Get_Panel = pan_C0
      Case "pan_C1"
        Formulaire_Get_Panel = pan_C1
      Case "pan_C2"
        Formulaire_Get_Panel = pan_C2
      Case "pan_R0"
        Formulaire_Get_Panel = pan_R0
      Case "pan_R1"
        Formulaire_Get_Panel = pan_R1
      Case "pan_R2"
        Formulaire_Get_Panel = pan_R2
      Case Else
        Formulaire_Get_Panel = Nothing
    End Select
  End Function

  ''' <summary>
  ''' Picks the sort combos for a row level from how many levels the grid's row axis has. Level 0
  ''' always maps to R0. Level 1 maps to R0 with 2 levels and to R1 otherwise. Higher levels map to
  ''' R0 with 1 level, R1 with 2 and R2 otherwise. For example, with 2 levels, level 1 gives R0 and
  ''' level 2 gives R1.
  ''' </summary>
  Private Sub Formulaire_Get_Combos_Sort(ByVal p_Level As Integer, _
  ByRef p_cbo_SortName As VSComboBox, _
  ByRef p_cbo_SortOrder As VSComboBox)
    Select Case p_Level
      Case 0
        p_cbo_SortName = cbo_SortName_R0
        p_cbo_SortOrder = cbo_SortOrder_R0
      Case 1
        Dim nbNiveau As Integer = Me.vs_Cube.RowAxis.NbLevels
        If nbNiveau = 2 Then
          p_cbo_SortName = cbo_SortName_R0
          p_cbo_SortOrder = cbo_SortOrder_R0
        Else
          p_cbo_SortName = cbo_SortName_R1
          p_cbo_SortOrder = cbo_SortOrder_R1
        End If
      Case Else
        Select Case Me.vs_Cube.RowAxis.NbLevels
          Case 1
            p_cbo_SortName = cbo_SortName_R0
            p_cbo_SortOrder = cbo_SortOrder_R0
          Case 2
            p_cbo_SortName = cbo_SortName_R1
            p_cbo_SortOrder = cbo_SortOrder_R1
          Case Else
            p_cbo_SortName = cbo_SortName_R2
            p_cbo_SortOrder = cbo_SortOrder_R2
        End Select
    End Select
  End Sub

  ''' <summary>
  ''' A click on a field label is forwarded with the panel as sender, so the drag starts from the
  ''' panel itself.
  ''' </summary>
  Private Sub lbl_FieldName_C0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_C0.MouseDown
    pan_xx_MouseDown(pan_C0, e)
  End Sub
  Private Sub lbl_FieldName_C1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_C1.MouseDown
    pan_xx_MouseDown(pan_C1, e)
  End Sub
  Private Sub lbl_FieldName_C2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_C2.MouseDown
    pan_xx_MouseDown(pan_C2, e)
  End Sub
  Private Sub lbl_FieldName_R0_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_R0.MouseDown
    pan_xx_MouseDown(pan_R0, e)
  End Sub
  Private Sub lbl_FieldName_R1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_R1.MouseDown
    pan_xx_MouseDown(pan_R1, e)
  End Sub
  Private Sub lbl_FieldName_R2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_FieldName_R2.MouseDown
    pan_xx_MouseDown(pan_R2, e)
  End Sub
  Private Sub pan_xx_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
    pan_C0.MouseDown, pan_C1.MouseDown, pan_C2.MouseDown, _
    pan_R0.MouseDown, pan_R1.MouseDown, pan_R2.MouseDown


    Dim v_pan As Panel = CType(sender, Panel)

    'Suppression de tout Highlight
    Formulaire_Unselect_Panels()

    ' Only a left click on a panel holding a category starts a drag. Other clicks just clear the
    ' highlight.
    If e.Button = Windows.Forms.MouseButtons.Left Then
      If v_pan.Tag.ToString <> "" Then
        ' The DragEnter and DragDrop handlers use this name to tell a panel-to-panel move from a
        ' tree-to-panel move.
        _DragObjectName = v_pan.Name

        'Si on commente cette ligne, pas d'effet graphique pendant le Drag.
        sender.BackColor = System.Drawing.Color.LightBlue

        ' The Tag string is the drag payload, and DoDragDrop does not return until the drag ends.
        v_pan.DoDragDrop(v_pan.Tag, DragDropEffects.Move Or DragDropEffects.Copy)
      End If
    End If

  End Sub

  Private Sub pan_xx_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
    pan_C0.DragDrop, pan_C1.DragDrop, pan_C2.DragDrop, _
    pan_R0.DragDrop, pan_R1.DragDrop, pan_R2.DragDrop

    Dim v_pan As Panel = CType(sender, Panel)

    ' Dispatches on the drag source. The tree goes to Construction_Deplacer_DispoVersAxe, any
    ' "pan_" name goes to Construction_Deplacer_AxeVersAxe, and any other source does nothing.
    If _DragObjectName = "tvw_Disponible" Then
      'On déplace une categorie du panel 'disponibles' vers un panel 'axes'
      'v_pan : le panel cible.
      Construction_Deplacer_DispoVersAxe(CStr(e.Data.GetData("System.String")), v_pan)

    ElseIf _DragObjectName.StartsWith("pan_") Then
      'On deplace une categorie entre 2 categories.
      'v_pan : le panel cible.
      Construction_Deplacer_AxeVersAxe(CStr(e.Data.GetData("System.String")), v_pan)
    End If

    ' The highlight and the source name are cleared after every drop, so the next drag starts from
    ' an empty _DragObjectName.
    Formulaire_Unselect_Panels()
    _DragObjectName = ""

  End Sub

  ''' <summary>
  ''' A column panel accepts the drop when the dragged category is allowed in a column. When the
  ''' source is a row panel and this target already holds a category, the target's category must
  ''' also be allowed into the source row panel, or the drop is refused.
  ''' </summary>
  Private Sub pan_Cx_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
    pan_C0.DragEnter, pan_C1.DragEnter, pan_C2.DragEnter

    Dim v_pan As Panel = CType(sender, Panel)

    If Construction_AutoriserDeplacement_VersColonne(CStr(e.Data.GetData("System.String")), v_pan) Then
      If _DragObjectName.StartsWith("pan_R") AndAlso v_pan.Tag.ToString.Length > 0 Then
        If Construction_AutoriserDeplacement_VersLigne(CStr(v_pan.Tag), Formulaire_Get_Panel(_DragObjectName)) Then
          e.Effect = DragDropEffects.Move
          sender.BackColor = System.Drawing.Color.LightBlue
        Else
          e.Effect = DragDropEffects.None
        End If
      Else
        e.Effect = DragDropEffects.Move
        sender.BackColor = System.Drawing.Color.LightBlue
      End If
    Else
      e.Effect = DragDropEffects.None
    End If
  End Sub

  ''' <summary>
  ''' Mirrors the column check. A row panel accepts the drop when the category is allowed in a row,
  ''' and when the source is a column panel and this target is filled, the target's category must
  ''' also be allowed into the source column panel.
  ''' </summary>
  Private Sub pan_Rx_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles _
    pan_R0.DragEnter, pan_R1.DragEnter, pan_R2.DragEnter

    Dim v_pan As Panel = CType(sender, Panel)

    If Construction_AutoriserDeplacement_VersLigne(CStr(e.Data.GetData("System.String")), v_pan) Then
      If _DragObjectName.StartsWith("pan_C") AndAlso v_pan.Tag.ToString.Length > 0 Then
        If Construction_AutoriserDeplacement_VersColonne(CStr(v_pan.Tag), Formulaire_Get_Panel(_DragObjectName)) Then
          e.Effect = DragDropEffects.Move
          sender.BackColor = System.Drawing.Color.LightBlue
        Else
          e.Effect = DragDropEffects.None
        End If
      Else
        e.Effect = DragDropEffects.Move
        sender.BackColor = System.Drawing.Color.LightBlue
      End If
    Else
      e.Effect = DragDropEffects.None
    End If
  End Sub

  ''' <summary>
  ''' Leaving any axis panel during a drag removes the highlight set by DragEnter.
  ''' </summary>
  Private Sub pan_xx_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
    pan_R0.DragLeave, pan_R1.DragLeave, pan_R2.DragLeave, _
    pan_C0.DragLeave, pan_C1.DragLeave, pan_C2.DragLeave

    Formulaire_Unselect_Panels()
  End Sub

  ''' <summary>
  ''' Replaces the caller's DataSet with a new one holding a "boolean" table of three rows: yes, no,
  ''' and a row with a single-space code labelled "indifferent". The yes and no codes equal their
  ''' localized labels, so those codes depend on the interface language.
  ''' </summary>
  Private Sub Construction_Remplir_Liste_CodeLibelle_Boolean(ByRef ds As DataSet)
    'ajout d'une nouvelle liste allant avec un chekBox

    ds = New DataSet
    ds.Tables.Add("boolean")
    ds.Tables(0).Columns.Add("code")
    ds.Tables(0).Columns.Add("libelle")
    Dim dr As DataRow
    dr = ds.Tables(0).NewRow
    dr.Item("code") = g_Local.GetText("_#0819", "OUI")
    dr.Item("libelle") = g_Local.GetText("_#0819", "OUI")
    ds.Tables(0).Rows.Add(dr)
    dr = ds.Tables(0).NewRow
    dr.Item("code") = g_Local.GetText("_#0946", "NON")
    dr.Item("libelle") = g_Local.GetText("_#0946", "NON")
    ds.Tables(0).Rows.Add(dr)
    dr = ds.Tables(0).NewRow
    dr.Item("code") = " "
    dr.Item("libelle") = g_Local.GetText("_#0851", "indifférent")
    ds.Tables(0).Rows.Add(dr)
  End Sub

End Class
