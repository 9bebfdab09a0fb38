' Provides the dialog for choosing which cube measures are shown, in what order, which one is the
' default and which one carries trend indicators, and which comparison columns each measure gets.
' It works directly on tables owned by the parent frmCube: _dt_MesureRef holds every measure, and
' _dt_MesureDispo and _dt_MesureSelect split them into available and selected, with
' _dv_MesureSelect ordering the selection by PositionSelect. Formulaire_Configurer must run after
' construction and before the form is shown, because it binds the combos, trees and grid to those
' tables. Add and remove actions move rows between the two tables and mirror the change in the two
' tree views. Reorder actions rewrite PositionSelect and the node Tag together and then re-sort.
' Closing writes the default and score measures back to the cube window and rebuilds both tables
' from the reference table, unless the user pressed Escape.
Imports System.Windows.Forms
Imports CalreVo.Kernel.ClaBase
Imports CalreVo.Kernel.ClaDOS
Imports CalreVo.Kernel.EnumConstant
Imports CalreVo.Controls
Imports System.ComponentModel
Imports ReflexClient.StorageArea.dsCubeConfig.dtCubeMesureDataTable
Imports ReflexClient.StorageArea.dsCubeConfig
Imports ReflexClient.StorageArea.dsCubeSchema.dtCubeGroupeDataTable
Imports ReflexClient.StorageArea.dsCubeSchema
Imports CalreVo.Kernel
Imports System.Collections.Generic
Imports CalreVo.Kernel.ClaController

Public Class frmCubeMesures
    Inherits System.Windows.Forms.Form

#Region "Variables membres"
    ''' <summary>
    ''' Cube window taken from the parent in Formulaire_Configurer; closing writes
    ''' _Config_DefaultMeasure and _Config_ScoreMeasure back to it.
    ''' </summary>
    Private _Win_Cube As claWinCube

    ''' <summary>
    ''' Parent form whose measure tables are edited in place; it stays Nothing until
    ''' Formulaire_Configurer is called.
    ''' </summary>
    Private _frmCube As frmCube

    ''' <summary>
    ''' Detached snapshot of the plain measures, bound to cbo_MesureRef, so later edits to the
    ''' reference table do not shift the combo.
    ''' </summary>
    Private _dt_MesureSimple As DataTable
    ''' <summary>
    ''' Snapshot of the current selection, rebuilt on each reconnect of the score combo, with a
    ''' primary key so Rows.Contains can test a saved value.
    ''' </summary>
    Private _dt_MesureScore As DataTable
    ''' <summary>
    ''' View over the reference table bound to the comparison grid, so checkbox edits land directly
    ''' in the reference rows.
    ''' </summary>
    Private _dv_MesureComp As DataView

    ''' <summary>
    ''' Field name of the default measure; CellFormatting compares each grid row's hidden FieldName
    ''' cell with it to apply the yellow highlight.
    ''' </summary>
    Private _DefaultMeasure As String = ""

    ''' <summary>
    ''' Root of the "cube measures" branch in the available tree; the other root holds the generic
    ''' aggregated measures.
    ''' </summary>
    Private _Node_mes As TreeNode
    Private _Node_mesgen As TreeNode
    ''' <summary>
    ''' Name of the tree a drag started from; each DragDrop handler acts only when the drag came
    ''' from the other tree, then clears it.
    ''' </summary>
    Private _DragObjectName As String = ""
    Private _ScreenOffset As Point
    ''' <summary>
    ''' The OK, Apply and Escape flags are set just before Close so that OnClosing can choose the
    ''' DialogResult and decide whether to save.
    ''' </summary>
    Private _Btn_OK_clic As Boolean = False
    Private _Btn_Appliquer_clic As Boolean = False
    Private _Btn_Escape_clic As Boolean = False
    ''' <summary>
    ''' Set True only at the end of Formulaire_Configurer, once every control has been loaded.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False

#End Region

#Region "Constantes"

    ''' <summary>
    ''' Image indices into the tree image list. Group icons use 0 to 3 and measure icons use 4 and
    ''' 5, so the double-click handler can treat any node below _cIndex_Mesure_Std as a group.
    ''' </summary>
    Private Const _cIndex_Groupe_Std_Reduit As Integer = 0
    Private Const _cIndex_Groupe_Spe_Reduit As Integer = 1
    Private Const _cIndex_Groupe_Std_Deploye As Integer = 2
    Private Const _cIndex_Groupe_Spe_Deploye As Integer = 3
    Private Const _cIndex_Mesure_Std As Integer = 4
    Private Const _cIndex_Mesure_Spe As Integer = 5

#End Region

#Region "Constructeurs"

    ''' <summary>
    ''' Builds and localizes the controls only; data binding waits for Formulaire_Configurer because
    ''' it needs the parent frmCube.
    ''' </summary>
    Public Sub New()
        Me.InitializeComponent()
        Me.Formulaire_Initialiser()
    End Sub

#End Region

