' Sets up the cube grid vs_Cube: calculated columns for a three-year comparison (Y0, Y1, Y2),
' sorting, and the number styles for the measures. The two comparison routines work from one
' measure row or from the selected measures. For each year they call
' Cube_Parametrer_Comparatif_Cumul_Repartition to add the cumulative and share columns, then add
' difference and percentage-change columns between years, all through vs_Cube.AddCalc. Every
' calculated column clones an entry of the shared _Style array, so Cube_Parametrer_Styles must
' have filled that array first. Cube_Parametrer_Sort later turns the sort combo boxes into level
' settings, including the descending order the comparison routines preselect.
Imports ReflexClient.I_System
Imports CalreVo.Kernel.ClaGlobal
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.StorageArea.dsCubeConfig
Imports CalreVo.Controls
Imports ReflexClient.AppLayer


Partial Public Class frmCube
    Inherits System.Windows.Forms.Form


    '-----------------------------------------------------------------------------------------
    ' Cette procedure parametre le cube comparatif Y0 Y1 Y2 sans mesures
    '-----------------------------------------------------------------------------------------
    Private Sub Cube_Parametrer_Comparatif_Y0_Y1_Y2_Defaut()

        Dim v_CalcColonne As VSCubeCalc
        Dim v_Mesure As dtCubeMesureRow
        ' Rows.Find looks up the configured default measure by primary key and returns Nothing
        ' when it is absent, so that measure must exist in _dt_MesureRef before the v_Mesure
        ' members below are read.
        v_Mesure = _dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure)

        With vs_Cube

            ' The deepest column level is bound to the "value" field with an empty display field,
            ' and every calculated column below targets it through vs_Cube.ValueTitleText.
            .ColumnLevel2.FieldName = "value"
            .ColumnLevel2.DisplayFieldName = ""

            ' Only the first of C0 or C1 whose tag starts with "Date-Y" is changed, so a year
            ' dimension on C0 wins over one on C1. Index 1 is what Cube_Parametrer_Sort reads as
            ' descending order for that column level.
            If pan_C0.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C0.SelectedIndex = 1
            ElseIf pan_C1.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C1.SelectedIndex = 1
            End If

            ' Y0 and then Y1 get their own cumulative and share columns first. The Y0/Y1
            ' comparisons follow, and Y2 and the comparisons involving Y2 are added last.
            Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", "", "Y0", v_Mesure.id_Style, v_Mesure.Repart_N, v_Mesure.Cumul_N, v_Mesure.RepartCumul_N)
            Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", "", "Y1", v_Mesure.id_Style, v_Mesure.Repart_N1, v_Mesure.Cumul_N1, v_Mesure.RepartCumul_N1)
            ' This difference column is attached under the Y1 column (LevelCode1 "Y1"), with Y0 as
            ' OperandA and Y1 as OperandB, both taken on the value level.
            If v_Mesure.Prog_N_N1 Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y1"
                    .CalcName = "N/N-1"
                    .Operat = "-"

                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y1"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    ' _Style is indexed by the measure's id_Style, so that id must lie between 0
                    ' and the upper bound of _Style. For example, id_Style 1 gives the amount
                    ' style with no decimals and the currency unit.
                    .Style = _Style(v_Mesure.id_Style).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .Style.BackColor = _Color_VertNiveau1
                    ' All absolute-difference columns, including N/N-2 and N-1/N-2, share the
                    ' highlight group "N/N".
                    .Highlight = True
                    .HighlightGroup = "N/N"
                End With
                .AddCalc(v_CalcColonne)
            End If
            ' The percentage variant uses the same operands but operator "%EVO". It takes
            ' _Style(0), the two-decimal percent style, whatever the measure's own style is, and
            ' sets PriorityFormat.
            If v_Mesure.Prog_N_N1_pourcent Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y1"
                    .CalcName = "%N/N-1"
                    .Operat = "%EVO"

                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y1"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    ' Style 0 is used here instead of the measure style because the result is a
                    ' percentage. Unlike the difference columns, no background colour or highlight
                    ' is set.
                    .Style = _Style(0).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If
            ' Y2's cumulative and share columns come only after both Y0/Y1 comparison columns have
            ' been added.
            Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", "", "Y2", v_Mesure.id_Style, v_Mesure.Repart_N2, v_Mesure.Cumul_N2, v_Mesure.RepartCumul_N2)
            ' N/N-2 is attached under Y2 and compares Y0 (OperandA) with Y2 (OperandB).
            If v_Mesure.Prog_N_N2 Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y2"
                    .CalcName = "N/N-2"
                    .Operat = "-"

                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y2"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    .Style = _Style(v_Mesure.id_Style).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .Style.BackColor = _Color_VertNiveau1
                    .Highlight = True
                    .HighlightGroup = "N/N"
                End With
                .AddCalc(v_CalcColonne)
            End If
            If v_Mesure.Prog_N_N2_pourcent Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y2"
                    .CalcName = "%N/N-2"
                    .Operat = "%EVO"

                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y2"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    .Style = _Style(0).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If
            ' N-1/N-2 is also attached under Y2, but its operands are Y1 and Y2, so it leaves Y0
            ' out.
            If v_Mesure.Prog_N1_N2 Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y2"
                    .CalcName = "N-1/N-2"
                    .Operat = "-"

                    .OperandA.LevelCode1 = "Y1"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y2"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    .Style = _Style(v_Mesure.id_Style).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .Style.BackColor = _Color_VertNiveau1
                    .Highlight = True
                    .HighlightGroup = "N/N"
                End With
                .AddCalc(v_CalcColonne)
            End If
            If v_Mesure.Prog_N1_N2_pourcent Then
                v_CalcColonne = New VSCubeCalc
                With v_CalcColonne
                    .UpFieldName = "Date-Y0-Y1-Y2"
                    .LevelCode1 = "Y2"
                    .CalcName = "%N-1/N-2"
                    .Operat = "%EVO"

                    .OperandA.LevelCode1 = "Y1"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText

                    .OperandB.LevelCode1 = "Y2"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                    .Style = _Style(0).Clone
                    .Style.Sign = eCubeSign.Symbol
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If

        End With

    End Sub

    '-----------------------------------------------------------------------------------------
    ' Cette procedure parametre le cube comparatif Y0 Y1 Y2 avec la liste des mesures
    '-----------------------------------------------------------------------------------------
    Private Sub Cube_Parametrer_Comparatif_Y0_Y1_Y2_Liste(ByVal p_Level_Measure As Integer)

        Dim v_CalcColonne As VSCubeCalc
        Dim v_Mesure As dtCubeMesureRow

        ' p_Level_Measure picks the layout. With 0, the year field "Date-Y0-Y1-Y2" is the upper
        ' field, the measure's CubeName goes in LevelCode0 and the year in LevelCode1. With any
        ' other value, the measures category is the upper field and the two codes swap: the year
        ' goes in LevelCode0 and the measure in LevelCode1.
        With vs_Cube
            .ColumnLevel2.FieldName = "value"
            .ColumnLevel2.DisplayFieldName = ""

            ' Same preselection of descending order for the first column panel that holds a year
            ' dimension.
            If pan_C0.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C0.SelectedIndex = 1
            ElseIf pan_C1.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C1.SelectedIndex = 1
            End If

            Dim I As Integer
            ' Each row of the selected-measures view is processed in view order, so the columns
            ' are grouped by measure. An empty view adds no calculated columns.
            For I = 0 To _dv_MesureSelect.Count - 1
                v_Mesure = _dv_MesureSelect(I).Row
                ' Measures with a non-empty Operat are skipped, so no year or comparison columns
                ' are built for them.
                If v_Mesure.Operat <> "" Then Continue For

                ' N

                If p_Level_Measure = 0 Then
                    ' In layout 0, a measure named M1 gives the arguments ("Date-Y0-Y1-Y2", "M1",
                    ' "Y0").
                    Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", v_Mesure.CubeName, "Y0", v_Mesure.id_Style, v_Mesure.Repart_N, v_Mesure.Cumul_N, v_Mesure.RepartCumul_N)
                Else
                    ' In the other layout, the year and measure arguments are swapped, so the same
                    ' measure gives (_ctCategorie_Mesures, "Y0", "M1"), which makes LevelCode0
                    ' "Y0" and LevelCode1 "M1" in the helper.
                    Cube_Parametrer_Comparatif_Cumul_Repartition(_ctCategorie_Mesures, "Y0", v_Mesure.CubeName, v_Mesure.id_Style, v_Mesure.Repart_N, v_Mesure.Cumul_N, v_Mesure.RepartCumul_N)
                End If

                ' N-1

                If p_Level_Measure = 0 Then
                    Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", v_Mesure.CubeName, "Y1", v_Mesure.id_Style, v_Mesure.Repart_N1, v_Mesure.Cumul_N1, v_Mesure.RepartCumul_N1)
                Else
                    Cube_Parametrer_Comparatif_Cumul_Repartition(_ctCategorie_Mesures, "Y1", v_Mesure.CubeName, v_Mesure.id_Style, v_Mesure.Repart_N1, v_Mesure.Cumul_N1, v_Mesure.RepartCumul_N1)
                End If
                ' Both branches set the same year codes for the column and its operands. Only the
                ' slot they go in differs, so a change to one branch must be mirrored in the
                ' other.
                If v_Mesure.Prog_N_N1 Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y1"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y0"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y1"
                        Else
                            ' With measures as the upper field, the measure name sits in
                            ' LevelCode1 for the column and for both operands, and the year sits
                            ' in LevelCode0.
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y1"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y0"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y1"
                        End If
                        .CalcName = "N/N-1"
                        .Operat = "-"

                        ' The value level is the same in both layouts, so it is set once after the
                        ' branch.
                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        ' Unlike the single-measure routine, Style.Sign is not overridden here, so
                        ' the cloned style keeps its own sign setting.
                        .Style = _Style(v_Mesure.id_Style).Clone
                        .Style.BackColor = _Color_VertNiveau1
                        ' MeasureFieldName links the calculated column to its measure, which the
                        ' layout-0 branch otherwise carries only in LevelCode0.
                        .MeasureFieldName = v_Mesure.CubeName
                        .Highlight = True
                        .HighlightGroup = "N/N"
                    End With
                    .AddCalc(v_CalcColonne)
                End If
                ' Percentage change for Y0 against Y1 uses the same level codes as the difference
                ' above, with operator "%EVO" and the percent style 0.
                If v_Mesure.Prog_N_N1_pourcent Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y1"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y0"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y1"
                        Else
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y1"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y0"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y1"
                        End If

                        .CalcName = "%N/N-1"
                        .Operat = "%EVO"

                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        .Style = _Style(0).Clone
                        .PriorityFormat = True
                        .MeasureFieldName = v_Mesure.CubeName
                    End With
                    .AddCalc(v_CalcColonne)
                End If

                ' N-2

                If p_Level_Measure = 0 Then
                    Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1-Y2", v_Mesure.CubeName, "Y2", v_Mesure.id_Style, v_Mesure.Repart_N2, v_Mesure.Cumul_N2, v_Mesure.RepartCumul_N2)
                Else
                    Cube_Parametrer_Comparatif_Cumul_Repartition(_ctCategorie_Mesures, "Y2", v_Mesure.CubeName, v_Mesure.id_Style, v_Mesure.Repart_N2, v_Mesure.Cumul_N2, v_Mesure.RepartCumul_N2)
                End If
                ' The N/N-2 pair mirrors the N/N-1 pair, with Y2 replacing Y1 both as the host
                ' column and as OperandB.
                If v_Mesure.Prog_N_N2 Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y2"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y0"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y2"
                        Else
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y2"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y0"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y2"
                        End If

                        .CalcName = "N/N-2"
                        .Operat = "-"

                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        .Style = _Style(v_Mesure.id_Style).Clone
                        .Style.BackColor = _Color_VertNiveau1
                        .MeasureFieldName = v_Mesure.CubeName
                        .Highlight = True
                        .HighlightGroup = "N/N"
                    End With
                    .AddCalc(v_CalcColonne)
                End If
                If v_Mesure.Prog_N_N2_pourcent Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y2"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y0"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y2"
                        Else
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y2"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y0"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y2"
                        End If

                        .CalcName = "%N/N-2"
                        .Operat = "%EVO"

                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        .Style = _Style(0).Clone
                        .PriorityFormat = True
                        .MeasureFieldName = v_Mesure.CubeName
                    End With
                    .AddCalc(v_CalcColonne)
                End If

                ' Diff N-1 N-2

                If v_Mesure.Prog_N1_N2 Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y2"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y1"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y2"
                        Else
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y2"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y1"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y2"
                        End If

                        .CalcName = "N-1/N-2"
                        .Operat = "-"

                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        .Style = _Style(v_Mesure.id_Style).Clone
                        .Style.BackColor = _Color_VertNiveau1
                        .MeasureFieldName = v_Mesure.CubeName
                        .Highlight = True
                        .HighlightGroup = "N/N"
                    End With
                    .AddCalc(v_CalcColonne)
                End If
                ' Percentage variant of the Y1 against Y2 comparison, again formatted with style 0
                ' and PriorityFormat.
                If v_Mesure.Prog_N1_N2_pourcent Then
                    v_CalcColonne = New VSCubeCalc
                    With v_CalcColonne
                        If p_Level_Measure = 0 Then
                            .UpFieldName = "Date-Y0-Y1-Y2"
                            .LevelCode0 = v_Mesure.CubeName
                            .LevelCode1 = "Y2"

                            .OperandA.LevelCode0 = v_Mesure.CubeName
                            .OperandA.LevelCode1 = "Y1"

                            .OperandB.LevelCode0 = v_Mesure.CubeName
                            .OperandB.LevelCode1 = "Y2"
                        Else
                            .UpFieldName = _ctCategorie_Mesures
                            .LevelCode1 = v_Mesure.CubeName
                            .LevelCode0 = "Y2"

                            .OperandA.LevelCode1 = v_Mesure.CubeName
                            .OperandA.LevelCode0 = "Y1"

                            .OperandB.LevelCode1 = v_Mesure.CubeName
                            .OperandB.LevelCode0 = "Y2"
                        End If

                        .CalcName = "%N-1/N-2"
                        .Operat = "%EVO"

                        .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                        .OperandB.LevelCode2 = vs_Cube.ValueTitleText

                        .Style = _Style(0).Clone
                        .PriorityFormat = True
                        .MeasureFieldName = v_Mesure.CubeName
                    End With
                    .AddCalc(v_CalcColonne)
                End If

            Next

        End With

    End Sub

    '-----------------------------------------------------------------------------------------
    ' Cette procedure parametr un cumul ou repartition
    '-----------------------------------------------------------------------------------------
    Private Sub Cube_Parametrer_Comparatif_Cumul_Repartition(ByVal p_UpFieldName As String, ByVal p_LevelCode0 As String, ByVal p_LevelCode1 As String, ByVal p_Id_Style As Integer, ByVal p_Repartition As Boolean, ByVal p_Cumul As Boolean, ByVal p_RepartitionCumul As Boolean)

        Dim v_CalcColonne As VSCubeCalc
        ' The flags are independent and add up to three columns under the given year and measure,
        ' always in the order cumul, share, cumulative share. When all three are False, nothing is
        ' added. Only OperandA is set, on the value level, because each of these calculations
        ' works on a single series.
        With vs_Cube
            If p_Cumul Then
                v_CalcColonne = New VSCubeCalc()
                With v_CalcColonne
                    .UpFieldName = p_UpFieldName
                    .LevelCode0 = p_LevelCode0
                    .LevelCode1 = p_LevelCode1
                    ' Column titles come from g_Local.GetText by key, with the French text as the
                    ' fallback.
                    .CalcName = g_Local.GetText("_#1202", "Total cumulé")
                    .Operat = "CUM"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                    ' The running total keeps the measure's own style, because it has the same
                    ' unit as the measure. Both share columns use the percent style 0.
                    .Style = _Style(p_Id_Style).Clone
                    .Style.BackColor = _Color_Mesure_Calculee
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If
            If p_Repartition Then
                v_CalcColonne = New VSCubeCalc()
                With v_CalcColonne
                    .UpFieldName = p_UpFieldName
                    .LevelCode0 = p_LevelCode0
                    .LevelCode1 = p_LevelCode1
                    .CalcName = g_Local.GetText("_#0525", "Répartition")
                    .Operat = "%SUM"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                    .Style = _Style(0).Clone
                    .Style.BackColor = _Color_Mesure_Calculee
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If
            If p_RepartitionCumul Then
                v_CalcColonne = New VSCubeCalc()
                With v_CalcColonne
                    .UpFieldName = p_UpFieldName
                    .LevelCode0 = p_LevelCode0
                    .LevelCode1 = p_LevelCode1
                    ' A space is passed as an extra argument alongside the %1 marker in the
                    ' fallback text.
                    .CalcName = g_Local.GetText("_#1203", "Répartition%1cumulée", " ")
                    .Operat = "%CUM"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                    .Style = _Style(0).Clone
                    .Style.BackColor = _Color_Mesure_Calculee
                    .PriorityFormat = True
                End With
                .AddCalc(v_CalcColonne)
            End If
        End With

    End Sub

    ''' <summary>
    ''' Turns the row and column sort combo boxes into sort settings on the grid's three levels and
    ''' applies the row limit. The panels are right-aligned onto the levels: the last panel with a
    ''' non-empty tag always drives level 2. For example, with only R0 filled, R0's choices go to
    ''' RowLevel2. With R0 and R1 filled, R0 drives RowLevel1 and R1 drives RowLevel2. Every panel
    ''' Tag must be non-null, because ToString is called on it.
    ''' </summary>
    Private Sub Cube_Parametrer_Sort()

        With Me.vs_Cube

            '-----------------------------------------------------------------------------------------------------
            ' Tri

            .ClearSort()

            If Me.pan_R1.Tag.ToString.Length = 0 Then
                ' Index 0 of a sort-name combo means no sort value. Any higher index selects the
                ' path stored in _RowSortValue at that same index, translated by
                ' Cube_Parametrer_SortValue.
                If Me.cbo_SortName_R0.SelectedIndex > 0 Then .RowLevel2.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R0.SelectedIndex))
                ' Descending is True only when the sort-order combo is at index 1. Any other
                ' index, including -1 for no selection, sorts ascending.
                .RowLevel2.DescendingSort = Me.cbo_SortOrder_R0.SelectedIndex = 1
            ElseIf Me.pan_R2.Tag.ToString.Length = 0 Then
                If Me.cbo_SortName_R0.SelectedIndex > 0 Then .RowLevel1.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R0.SelectedIndex))
                If Me.cbo_SortName_R1.SelectedIndex > 0 Then .RowLevel2.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R1.SelectedIndex))
                .RowLevel1.DescendingSort = Me.cbo_SortOrder_R0.SelectedIndex = 1
                .RowLevel2.DescendingSort = Me.cbo_SortOrder_R1.SelectedIndex = 1
            Else
                If Me.cbo_SortName_R0.SelectedIndex > 0 Then .RowLevel0.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R0.SelectedIndex))
                If Me.cbo_SortName_R1.SelectedIndex > 0 Then .RowLevel1.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R1.SelectedIndex))
                If Me.cbo_SortName_R2.SelectedIndex > 0 Then .RowLevel2.SortValue = Cube_Parametrer_SortValue(Me._RowSortValue(Me.cbo_SortName_R2.SelectedIndex))
                .RowLevel0.DescendingSort = Me.cbo_SortOrder_R0.SelectedIndex = 1
                .RowLevel1.DescendingSort = Me.cbo_SortOrder_R1.SelectedIndex = 1
                .RowLevel2.DescendingSort = Me.cbo_SortOrder_R2.SelectedIndex = 1
            End If

            ' Column levels follow the same right-aligned mapping, but only their direction is set
            ' here, with no sort value.
            If Me.pan_C1.Tag.ToString.Length = 0 Then
                .ColumnLevel2.DescendingSort = Me.cbo_SortOrder_C0.SelectedIndex = 1
            ElseIf Me.pan_C2.Tag.ToString.Length = 0 Then
                .ColumnLevel1.DescendingSort = Me.cbo_SortOrder_C0.SelectedIndex = 1
                .ColumnLevel2.DescendingSort = Me.cbo_SortOrder_C1.SelectedIndex = 1
            Else
                .ColumnLevel0.DescendingSort = Me.cbo_SortOrder_C0.SelectedIndex = 1
                .ColumnLevel1.DescendingSort = Me.cbo_SortOrder_C1.SelectedIndex = 1
                .ColumnLevel2.DescendingSort = Me.cbo_SortOrder_C2.SelectedIndex = 1
            End If

            ' When the line limit is on, TopRows takes the configured count, and 0 stands for no
            ' limit.
            If _Win_Cube._Config_LimiterLignes Then
                .TopRows = _Win_Cube._Config_Limite_NbLignes
            Else
                .TopRows = 0
            End If

        End With

    End Sub

    Private Function Cube_Parametrer_SortValue(ByVal p_Value() As String) As String()

        Dim v_RowSortValue(2) As String
        Dim I As Integer
        For I = 0 To 2
            If p_Value(I) = "" OrElse p_Value(I) = "*" Then
                v_RowSortValue(I) = p_Value(I)
            ElseIf Me.vs_Cube.ColumnLevel(I).FieldName = _ctCategorie_Mesures Then
                v_RowSortValue(I) = Mesure_FieldName_2_CubeName(p_Value(I))
            Else
                v_RowSortValue(I) = p_Value(I)
            End If
        Next

        Return v_RowSortValue
    End Function

    '-----------------------------------------------------------------------------------------
    ' Cette procedure parametre les styles des mesures
    '-----------------------------------------------------------------------------------------
    Private Sub Cube_Parametrer_Styles()

        ' Every entry is replaced with a new VSCubeStyle, so earlier settings are discarded and
        ' any index above 8 stays at the defaults. _Style needs an upper bound of at least 8,
        ' because entries 0 to 8 are configured below.
        Dim I As Integer
        For I = 0 To _Style.GetUpperBound(0)
            _Style(I) = New VSCubeStyle
        Next

        ' Style 0 is the percentage style (2 decimals, "%"). Every percentage and share column in
        ' this file uses it, whatever the measure's own style.
        With _Style(0)
            .DecimalDigits = 2
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            ' When units are hidden, RightUnit is left unset, but the Excel format is still
            ' assigned, so exports keep their number format.
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "%"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_pourcentage, 2)
        End With
        ' Style 1 is for amounts: no decimals, with the application's currency setting as the
        ' unit.
        With _Style(1)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = _App_Cube.Parametre_Devise
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_montant, 0)
        End With
        ' Style 2 is for tonnes with 3 decimals. A measure whose id_Style is 2 therefore shows
        ' three decimals and "T".
        With _Style(2)
            .DecimalDigits = 3
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "T"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_poids_tonnes, 3)
        End With
        ' Style 6 for kilograms is set here, out of index order, between tonnes and surface. Only
        ' the index matters to the measures that refer to it.
        With _Style(6)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "KG"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_poids_kg, 0)
        End With
        With _Style(3)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "m²"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_surface, 0)
        End With
        ' Style 4, for quantities, never gets a right-hand unit, even when units are shown.
        With _Style(4)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_quantite, 0)
        End With
        With _Style(5)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "g/m²"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_grammage, 0)
        End With
        With _Style(7)
            .DecimalDigits = 2
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = "H"
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_heures, 2)
        End With
        ' Style 8 is for days, and its unit text is localized through g_Local with "J" as the
        ' fallback.
        With _Style(8)
            .DecimalDigits = 0
            .Sign = eCubeSign.Console
            .Zero = eCubeZero.Smart
            If _Win_Cube._Config_CacherUnites = False Then .RightUnit = g_Local.GetText("_#1206", "J")
            .ExcelFormat = _Win_Cube.Get_ExcelFormat(eCubeStyleMesure.mesure_jours, 0)
        End With

    End Sub


End Class
