' Handles the cube form's interactive events: edits to the to-date and the probability slider that
' request a recalculation, the sort combos, tab and chart-tree selection, dragging categories
' between the available tree and the axis panels, and the context menu over the cube grid. Event
' handlers check _FormulaireCharge, so changes made while the form is still loading do not trigger
' recalculations. Double-clicks on headers or data cells toggle single-value filters. They do this
' by building a ToolStripMenuItem whose Tag holds an sMenuCubeParam and passing it to the same
' action handlers the context menu uses. The menu is rebuilt on every opening from the last
' clicked header box or cell, and zoom preferences kept in _dt_Zoom are loaded from and written
' back to the user settings.
Imports System
Imports System.Data
Imports System.Windows.Forms

Imports Microsoft.VisualBasic 'pour le Compare

Imports CalreVo.DataLayer
Imports CalreVo.Common.Errors
Imports CalreVo.Common.Extensions
Imports CalreVo.Kernel
Imports CalreVo.Kernel.Report
Imports CalreVo.Reflex.BaseMetier

Imports CalreVo.Controls

Imports CalreVo.TabAlloc.Common

Imports CalreVo.Reflex.Cube
Imports ReflexClient.StorageArea.dsCubeConfig

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Validation Date à ce jour"
    ''' <summary>
    ''' Fires after the to-date control passes validation, not on every keystroke, so a
    ''' recalculation is requested once per committed edit.
    ''' </summary>
    Private Sub dat_AnneeACeJour_Validated(ByVal sender As Object, ByVal e As EventArgs) Handles dat_AnneeACeJour.Validated
        'on relance un calcul du cube car la valeur de la date à ce jour est utilisée pour récupérer les données du cube
        If _FormulaireCharge Then
            ' Only requested once the form is loaded; during loading the cube is built by the
            ' loading sequence itself.
            Formulaire_Demande_Recalcul()
        End If
    End Sub

#End Region