#Region "Sub/Fonc privées"

    ''' <summary>
    ''' Escape closes without saving: the flag makes OnClosing skip Formulaire_Saisie_Enregistrer
    ''' and return Abort.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Escape Then
            Me._Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Every close other than Escape tries to save. Apply yields Retry and Fermer yields OK. If the
    ''' save refuses, both flags are reset and the close is cancelled, so the next close starts from
    ''' a clean state.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Me._Btn_Escape_clic Then
            Me.DialogResult = DialogResult.Abort
        Else
            ' The argument is True when the close came from neither button, for example from the
            ' window's close box.
            If Me.Formulaire_Saisie_Enregistrer(Not (Me._Btn_OK_clic OrElse Me._Btn_Appliquer_clic)) Then
                Me.DialogResult = IIf(Me._Btn_Appliquer_clic, DialogResult.Retry, DialogResult.OK)
            Else
                Me._Btn_OK_clic = False
                Me._Btn_Appliquer_clic = False
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Grid columns are created here, before any binding, and the node sorters are installed so
    ''' that every later Sort() call uses them.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        Me.Formulaire_Localiser()
        Me.Formulaire_Charger_Combos()
        Me.Comparatif_Init_Grille()
        Me.tvw_MesureDispo.TreeViewNodeSorter = New frmCubeMesures_NodeSorter_Dispo()
        Me.tvw_MesureSelect.TreeViewNodeSorter = New frmCubeMesures_NodeSorter_Select()

    End Sub

    ''' <summary>
    ''' Each text comes from g_Local.GetText with a key and a French fallback string.
    ''' </summary>
    Private Sub Formulaire_Localiser()
        Me.Text = g_Local.GetText("_#1299", "Configuration des mesures")
        Me.ong_Mesures.Text = g_Local.GetText("_#1239", "Mesures")
        Me.ong_Comparatif.Text = g_Local.GetText("_#1300", "Comparatif")

        Me.grp_MesureDefaut.Text = g_Local.GetText("_#1301", "Mesure par défaut et Mesure générique")
        Me.grp_SelectionMesures.Text = g_Local.GetText("_#1302", "Sélection des mesures")
        Me.grp_Comparatif.Text = g_Local.GetText("_#1303", "Définition des colonnes des axes 'Comparatif N/N-1' et 'Comparatif N/N-1/N-2'")

        Me.lbl_MesureDefaut.Text = g_Local.GetText("_#1304", "La mesure à afficher lorsque l'axe 'Mesures' n'est pas utilisé.")
        Me.lbl_MesureDefaut.Text &= ControlChars.NewLine & g_Local.GetText("_#1305", "Cette mesure est aussi celle utilisée par les 'mesures agrégées génériques'.")
        Me.lbl_Tvw_Mesures.Text = g_Local.GetText("_#1306", "Mesures disponibles")
        Me.lbl_lis_MesureSelect.Text = g_Local.GetText("_#1307", "Mesures sélectionnées")
        Me.lbl_MesureScore.Text = g_Local.GetText("_#1308", "Lorsque l'axe des 'Mesures' apparaît en colonne, les indicateurs de tendance seront affichés sur") & ":"
        Me.lbl_Desc_Comparatif.Text = g_Local.GetText("_#0108", "Définissez les colonnes apparaissant lorsque vous sélectionnez en colonne les axes 'Années N/N-1' et 'Comparatif N/N-1' (ou 'Années N/N-1/N-2' et 'Comparatif N/N-1/N-2')") & "  :"
        Me.lbl_Desc_Comparatif.Text &= ControlChars.NewLine & g_Local.GetText("_#0437", "La mesure par défaut (surlignée en jaune) est la mesure prise en compte lorsque la catégorie 'mesures' est absente de l'axe des colonnes.")
        Me.btn_Comp_Decocher.Text = g_Local.GetText("_#1309", "Décocher toute la colonne")
        Me.btn_Comp_Cocher.Text = g_Local.GetText("_#1310", "Cocher toute la colonne")
        Me.btn_Fermer.Text = g_Local.GetText("_#0367", "Fermer")
        Me.btn_Appliquer.Text = g_Local.GetText("_#1298", "Fermer et Appliquer")
    End Sub

    Private Sub Formulaire_Charger_Combos()
    End Sub

#End Region

#Region "Sub/Fonc Publiques"

    ''' <summary>
    ''' Returns True in every case. The order matters: the score combo is positioned from
    ''' _dv_MesureSelect before the saved values are applied, and the grid is loaded only after
    ''' _DefaultMeasure is known, so its highlight starts correct.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_frmCube As frmCube) As Boolean
        Formulaire_Configurer = True

        Me._frmCube = p_frmCube

        Me._Win_Cube = Me._frmCube._Win_Cube

        Me.Mesure_Charger_Combobox()
        ' SelectedIndex is still -1 at this point, so this either selects the first selected
        ' measure or disables the combo when nothing is selected.
        Me.Mesure_Positionner_cbo_MesureScore()
        Me.Mesure_Charger_Treeview_Dispo()
        Me.Mesure_Charger_Treeview_Select()

        With Me._Win_Cube
            Try
                ' If assigning the saved default throws, the first plain measure is used instead.
                Me.cbo_MesureRef.SelectedValue = ._Config_DefaultMeasure

            Catch ex As Exception
                Me.cbo_MesureRef.SelectedIndex = 0
            End Try
            Try
                ' If assigning the saved score measure throws, the combo is left with no
                ' selection, which is later saved as an empty string.
                Me.cbo_MesureScore.SelectedValue = ._Config_ScoreMeasure
            Catch ex As Exception
                Me.cbo_MesureScore.SelectedIndex = -1
            End Try
            ' Taken from the combo rather than the config, so it reflects any fallback applied
            ' just above.
            Me._DefaultMeasure = Me.cbo_MesureRef.SelectedValue

        End With

        Me.Comparatif_Charger_Grille()

        Me.Formulaire_Agencer()

        Me._FormulaireCharge = True
    End Function

    ''' <summary>
    ''' Saves in two stages. First the combo choices go to the cube window. Then Dispo is rebuilt as
    ''' a full copy of Ref and Select as an empty clone, and each previously selected field is moved
    ''' across with its PositionSelect. For example, with Ref holding A, B and C and the selection
    ''' C(0), A(1), the result is Dispo = B and Select = C(0), A(1).
    ''' </summary>
    Private Function Formulaire_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean
        If (Me.Formulaire_Saisie_Valider() = False) Then Return False

        With Me._Win_Cube
            ' With no default picked, the first entry of the combo is forced, so a default is
            ' written whenever the combo has items.
            If (Me.cbo_MesureRef.SelectedIndex = -1) Then
                Me.cbo_MesureRef.SelectedIndex = 0
            End If
            ._Config_DefaultMeasure = CStr(Me.cbo_MesureRef.SelectedValueMember)
            If (Me.cbo_MesureScore.SelectedIndex > -1) Then
                ._Config_ScoreMeasure = CStr(Me.cbo_MesureScore.SelectedValueMember)
            Else
                ._Config_ScoreMeasure = ""
            End If
        End With
        ' Commits pending edits on Ref, such as grid checkbox changes, before it is copied below,
        ' so the copies carry unchanged row states.
        Me._frmCube._dt_MesureRef.AcceptChanges()

        With Me._frmCube
            Dim l_rows_selected() As dsCubeConfig.dtCubeMesureRow
            Dim l_SelectedRow As dsCubeConfig.dtCubeMesureRow
            Dim l_RowInMesureSelectTable As dsCubeConfig.dtCubeMesureRow

            ' The selected rows are captured first, because _dt_MesureSelect is replaced by a new
            ' table a few lines later.
            l_rows_selected = CType(._dt_MesureSelect.Select(), dsCubeConfig.dtCubeMesureRow())

            ' Copy brings schema and data, while Clone brings schema only, so every measure starts
            ' out available and the selection starts empty.
            ._dt_MesureDispo = CType(._dt_MesureRef.Copy(), dtCubeMesureDataTable)
            ._dt_MesureDispo.TableName = "_dt_MesureDispo"

            ._dt_MesureSelect = CType(._dt_MesureRef.Clone(), dtCubeMesureDataTable)
            ._dt_MesureSelect.TableName = "_dt_MesureSelect"
            ' A new view is needed because the old one still points at the replaced table.
            ._dv_MesureSelect = New DataView(._dt_MesureSelect)
            ._dv_MesureSelect.Sort = "PositionSelect"

            For Each l_SelectedRow In l_rows_selected
                ' Primary-key lookup by FieldName; a selected field that no longer exists in Ref
                ' is dropped from the selection.
                l_RowInMesureSelectTable = CType(._dt_MesureDispo.Rows.Find(l_SelectedRow.FieldName), dsCubeConfig.dtCubeMesureRow)
                If Not (l_RowInMesureSelectTable Is Nothing) Then
                    ' The position is set on the Dispo row before ImportRow so that the imported
                    ' copy carries it; the original row is then removed from Dispo.
                    l_RowInMesureSelectTable.PositionSelect = l_SelectedRow.PositionSelect
                    ._dt_MesureSelect.ImportRow(l_RowInMesureSelectTable)
                    ._dt_MesureDispo.Rows.Remove(l_RowInMesureSelectTable)
                End If
            Next
        End With

        Return True
    End Function

    ''' <summary>
    ''' Gate for the save: returning False stops Formulaire_Saisie_Enregistrer and makes OnClosing
    ''' cancel the close.
    ''' </summary>
    Private Function Formulaire_Saisie_Valider() As Boolean
        Return True
    End Function

    Private Sub Formulaire_Agencer()
    End Sub

    ''' <summary>
    ''' The filter keeps only measures with an empty operat (not calculated) whose field name does
    ''' not start with mesure_gen. The column name is read from Dispo's typed column, which is valid
    ''' because all these tables share the Ref schema.
    ''' </summary>
    Private Sub Mesure_Charger_Combobox()
        Dim l_dv_MesureSimple As New DataView
        l_dv_MesureSimple.Table = Me._frmCube._dt_MesureRef
        l_dv_MesureSimple.RowFilter = "[operat]='' AND " & Me._frmCube._dt_MesureDispo.FieldNameColumn.ColumnName & " NOT LIKE 'mesure_gen%'"
        l_dv_MesureSimple.Sort = "PositionDispo"
        Me._dt_MesureSimple = l_dv_MesureSimple.ToTable

        With Me.cbo_MesureRef
            .DataSource = Me._dt_MesureSimple
            .DisplayMember = Me._frmCube._dt_MesureDispo.LongNameColumn.ColumnName
            .ValueMember = Me._frmCube._dt_MesureDispo.FieldNameColumn.ColumnName
        End With
    End Sub

    ''' <summary>
    ''' Builds two expanded roots, "mes" and "mesgen", and fills each one recursively from the group
    ''' rows whose parent is the root key; Sort then applies the sorter installed at initialization.
    ''' </summary>
    Private Sub Mesure_Charger_Treeview_Dispo()
        Me.tvw_MesureDispo.SuspendLayout()

        Me._Node_mes = Me.tvw_MesureDispo.Nodes.Add("mes", g_Local.GetText("_#1263", "Mesures du cube"))
        _Node_mes.Tag = "1"
        Me._Node_mes.Expand()
        Me._Node_mes.ImageIndex = _cIndex_Groupe_Std_Deploye
        Me._Node_mes.SelectedImageIndex = _cIndex_Groupe_Std_Deploye

        Me.Mesure_Charger_Treeview_Dispo_Groupe(Me._Node_mes.Nodes, "mes")

        Me._Node_mesgen = Me.tvw_MesureDispo.Nodes.Add("mesgen", g_Local.GetText("_#1262", "Mesures agrégées génériques"))
        Me._Node_mesgen.Tag = "2"
        Me._Node_mesgen.Expand()
        Me._Node_mesgen.ImageIndex = _cIndex_Groupe_Std_Deploye
        Me._Node_mesgen.SelectedImageIndex = _cIndex_Groupe_Std_Deploye

        Me.Mesure_Charger_Treeview_Dispo_Groupe(Me._Node_mesgen.Nodes, "mesgen")
        Me.tvw_MesureDispo.Sort()

        Me.tvw_MesureDispo.ResumeLayout()

    End Sub

    ''' <summary>
    ''' Recursive. It adds the child groups of p_GroupName (ordered by position) and then its direct
    ''' measures (ordered by PositionDispo) from the full reference list, so measures that are
    ''' already selected also appear, colored. Because the flag is reset after the group loop, the
    ''' return value reflects only direct measures: True if the group has none, or if one of them is
    ''' selected. A group made only of subgroups therefore returns True, and its parent expands it.
    ''' </summary>
    Private Function Mesure_Charger_Treeview_Dispo_Groupe(ByVal p_ColNodes As TreeNodeCollection, ByVal p_GroupName As String) As Boolean
        Dim l_SubGroup_Contains_Measure As Boolean
        Dim l_Node_GroupeMesure As TreeNode
        Dim l_Row_MesureRef As dtCubeMesureRow
        Dim l_Row_CatGroup As ReflexClient.StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_Rows_CatGroup() As ReflexClient.StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_Rows_Mesure() As dtCubeMesureRow

        ' Quotes are doubled to keep the filter literal valid, and isnull maps a null parent or
        ' group to '' so root-level rows match.
        l_Rows_CatGroup = CType(Me._frmCube._dt_CatGroupe.Select("isnull(parentname,'')='" & Replace(p_GroupName, "'", "''") & "'", "position"), dtCubeGroupeRow())
        l_Rows_Mesure = CType(Me._frmCube._dt_MesureRef.Select("isnull(groupname,'')='" & Replace(p_GroupName, "'", "''") & "'", "PositionDispo"), dtCubeMesureRow())

        For Each l_Row_CatGroup In l_Rows_CatGroup

            l_Node_GroupeMesure = p_ColNodes.Add(l_Row_CatGroup.GroupName, l_Row_CatGroup.LongName)
            l_Node_GroupeMesure.Tag = l_Row_CatGroup.Position
            l_SubGroup_Contains_Measure = Mesure_Charger_Treeview_Dispo_Groupe(l_Node_GroupeMesure.Nodes, l_Row_CatGroup.GroupName)

            ' A group with neither subgroups nor measures is removed, so empty categories never
            ' show.
            If l_Node_GroupeMesure.Nodes.Count = 0 Then
                p_ColNodes.Remove(l_Node_GroupeMesure)
            ElseIf l_SubGroup_Contains_Measure Then
                l_Node_GroupeMesure.Expand()
                l_Node_GroupeMesure.ImageIndex = IIf(l_Row_CatGroup.Standard, _cIndex_Groupe_Std_Deploye, _cIndex_Groupe_Spe_Deploye)
                l_Node_GroupeMesure.SelectedImageIndex = l_Node_GroupeMesure.ImageIndex
            Else
                l_Node_GroupeMesure.Collapse()
                l_Node_GroupeMesure.ImageIndex = IIf(l_Row_CatGroup.Standard, _cIndex_Groupe_Std_Reduit, _cIndex_Groupe_Spe_Reduit)
                l_Node_GroupeMesure.SelectedImageIndex = l_Node_GroupeMesure.ImageIndex
            End If
        Next

        l_SubGroup_Contains_Measure = False
        For Each l_Row_MesureRef In l_Rows_Mesure
            ' "//" in long names is shown as a space here, in the selected tree and in the grid.
            l_Node_GroupeMesure = p_ColNodes.Add(l_Row_MesureRef.FieldName, l_Row_MesureRef.LongName.Replace("//", " "))
            l_Node_GroupeMesure.Tag = l_Row_MesureRef.PositionDispo
            l_Node_GroupeMesure.ImageIndex = IIf(l_Row_MesureRef.Standard, _cIndex_Mesure_Std, _cIndex_Mesure_Spe)
            l_Node_GroupeMesure.SelectedImageIndex = l_Node_GroupeMesure.ImageIndex
            l_Node_GroupeMesure.ToolTipText = l_Row_MesureRef.FieldName

            ' Selected measures are colored like in Mesure_Ajouter: plain ones with the cube's
            ' ColumnLevel2 back color, calculated ones (non-empty Operat) with
            ' _Color_Mesure_Calculee.
            If Me._frmCube._dt_MesureSelect.ExistsFieldName(l_Row_MesureRef.FieldName) Then
                If l_Row_MesureRef.Operat = "" Then
                    l_Node_GroupeMesure.BackColor = Me._frmCube.vs_Cube.ColumnLevel2.Style.BackColor
                    l_Node_GroupeMesure.ForeColor = Color.Black
                Else
                    l_Node_GroupeMesure.BackColor = Me._frmCube._Color_Mesure_Calculee
                    l_Node_GroupeMesure.ForeColor = Color.Black
                End If
                l_SubGroup_Contains_Measure = True
            End If
        Next

        Return (l_Rows_Mesure.Length = 0 Or l_SubGroup_Contains_Measure)
    End Function

    ''' <summary>
    ''' One node per selected row; the installed sorter, not table order, fixes the final order.
    ''' </summary>
    Private Sub Mesure_Charger_Treeview_Select()
        Me.tvw_MesureSelect.SuspendLayout()

        For Each l_row_champ As dtCubeMesureRow In Me._frmCube._dt_MesureSelect.Rows
            Me.Mesure_Ajouter_Node_Treeview_Select(l_row_champ)
        Next

        Me.tvw_MesureSelect.Sort()
        Me.tvw_MesureSelect.ResumeLayout()
    End Sub

    Private Sub Mesure_Ajouter_Node_Treeview_Select(ByVal p_row_champ As dtCubeMesureRow)
        ' The node key is the FieldName, which Remove, Find and reorder rely on; the Tag mirrors
        ' PositionSelect and is read back with Val.
        Dim l_Node_champ As TreeNode = Me.tvw_MesureSelect.Nodes.Add(p_row_champ.FieldName, p_row_champ.LongName)
        l_Node_champ.Tag = p_row_champ.PositionSelect
        l_Node_champ.ImageIndex = IIf(p_row_champ.Standard, _cIndex_Mesure_Std, _cIndex_Mesure_Spe)
        l_Node_champ.SelectedImageIndex = l_Node_champ.ImageIndex
        l_Node_champ.ToolTipText = p_row_champ.FieldName
    End Sub

    ''' <summary>
    ''' Three cases. With no selected measures, the combo is rebound empty, disabled and cleared. If
    ''' a value was chosen, it is kept when still among the selected measures, otherwise the first
    ''' is taken. With nothing chosen, the first is taken. For example, if the score measure X is
    ''' removed from the selection, Contains fails and index 0 is chosen.
    ''' </summary>
    Private Sub Mesure_Positionner_cbo_MesureScore()
        Dim l_MesureScore As String = ""

        With Me.cbo_MesureScore
            If Me._frmCube._dv_MesureSelect.Count = 0 Then
                Me.Mesure_Connecter_cbo_MesureScore()
                .Enabled = False
                .SelectedIndex = -1

            ElseIf .SelectedIndex > -1 Then
                l_MesureScore = Me.cbo_MesureScore.SelectedValueMember
                Me.Mesure_Connecter_cbo_MesureScore()
                .Enabled = True
                If Me._dt_MesureScore.Rows.Contains(l_MesureScore) Then
                    .SelectedValue = l_MesureScore
                Else
                    .SelectedIndex = 0
                End If
            Else
                Me.Mesure_Connecter_cbo_MesureScore()
                .Enabled = True
                .SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub Mesure_Connecter_cbo_MesureScore()
        With Me.cbo_MesureScore
            ' ToTable copies the view in PositionSelect order, so the combo lists measures in
            ' selection order; the key on column 0 is what Rows.Contains in the caller matches
            ' against.
            Me._dt_MesureScore = Me._frmCube._dv_MesureSelect.ToTable
            Me._dt_MesureScore.PrimaryKey = New DataColumn(0) {Me._dt_MesureScore.Columns.Item(0)}
            .DataSource = Me._dt_MesureScore
            .DisplayMember = Me._frmCube._dt_MesureDispo.LongNameColumn.ColumnName
            .ValueMember = Me._frmCube._dt_MesureDispo.FieldNameColumn.ColumnName
        End With
    End Sub

    ''' <summary>
    ''' Collects leaf node names depth-first in tree order, so a group yields all of its leaves. A
    ''' leaf is kept only while its field is still in _dt_MesureDispo, so already-selected measures
    ''' are skipped.
    ''' </summary>
    Private Sub Mesure_Ajouter_Node_Treeview_Dispo(ByRef p_Tab As ArrayList, ByVal p_Node As TreeNode)
        Dim l_fld As String
        Dim l_SubNode As TreeNode

        If p_Node.GetNodeCount(True) > 0 Then
            For Each l_SubNode In p_Node.Nodes
                Me.Mesure_Ajouter_Node_Treeview_Dispo(p_Tab, l_SubNode)
            Next
        Else
            l_fld = p_Node.Name()
            If Me._frmCube._dt_MesureDispo.Rows.Contains(l_fld) Then
                p_Tab.Add(l_fld)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Appends each available field to the end of the selection. For example, with 3 selected rows
    ''' (0 to 2), adding B then D gives B = 3 and D = 4. Names not found in Dispo are skipped, which
    ''' also drops duplicates in p_Items after their first move. The available tree keeps the node
    ''' and only recolors it.
    ''' </summary>
    Private Sub Mesure_Ajouter(ByVal p_Items As ArrayList)
        Dim fld_Dispo As String
        Dim fld_Select As String
        Dim l_ren_Mesure_Select As Int32
        Dim l_MesureInSelect As dtCubeMesureRow
        Dim l_Operand_MesSel As String
        Dim l_Tab_Nodes() As TreeNode

        ' Starting at Count - 1 assumes that existing positions run 0 to Count - 1, which
        ' Mesure_Retirer keeps true by renumbering.
        l_ren_Mesure_Select = Me._frmCube._dt_MesureSelect.Rows.Count - 1

        Me.tvw_MesureSelect.SuspendLayout()

        For Each fld_Dispo In p_Items
            l_MesureInSelect = CType(Me._frmCube._dt_MesureDispo.Rows.Find(fld_Dispo), dtCubeMesureRow)
            If Not l_MesureInSelect Is Nothing Then
                fld_Select = l_MesureInSelect.FieldName
                l_ren_Mesure_Select = l_ren_Mesure_Select + 1
                l_MesureInSelect.PositionSelect = l_ren_Mesure_Select
                l_Operand_MesSel = l_MesureInSelect.Operat

                ' The row's long name is cleaned before import, so the selected copy and its node
                ' both show spaces.
                l_MesureInSelect.LongName = l_MesureInSelect.LongName.Replace("//", " ")
                Me.Mesure_Ajouter_Node_Treeview_Select(l_MesureInSelect)

                l_Tab_Nodes = Me.tvw_MesureDispo.Nodes.Find(fld_Select, True)
                If l_Tab_Nodes.Length > 0 Then
                    If l_Operand_MesSel = "" Then
                        Me.tvw_MesureDispo.SetNodeBackColor(l_Tab_Nodes(0), Me._frmCube.vs_Cube.ColumnLevel2.Style.BackColor)
                    Else
                        Me.tvw_MesureDispo.SetNodeBackColor(l_Tab_Nodes(0), Me._frmCube._Color_Mesure_Calculee)
                    End If
                End If
                ' ImportRow copies the row into Select and Remove then detaches the Dispo
                ' original, so a field is never in both tables.
                Me._frmCube._dt_MesureSelect.ImportRow(l_MesureInSelect)
                Me._frmCube._dt_MesureDispo.Rows.Remove(l_MesureInSelect)
            End If
        Next
        ' AcceptChanges commits the imported rows, so their row state does not stay Added.
        Me._frmCube._dt_MesureSelect.AcceptChanges()
        Me._frmCube._dt_MesureDispo.AcceptChanges()

        Me.tvw_MesureSelect.Sort()

        Me.tvw_MesureSelect.ResumeLayout()

        ' The selection changed, so the score combo is rebuilt and its value revalidated.
        Me.Mesure_Positionner_cbo_MesureScore()
        Me.btn_Fermer.Focus()
    End Sub

    ''' <summary>
    ''' Moves each field back to Dispo with PositionSelect reset to 0 and restores the default back
    ''' color of its available node. It then renumbers the remaining selection contiguously. For
    ''' example, A0 B1 C2 D3 with B removed becomes A0 C1 D2, and the node Tags are updated to
    ''' match.
    ''' </summary>
    Private Sub Mesure_Retirer(ByVal p_Items As ArrayList)
        Dim ret_Mesure_Select As Int32
        Dim l_item As Object
        Dim l_MesureInSelect As dtCubeMesureRow
        Dim l_fld_Mesure_Select As String
        Dim l_Tab_Nodes() As TreeNode

        ret_Mesure_Select = -1

        Me.tvw_MesureSelect.SuspendLayout()
        ' The multi-selection list is cleared before its nodes are deleted from the tree.
        Me.tvw_MesureSelect.SelectedNodesList.Clear()

        For Each l_item In p_Items
            l_MesureInSelect = Me._frmCube._dt_MesureSelect.Rows.Find(l_item)
            If Not l_MesureInSelect Is Nothing Then
                Me.tvw_MesureSelect.Nodes.RemoveByKey(l_MesureInSelect.FieldName)

                l_MesureInSelect.PositionSelect = 0
                l_Tab_Nodes = Me.tvw_MesureDispo.Nodes.Find(l_MesureInSelect.FieldName, True)
                If l_Tab_Nodes.Length > 0 Then
                    Me.tvw_MesureDispo.SetNodeBackColor(l_Tab_Nodes(0), Me.tvw_MesureDispo.BackColor)
                End If

                Me._frmCube._dt_MesureDispo.ImportRow(l_MesureInSelect)
                Me._frmCube._dt_MesureSelect.Rows.Remove(l_MesureInSelect)
            End If
        Next

        ' Names are collected first because the loop below changes PositionSelect, the sort key of
        ' _dv_MesureSelect, which would reorder the view during enumeration.
        Dim l_Col_MesureSelect As New List(Of String)
        For Each l_MeasureView As DataRowView In Me._frmCube._dv_MesureSelect
            l_Col_MesureSelect.Add(CStr(l_MeasureView.Row(Me._frmCube._dt_MesureDispo.FieldNameColumn.ColumnName)))
        Next

        For Each l_fld_Mesure_Select In l_Col_MesureSelect
            l_MesureInSelect = Me._frmCube._dt_MesureSelect.FindByFieldName(l_fld_Mesure_Select)
            If Not (l_MesureInSelect Is Nothing) Then
                ret_Mesure_Select = ret_Mesure_Select + 1
                l_MesureInSelect.PositionSelect = ret_Mesure_Select
                l_Tab_Nodes = Me.tvw_MesureSelect.Nodes.Find(l_fld_Mesure_Select, False)
                If l_Tab_Nodes.Length > 0 Then l_Tab_Nodes(0).Tag = ret_Mesure_Select
            End If
        Next
        Me._frmCube._dt_MesureSelect.AcceptChanges()
        Me._frmCube._dt_MesureDispo.AcceptChanges()

        Me.tvw_MesureSelect.ResumeLayout()

        Me.Mesure_Positionner_cbo_MesureScore()
        Me.btn_Fermer.Focus()
    End Sub

    ''' <summary>
    ''' Moves the selected nodes one step. Moving down processes them from the highest position and
    ''' moving up from the lowest, so adjacent selected nodes shift as a block without swapping with
    ''' each other. It stops at the first node that cannot move. For example, with selected
    ''' positions 1 and 2 moved up, 1 swaps to 0 and then 2 swaps to 1. With 3 and 4 moved down out
    ''' of 5, 4 is already last, so nothing moves.
    ''' </summary>
    Public Sub Mesure_Echanger_Ordre(ByVal p_Descendre As Boolean)
        Dim l_MesureSelect_Sort_Visual As New SortedList(Of Integer, TreeNode)
        Dim l_node As TreeNode
        Dim ind_node As Integer
        Dim l_Result As Boolean

        If Me.tvw_MesureSelect.SelectedNodesList.Count = 0 Then Return

        Me.tvw_MesureSelect.SuspendLayout()

        'Fill sorted List with current order and selected nodes
        For Each l_node In Me.tvw_MesureSelect.SelectedNodesList
            ' SortedList.Add throws on a duplicate key, so selected nodes must have distinct Tag
            ' positions.
            l_MesureSelect_Sort_Visual.Add(Val(l_node.Tag), l_node)
        Next

        If p_Descendre Then
            For ind_node = l_MesureSelect_Sort_Visual.Count - 1 To 0 Step -1
                l_node = l_MesureSelect_Sort_Visual.Values.Item(ind_node)
                l_Result = Me.Mesure_Echanger_Ordre_1_Item(p_Descendre, l_node)
                If Not l_Result Then Exit For
            Next
        Else
            For ind_node = 0 To l_MesureSelect_Sort_Visual.Count - 1
                l_node = l_MesureSelect_Sort_Visual.Values.Item(ind_node)
                l_Result = Me.Mesure_Echanger_Ordre_1_Item(p_Descendre, l_node)
                If Not l_Result Then Exit For
            Next
        End If

        Me._frmCube._dt_MesureSelect.AcceptChanges()
        Me.tvw_MesureSelect.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Swaps positions with the visual neighbour (NextNode or PrevNode) in both the row and the
    ''' Tag. It returns False at either end, and the end checks assume positions run from 0 to Count
    ''' - 1.
    ''' </summary>
    Private Function Mesure_Echanger_Ordre_1_Item(ByVal p_Descendre As Boolean, ByRef p_Node_A As TreeNode) As Boolean
        Dim l_Position_Node_A As Integer
        Dim l_Position_Node_B As Integer
        Dim l_Node_B As TreeNode

        l_Position_Node_A = CInt(Val(p_Node_A.Tag))
        If l_Position_Node_A = 0 And Not p_Descendre Then Return False
        If l_Position_Node_A = Me.tvw_MesureSelect.Nodes.Count - 1 And p_Descendre Then Return False

        l_Node_B = CType(IIf(p_Descendre, p_Node_A.NextNode, p_Node_A.PrevNode), TreeNode)
        If l_Node_B Is Nothing Then Return False

        l_Position_Node_B = CInt(Val(l_Node_B.Tag))

        Me.Mesure_Changer_Index(p_Node_A, l_Position_Node_B)
        Me.Mesure_Changer_Index(l_Node_B, l_Position_Node_A)

        ' Re-sorting after each swap keeps NextNode and PrevNode correct for the next node the
        ' caller processes.
        Me.tvw_MesureSelect.Sort()

        Return True
    End Function

    ''' <summary>
    ''' Keeps the row's PositionSelect and the node Tag equal; if the field is not in Select,
    ''' neither is changed.
    ''' </summary>
    Private Sub Mesure_Changer_Index(ByRef p_Node As TreeNode, ByVal p_Position As Integer)
        Dim l_MesureInSelect As dtCubeMesureRow = Me._frmCube._dt_MesureSelect.FindByFieldName(p_Node.Name)
        If Not l_MesureInSelect Is Nothing Then
            l_MesureInSelect.PositionSelect = p_Position
            p_Node.Tag = p_Position
        End If
    End Sub

    ''' <summary>
    ''' Sends the selected block to the top or bottom, keeping its internal order, and renumbers
    ''' every node from 0. For example, with A0 B1 C2 D3 and A and C selected, moving to the bottom
    ''' gives B0 D1 A2 C3, and moving to the top gives A0 C1 B2 D3.
    ''' </summary>
    Private Sub Mesure_Placer_Extremite(ByVal p_Descendre As Boolean)
        Dim l_MesureSelect_Sort_Visual_Moved As New SortedList(Of Integer, TreeNode)
        Dim l_MesureSelect_Sort_Autres As New SortedList(Of Integer, TreeNode)
        Dim l_node As TreeNode
        Dim ret As Integer
        Dim ind_node_Autre As Integer
        Dim ind_node_Moved As Integer

        ret = -1

        If Me.tvw_MesureSelect.SelectedNodesList.Count = 0 Then Return

        Me.tvw_MesureSelect.SuspendLayout()

        'Fill sorted List with current order and selected nodes
        For Each l_node In Me.tvw_MesureSelect.SelectedNodesList
            l_MesureSelect_Sort_Visual_Moved.Add(Val(l_node.Tag), l_node)
        Next

        ' Every unselected node goes in the second list, keyed by its current position, so the
        ' others keep their relative order.
        For Each l_node In Me.tvw_MesureSelect.Nodes
            If Not l_MesureSelect_Sort_Visual_Moved.ContainsKey(Val(l_node.Tag)) Then
                l_MesureSelect_Sort_Autres.Add(Val(l_node.Tag), l_node)
            End If
        Next

        If Not p_Descendre Then
            For ind_node_Moved = 0 To l_MesureSelect_Sort_Visual_Moved.Count - 1
                l_node = l_MesureSelect_Sort_Visual_Moved.Values.Item(ind_node_Moved)
                ret = ret + 1
                Me.Mesure_Changer_Index(l_node, ret)
            Next
        End If

        For ind_node_Autre = 0 To l_MesureSelect_Sort_Autres.Count - 1
            l_node = l_MesureSelect_Sort_Autres.Values.Item(ind_node_Autre)
            ret = ret + 1
            Me.Mesure_Changer_Index(l_node, ret)
        Next

        If p_Descendre Then
            For ind_node_Moved = 0 To l_MesureSelect_Sort_Visual_Moved.Count - 1
                l_node = l_MesureSelect_Sort_Visual_Moved.Values.Item(ind_node_Moved)
                ret = ret + 1
                Me.Mesure_Changer_Index(l_node, ret)
            Next
        End If

        Me._frmCube._dt_MesureSelect.AcceptChanges()
        Me.tvw_MesureSelect.Sort()
        Me.tvw_MesureSelect.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Creates 17 columns: 0 is the hidden FieldName, 1 is the read-only measure name, and 2 to 16
    ''' are checkbox columns bound by DataPropertyName to fields of the reference rows.
    ''' CellFormatting and the check buttons rely on these indices.
    ''' </summary>
    Private Sub Comparatif_Init_Grille()
        Dim columns(16) As DataGridViewColumn
        Dim k As Integer

        columns(0) = New DataGridViewTextBoxColumn
        columns(0).SortMode = DataGridViewColumnSortMode.NotSortable
        columns(1) = New DataGridViewTextBoxColumn
        columns(1).SortMode = DataGridViewColumnSortMode.NotSortable
        For k = 2 To columns.GetUpperBound(0)
            columns(k) = New DataGridViewCheckBoxColumn
            columns(k).SortMode = DataGridViewColumnSortMode.NotSortable
        Next

        With Me.gri_ListeComp
            .Columns.AddRange(columns)
            .GridColor = Color.Green
            .ReadOnly = False
            ' ColumnHeaderSelect lets a header click select a whole column, which the check and
            ' uncheck buttons then read through SelectedCells(0).
            .SelectionMode = DataGridViewSelectionMode.ColumnHeaderSelect
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .MultiSelect = False
            .RowHeadersVisible = False
            .AllowUserToOrderColumns = True
            .CellBorderStyle = DataGridViewCellBorderStyle.Single
        End With

        With columns(0)
            .DataPropertyName = "FieldName"
            .Visible = False
        End With

        With columns(1)
            .HeaderText = g_Local.GetText("_#0757", "Mesure")
            .DataPropertyName = "MeasureName"
            .ReadOnly = True
            .Width = 140
        End With

        With columns(2)
            .HeaderText = g_Local.GetText("_#1214", "Total cumulé Année N")
            .DataPropertyName = "Cumul_N"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(3)
            .HeaderText = g_Local.GetText("_#0758", "Répartition Année N")
            .DataPropertyName = "Repart_N"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(4)
            .HeaderText = g_Local.GetText("_#1215", "Répartition cumulée Année N")
            .DataPropertyName = "RepartCumul_N"
            .ReadOnly = False
            .Width = 64
        End With


        With columns(5)
            .HeaderText = g_Local.GetText("_#1216", "Total cumulé Année N-1")
            .DataPropertyName = "Cumul_N1"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(6)
            .HeaderText = g_Local.GetText("_#0759", "Répartition Année N-1")
            .DataPropertyName = "Repart_N1"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(7)
            .HeaderText = g_Local.GetText("_#1217", "Répartition cumulée Année N-1")
            .DataPropertyName = "RepartCumul_N1"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(8)
            .HeaderText = g_Local.GetText("_#1218", "Total cumulé Année N-2")
            .DataPropertyName = "Cumul_N2"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(9)
            .HeaderText = g_Local.GetText("_#0760", "Répartition Année N-2")
            .DataPropertyName = "Repart_N2"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(10)
            .HeaderText = g_Local.GetText("_#1219", "Répartition cumulée Année N-2")
            .DataPropertyName = "RepartCumul_N2"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(11)
            .HeaderText = g_Local.GetText("_#0761", "Progression val.N/N-1")
            .DataPropertyName = "Prog_N_N1"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(12)
            .HeaderText = g_Local.GetText("_#0762", "Progression val.N/N-2")
            .DataPropertyName = "Prog_N_N2"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(13)
            .HeaderText = g_Local.GetText("_#0763", "Progression val.N-1/N-2")
            .DataPropertyName = "Prog_N1_N2"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(14)
            .HeaderText = g_Local.GetText("_#0764", "Progression % N/N-1")
            .DataPropertyName = "Prog_N_N1_pourcent"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(15)
            .HeaderText = g_Local.GetText("_#0765", "Progression % N/N-2")
            .DataPropertyName = "Prog_N_N2_pourcent"
            .ReadOnly = False
            .Width = 64
        End With

        With columns(16)
            .HeaderText = g_Local.GetText("_#0766", "Progression % N-1/N-2")
            .DataPropertyName = "Prog_N1_N2_pourcent"
            .ReadOnly = False
            .Width = 64
        End With
    End Sub

    ''' <summary>
    ''' Generic measures are filtered out, and the rows follow the same PositionDispo order as the
    ''' available list.
    ''' </summary>
    Private Sub Comparatif_Charger_Grille()
        Me._dv_MesureComp = New DataView(Me._frmCube._dt_MesureRef)
        Me._dv_MesureComp.RowFilter = "Generic=False"
        Me._dv_MesureComp.Sort = "PositionDispo"
        Me.gri_ListeComp.DataSource = Me._dv_MesureComp
    End Sub


#End Region

#Region "Interface Utilisateur"

    ''' <summary>
    ''' Column 1 shows "//" as a space. Every cell of the row whose hidden FieldName equals
    ''' _DefaultMeasure gets a yellow back color.
    ''' </summary>
    Private Sub gri_ListeComp_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles gri_ListeComp.CellFormatting
        If e.ColumnIndex = 1 Then
            e.Value = CStr(e.Value).Replace("//", " ")
        End If
        If Me.gri_ListeComp.Rows(e.RowIndex).Cells(0).Value = Me._DefaultMeasure Then
            e.CellStyle.BackColor = Color.LemonChiffon
        End If
    End Sub

    ''' <summary>
    ''' Uses the column of the first selected cell; columns 0 and 1 are ignored, and every row's
    ''' cell in that column is set to False.
    ''' </summary>
    Private Sub btn_Comp_Decocher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comp_Decocher.Click
        Dim i As Integer
        Dim l_Cell As DataGridViewCell

        If Me.gri_ListeComp.SelectedCells.Count = 0 Then Return

        l_Cell = Me.gri_ListeComp.SelectedCells(0)
        If l_Cell.ColumnIndex < 2 Then Return

        For i = 0 To Me.gri_ListeComp.Rows.Count - 1
            Me.gri_ListeComp.Rows(i).Cells(l_Cell.ColumnIndex).Value = False
        Next
    End Sub

    ''' <summary>
    ''' Same as the uncheck button but sets every cell of the chosen column to True.
    ''' </summary>
    Private Sub btn_Comp_cocher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Comp_Cocher.Click
        Dim i As Integer
        Dim l_Cell As DataGridViewCell

        If Me.gri_ListeComp.SelectedCells.Count = 0 Then Return

        l_Cell = Me.gri_ListeComp.SelectedCells(0)
        If l_Cell.ColumnIndex < 2 Then Return

        For i = 0 To Me.gri_ListeComp.Rows.Count - 1
            Me.gri_ListeComp.Rows(i).Cells(l_Cell.ColumnIndex).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Keeps the grid highlight key in step with the default measure combo.
    ''' </summary>
    Private Sub cbo_MesureRef_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_MesureRef.SelectedIndexChanged
        Me._DefaultMeasure = CType(Me.cbo_MesureRef.SelectedValueMember, String)
    End Sub


    ''' <summary>
    ''' Each selected node contributes its available leaves, so selecting a group adds every
    ''' available measure under it.
    ''' </summary>
    Private Sub btn_ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles btn_Ajouter.Click
        Dim l_MesureDispo As New ArrayList
        Dim l_SelectedNode As TreeNode

        'L'ordre de sélection des champs est propre à l'utilisateur. Pour respecter cet ordre:
        '   on ne travaille pas avec les nodes et les tags dans les treeviews
        '   trie des nodes selectionnés

        If Me.tvw_MesureDispo.SelectedNodesList.Count > 0 Then
            For Each l_SelectedNode In Me.tvw_MesureDispo.SelectedNodesList
                Me.Mesure_Ajouter_Node_Treeview_Dispo(l_MesureDispo, l_SelectedNode)
            Next
            Me.Mesure_Ajouter(l_MesureDispo)
        End If
        Me.btn_Ajouter.Focus()
    End Sub

    ''' <summary>
    ''' Takes every row of Dispo, so the new measures are appended in the table's row order.
    ''' </summary>
    Private Sub btn_toutAjouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToutAjouter.Click
        Dim l_MesureDispo As New ArrayList
        Dim l_MesureRow As DataRow

        For Each l_MesureRow In Me._frmCube._dt_MesureDispo.Rows
            l_MesureDispo.Add(l_MesureRow("FieldName"))
        Next

        Me.Mesure_Ajouter(l_MesureDispo)
        Me.btn_ToutAjouter.Focus()
    End Sub

    ''' <summary>
    ''' Node names are the FieldName keys that Mesure_Retirer looks up in Select.
    ''' </summary>
    Private Sub btn_retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Retirer.Click
        Dim l_MesureSelect As New ArrayList
        Dim l_SelectedNode As TreeNode

        If Me.tvw_MesureSelect.SelectedNodesList.Count > 0 Then
            For Each l_SelectedNode In Me.tvw_MesureSelect.SelectedNodesList
                l_MesureSelect.Add(l_SelectedNode.Name)
            Next

            Me.Mesure_Retirer(l_MesureSelect)
        End If
        Me.btn_Retirer.Focus()
    End Sub

    ''' <summary>
    ''' Collects every selected field from the table rather than from the tree.
    ''' </summary>
    Private Sub btn_toutRetirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToutRetirer.Click
        Dim l_MesureSelect As New ArrayList
        Dim l_MesureRow As DataRow

        For Each l_MesureRow In Me._frmCube._dt_MesureSelect.Rows
            l_MesureSelect.Add(l_MesureRow("FieldName"))
        Next

        Me.Mesure_Retirer(l_MesureSelect)
        Me.btn_ToutRetirer.Focus()
    End Sub

    Private Sub btn_Monter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Monter.Click
        Me.Mesure_Echanger_Ordre(False)
    End Sub

    Private Sub btn_Descendre_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Descendre.Click
        Me.Mesure_Echanger_Ordre(True)
    End Sub

    Private Sub btn_Premier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Premier.Click
        Me.Mesure_Placer_Extremite(False)
    End Sub

    Private Sub btn_Dernier_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Dernier.Click
        Me.Mesure_Placer_Extremite(True)
    End Sub

    ''' <summary>
    ''' Only sets the flag; the save happens in OnClosing.
    ''' </summary>
    Private Sub btn_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' The Apply flag makes OnClosing return Retry after a successful save.
    ''' </summary>
    Private Sub btn_Appliquer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Appliquer.Click
        Me._Btn_Appliquer_clic = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Group and root nodes use icon indices below _cIndex_Mesure_Std, so only measure leaves react
    ''' to a double-click.
    ''' </summary>
    Private Sub tvw_MesureDispo_NodeMouseDoubleClick1(ByVal sender As Object, ByVal e As TreeNodeMouseClickEventArgs) Handles tvw_MesureDispo.NodeMouseDoubleClick
        Dim l_Mesure As New ArrayList

        If Me.tvw_MesureDispo.SelectedNode Is Nothing Then Exit Sub
        If Me.tvw_MesureDispo.SelectedNode.ImageIndex < _cIndex_Mesure_Std Then Exit Sub

        Me.Mesure_Ajouter_Node_Treeview_Dispo(l_Mesure, Me.tvw_MesureDispo.SelectedNode)

        Me.Mesure_Ajouter(l_Mesure)
    End Sub

    Private Sub lis_MesureSelect_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.btn_retirer_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The dragged node becomes the selection unless it already belongs to the multi-selection,
    ''' because the drop handler moves the current selection, not e.Item. A drag starts only for
    ''' nodes with children or measures that are still available.
    ''' </summary>
    Private Sub tvw_MesureDispo_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles tvw_MesureDispo.ItemDrag
        Dim l_Node As TreeNode
        Dim l_MesureKey As String

        If Control.MouseButtons = MouseButtons.Left Then
            l_Node = CType(e.Item, TreeNode)
            l_MesureKey = l_Node.Name
            If Not Me.tvw_MesureDispo.SelectedNodesList.Contains(l_Node) Then
                Me.tvw_MesureDispo.SelectedNode = l_Node
            End If

            If DirectCast(e.Item, TreeNode).Nodes.Count > 0 OrElse Me._frmCube._dt_MesureDispo.Rows.Contains(l_MesureKey) Then
                Me._DragObjectName = Me.tvw_MesureDispo.Name
                DoDragDrop(e.Item, DragDropEffects.Move)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as the available-tree drag, except that every selected node may be dragged.
    ''' </summary>
    Private Sub tvw_MesureSelect_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles tvw_MesureSelect.ItemDrag
        Dim l_Node As TreeNode
        Dim l_MesureKey As String

        If Control.MouseButtons = MouseButtons.Left Then
            l_Node = CType(e.Item, TreeNode)
            l_MesureKey = l_Node.Name
            If Not Me.tvw_MesureSelect.SelectedNodesList.Contains(l_Node) Then
                Me.tvw_MesureSelect.SelectedNode = l_Node
            End If

            Me._DragObjectName = Me.tvw_MesureSelect.Name
            DoDragDrop(e.Item, DragDropEffects.Move)
        End If

    End Sub

    ''' <summary>
    ''' Accepts only TreeNode payloads; other data gets no drop effect.
    ''' </summary>
    Private Sub tvw_DragEnter(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_MesureDispo.DragEnter, tvw_MesureSelect.DragEnter
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub


    Private Sub tvw_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_MesureSelect.DragOver, tvw_MesureDispo.DragOver
        e.Effect = DragDropEffects.Move
    End Sub

    ''' <summary>
    ''' Acts only when the drag came from the selected tree, and removes the whole current selection
    ''' of that tree.
    ''' </summary>
    Private Sub tvw_MesureDispo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_MesureDispo.DragDrop
        Dim l_SelectedNode As TreeNode
        Dim l_Mesures_Selectionnees As ArrayList = New ArrayList
        If e.Data.GetDataPresent(GetType(TreeNode)) AndAlso e.Effect = DragDropEffects.Move Then
            If Me._DragObjectName = Me.tvw_MesureSelect.Name Then
                'L'ordre de sélection des champs est propre à l'utilisateur. Pour respecter cet ordre:
                '   on ne travaille pas avec les nodes et les tags dans les treeviews
                '   trie des nodes selectionnés
                If Me.tvw_MesureSelect.SelectedNodesList.Count > 0 Then
                    For Each l_SelectedNode In Me.tvw_MesureSelect.SelectedNodesList
                        l_Mesures_Selectionnees.Add(l_SelectedNode.Name)
                    Next
                    Me.Mesure_Retirer(l_Mesures_Selectionnees)
                End If
                Me._DragObjectName = ""
                Me.btn_Retirer.Select()
                Me.btn_Retirer.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the drag came from the available tree, and adds every available leaf under
    ''' its selected nodes.
    ''' </summary>
    Private Sub tvw_Mesureselect_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tvw_MesureSelect.DragDrop
        Dim l_SelectedNode As TreeNode
        Dim l_Transferred_Mesures As ArrayList = New ArrayList
        If e.Data.GetDataPresent(GetType(TreeNode)) AndAlso e.Effect = DragDropEffects.Move Then
            If Me._DragObjectName = Me.tvw_MesureDispo.Name Then
                'L'ordre de sélection des champs est propre à l'utilisateur. Pour respecter cet ordre:
                '   on ne travaille pas avec les nodes et les tags dans les treeviews
                '   trie des nodes selectionnés
                If Me.tvw_MesureDispo.SelectedNodesList.Count > 0 Then
                    For Each l_SelectedNode In Me.tvw_MesureDispo.SelectedNodesList
                        Me.Mesure_Ajouter_Node_Treeview_Dispo(l_Transferred_Mesures, l_SelectedNode)
                    Next
                    Me.Mesure_Ajouter(l_Transferred_Mesures)
                End If
                Me._DragObjectName = ""
                Me.btn_Ajouter.Select()
                Me.btn_Ajouter.Focus()
            End If
        End If
    End Sub

#End Region

End Class
