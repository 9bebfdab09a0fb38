' Manages the cube form's axis panels and the row-sort lists built from them. Each row or column
' panel (pan_R0..R2, pan_C0..C2) stores its category field name in Tag, and an empty Tag means the
' axis is unused; most methods branch on these tags. Moving a category between panels retags the
' panels, recolours the matching tree node and reapplies the drag-time sort state held in the
' _DragDrop_* fields. Construction_Charger_Combobox_Tri_Ligne resets _RowSortValue, and
' Construction_Charger_Liste_Tri appends to it one key triple per sort label, so item i of a row
' sort-name combo matches _RowSortValue(i). The category tree is filled recursively from the group
' and category tables, keyed by field name.
Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    '================================================================================
    '   Module création des axes
    '================================================================================

    Private Sub Construction_Deplacer_AxeVersAxe(ByVal p_categorie_source As String, ByVal p_panel_cible As Panel)

        Dim l_CategorieCible As String
        Dim l_Panel_Source As Panel = Nothing

        ' The target's current category is read before anything changes; an empty tag means the
        ' target panel is free, and a non-empty one makes the move a swap.
        l_CategorieCible = p_panel_cible.Tag.ToString

        'RAZ de la catégorie dans sa source 
        l_Panel_Source = Construction_RAZ_Categorie_Axe(_DragObjectName)

        'Sauvegarde des propriétés du tri
        Dim l_DragDrop_SortName As Integer = _DragDrop_SortName
        ' The drag-time sort state is copied here and written back before the target is
        ' repositioned, so the target receives the values held at drag time, whatever the calls in
        ' between leave in these fields.
        Dim l_DragDrop_SortOrder As Integer = _DragDrop_SortOrder
        Dim l_DragDrop_BarreChecked As Boolean = _DragDrop_BarreChecked

        'RAZ de la catégorie dans la cible
        If l_CategorieCible.Length > 0 Then
            ' Swap case: the target is cleared and its former category goes into the panel the
            ' dragged category came from.
            Construction_RAZ_Categorie_Axe(p_panel_cible.Name)
            Construction_Ajouter_Categorie_Axe(l_CategorieCible, l_Panel_Source)
        End If

        'Ajout de la catégorie dans la nouvelle cible 
        Construction_Ajouter_Categorie_Axe(p_categorie_source, p_panel_cible)

        'Agencement des axes
        Construction_Agencer_Pan_Construction()

        'Repositionnement du tri dans le panel source
        If l_CategorieCible.Length > 0 Then
            ' This runs before the saved values are restored, so the source panel takes whatever
            ' the sort fields hold at this point.
            Construction_Repositionner_cbo_Sort(l_Panel_Source)
        End If

        'Repositionnement du tri dans la cible
        _DragDrop_SortName = l_DragDrop_SortName
        _DragDrop_SortOrder = l_DragDrop_SortOrder
        _DragDrop_BarreChecked = l_DragDrop_BarreChecked
        ' The target panel gets the sort name, sort order and sum checkbox state saved at the
        ' start.
        Construction_Repositionner_cbo_Sort(p_panel_cible)

    End Sub

    ''' <summary>
    ''' Assigns a category to a panel: tags the panel, labels it with the category's long name,
    ''' colours the category's tree node like the grid level of that panel and clears the panel's
    ''' zoom flag.
    ''' </summary>
    Private Sub Construction_Ajouter_Categorie_Axe(ByVal p_categorie As String, ByRef p_panel As Panel)

        Dim l_Pan_Src As New Panel
        Dim l_Label As New Label
        Dim l_Cbo_Src As New Control
        Dim l_cbo As New CalreVo.Controls.VSComboBox
        Dim l_chk_SumR1 As New CheckBox
        Dim l_chk_SumC0 As New CheckBox
        Dim l_treenodes() As TreeNode

        'Tag potée sur le panel cible pour indiquer la catgégorie
        p_panel.Tag = p_categorie

        ' Fetches the label, sort combos and sum checkboxes that belong to this panel by its name.
        Formulaire_Get_Controls_Axe(p_panel.Name, l_Pan_Src, l_Label, l_Cbo_Src, l_cbo, l_chk_SumR1, l_chk_SumC0)

        'Affectation du libellé au label
        If l_Label IsNot Nothing Then
            ' The label shows the long name taken from the category reference table, looked up by
            ' field name.
            l_Label.Text = _dt_CatRef.FindByFieldName(p_categorie).LongName
        End If

        ' Tree nodes are keyed by field name (see Construction_Charger_Treeview_Categories), and
        ' the search covers all levels; only the first match is coloured, with the back colour of
        ' the grid level this panel feeds.
        l_treenodes = tvw_Disponible.Nodes.Find(p_categorie, True)
        If l_treenodes.Length > 0 Then
            Select Case p_panel.Name
                Case "pan_R0" : l_treenodes(0).BackColor = Me.vs_Cube.RowLevel0.Style.BackColor
                Case "pan_R1" : l_treenodes(0).BackColor = Me.vs_Cube.RowLevel1.Style.BackColor
                Case "pan_R2" : l_treenodes(0).BackColor = Me.vs_Cube.RowLevel2.Style.BackColor
                Case "pan_C0" : l_treenodes(0).BackColor = Me.vs_Cube.ColumnLevel0.Style.BackColor
                Case "pan_C1" : l_treenodes(0).BackColor = Me.vs_Cube.ColumnLevel1.Style.BackColor
                Case "pan_C2" : l_treenodes(0).BackColor = Me.vs_Cube.ColumnLevel2.Style.BackColor
            End Select
        End If

        'Initialisation du flag de zoom pour le panel 
        If _Flag_Zoom_pose.ContainsKey(p_panel.Name) Then
            ' Only a key that already exists is reset; no entry is added for an unknown panel.
            _Flag_Zoom_pose(p_panel.Name) = False
        End If

    End Sub

    ''' <summary>
    ''' Applies the three _DragDrop_* values to the panel's sort-name combo, sort-order combo and C0
    ''' sum checkbox; callers set those fields first.
    ''' </summary>
    Private Sub Construction_Repositionner_cbo_Sort(ByVal p_panel As Panel)


        Dim l_Pan_Src As New Panel
        Dim l_Label As New Label
        Dim l_Cbo_Src As New Control
        Dim l_cbo As New CalreVo.Controls.VSComboBox
        Dim l_chk_SumR1 As New CheckBox
        Dim l_chk_SumC0 As New CheckBox

        Formulaire_Get_Controls_Axe(p_panel.Name, l_Pan_Src, l_Label, l_Cbo_Src, l_cbo, l_chk_SumR1, l_chk_SumC0)

        ' The sort-name control comes back typed as Control, so it is checked and cast before
        ' SelectedIndex can be set.
        If l_Cbo_Src IsNot Nothing AndAlso TypeOf l_Cbo_Src Is CalreVo.Controls.VSComboBox Then
            CType(l_Cbo_Src, CalreVo.Controls.VSComboBox).SelectedIndex = _DragDrop_SortName
        End If

        If l_cbo IsNot Nothing Then
            l_cbo.SelectedIndex = _DragDrop_SortOrder
        End If

        If l_chk_SumC0 IsNot Nothing Then
            l_chk_SumC0.Checked = _DragDrop_BarreChecked
        End If

    End Sub

    '================================================================================
    '   Module gestion du tri global R0 + R1 + R2 par niveau
    '================================================================================

    Private Function Construction_Charger_Liste_Tri() As String()

        ' Display labels for the sort combo. Entry 0 is "Libellé"; each later entry is added
        ' together with exactly one triple in _RowSortValue, keeping both lists aligned by index.
        Dim l_List_Total_value0 As New ArrayList
        Dim l_Total As String
        Dim l_liste_value0 As String()
        Dim l_Liste_Value1 As String()
        Dim l_Liste_Value2 As String()
        Dim l_liste_finale As String()
        Dim l_libelle_tri As String

        Dim l_ind0 As Integer
        Dim l_ind1 As Integer
        Dim l_ind2 As Integer

        Dim l_value0 As String
        Dim l_value1 As String
        Dim l_Value2 As String
        Dim l_total_hors_agrega As Boolean
        Dim l_mesurerow As StorageArea.dsCubeConfig.dtCubeMesureRow

        l_total_hors_agrega = False

        ' Year-total mode: C0 holds a year date category (tag starting "Date-Y"), C1 is used and
        ' the C0 sum box is checked.
        If pan_C0.Tag.ToString.StartsWith("Date-Y") AndAlso pan_C1.Tag.ToString.Length > 0 AndAlso Chk_Sum_C0.Checked Then
            l_total_hors_agrega = True
        End If

        '---------------------------------------
        'Ajout du libellé en tête de liste
        l_List_Total_value0.Add(g_Local.GetText("_#0092", "Libellé")) 'Libellé

        '---------------------------------------
        'Calcul des listes de valeurs pour le tri

        If pan_C1.Tag.ToString.Length = 0 Then

            ' Column levels are right-aligned into the three lists: with only C0 used, C0 fills
            ' level 2; with C0 and C1, they fill levels 1 and 2; with all three, levels 0, 1 and
            ' 2. Unused levels are fetched with an empty category.
            l_liste_value0 = Cube_Get_SortValues("")
            l_Liste_Value1 = Cube_Get_SortValues("")
            l_Liste_Value2 = Cube_Get_SortValues(pan_C0.Tag.ToString)

        ElseIf pan_C2.Tag.ToString.Length = 0 Then

            l_liste_value0 = Cube_Get_SortValues("")
            l_Liste_Value1 = Cube_Get_SortValues(pan_C0.Tag.ToString)

            ' Element 0 being empty is taken to mean the list has no values; an empty inner level
            ' also empties the outer one so that no partial combinations are produced.
            If l_Liste_Value1(0).Length > 0 Then
                l_Liste_Value2 = Cube_Get_SortValues(pan_C1.Tag.ToString)
                If l_total_hors_agrega Then
                    ' In year-total mode the level-2 list is handed to Cube_Get_SortValues_Total
                    ' before its emptiness is tested.
                    Cube_Get_SortValues_Total(l_Liste_Value2)
                End If
                If l_Liste_Value2(0).Length = 0 Then
                    l_Liste_Value1 = Cube_Get_SortValues("")
                End If

            Else
                l_Liste_Value2 = Cube_Get_SortValues("")
            End If

        Else

            l_liste_value0 = Cube_Get_SortValues(pan_C0.Tag.ToString)
            If l_liste_value0(0).Length > 0 Then

                ' Year-total mode with measures in C2 takes level 1 from the total-measures list
                ' and uses "*" for level 2.
                If l_total_hors_agrega AndAlso pan_C2.Tag.ToString = _ctCategorie_Mesures Then
                    l_Liste_Value1 = Cube_Get_SortValues_Total_Mesures()
                    l_Liste_Value2 = Cube_Get_SortValues("*")

                Else
                    l_Liste_Value1 = Cube_Get_SortValues(pan_C1.Tag.ToString)
                    ' If any used level yields no values, the other levels are emptied too.
                    If l_Liste_Value1(0).Length = 0 Then
                        l_liste_value0 = Cube_Get_SortValues("")
                        l_Liste_Value2 = Cube_Get_SortValues("")
                    Else
                        l_Liste_Value2 = Cube_Get_SortValues(pan_C2.Tag.ToString)
                        If l_Liste_Value2(0).Length = 0 Then
                            l_liste_value0 = Cube_Get_SortValues("")
                            l_Liste_Value1 = Cube_Get_SortValues("")
                        End If
                    End If
                End If
            Else
                l_Liste_Value1 = Cube_Get_SortValues("")
                l_Liste_Value2 = Cube_Get_SortValues("")
            End If
        End If

        '---------------------------------------
        'Construction de la liste de tri en cumulant
        '- un libellé à afficher dans la listbox de tri
        '- une clé de tri pour les indices du datatable

        For l_ind0 = 0 To l_liste_value0.GetUpperBound(0)

            ' Builds every level0 × level1 × level2 combination; a value of "x" marks a
            ' combination to skip.
            l_value0 = l_liste_value0(l_ind0)

            For l_ind1 = 0 To l_Liste_Value1.GetUpperBound(0)

                ' An entry of the form "[parent]rest" applies only under the outer value equal to
                ' parent. Example: "[A]B" with l_value0 "A": IndexOf("]") is 2, Substring(1, 1)
                ' gives "A", which matches, and Substring(3) gives "B".
                If l_Liste_Value1(l_ind1).StartsWith("[") Then
                    l_Total = l_Liste_Value1(l_ind1).Substring(1, l_Liste_Value1(l_ind1).IndexOf("]") - 1)
                    If l_Total = l_value0 Then
                        ' A matching prefixed entry also has to pass the compatibility test
                        ' against the window's default measure; the full bracketed string is
                        ' passed as the calculation name.
                        If Construction_Test_Compatibilite(l_Liste_Value1(l_ind1), _Win_Cube._Config_DefaultMeasure) Then
                            l_value1 = l_Liste_Value1(l_ind1).Substring(l_Liste_Value1(l_ind1).IndexOf("]") + 1)
                        Else
                            l_value1 = "x"
                        End If

                    Else
                        l_value1 = "x"
                    End If
                Else
                    l_value1 = l_Liste_Value1(l_ind1)
                End If

                If l_value1 <> "x" Then

                    For l_ind2 = 0 To l_Liste_Value2.GetUpperBound(0)

                        If l_Liste_Value2(l_ind2).StartsWith("[") Then
                            l_Total = l_Liste_Value2(l_ind2).Substring(1, l_Liste_Value2(l_ind2).IndexOf("]") - 1)
                            ' At level 2 the prefix may match either the level-1 or the level-0
                            ' value.
                            If l_Total = l_value1 Or l_Total = l_value0 Then
                                l_Value2 = l_Liste_Value2(l_ind2).Substring(l_Liste_Value2(l_ind2).IndexOf("]") + 1)
                                ' The compatibility test uses the measure at whichever column
                                ' level, C0 or C1, holds the measures category.
                                If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
                                    If Not Construction_Test_Compatibilite(l_Liste_Value2(l_ind2), l_value0) Then
                                        l_Value2 = "x"
                                    End If

                                ElseIf pan_C1.Tag.ToString = _ctCategorie_Mesures Then
                                    If Not Construction_Test_Compatibilite(l_Liste_Value2(l_ind2), l_value1) Then
                                        l_Value2 = "x"
                                    End If
                                End If
                            Else
                                l_Value2 = "x"
                            End If
                        Else
                            l_Value2 = l_Liste_Value2(l_ind2)
                        End If

                        If l_Value2 <> "x" Then
                            ' An empty label adds neither a display entry nor a triple, which
                            ' keeps the two lists aligned.
                            l_libelle_tri = Construction_Get_libelle_Combo_Tri(l_value0, l_value1, l_Value2)
                            If l_libelle_tri.Length > 0 Then
                                l_List_Total_value0.Add(l_libelle_tri)
                                _RowSortValue.Add(New String() {l_value0, l_value1, l_Value2})
                            End If
                        End If
                    Next
                End If
            Next
        Next

        '---------------------------------------
        'Cumul des totaux
        If Chk_Sum_C_Report.Checked Then

            ' Total keys go at the level that holds C0 data, with "*" in the deeper levels: level
            ' 2 when only C0 is used, level 1 with two levels, level 0 with three.
            If pan_C1.Tag.ToString.Length = 0 Then
                'Cumul du total général
                l_List_Total_value0.Add(Chk_Sum_C_Report.Text)
                l_Total = g_Local.GetText("_#0719", "Total général")
                _RowSortValue.Add(New String() {"", "", l_Total})

            ElseIf pan_C2.Tag.ToString.Length = 0 Then
                If pan_C1.Tag.ToString = _ctCategorie_Mesures Then
                    'Cumul des sous totaux par mesures
                    For l_ind1 = 0 To _dv_MesureSelect.Count - 1
                        l_mesurerow = CType(_dv_MesureSelect.Item(l_ind1).Row, StorageArea.dsCubeConfig.dtCubeMesureRow)
                        ' Measures whose operation contains "CUM" (in any case) get no subtotal
                        ' entry.
                        If Not l_mesurerow.Operat.ToUpper.Contains("CUM") Then
                            l_List_Total_value0.Add(Chk_Sum_C_Report.Text & " " & l_mesurerow.MeasureName.Replace("//", " "))
                            ' The key is the localized "Total" plus "//" plus the measure name;
                            ' the displayed text shows the "//" as a space.
                            l_Total = g_Local.GetText("_#0472", "Total") & "//" & l_mesurerow.MeasureName
                            _RowSortValue.Add(New String() {"", l_Total, "*"})
                        End If
                    Next
                Else
                    'Cumul du total
                    l_List_Total_value0.Add(Chk_Sum_C_Report.Text)
                    l_Total = g_Local.GetText("_#0719", "Total général")
                    _RowSortValue.Add(New String() {"", l_Total, "*"})
                End If

            ElseIf pan_C2.Tag.ToString = _ctCategorie_Mesures Then
                'Cumul des sous totaux par mesures
                For l_ind2 = 0 To _dv_MesureSelect.Count - 1
                    l_mesurerow = CType(_dv_MesureSelect.Item(l_ind2).Row, StorageArea.dsCubeConfig.dtCubeMesureRow)
                    If Not l_mesurerow.Operat.ToUpper.Contains("CUM") Then
                        l_List_Total_value0.Add(Chk_Sum_C_Report.Text & " " & l_mesurerow.MeasureName.Replace("//", " "))
                        l_Total = g_Local.GetText("_#0472", "Total") & "//" & l_mesurerow.MeasureName
                        _RowSortValue.Add(New String() {l_Total, "*", "*"})
                    End If
                Next

            Else
                ' No grand total is offered when C0 or C1 holds the measures category.
                If pan_C0.Tag.ToString <> _ctCategorie_Mesures AndAlso pan_C1.Tag.ToString <> _ctCategorie_Mesures Then
                    'Cumul du total [Y2]
                    l_List_Total_value0.Add(Chk_Sum_C_Report.Text)
                    l_Total = g_Local.GetText("_#0719", "Total général")
                    _RowSortValue.Add(New String() {l_Total, "*", "*"})
                End If
            End If
        End If

        '---------------------------------------
        'Création du tableau de sortie
        ReDim l_liste_finale(l_List_Total_value0.Count - 1)
        ' The ArrayList is copied into a String array so that it can be passed to Items.AddRange.
        For l_ind0 = 0 To l_List_Total_value0.Count - 1
            l_liste_finale(l_ind0) = CStr(l_List_Total_value0(l_ind0))
        Next

        Return l_liste_finale

    End Function
    ''' <summary>
    ''' Tells whether a computed column ("[Yn]" plus a calculation name) is enabled for a measure:
    ''' the name selects a Boolean column of the measure row, e.g. "[Y1]N/N-1" reads Prog_N_N1.
    ''' Returns False for an unknown measure or calculation.
    ''' </summary>
    Private Function Construction_Test_Compatibilite(ByVal p_Calcul As String, ByVal p_MeasureName As String) As Boolean

        Dim l_test As Boolean = False
        Dim l_value1 As String = ""
        Dim l_value As String

        ' The localized "Répartition" text is part of the three distribution case labels, so they
        ' match names built in the active language.
        l_value = g_Local.GetText("_#0525", "Répartition")
        Dim l_MeasureRow As DataRow
        l_MeasureRow = _dt_MesureRef.Rows.Find(p_MeasureName)
        If l_MeasureRow IsNot Nothing Then
            Select Case p_Calcul
                Case "[Y0]" & l_value : l_value1 = "Repart_N"
                Case "[Y1]" & l_value : l_value1 = "Repart_N1"
                Case "[Y2]" & l_value : l_value1 = "Repart_N2"

                Case "[Y1]N/N-1" : l_value1 = "Prog_N_N1"
                Case "[Y1]%N/N-1" : l_value1 = "Prog_N_N1_pourcent"
                Case "[Y2]N/N-2" : l_value1 = "Prog_N_N2"
                Case "[Y2]%N/N-2" : l_value1 = "Prog_N_N2_pourcent"
                Case "[Y2]N-1/N-2" : l_value1 = "Prog_N1_N2"
                Case "[Y2]%N-1/N-2" : l_value1 = "Prog_N1_N2_pourcent"
                Case Else
                    l_value1 = ""
            End Select

            If l_value1.Length > 0 Then
                ' The selected column of the measure row is read as the Boolean result.
                l_test = CType(l_MeasureRow.Item(l_value1), Boolean)
            End If
        End If

        Return l_test

    End Function
    ''' <summary>
    ''' Builds the display label "v0/v1/v2", adding a level only when its value is non-empty. Each
    ''' value is first looked up as a category; when that lookup returns the value unchanged, it is
    ''' looked up as a measure instead.
    ''' </summary>
    Private Function Construction_Get_libelle_Combo_Tri(ByVal p_Value0 As String, ByVal p_Value1 As String, ByVal p_Value2 As String) As String

        Dim l_libelle As String = ""
        Dim l_lib_mesure As String

        l_lib_mesure = _App_Cube.Get_Libelle_Categorie(p_Value0)
        If l_lib_mesure = p_Value0 Then
            l_lib_mesure = _App_Cube.Get_Libelle_Mesure(p_Value0)
        End If

        l_libelle = l_lib_mesure

        If p_Value1.Length > 0 Then
            l_lib_mesure = _App_Cube.Get_Libelle_Categorie(p_Value1)
            If l_lib_mesure = p_Value1 Then
                l_lib_mesure = _App_Cube.Get_Libelle_Mesure(p_Value1)
            End If
            If l_libelle.Length > 0 Then
                l_libelle &= "/"
            End If
            l_libelle &= l_lib_mesure
        End If

        If p_Value2.Length > 0 Then
            l_lib_mesure = _App_Cube.Get_Libelle_Categorie(p_Value2)
            If l_lib_mesure = p_Value2 Then
                l_lib_mesure = _App_Cube.Get_Libelle_Mesure(p_Value2)
            End If

            ' Any level-2 label that begins with the localized "Total" is shortened to just
            ' "Total".
            If l_lib_mesure.StartsWith(g_Local.GetText("_#0472", "Total")) Then
                l_lib_mesure = g_Local.GetText("_#0472", "Total")
            End If

            If l_libelle.Length > 0 Then
                l_libelle &= "/"
            End If
            l_libelle &= l_lib_mesure
        End If

        ' Double slashes from "Total//Measure" keys become spaces, e.g. "Total//Sales" gives
        ' "Total Sales".
        Return l_libelle.Replace("//", " ")

    End Function

    '================================================================================
    '   Module de la combinaison de tri pour R2 et R1
    '================================================================================

    Private Sub Construction_Init_Combobox_Tri(ByRef p_cbo As CalreVo.Controls.VSComboBox)

        ' Resets a sort-name combo to its single "Libellé" item; the enabling code below disables
        ' a combo left with one item.
        p_cbo.Items.Clear()
        p_cbo.Items.Add(g_Local.GetText("_#0092", "Libellé"))

    End Sub
    ''' <summary>
    ''' Rebuilds the three row sort-name combos from the current axis layout and restores each
    ''' previous selection by its text where possible.
    ''' </summary>
    Private Sub Construction_Charger_Combobox_Tri_Ligne()

        Dim l_flag_ok As Boolean = False
        Dim l_new_ind As Integer
        Dim l_old_cbo_sortname_r0 As String
        Dim l_old_cbo_sortname_r1 As String
        Dim l_old_cbo_sortname_r2 As String
        Dim l_old_cbo_sortorder_r0 As Integer
        Dim l_old_cbo_sortorder_r1 As Integer
        Dim l_old_cbo_sortorder_r2 As Integer
        Dim l_Liste_tri() As String = New String() {}

        ' The selections are saved as item text rather than as an index because the item lists are
        ' rebuilt, and an old index may point to a different entry.
        l_old_cbo_sortname_r0 = CStr(cbo_SortName_R0.SelectedItem)
        l_old_cbo_sortname_r1 = CStr(cbo_SortName_R1.SelectedItem)
        l_old_cbo_sortname_r2 = CStr(cbo_SortName_R2.SelectedItem)

        l_old_cbo_sortorder_r0 = cbo_SortOrder_R0.SelectedIndex
        l_old_cbo_sortorder_r1 = cbo_SortOrder_R1.SelectedIndex
        l_old_cbo_sortorder_r2 = cbo_SortOrder_R2.SelectedIndex

        ' _RowSortValue is rebuilt from scratch; its first triple of empty strings pairs with the
        ' "Libellé" item.
        _RowSortValue = New ArrayList
        _RowSortValue.Add(New String() {"", "", ""})

        'tri Lignes R0------------------------------------------------------------
        If pan_R0.Tag.ToString.Length > 0 AndAlso pan_R0.Tag.ToString <> _ctCategorie_Mesures AndAlso (pan_R1.Tag.ToString.Length = 0 Or Chk_Sum_R0.Checked) Then

            ' R0 gets the sort list only when it holds a non-measure category and is the innermost
            ' row level or has its sum box checked; R1 and R2 below follow the same pattern.
            l_Liste_tri = Construction_Charger_Liste_Tri()
            l_flag_ok = True
            cbo_SortName_R0.Items.Clear()
            cbo_SortName_R0.Items.AddRange(l_Liste_tri)
        Else
            Construction_Init_Combobox_Tri(cbo_SortName_R0)
        End If

        'tri Lignes R1------------------------------------------------------------
        If pan_R1.Tag.ToString.Length > 0 AndAlso pan_R1.Tag.ToString <> _ctCategorie_Mesures AndAlso (pan_R2.Tag.ToString.Length = 0 Or Chk_Sum_R1.Checked) Then

            ' The list is built at most once per refresh, because each build appends to
            ' _RowSortValue; every combo that gets it shares the same items and key triples.
            If l_flag_ok = False Then
                l_Liste_tri = Construction_Charger_Liste_Tri()
                l_flag_ok = True
            End If
            cbo_SortName_R1.Items.Clear()
            cbo_SortName_R1.Items.AddRange(l_Liste_tri)
        Else
            Construction_Init_Combobox_Tri(cbo_SortName_R1)
        End If

        'tri Lignes R2------------------------------------------------------------
        If pan_R2.Tag.ToString.Length > 0 AndAlso pan_R2.Tag.ToString <> _ctCategorie_Mesures Then
            If l_flag_ok = False Then
                l_Liste_tri = Construction_Charger_Liste_Tri()
                l_flag_ok = True
            End If
            cbo_SortName_R2.Items.Clear()
            cbo_SortName_R2.Items.AddRange(l_Liste_tri)
        Else
            Construction_Init_Combobox_Tri(cbo_SortName_R2)
        End If

        '-----------------------------------------------------------------------------------
        cbo_SortName_R0.Enabled = (cbo_SortName_R0.Items.Count > 1)
        cbo_SortName_R1.Enabled = (cbo_SortName_R1.Items.Count > 1)
        cbo_SortName_R2.Enabled = (cbo_SortName_R2.Items.Count > 1)

        cbo_SortOrder_R0.Enabled = (pan_R0.Tag.ToString.Length > 0)
        cbo_SortOrder_R1.Enabled = (pan_R1.Tag.ToString.Length > 0)
        cbo_SortOrder_R2.Enabled = (pan_R2.Tag.ToString.Length > 0)

        '-----------------------------------------------------------------------------------

        If pan_R0.Tag.ToString = _ctCategorie_Mesures Then
            ' A row level holding measures is forced to the label sort and to order index 0.
            cbo_SortName_R0.SelectedIndex = 0
            cbo_SortOrder_R0.SelectedIndex = 0
        Else
            ' If the old text is gone, the combo falls back to "Libellé" and the order combo keeps
            ' its current index; otherwise both previous choices are restored.
            l_new_ind = cbo_SortName_R0.GetIndexOf(l_old_cbo_sortname_r0)
            If l_new_ind = -1 Then : cbo_SortName_R0.SelectedIndex = 0
            Else
                cbo_SortName_R0.SelectedIndex = l_new_ind
                cbo_SortOrder_R0.SelectedIndex = l_old_cbo_sortorder_r0
            End If
        End If


        If pan_R1.Tag.ToString = _ctCategorie_Mesures Then
            cbo_SortName_R1.SelectedIndex = 0
            cbo_SortOrder_R1.SelectedIndex = 0
        Else
            l_new_ind = cbo_SortName_R1.GetIndexOf(l_old_cbo_sortname_r1)
            If l_new_ind = -1 Then : cbo_SortName_R1.SelectedIndex = 0
            Else
                cbo_SortName_R1.SelectedIndex = l_new_ind
                cbo_SortOrder_R1.SelectedIndex = l_old_cbo_sortorder_r1
            End If
        End If

        If pan_R2.Tag.ToString = _ctCategorie_Mesures Then
            cbo_SortName_R2.SelectedIndex = 0
            cbo_SortOrder_R2.SelectedIndex = 0
        Else
            l_new_ind = cbo_SortName_R2.GetIndexOf(l_old_cbo_sortname_r2)
            If l_new_ind = -1 Then : cbo_SortName_R2.SelectedIndex = 0
            Else
                cbo_SortName_R2.SelectedIndex = l_new_ind
                cbo_SortOrder_R2.SelectedIndex = l_old_cbo_sortorder_r2
            End If
        End If

    End Sub

    ''' <summary>
    ''' Recursively adds, under p_GroupName, its subgroups and then its categories, each ordered by
    ''' position; rows whose parent or group name is null count as belonging to the empty group
    ''' name.
    ''' </summary>
    Private Sub Construction_Charger_Treeview_Categories(ByVal p_ColNodes As TreeNodeCollection, ByVal p_GroupName As String)

        Dim l_Node As TreeNode
        Dim l_dr_Categorie As StorageArea.dsCubeConfig.dtCubeCategorieRow
        Dim l_dr_Groupe As StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_dr_Groupe_Sub() As StorageArea.dsCubeSchema.dtCubeGroupeRow
        Dim l_dr_Categorie_Sub() As StorageArea.dsCubeConfig.dtCubeCategorieRow

        l_dr_Groupe_Sub = CType(_dt_CatGroupe.Select("isnull(parentname,'')='" & p_GroupName & "'", "position"), StorageArea.dsCubeSchema.dtCubeGroupeRow())
        l_dr_Categorie_Sub = CType(Me._dt_CatRef.Select("isnull(groupname,'')='" & p_GroupName & "'", "position"), StorageArea.dsCubeConfig.dtCubeCategorieRow())

        'Génération des noeud de group
        For Each l_dr_Groupe In l_dr_Groupe_Sub
            l_Node = p_ColNodes.Add(l_dr_Groupe.GroupName, l_dr_Groupe.LongName)
            ' Group nodes are tagged "groupe" and category leaves get an empty tag, which
            ' separates the two kinds of nodes.
            l_Node.Tag = "groupe"
            Construction_Charger_Treeview_Categories(l_Node.Nodes, l_dr_Groupe.GroupName)
            ' A group left without child nodes after recursion is removed, so groups holding only
            ' empty subgroups disappear as well.
            If l_Node.Nodes.Count = 0 Then p_ColNodes.Remove(l_Node)
        Next

        'Génération des feuilles
        For Each l_dr_Categorie In l_dr_Categorie_Sub
            ' Leaves are keyed by field name, which is the key searched by Nodes.Find in
            ' Construction_Ajouter_Categorie_Axe.
            l_Node = p_ColNodes.Add(l_dr_Categorie.FieldName, l_dr_Categorie.LongName)
            l_Node.Tag = ""
        Next
    End Sub

    ''' <summary>
    ''' Walks the whole tree recursively and relabels each node whose key starts with "Date-",
    ''' groups included.
    ''' </summary>
    Private Sub Construction_Renommer_Treeview_Categories(ByVal p_ColNodes As TreeNodeCollection)

        Dim l_Node As TreeNode
        For Each l_Node In p_ColNodes
            If l_Node.Name.StartsWith("Date-") Then
                ' Date categories get the single-line label from _App_Cube instead of the long
                ' name set when the tree was loaded.
                l_Node.Text = _App_Cube.Get_Libelle_Categorie_MonoLigne(l_Node.Name)
            End If
            Construction_Renommer_Treeview_Categories(l_Node.Nodes)
        Next

    End Sub


End Class