#Region "Combos de Tri"

    ''' <summary>
    ''' Keeps the first row sort combo and its order combo in step: the first name entry pairs with
    ''' the first order entry, and any other name pairs with the second order entry. For example,
    ''' picking name index 3 sets the order index to 1.
    ''' </summary>
    Private Sub cbo_SortName_R0_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_SortName_R0.SelectedIndexChanged
        ' The guard prevents the default sort set at opening from being overridden here.
        If _FormulaireCharge Then
            'A l'ouverture, ne rien changer : le tri par défaut sera effectué par la procédure Charger_Formulaire
            cbo_SortOrder_R0.SelectedIndex = CInt(IIf(cbo_SortName_R0.SelectedIndex = 0, 0, 1))
        End If
    End Sub

    ''' <summary>
    ''' Same pairing rule as the first row level, applied to the second row level's combos.
    ''' </summary>
    Private Sub cbo_SortName_R1_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_SortName_R1.SelectedIndexChanged
        If _FormulaireCharge Then
            'A l'ouverture, ne rien changer : le tri par défaut sera effectué par la procédure Charger_Formulaire
            cbo_SortOrder_R1.SelectedIndex = CInt(IIf(cbo_SortName_R1.SelectedIndex = 0, 0, 1))
        End If
    End Sub

    ''' <summary>
    ''' Same pairing rule, applied to the third row level's combos.
    ''' </summary>
    Private Sub cbo_SortName_R2_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo_SortName_R2.SelectedIndexChanged
        If _FormulaireCharge Then
            'A l'ouverture, ne rien changer : le tri par défaut sera effectué par la procédure Charger_Formulaire
            cbo_SortOrder_R2.SelectedIndex = CInt(IIf(cbo_SortName_R2.SelectedIndex = 0, 0, 1))
        End If
    End Sub

#End Region

#Region "Selection de l'onglet Tableau"

    ''' <summary>
    ''' Mirrors the selected tab in the two navigation menu items so that exactly the matching one
    ''' shows a check mark; any other tab unchecks both.
    ''' </summary>
    Private Sub TabPrincipal_Selected(ByVal sender As Object, ByVal e As TabControlEventArgs) Handles tab_Principal.Selected
        mnu_AllerTableau.Checked = tab_Principal.SelectedTab Is ong_Tableau
        mnu_AllerGraphique.Checked = tab_Principal.SelectedTab Is ong_Graphique
    End Sub

#End Region

#Region "Probabilité de l'Opportunité"

    ''' <summary>
    ''' The label shows the value rounded down to a multiple of 5 by integer division, for example
    ''' 67 shows "65 %" and 4 shows "0 %". The slider value itself is left unchanged.
    ''' </summary>
    Private Sub trk_Opport_Probabilite_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles trk_Opport_Probabilite.ValueChanged
        'Arrondir au 5 près
        lbl_Opport_Probabilite.Text = ((trk_Opport_Probabilite.Value \ 5) * 5).ToString & " %"

        ' Every slider movement after loading requests a recalculation, because the probability
        ' feeds the cube data.
        If _FormulaireCharge Then
            Formulaire_Demande_Recalcul()
        End If
    End Sub

#End Region

#Region "Drag & Drop Disponible -> R1,R2,C1,C2"

    ''' <summary>
    ''' Starts a drag from the available-categories tree. The payload is the node's Name, which is
    ''' the category key, passed as a plain String rather than the TreeNode.
    ''' </summary>
    Private Sub tvw_disponible_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles tvw_Disponible.ItemDrag
        Dim v_CubeCateg As String

        v_CubeCateg = CType(e.Item, TreeNode).Name
        ' The status message is cleared before any check, so it disappears even when no drag
        ' starts.
        bar_Status_Label1.Text = "" 'Effacement du libellé d'information 
        'Si c'est le bouton Gauche de la souris qui est enfoncé
        If MouseButtons = MouseButtons.Left AndAlso e.Item.tag.ToString <> "groupe" Then
            ' Only categories still present in _dt_CatDispo can be dragged. Group nodes were
            ' excluded just above, so grouping headers never move.
            If _dt_CatDispo.Rows.Contains(v_CubeCateg) Then
                ' Records the drag source so that the drop handlers can tell where the category
                ' came from. The drop handler on this tree reacts only to sources named "pan_".
                _DragObjectName = "tvw_Disponible"
                ' DoDragDrop blocks until the drop completes or is cancelled; the effect is
                ' restricted to Move.
                Me.DoDragDrop(v_CubeCateg, DragDropEffects.Move)
            End If
        End If
    End Sub

    Private Sub tvw_disponible_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvw_Disponible.DragEnter
        ' Accepts the drag only when TreeNode data is present. The drag started above carries a
        ' String instead.
        If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", True) = True Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub tvw_disponible_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvw_Disponible.DragOver
        ' Sets Move on every drag-over event, so whatever effect DragEnter chose is replaced as
        ' soon as the cursor moves over the tree.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub tvw_disponible_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles tvw_Disponible.DragDrop
        ' Only drops coming from an axis panel are handled. Dragging inside the available tree
        ' itself does nothing here.
        If _DragObjectName.StartsWith("pan_") Then
            '1 - On Retire le champ de sa position actuelle et on l'Affecte à son nouvel axe
            Construction_Deplacer_AxeVersDispo(CStr(e.Data.GetData("System.String")), _DragObjectName)
            ' Resetting the source prevents a stale panel name from making a later drop act on the
            ' wrong origin.
            _DragObjectName = ""
        End If
    End Sub

#End Region

#Region "Drag & DRop Disponible -> tvw_Graphic"
    ''' <summary>
    ''' Hit-tests the click on the chart tree and uses each node's image index as its kind. A
    ''' histogram node shows its option group and computes the chart named in its Tag. A Cam node
    ''' shows the other group and does the same. Any other node, or empty space, hides both groups.
    ''' </summary>
    Private Sub tvw_Graphic_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles tvw_Graphic.MouseDown
        Dim sender_node As TreeNode
        sender_node = tvw_Graphic.GetNodeAt(e.X, e.Y)
        ' Clicking outside any node also clears the selection, so no chart node stays highlighted
        ' while its options are hidden.
        If sender_node Is Nothing Then
            tvw_Graphic.SelectedNode = Nothing
            grp_GraphicOptionshisto.Visible = False
            grp_GraphicOptionsCam.Visible = False
        ElseIf sender_node.ImageIndex = _cIndex_Tvw_Histo Then
            grp_GraphicOptionshisto.Visible = True
            grp_GraphicOptionsCam.Visible = False
            ' The node Tag holds the chart identifier passed to Graphic_Calculer; it is converted
            ' with CStr, so the Tag is expected to be a string.
            Graphic_Calculer(CStr(sender_node.Tag))
        ElseIf sender_node.ImageIndex = _cIndex_Tvw_Cam Then
            grp_GraphicOptionshisto.Visible = False
            grp_GraphicOptionsCam.Visible = True
            Graphic_Calculer(CStr(sender_node.Tag))
        Else
            grp_GraphicOptionshisto.Visible = False
            grp_GraphicOptionsCam.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Wired to tvw_Graphic despite its name. It swaps a folder icon from expanded to reduced on
    ''' collapse. Nodes with other images, such as chart nodes, are left alone because of the image
    ''' index check.
    ''' </summary>
    Private Sub tvw_EquipeCom_AfterCollapse(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvw_Graphic.AfterCollapse
        If e.Node.ImageIndex = _cIndex_Tvw_Deploye Then
            e.Node.ImageIndex = _cIndex_Tvw_Reduit
            ' SelectedImageIndex is set as well; otherwise the old icon would reappear while the
            ' node is selected.
            e.Node.SelectedImageIndex = _cIndex_Tvw_Reduit
        End If
    End Sub

    ''' <summary>
    ''' Counterpart of the collapse handler: it switches a reduced folder icon to the expanded one
    ''' and leaves other node kinds untouched.
    ''' </summary>
    Private Sub tvw_Graphic_AfterExpand(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvw_Graphic.AfterExpand
        If e.Node.ImageIndex = _cIndex_Tvw_Reduit Then
            e.Node.ImageIndex = _cIndex_Tvw_Deploye
            e.Node.SelectedImageIndex = _cIndex_Tvw_Deploye
        End If
    End Sub

#End Region

#Region "Menu Contextuel : Double clic sur Dimension"

    ''' <summary>
    ''' Double-click on a row header box. Calculated (total) headers are ignored. The measures level
    ''' opens the measures window. On a filterable level, the action toggles: a category already
    ''' filtered on exactly one value has that filter removed, and otherwise a filter is set on the
    ''' clicked level. Categories missing from _dt_CatRef do nothing.
    ''' </summary>
    Private Sub MenuContextuel_DoubleClic_RowAxis()
        Dim v_CubeCateg As String
        Dim v_menuCubeParam As sMenuCubeParam
        Dim v_tsi As ToolStripMenuItem
        Dim v_dr_cat As dtCubeCategorieRow

        If Not _HeaderBoxClic.Header.IsLevelCalc Then
            If vs_Cube.RowLevel(_HeaderBoxClic.Level).FieldName.ToLower = _ctCategorie_Mesures Then
                MenuContextuel_Action_Ouvrir_Fenetre_Mesures(New Object, New System.EventArgs)
            ElseIf vs_Cube.RowLevel(_HeaderBoxClic.Level).IsFilterable Then
                v_CubeCateg = vs_Cube.RowLevel(_HeaderBoxClic.Level).FieldName
                ' _dt_CatRef is keyed on the category field name; Find returns Nothing for an
                ' unknown name.
                v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                If Not v_dr_cat Is Nothing Then
                    If v_dr_cat.IsFiltered AndAlso v_dr_cat.FilterContainsOneValue Then
                        '---------------------------------------------------------------
                        '--Cette catégorie a déjà un fitre, 
                        '   on applique un Menu Filtre Auto
                        v_tsi = New ToolStripMenuItem
                        ' The menu action handlers read their arguments from the sender's Tag. A
                        ' throwaway menu item is built so that those handlers can be reused
                        ' without a real menu. For removal only the category is needed.
                        v_menuCubeParam = New frmCube.sMenuCubeParam
                        v_menuCubeParam.Categorie0 = v_CubeCateg
                        v_tsi.Tag = v_menuCubeParam
                        MenuContextuel_Action_Retirer_Filtre_Auto(v_tsi, New System.EventArgs)
                        '---------------------------------------------------------------------
                    Else
                        '--Sinon on filtre toutes les mesures
                        '--Avec la Valeur du contexte contextuel 
                        v_tsi = New ToolStripMenuItem
                        v_menuCubeParam = New frmCube.sMenuCubeParam
                        ' To set a filter, the handler needs the level; the clicked value is
                        ' resolved from that level.
                        v_menuCubeParam.Level = _HeaderBoxClic.Level
                        v_tsi.Tag = v_menuCubeParam
                        MenuContextuel_Action_Poser_Filtre_RowAxis(v_tsi, False)
                        '-----------------------------------------------------------------
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column-axis twin of the row header double-click, with the same toggle rules applied to
    ''' ColumnLevel.
    ''' </summary>
    Private Sub MenuContextuel_DoubleClic_ColumnAxis()
        Dim v_CubeCateg As String
        Dim v_menuCubeParam As sMenuCubeParam
        Dim v_tsi As ToolStripMenuItem
        Dim v_dr_cat As dtCubeCategorieRow

        If Not _HeaderBoxClic.Header.IsLevelCalc Then
            If vs_Cube.ColumnLevel(_HeaderBoxClic.Level).FieldName.ToLower = _ctCategorie_Mesures Then
                MenuContextuel_Action_Ouvrir_Fenetre_Mesures(New Object, New System.EventArgs)
            ElseIf vs_Cube.ColumnLevel(_HeaderBoxClic.Level).IsFilterable Then
                v_CubeCateg = vs_Cube.ColumnLevel(_HeaderBoxClic.Level).FieldName
                v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                If Not v_dr_cat Is Nothing Then
                    If v_dr_cat.IsFiltered AndAlso v_dr_cat.FilterContainsOneValue Then
                        '---------------------------------------------------------------
                        '--Cette catégorie a déjà un fitre, 
                        '   on applique un Menu Filtre Auto
                        v_tsi = New ToolStripMenuItem
                        v_menuCubeParam = New frmCube.sMenuCubeParam
                        v_menuCubeParam.Categorie0 = v_CubeCateg
                        v_tsi.Tag = v_menuCubeParam
                        MenuContextuel_Action_Retirer_Filtre_Auto(v_tsi, New System.EventArgs)
                        '---------------------------------------------------------------------
                    Else
                        '--Sinon on filtre toutes les mesures
                        '--Avec la Valeur du contexte contextuel 
                        v_tsi = New ToolStripMenuItem
                        v_menuCubeParam = New frmCube.sMenuCubeParam
                        v_menuCubeParam.Level = _HeaderBoxClic.Level
                        v_tsi.Tag = v_menuCubeParam
                        MenuContextuel_Action_Poser_Filtre_ColumnAxis(v_tsi, False)
                        '-----------------------------------------------------------------
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Double-click on a data cell. Every filterable level that the cell belongs to on both axes is
    ''' toggled as a group. The first pass decides a single direction, remove or add. The second
    ''' pass applies that direction to each level. The cube is refreshed once at the end.
    ''' </summary>
    Private Sub MenuContextuel_DoubleClic_Data()
        Dim v_CubeCateg As String
        Dim v_Ilvl As Integer

        Dim v_dr_cat As dtCubeCategorieRow

        ' Starts as remove. It flips to add as soon as any involved category is not yet filtered
        ' on a single value. Filters are therefore removed only when every involved category
        ' already has one.
        Dim v_Retirer_Filtre As Boolean = True

        ' For a total row, only level Calc.Level - 1 is considered. A total at Calc.Level 0
        ' involves no level at all.
        If _CellClic.RowHeader.IsLevelCalc Then
            If _CellClic.RowHeader.Calc.Level > 0 Then
                v_Ilvl = _CellClic.RowHeader.Calc.Level - 1
                If vs_Cube.RowLevel(v_Ilvl).IsFilterable Then
                    v_CubeCateg = vs_Cube.RowLevel(v_Ilvl).FieldName
                    v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                    If Not v_dr_cat Is Nothing AndAlso (Not v_dr_cat.IsFiltered OrElse Not v_dr_cat.FilterContainsOneValue) Then
                        v_Retirer_Filtre = False
                    End If
                End If
            End If
        Else
            ' Levels are numbered so that the innermost is always 2. With NbLevels = 2 the loop
            ' visits levels 1 and 2; with 3 it visits 0, 1 and 2.
            For v_Ilvl = 3 - vs_Cube.RowAxis.NbLevels To 2
                If Not _CellClic.RowHeader.IsLevelCalc And vs_Cube.RowLevel(v_Ilvl).IsFilterable Then
                    v_CubeCateg = vs_Cube.RowLevel(v_Ilvl).FieldName
                    v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                    If Not v_dr_cat Is Nothing AndAlso (Not v_dr_cat.IsFiltered OrElse Not v_dr_cat.FilterContainsOneValue) Then
                        v_Retirer_Filtre = False
                        Exit For
                    End If
                End If
            Next v_Ilvl
        End If

        ' Columns are examined only if the rows did not already settle the direction on adding
        ' filters.
        If v_Retirer_Filtre Then
            If _CellClic.ColumnHeader.IsLevelCalc Then
                If _CellClic.ColumnHeader.Calc.Level > 0 Then
                    v_Ilvl = _CellClic.ColumnHeader.Calc.Level - 1
                    If vs_Cube.ColumnLevel(v_Ilvl).IsFilterable Then
                        v_CubeCateg = vs_Cube.ColumnLevel(v_Ilvl).FieldName
                        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                        If Not v_dr_cat Is Nothing AndAlso (Not v_dr_cat.IsFiltered OrElse Not v_dr_cat.FilterContainsOneValue) Then
                            v_Retirer_Filtre = False
                        End If
                    End If
                End If
            Else
                For v_Ilvl = 3 - vs_Cube.ColumnAxis.NbLevels To 2
                    If Not _CellClic.ColumnHeader.IsLevelCalc And vs_Cube.ColumnLevel(v_Ilvl).IsFilterable Then
                        v_CubeCateg = vs_Cube.ColumnLevel(v_Ilvl).FieldName
                        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
                        If Not v_dr_cat Is Nothing AndAlso (Not v_dr_cat.IsFiltered OrElse Not v_dr_cat.FilterContainsOneValue) Then
                            v_Retirer_Filtre = False
                            Exit For
                        End If
                    End If
                Next v_Ilvl
            End If
        End If

        ' Second pass: the same level selection as above, now applying the chosen direction to
        ' each filterable level.
        If _CellClic.RowHeader.IsLevelCalc Then
            If _CellClic.RowHeader.Calc.Level > 0 Then
                v_Ilvl = _CellClic.RowHeader.Calc.Level - 1
                If vs_Cube.RowLevel(v_Ilvl).IsFilterable Then
                    MenuContextuel_DoubleClic_Data_Action(eCubeDimension.RowAxis, v_Ilvl, v_Retirer_Filtre)
                End If
            End If
        Else
            For v_Ilvl = 3 - vs_Cube.RowAxis.NbLevels To 2
                If vs_Cube.RowLevel(v_Ilvl).IsFilterable Then
                    MenuContextuel_DoubleClic_Data_Action(eCubeDimension.RowAxis, v_Ilvl, v_Retirer_Filtre)
                End If
            Next v_Ilvl
        End If

        If _CellClic.ColumnHeader.IsLevelCalc Then
            If _CellClic.ColumnHeader.Calc.Level > 0 Then
                v_Ilvl = _CellClic.ColumnHeader.Calc.Level - 1
                If vs_Cube.ColumnLevel(v_Ilvl).IsFilterable Then
                    MenuContextuel_DoubleClic_Data_Action(eCubeDimension.ColumnAxis, v_Ilvl, v_Retirer_Filtre)
                End If
            End If
        Else
            For v_Ilvl = 3 - vs_Cube.ColumnAxis.NbLevels To 2
                If vs_Cube.ColumnLevel(v_Ilvl).IsFilterable Then
                    MenuContextuel_DoubleClic_Data_Action(eCubeDimension.ColumnAxis, v_Ilvl, v_Retirer_Filtre)
                End If
            Next v_Ilvl
        End If

        ' Done once after all filter changes instead of once per level.
        Cube_MiseAJour()

    End Sub

    ''' <summary>
    ''' Applies the chosen direction to one axis level. When removing, the level's category filter
    ''' is dropped. When adding, a category already filtered on a single value is left untouched, so
    ''' a mixed cell only adds filters to the categories that lack one. Both parameter sets carry
    ''' DoubleEffet = True, unlike the header double-click paths.
    ''' </summary>
    Private Sub MenuContextuel_DoubleClic_Data_Action(ByVal p_Dimension As eCubeDimension, ByVal p_Level As Integer, ByVal p_Retirer_Filtre As Boolean)
        Dim v_CubeCateg As String
        Dim v_dr_cat As dtCubeCategorieRow
        Dim v_tsi As ToolStripMenuItem
        Dim v_menuCubeParam As sMenuCubeParam

        If p_Dimension = eCubeDimension.RowAxis Then
            v_CubeCateg = vs_Cube.RowLevel(p_Level).FieldName
        Else
            v_CubeCateg = vs_Cube.ColumnLevel(p_Level).FieldName
        End If

        ' A category unknown to _dt_CatRef makes the call do nothing.
        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)

        If Not v_dr_cat Is Nothing Then
            If p_Retirer_Filtre Then
                v_tsi = New ToolStripMenuItem
                v_menuCubeParam = New frmCube.sMenuCubeParam
                v_menuCubeParam.Categorie0 = v_CubeCateg
                v_menuCubeParam.DoubleEffet = True
                v_tsi.Tag = v_menuCubeParam
                MenuContextuel_Action_Retirer_Filtre_Auto(v_tsi, New System.EventArgs)
            ElseIf Not v_dr_cat.IsFiltered OrElse Not v_dr_cat.FilterContainsOneValue Then
                v_tsi = New ToolStripMenuItem
                v_menuCubeParam = New frmCube.sMenuCubeParam
                v_menuCubeParam.Level = p_Level
                v_menuCubeParam.DoubleEffet = True
                v_tsi.Tag = v_menuCubeParam
                If p_Dimension = eCubeDimension.RowAxis Then
                    MenuContextuel_Action_Poser_Filtre_RowAxis(v_tsi, False)
                Else
                    MenuContextuel_Action_Poser_Filtre_ColumnAxis(v_tsi, False)
                End If
            End If
        End If
    End Sub

#End Region

#Region "Menu Contextuel : Lecture / Ecriture des préférences"

    ''' <summary>
    ''' Rebuilds _dt_Zoom from the menu section of the user settings. Each stored value has the form
    ''' "parent;child;date".
    ''' </summary>
    Private Sub MenuContextuel_Settings_Lire()
        Dim v_listzoom As ArrayList
        Dim v_strZoom As String
        Dim v_str() As String
        Dim v_dr_Zoom As dtCubeZoomRow

        _dt_Zoom = New dtCubeZoomDataTable
        _dv_Zoom = New DataView
        _dv_Zoom.Table = _dt_Zoom
        ' The view lists the most recently used parent/child pairs first.
        _dv_Zoom.Sort = "DateClic DESC"

        v_listzoom = g_AppLayer.UserBaseSettings.XmlManager.GetValuesInSection(_Settings_Section_MenuContextuel)

        For Each v_strZoom In v_listzoom
            'Décodage de la String
            v_str = v_strZoom.Split(";"c)
            ' Malformed entries, and entries naming a category that is no longer in _dt_CatRef,
            ' are skipped. They are therefore dropped the next time the section is written.
            If v_str.Length = 3 AndAlso _dt_CatRef.Rows.Contains(v_str(0)) AndAlso _dt_CatRef.Rows.Contains(v_str(1)) Then
                v_dr_Zoom = CType(_dt_Zoom.NewRow, dtCubeZoomRow)
                v_dr_Zoom.CatParent = v_str(0)
                v_dr_Zoom.CatEnfant = v_str(1)
                ' The date part is the ISO text produced by the writer below.
                v_dr_Zoom.DateClic = CDate(v_str(2))
                _dt_Zoom.Rows.Add(v_dr_Zoom)
            End If
        Next v_strZoom
    End Sub

    ''' <summary>
    ''' Replaces the whole settings section with the zoom entries used within the last 60 days and
    ''' saves at once. Entries are written in table order, not in view order.
    ''' </summary>
    Private Sub MenuContextuel_Settings_Ecrire()
        Dim v_dr_Zoom As dtCubeZoomRow
        Dim v_DateLimite As DateTime
        Dim v_listZoom As New List(Of String)
        Dim v_strZoom As String = ""

        ' Today has no time part, so the cutoff is midnight 60 days ago. A pair last clicked 61
        ' days ago is not written and is lost.
        v_DateLimite = Today.AddDays(-60)

        ' The section is cleared first so that expired or removed pairs do not survive next to the
        ' new list.
        g_AppLayer.UserBaseSettings.XmlManager.DeleteSection(_Settings_Section_MenuContextuel)

        For Each v_dr_Zoom In _dt_Zoom.Rows
            If v_dr_Zoom.DateClic > v_DateLimite Then
                v_strZoom = v_dr_Zoom.CatParent & ";" & v_dr_Zoom.CatEnfant & ";" & DateTimeTools.DateTimeToISO(v_dr_Zoom.DateClic)
                v_listZoom.Add(v_strZoom)
            End If
        Next v_dr_Zoom

        g_AppLayer.UserBaseSettings.XmlManager.SetValuesInSection(_Settings_Section_MenuContextuel, v_listZoom)
        g_AppLayer.UserBaseSettings.Save()
    End Sub
    
    ''' <summary>
    ''' Records a parent/child zoom pair as just used. It inserts the pair or refreshes its
    ''' timestamp, and every call persists the full list to the settings.
    ''' </summary>
    Private Sub MenuContextuel_Maj_PrefAxes(ByVal p_CatParent As String, ByVal p_CatEnfant As String)
        Dim v_dr_Zoom As dtCubeZoomRow

        v_dr_Zoom = _dt_Zoom.FindByCatParentCatEnfant(p_CatParent, p_CatEnfant)
        If v_dr_Zoom Is Nothing Then
            v_dr_Zoom = CType(_dt_Zoom.NewRow, dtCubeZoomRow)
            v_dr_Zoom.CatParent = p_CatParent
            v_dr_Zoom.CatEnfant = p_CatEnfant
            v_dr_Zoom.DateClic = Now
            _dt_Zoom.Rows.Add(v_dr_Zoom)
        Else
            v_dr_Zoom.DateClic = Now
        End If
        MenuContextuel_Settings_Ecrire()
    End Sub

#End Region

#Region "Menu Contextuel : Ouverture"
    ''' <summary>
    ''' Opening handler of the cube context menu. The menu is rebuilt from scratch on each opening.
    ''' A clicked header box takes priority, then a clicked cell, and otherwise only the
    ''' cancel-filters entry is offered. Each builder adds a "-" separator only when items already
    ''' exist, so call order shapes the layout.
    ''' </summary>
    Private Sub MenuContextuel_Open(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim v_NbFiltresActifs As Integer = 0
        Dim v_level As Integer

        With cms_Cube
            .Items.Clear()

            If Not _HeaderBoxClic Is Nothing Then
                If _HeaderBoxClic.Header.Axis.Dimension = eCubeDimension.RowAxis Then
                    ' Calculated header boxes get no entries. If nothing else is added, the
                    ' opening is cancelled below.
                    If Not _HeaderBoxClic.Header.IsLevelCalc Then 'Cas d'un header Entete de Colonne
                        If vs_Cube.RowLevel(_HeaderBoxClic.Level).IsFilterable Then
                            MenuContextuel_Open_Filtre_RowAxis(_HeaderBoxClic.Level)
                            MenuContextuel_Open_Annulation_Tous_Filtres_Actifs()
                            MenuContextuel_Open_Suppression_Zoom_RowAxis(_HeaderBoxClic.Level)
                            MenuContextuel_Open_Ajout_Zoom_RowAxis(_HeaderBoxClic.Level)
                        Else
                            MenuContextuel_Open_Annulation_Tous_Filtres_Actifs()
                        End If
                        MenuContextuel_Open_Ajout_Niveau_RowAxis(_HeaderBoxClic.Level)
                        MenuContextuel_Open_Suppression_Niveau_RowAxis(_HeaderBoxClic.Level, v_NbFiltresActifs)
                        If Not String.IsNullOrEmpty(vs_Cube.RowLevel(_HeaderBoxClic.Level).DisplayFieldName) Then
                            MenuContextuel_Open_Afficher(eCubeDimension.RowAxis, _HeaderBoxClic.Level)
                        End If
                        ' Sorting is offered only for row headers; the sort builder reads
                        ' RowLevel.
                        MenuContextuel_Open_Trier(_HeaderBoxClic.Level)
                        If vs_Cube.RowLevel(_HeaderBoxClic.Level).FieldName.ToLower = _ctCategorie_Mesures Then
                            MenuContextuel_Items_Mesures()
                        End If
                        ' Date fields copy the header box itself rather than the field value.
                        If vs_Cube.RowLevel(_HeaderBoxClic.Level).FieldName.ToLower.StartsWith("date-") Then
                            'Pour une date: Gérer une copie du header plutot que du champ
                            MenuContextuel_Items_Copier_HeaderBox()
                        Else
                            MenuContextuel_Items_Copier_RowAxis(_HeaderBoxClic.Level)
                        End If
                    End If
                Else
                    If Not _HeaderBoxClic.Header.IsLevelCalc Then 'cas d'un header entete de colonne
                        If vs_Cube.ColumnLevel(_HeaderBoxClic.Level).IsFilterable Then
                            MenuContextuel_Open_Filtre_ColumnAxis(_HeaderBoxClic.Level)
                            MenuContextuel_Open_Annulation_Tous_Filtres_Actifs()
                            MenuContextuel_Open_Suppression_Zoom_ColumnAxis(_HeaderBoxClic.Level)
                            MenuContextuel_Open_Ajout_Zoom_ColumnAxis(_HeaderBoxClic.Level)
                        Else
                            MenuContextuel_Open_Annulation_Tous_Filtres_Actifs()
                        End If
                        MenuContextuel_Open_Ajout_Niveau_ColumnAxis(_HeaderBoxClic.Level)
                        MenuContextuel_Open_Suppression_Niveau_ColumnAxis(_HeaderBoxClic.Level, v_NbFiltresActifs)
                        If Not String.IsNullOrEmpty(vs_Cube.ColumnLevel(_HeaderBoxClic.Level).DisplayFieldName) Then
                            MenuContextuel_Open_Afficher(eCubeDimension.ColumnAxis, _HeaderBoxClic.Level)
                        End If
                        If vs_Cube.ColumnLevel(_HeaderBoxClic.Level).FieldName.ToLower = _ctCategorie_Mesures Then
                            MenuContextuel_Items_Mesures()
                        End If
                        If vs_Cube.ColumnLevel(_HeaderBoxClic.Level).FieldName.ToLower.StartsWith("date-") Then
                            'Pour une date: Gérer une copie du header plutot que du champ
                            MenuContextuel_Items_Copier_HeaderBox()
                        Else
                            MenuContextuel_Items_Copier_ColumnAxis(_HeaderBoxClic.Level)
                        End If
                    End If
                End If
            ElseIf Not _CellClic Is Nothing Then 'Cas d'un Clic sur une Cellule
                'Menu Contextuel pour Filtrage
                For v_level = 3 - vs_Cube.RowAxis.NbLevels To 2
                    If Not _CellClic.RowHeader.IsLevelCalc And vs_Cube.RowLevel(v_level).IsFilterable Then
                        MenuContextuel_Open_Filtre_RowAxis(v_level)
                    End If
                Next
                For v_level = 3 - vs_Cube.ColumnAxis.NbLevels To 2
                    If Not _CellClic.ColumnHeader.IsLevelCalc And vs_Cube.ColumnLevel(v_level).IsFilterable Then
                        MenuContextuel_Open_Filtre_ColumnAxis(v_level)
                    End If
                Next
                MenuContextuel_Open_Annulation_Filtres_Actifs()
                MenuContextuel_Items_Copier_Cellule()
            Else
                MenuContextuel_Open_Annulation_Filtres_Actifs()
            End If
        End With
        ' An empty menu is not shown: cancelling the opening keeps a blank popup from appearing.
        e.Cancel = cms_Cube.Items.Count = 0
    End Sub

    ''' <summary>
    ''' Adds a "display … by" parent entry whose sub-items are filled by
    ''' MenuContextuel_Items_Afficher for the chosen axis level. The caption comes from g_Local with
    ''' a French default and the category's single-line label.
    ''' </summary>
    Private Sub MenuContextuel_Open_Afficher(ByVal p_Dimension As eCubeDimension, ByVal p_Level As Integer)
        Dim v_CubeCateg As String
        If p_Dimension = eCubeDimension.RowAxis Then
            v_CubeCateg = vs_Cube.RowLevel(p_Level).FieldName
        Else
            v_CubeCateg = vs_Cube.ColumnLevel(p_Level).FieldName
        End If

        Dim v_dr_cat As dtCubeCategorieRow = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If

        Dim v_tsi As ToolStripMenuItem
        v_tsi = CType(cms_Cube.Items.Add(g_Local.GetText("_#0654", "Afficher %1 par...", _App_Cube.Get_Libelle_Categorie_MonoLigne(v_CubeCateg))), ToolStripMenuItem)
        MenuContextuel_Items_Afficher(v_tsi.DropDownItems, p_Dimension, p_Level, v_CubeCateg)
    End Sub

    ''' <summary>
    ''' Adds a "sort … by" entry for a row level. The two new combos are handed to
    ''' Formulaire_Get_Combos_Sort, which supplies the sort combos for that level.
    ''' </summary>
    Private Sub MenuContextuel_Open_Trier(ByVal p_Level As Integer)
        Dim v_cboName As VSComboBox = New VSComboBox
        Dim v_cboSort As VSComboBox = New VSComboBox
        Dim v_cubeCateg As String
        Dim v_dr_cat As dtCubeCategorieRow

        'Lecture de la combo de tri en cours
        Formulaire_Get_Combos_Sort(p_Level, v_cboName, v_cboSort)
        'Si Tri indisponible dans le contexte actuelle : on retourne....
        If v_cboName.Enabled = False Then
            ' A disabled name combo means sorting is not available in the current layout, so no
            ' entry is added.
            Return
        End If

        v_cubeCateg = vs_Cube.RowLevel(p_Level).FieldName
        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_cubeCateg), dtCubeCategorieRow)

        Dim v_tsi As ToolStripMenuItem
        v_tsi = CType(cms_Cube.Items.Add(g_Local.GetText("_#0655", "Trier %1 par...", _App_Cube.Get_Libelle_Categorie_MonoLigne(v_cubeCateg))), ToolStripMenuItem)
        ' The current sort order index is passed so that the sub-items can reflect the active
        ' order.
        MenuContextuel_Items_Trier(v_tsi.DropDownItems, p_Level, v_cboName, v_cboSort.SelectedIndex)
    End Sub

#Region "Filtrage"

    ''' <summary>
    ''' Adds the filter entry for one row level. A category already filtered on one value gets a
    ''' restore entry; otherwise a filter on the clicked value is offered. The value comes from
    ''' _RowHeaderClic at that level.
    ''' </summary>
    Private Sub MenuContextuel_Open_Filtre_RowAxis(ByVal p_Level As Integer)
        Dim v_CubeCateg As String
        Dim v_txt As String
        Dim v_dr_cat As dtCubeCategorieRow

        v_CubeCateg = vs_Cube.RowLevel(p_Level).FieldName
        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)

        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        If Not v_dr_cat Is Nothing Then
            If v_dr_cat.IsFiltered AndAlso v_dr_cat.FilterContainsOneValue Then
                '---------------------------------------------------------------
                '--Cette catégorie a déjà un filtre, on applique un Menu Filtre Auto
                MenuContextuel_Items_Restaurer_1_Filtre(v_CubeCateg)
            Else
                '---------------------------------------------------------------------
                '--Sinon on filtre toutes les mesures avec la Valeur du contexte contextuel 
                v_txt = _RowHeaderClic.Key(p_Level).Text
                ' A key without display text falls back to its code, so the entry never shows an
                ' empty value.
                If String.IsNullOrEmpty(v_txt) Then
                    v_txt = _RowHeaderClic.Key(p_Level).Code
                End If
                MenuContextuel_Items_Ajout_1_Filtre_RowAxis(p_Level, v_CubeCateg, v_txt)
                '-----------------------------------------------------------------
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column-axis twin of the row filter entry, reading the clicked value from _ColumnHeaderClic.
    ''' </summary>
    Private Sub MenuContextuel_Open_Filtre_ColumnAxis(ByVal p_Level As Integer)
        Dim v_CubeCateg As String
        Dim v_txt As String
        Dim v_dr_cat As dtCubeCategorieRow

        v_CubeCateg = vs_Cube.ColumnLevel(p_Level).FieldName
        v_dr_cat = CType(_dt_CatRef.Rows.Find(v_CubeCateg), dtCubeCategorieRow)
        If cms_Cube.Items.Count > 0 Then
            cms_Cube.Items.Add("-")
        End If
        If Not v_dr_cat Is Nothing Then
            If v_dr_cat.IsFiltered AndAlso v_dr_cat.FilterContainsOneValue Then
                '---------------------------------------------------------------
                '--Cette catégorie a déjà un filtre, on applique un Menu Filtre Auto
                MenuContextuel_Items_Restaurer_1_Filtre(v_CubeCateg)
            Else
                '---------------------------------------------------------------------
                '--Sinon on filtre toutes les mesures avec la Valeur du contexte contextuel 
                v_txt = _ColumnHeaderClic.Key(p_Level).Text
                If String.IsNullOrEmpty(v_txt) Then
                    v_txt = _ColumnHeaderClic.Key(p_Level).Code
                End If
                MenuContextuel_Items_Ajout_1_Filtre_ColumnAxis(p_Level, v_CubeCateg, v_txt)
                '-----------------------------------------------------------------
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Offers adding a row level only from the innermost level (2), and only while the axis has a
    ''' free slot. With NbLevels = 1 the new category goes into pan_R1, with 2 into pan_R2, and with
    ''' 3 the axis is full and nothing is added.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Niveau_RowAxis(ByVal p_Level As Integer)
        Dim v_CubeCateg_Suppl As String = ""
        Dim v_PanelParent As String = ""

        If p_Level < 2 Then
            'Le maximum est deja atteind
            'Donc on ne propose pas d'ajouter un niveau à la section
        Else
            'Uniquement si au moins un niveau de libre
            If vs_Cube.RowAxis.NbLevels = 1 Then
                v_PanelParent = "pan_R1"
            ElseIf vs_Cube.RowAxis.NbLevels = 2 Then
                v_PanelParent = "pan_R2"
            Else
                Return
            End If
            ' The current innermost category is passed along with the target panel.
            v_CubeCateg_Suppl = vs_Cube.RowLevel(2).FieldName
            MenuContextuel_Open_Ajout_Niveaux(v_PanelParent, v_CubeCateg_Suppl)
        End If
    End Sub

    ''' <summary>
    ''' Column-axis twin: from level 2, with NbLevels 1 targeting pan_C1, 2 targeting pan_C2, and 3
    ''' adding nothing.
    ''' </summary>
    Private Sub MenuContextuel_Open_Ajout_Niveau_ColumnAxis(ByVal p_Level As Integer)
        Dim v_CubeCateg_Suppl As String = ""
        Dim v_PanelParent As String = ""

        If p_Level < 2 Then
            'Le maximum est deja atteind
            'Donc on ne propose pas d'ajouter un niveau à la section
        Else
            'Uniquement si au moins un niveau de libre
            If vs_Cube.ColumnAxis.NbLevels = 1 Then
                v_PanelParent = "pan_C1"
            ElseIf vs_Cube.ColumnAxis.NbLevels = 2 Then
                v_PanelParent = "pan_C2"
            Else
                Return
            End If
            v_CubeCateg_Suppl = vs_Cube.ColumnLevel(2).FieldName
            MenuContextuel_Open_Ajout_Niveaux(v_PanelParent, v_CubeCateg_Suppl)
        End If
    End Sub

#End Region

End Class
