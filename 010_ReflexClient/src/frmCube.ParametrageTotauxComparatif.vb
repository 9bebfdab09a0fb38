' Builds the calculation definitions (subtotals, running totals, distributions, ranking, top/other
' rows and year-over-year comparisons) that the form registers on vs_Cube through AddCalc. Each
' method reads measure rows from _dv_MesureSelect, _dt_MesureSelect or _dt_MesureRef, takes a
' style from _Style, fills a VSCubeCalc and adds it. Calculations point at one another by display
' name: the totals are named by Cube_Parametrer_Code_Total_Mesure and
' Cube_Parametrer_Code_Total_Categorie, and calculated, cumulative and distribution calcs reuse
' those same strings as operand codes. Whether lbl_FieldName_C1 and lbl_FieldName_C2 hold text
' decides which column level (0, 1 or 2) receives an operand code.
Option Explicit On
Option Strict On

Imports System.Collections.Generic

Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Declaration des variables constantes et membres"




#End Region

    ' Mode d'exécution du cube : Classique, tant que rien ne demande le mode Kiosk
    Private _AppExecType As eExecType = eExecType.Classique

    ''' <summary>
    ''' Entry point for one subtotal level. In Classique mode it adds visible SUM subtotals plus
    ''' optional calculated measures. In Kiosk mode it adds only the CUM running totals, and p_Level
    ''' and the three flags are ignored.
    ''' </summary>
    Private Sub Cube_Parametrer_Sous_Total(ByVal p_UpFieldName As String, ByVal p_Level As Integer, ByVal p_flag_AvecScore As Boolean, ByVal p_flag_AvecHighlight As Boolean, ByVal p_flag_AvecMesureCalculee As Boolean)

        Select Case _AppExecType

            Case eExecType.Classique
                Cube_Parametrer_SousTotal_Liste(p_UpFieldName, p_Level, p_flag_AvecScore, p_flag_AvecHighlight, p_flag_AvecMesureCalculee, True)

            Case eExecType.Kiosk
                Cube_Parametrer_SousTotal_Liste_Cumule(p_UpFieldName)

        End Select

    End Sub
    ''' <summary>
    ''' Adds one subtotal calc per selected measure under p_UpFieldName. Every calc is named
    ''' "Total//&lt;MeasureName&gt;", so a calculated measure can refer to another measure's
    ''' subtotal by that name. Calculated measures are added only when p_flag_AvecMesureCalculee is
    ''' True.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Liste(ByVal p_UpFieldName As String, ByVal p_Level As Integer, ByVal p_flag_AvecScore As Boolean, ByVal p_flag_AvecHighlight As Boolean, ByVal p_flag_AvecMesureCalculee As Boolean, ByVal p_flag_Visible As Boolean)
        Dim l_Calc As VSCubeCalc

        Dim l_Item As KeyValuePair(Of String, String)

        Dim l_OperandeA As String = ""
        Dim l_OperandeB As String = ""

        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow
        Dim l_MesureOperandeA As dsCubeConfig.dtCubeMesureRow
        Dim l_MesureOperandeB As dsCubeConfig.dtCubeMesureRow
        Dim l_ind As Integer

        ' First adds hidden SUM totals for the measures listed in _ListeOperandes, which serve as
        ' operands of calculated measures. Each key is a measure key in _dt_MesureRef and each
        ' value is the field to sum. Keys not found in the reference table are skipped.
        For Each l_Item In _ListeOperandes

            l_Mesure = CType(_dt_MesureRef.Rows.Find(l_Item.Key), dsCubeConfig.dtCubeMesureRow)
            If l_Mesure IsNot Nothing Then

                l_Calc = New VSCubeCalc
                With l_Calc
                    .UpFieldName = p_UpFieldName
                    .CalcName = Cube_Parametrer_Code_Total_Mesure(l_Mesure.MeasureName)
                    .Operat = "SUM"
                    .MeasureFieldName = l_Item.Value
                    .Visible = False
                End With
                vs_Cube.AddCalc(l_Calc)

            End If

        Next

        ' Goes through the selected measures in the view's current order, so the calcs are added
        ' in the order the user sees them.
        For l_ind = 0 To _dv_MesureSelect.Count - 1

            l_Mesure = CType(_dv_MesureSelect(l_ind).Row, dsCubeConfig.dtCubeMesureRow)
            ' An empty Operat marks a plain stored measure, which is summed directly. Any other
            ' value is an operator applied to OperandA and OperandB.
            If l_Mesure.Operat = "" Then

                l_Calc = New VSCubeCalc
                With l_Calc
                    .UpFieldName = p_UpFieldName
                    .CalcName = Cube_Parametrer_Code_Total_Mesure(l_Mesure.MeasureName)
                    .Operat = "SUM"
                    .MeasureFieldName = l_Mesure.CubeName
                    .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
                    ' A DecimalDigits of -1 keeps the decimals and Excel format of the shared
                    ' style. A value of 0 or more overrides both, with the Excel format derived
                    ' from the style id and the digit count.
                    If l_Mesure.DecimalDigits > -1 Then
                        .Style.DecimalDigits = CType(l_Mesure.DecimalDigits, Integer)

                        .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(l_Mesure.id_Style, eCubeStyleMesure), l_Mesure.DecimalDigits)

                    End If
                    .ScoreVisible = p_flag_AvecScore
                    .Highlight = p_flag_AvecHighlight
                    .Style.Colorization = l_Mesure.Colorization
                    .Visible = p_flag_Visible
                End With
                vs_Cube.AddCalc(l_Calc)

            Else

                ' Without this flag, calculated measures produce no subtotal at all.
                If p_flag_AvecMesureCalculee Then

                    ' A calculated measure with no OperandA is skipped.
                    If l_Mesure.OperandA.Length > 0 Then

                        ' The operand is looked up among the selected measures first. The
                        ' reference table is used only when the operand is also listed in
                        ' _ListeOperandes, because only those got a hidden total above. If both
                        ' lookups fail, no calc is added.
                        l_MesureOperandeA = CType(_dt_MesureSelect.Rows.Find(l_Mesure.OperandA), dsCubeConfig.dtCubeMesureRow)
                        If l_MesureOperandeA Is Nothing Then
                            If _ListeOperandes.ContainsKey(l_Mesure.OperandA) Then
                                l_MesureOperandeA = CType(_dt_MesureRef.Rows.Find(l_Mesure.OperandA), dsCubeConfig.dtCubeMesureRow)
                            End If
                        End If

                        If l_MesureOperandeA IsNot Nothing Then

                            l_OperandeA = Cube_Parametrer_Code_Total_Mesure(l_MesureOperandeA.MeasureName)
                            l_OperandeB = ""

                            ' OperandB is optional. When it is empty, l_OperandeB stays "", and
                            ' every OperandB level code below is then "" as well.
                            If l_Mesure.OperandB.Length > 0 Then

                                l_MesureOperandeB = CType(_dt_MesureSelect.Rows.Find(l_Mesure.OperandB), dsCubeConfig.dtCubeMesureRow)
                                If l_MesureOperandeB Is Nothing Then
                                    If _ListeOperandes.ContainsKey(l_Mesure.OperandB) Then
                                        l_MesureOperandeB = CType(_dt_MesureRef.Rows.Find(l_Mesure.OperandB), dsCubeConfig.dtCubeMesureRow)
                                    End If
                                End If

                                ' An OperandB that is named but cannot be resolved drops the whole
                                ' calculated measure, because a calc referencing a missing total
                                ' cannot be built.
                                If l_MesureOperandeB Is Nothing Then
                                    Continue For
                                Else
                                    l_OperandeB = Cube_Parametrer_Code_Total_Mesure(l_MesureOperandeB.MeasureName)
                                End If
                            End If

                            l_Calc = New VSCubeCalc
                            With l_Calc
                                .UpFieldName = p_UpFieldName
                                .CalcName = Cube_Parametrer_Code_Total_Mesure(l_Mesure.MeasureName)
                                .Operat = l_Mesure.Operat
                                .Expression = l_Mesure.Expression
                                ' The operand code goes on the level being subtotalled, and deeper
                                ' levels get "*" only when that operand exists. Example: with
                                ' p_Level = 1, A = "Total//X" and B = "", OperandA gets LevelCode1
                                ' "Total//X" and LevelCode2 "*", while both OperandB codes stay
                                ' "". Level 2 takes the codes directly.
                                Select Case p_Level
                                    Case 0
                                        .OperandA.LevelCode0 = l_OperandeA
                                        .OperandB.LevelCode0 = l_OperandeB
                                        .OperandA.LevelCode1 = CStr(IIf(l_OperandeA.Length > 0, "*", ""))
                                        .OperandB.LevelCode1 = CStr(IIf(l_OperandeB.Length > 0, "*", ""))
                                        .OperandA.LevelCode2 = CStr(IIf(l_OperandeA.Length > 0, "*", ""))
                                        .OperandB.LevelCode2 = CStr(IIf(l_OperandeB.Length > 0, "*", ""))
                                    Case 1
                                        .OperandA.LevelCode1 = l_OperandeA
                                        .OperandB.LevelCode1 = l_OperandeB
                                        .OperandA.LevelCode2 = CStr(IIf(l_OperandeA.Length > 0, "*", ""))
                                        .OperandB.LevelCode2 = CStr(IIf(l_OperandeB.Length > 0, "*", ""))
                                    Case 2
                                        .OperandA.LevelCode2 = l_OperandeA
                                        .OperandB.LevelCode2 = l_OperandeB
                                End Select

                                .MeasureFieldName = l_Mesure.CubeName
                                .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
                                If l_Mesure.DecimalDigits > -1 Then
                                    .Style.DecimalDigits = CType(l_Mesure.DecimalDigits, Integer)

                                    .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(l_Mesure.id_Style, eCubeStyleMesure), l_Mesure.DecimalDigits)
                                End If
                                ' Calculated subtotals are highlighted regardless of
                                ' p_flag_AvecHighlight, and their ScoreVisible is left at its
                                ' default.
                                .Highlight = True
                                .Style.Colorization = l_Mesure.Colorization
                                .Visible = p_flag_Visible
                            End With
                            vs_Cube.AddCalc(l_Calc)
                        End If
                    End If

                End If

            End If

        Next

    End Sub

    ''' <summary>
    ''' Kiosk variant: adds one CUM running total per selected measure. Each one reads the
    ''' "Total//&lt;MeasureName&gt;" subtotal of the same measure as its OperandA.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Liste_Cumule(ByVal p_UpFieldName As String)

        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow
        Dim l_ind As Integer

        For l_ind = 0 To _dv_MesureSelect.Count - 1

            l_Mesure = CType(_dv_MesureSelect(l_ind).Row, dsCubeConfig.dtCubeMesureRow)
            ' Measures whose id_Style is 0 get no running total.
            If l_Mesure.id_Style <> 0 Then
                Dim l_Calc As New VSCubeCalc
                With l_Calc
                    .UpFieldName = p_UpFieldName
                    Dim l_TotalCode As String = Cube_Parametrer_Code_Total_Mesure(l_Mesure.MeasureName)
                    ' The visible name is built differently from the operand code in l_TotalCode:
                    ' localized "Total cumulé" text, then "//", then the measure name.
                    .CalcName = g_Local.GetText("_#1201", "Total%1cumulé", " ") & "//" & l_Mesure.MeasureName
                    .Operat = "CUM"
                    ' Operand placement depends on how many column labels are filled. If C1 is
                    ' empty, the code goes on level 2. If only C2 is empty, it goes on level 1
                    ' with "*" on level 2. If both are filled, it goes on level 0 with "*" on
                    ' levels 1 and 2.
                    If lbl_FieldName_C1.Text.Length = 0 Then
                        .OperandA.LevelCode2 = l_TotalCode
                    ElseIf lbl_FieldName_C2.Text.Length = 0 Then
                        .OperandA.LevelCode1 = l_TotalCode
                        .OperandA.LevelCode2 = "*"
                    Else
                        .OperandA.LevelCode0 = l_TotalCode
                        .OperandA.LevelCode1 = "*"
                        .OperandA.LevelCode2 = "*"
                    End If
                    .MeasureFieldName = l_Mesure.CubeName
                    .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
                    If l_Mesure.DecimalDigits > -1 Then
                        .Style.DecimalDigits = CType(l_Mesure.DecimalDigits, Integer)

                        .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(l_Mesure.id_Style, eCubeStyleMesure), l_Mesure.DecimalDigits)
                    End If
                    .Style.Colorization = l_Mesure.Colorization
                    .ScoreVisible = False
                    .Highlight = False
                    .Visible = True
                End With
                vs_Cube.AddCalc(l_Calc)
            End If
        Next

    End Sub


    ''' <summary>
    ''' Adds the default-measure subtotal but hidden, with no score and no highlight.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Defaut_Invisible(ByVal p_UpFieldName As String)
        Cube_Parametrer_SousTotal_Defaut(p_UpFieldName, False, False, False)
    End Sub
    ''' <summary>
    ''' Visible form of the default-measure subtotal.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Defaut(ByVal p_UpFieldName As String, ByVal p_flag_AvecScore As Boolean, ByVal p_flag_AvecHighlight As Boolean)
        Cube_Parametrer_SousTotal_Defaut(p_UpFieldName, p_flag_AvecScore, p_flag_AvecHighlight, True)
    End Sub

    ''' <summary>
    ''' Adds a single SUM subtotal formatted from the configured default measure
    ''' (_Config_DefaultMeasure), used when the subtotal does not depend on a measure list.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Defaut(ByVal p_UpFieldName As String, ByVal p_flag_AvecScore As Boolean, ByVal p_flag_AvecHighlight As Boolean, ByVal p_flag_Visible As Boolean)
        Dim l_Calc As VSCubeCalc

        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow = CType(_dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure), dsCubeConfig.dtCubeMesureRow)

        l_Calc = New VSCubeCalc
        With l_Calc
            .UpFieldName = p_UpFieldName
            ' Levels whose field name starts with "date" (case-insensitive) are labelled with the
            ' plain "Total" text. Any other level is labelled "Total <category label>" through
            ' Cube_Parametrer_Code_Total_Categorie.
            If p_UpFieldName.ToLower.StartsWith("date") Then
                .CalcName = g_Local.GetText("_#0472", "Total")
            Else
                .CalcName = Cube_Parametrer_Code_Total_Categorie(p_UpFieldName)
            End If
            .Operat = "SUM"
            .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
            If l_Mesure.DecimalDigits > -1 Then
                .Style.DecimalDigits = CType(l_Mesure.DecimalDigits, Integer)

                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(l_Mesure.id_Style, eCubeStyleMesure), l_Mesure.DecimalDigits)

            End If
            .ScoreVisible = p_flag_AvecScore
            .Highlight = p_flag_AvecHighlight
            .Style.Colorization = l_Mesure.Colorization
            .Visible = p_flag_Visible
        End With
        vs_Cube.AddCalc(l_Calc)

    End Sub

    ''' <summary>
    ''' Adds a running total for a category level, based on the default measure. Its operand is the
    ''' category subtotal name built by Cube_Parametrer_Code_Total_Categorie, so it matches the
    ''' CalcName given by the non-date branch of Cube_Parametrer_SousTotal_Defaut.
    ''' </summary>
    Private Sub Cube_Parametrer_SousTotal_Defaut_Cumule(ByVal p_UpFieldName As String)
        Dim l_Calc As VSCubeCalc

        Dim l_TotalCode As String = Cube_Parametrer_Code_Total_Categorie(p_UpFieldName)
        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow = CType(_dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure), dsCubeConfig.dtCubeMesureRow)
        ' Same rule as the measure variant: a default measure with style 0 gets no running total.
        If l_Mesure.id_Style = 0 Then
            Exit Sub
        End If

        l_Calc = New VSCubeCalc
        With l_Calc
            .UpFieldName = p_UpFieldName
            .CalcName = g_Local.GetText("_#1201", "Total%1cumulé", " " & _App_Cube.Get_Libelle_Categorie(p_UpFieldName) & "//")
            .Operat = "CUM"
            If lbl_FieldName_C1.Text.Length = 0 Then
                .OperandA.LevelCode2 = l_TotalCode
            ElseIf lbl_FieldName_C2.Text.Length = 0 Then
                .OperandA.LevelCode1 = l_TotalCode
                .OperandA.LevelCode2 = "*"
            Else
                .OperandA.LevelCode0 = l_TotalCode
                .OperandA.LevelCode1 = "*"
                .OperandA.LevelCode2 = "*"
            End If
            .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
            If l_Mesure.DecimalDigits > -1 Then
                .Style.DecimalDigits = CType(l_Mesure.DecimalDigits, Integer)

                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(l_Mesure.id_Style, eCubeStyleMesure), l_Mesure.DecimalDigits)
            End If
            .Style.Colorization = l_Mesure.Colorization
            .ScoreVisible = False
            .Highlight = False
            .Visible = True
        End With
        vs_Cube.AddCalc(l_Calc)

    End Sub

    ''' <summary>
    ''' Adds the overall distribution column on REPORT_C. It uses %CUM when p_Cumule is True and
    ''' %SUM otherwise.
    ''' </summary>
    Private Sub Cube_Parametrer_Repartition_Generale(ByVal p_Cumule As Boolean)
        Dim l_Calc As VSCubeCalc
        l_Calc = New VSCubeCalc

        ' For "REPORT_C" this returns the grand-total text, so the distribution is taken relative
        ' to the grand total.
        Dim l_OperandeA As String = Cube_Parametrer_Code_Total_Categorie("REPORT_C")

        With l_Calc
            .UpFieldName = "REPORT_C"
            If p_Cumule Then
                .CalcName = g_Local.GetText("_#1203", "Répartition%1cumulée", "//")
                .Operat = "%CUM"
            Else
                .CalcName = g_Local.GetText("_#0525", "Répartition")
                .Operat = "%SUM"
            End If
            ' Uses style 0 with the calculated-measure background color. PriorityFormat marks this
            ' calc's format as the one to apply instead of the measure's own format.
            .Style = CType(_Style(0).Clone, VSCubeStyle)
            .Style.BackColor = _Color_Mesure_Calculee
            .PriorityFormat = True

            ' Same level placement rule as the running totals: the grand-total code goes on level
            ' 2, 1 or 0 depending on which column labels are filled.
            If lbl_FieldName_C1.Text.Length = 0 Then
                .OperandA.LevelCode2 = l_OperandeA
            ElseIf lbl_FieldName_C2.Text.Length = 0 Then
                .OperandA.LevelCode1 = l_OperandeA
                .OperandA.LevelCode2 = "*"
            Else
                .OperandA.LevelCode0 = l_OperandeA
                .OperandA.LevelCode1 = "*"
                .OperandA.LevelCode2 = "*"
            End If
        End With

        vs_Cube.AddCalc(l_Calc)

    End Sub

    ''' <summary>
    ''' Builds the name of a category subtotal, which is also the operand code other calcs use to
    ''' reach it. REPORT_C and REPORT_R (any letter case) both map to the grand-total text.
    ''' </summary>
    Private Function Cube_Parametrer_Code_Total_Categorie(ByVal p_UpFieldName As String) As String

        If p_UpFieldName.ToLower = "report_c" OrElse p_UpFieldName.ToLower = "report_r" Then
            Return g_Local.GetText("_#0719", "Total général")
        End If
        Return g_Local.GetText("_#0472", "Total") & " " & _App_Cube.Get_Libelle_Categorie(p_UpFieldName)
    End Function

    ''' <summary>
    ''' Builds "Total//&lt;measure&gt;", with the localized "Total" text first. The plain subtotals
    ''' use it as their CalcName and the calculated and cumulative calcs use it as their operand
    ''' code, so all of them must go through this function.
    ''' </summary>
    Private Function Cube_Parametrer_Code_Total_Mesure(ByVal p_MeasureName As String) As String
        Return g_Local.GetText("_#0472", "Total") & "//" & p_MeasureName
    End Function

#Region "Parametrage Classement"
    ''' <summary>
    ''' Adds a rank column ("#") on REPORT_C with 0 decimals and no sign. Zero ranks show as empty
    ''' cells. Its format takes priority and its width is fixed at 70.
    ''' </summary>
    Private Sub Cube_Parametrer_Classement()

        Dim l_Calc As New VSCubeCalc
        With l_Calc
            .UpFieldName = "REPORT_C"
            .CalcName = g_Local.GetText("_#0523", "Classement")
            .Operat = "#"
            .Style.DecimalDigits = 0
            .Style.Sign = eCubeSign.Unsigned
            .Style.Zero = eCubeZero.Empty
            .PriorityFormat = True
            .CellWidth = 70
        End With
        vs_Cube.AddCalc(l_Calc)

    End Sub
#End Region

#Region "Parametrage Les xx autres"
    ''' <summary>
    ''' Adds two row calcs on REPORT_R: a TOP row, whose label carries the configured row limit
    ''' _Config_Limite_NbLignes, and an OTHER row. Both use 0 decimals, a positive sign and a
    ''' visible zero.
    ''' </summary>
    Private Sub Cube_Parametrer_Autre()

        Dim l_Calc As New VSCubeCalc
        With l_Calc
            .UpFieldName = "REPORT_R"
            .CalcName = g_Local.GetText("_#1204", "Les %1 premiers", CStr(_Win_Cube._Config_Limite_NbLignes))
            .Operat = "TOP"
            .Style.DecimalDigits = 0
            .Style.Sign = eCubeSign.Positive
            .Style.Zero = eCubeZero.Zero
        End With
        vs_Cube.AddCalc(l_Calc)

        l_Calc = New VSCubeCalc
        With l_Calc
            .UpFieldName = "REPORT_R"
            .CalcName = g_Local.GetText("_#0526", "Autres")
            .Operat = "OTHER"
            .Style.DecimalDigits = 0
            .Style.Sign = eCubeSign.Positive
            .Style.Zero = eCubeZero.Zero
        End With
        vs_Cube.AddCalc(l_Calc)

    End Sub
#End Region

    ''' <summary>
    ''' Configures one cube level from its category code. The codes "CA-Y0-Y1" and "CA-Y0-Y1-Y2" add
    ''' comparison calcs instead of setting FieldName, DisplayFieldName and FilterDescription. All
    ''' codes then copy the filter and title flags from the category row.
    ''' </summary>
    Private Sub Cube_Parametrer_Level(ByRef p_Level As VSCubeLevel, ByVal p_Code As String)

        Dim l_CatLevel As dsCubeConfig.dtCubeCategorieRow

        l_CatLevel = CType(_dt_CatRef.Rows.Find(p_Code), dsCubeConfig.dtCubeCategorieRow)

        ' The comparison layout depends on where the measures category sits. If it is on column
        ' panel C0, the measures are level 0. If it is on C1, they are level 1. Otherwise only the
        ' default measure is compared.
        If p_Code = "CA-Y0-Y1" Then

            If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
                Cube_Parametrer_Comparatif_Y0_Y1_Liste(0)

            ElseIf pan_C1.Tag.ToString = _ctCategorie_Mesures Then
                Cube_Parametrer_Comparatif_Y0_Y1_Liste(1)

            Else
                Cube_Parametrer_Comparatif_Y0_Y1_Defaut()

            End If

        ElseIf p_Code = "CA-Y0-Y1-Y2" Then

            If pan_C0.Tag.ToString = _ctCategorie_Mesures Then
                Cube_Parametrer_Comparatif_Y0_Y1_Y2_Liste(0)

            ElseIf pan_C1.Tag.ToString = _ctCategorie_Mesures Then
                Cube_Parametrer_Comparatif_Y0_Y1_Y2_Liste(1)

            Else
                Cube_Parametrer_Comparatif_Y0_Y1_Y2_Defaut()

            End If


        Else
            p_Level.FieldName = p_Code
            p_Level.DisplayFieldName = l_CatLevel.DisplayName
            p_Level.FilterDescription = _Win_Cube.Get_Libelle_Filtre(p_Code)

        End If

        ' l_CatLevel is used here even for the comparison codes, so these codes must also exist as
        ' rows in _dt_CatRef.
        p_Level.IsFilterable = l_CatLevel.IsFilterable
        p_Level.IsFiltered = l_CatLevel.IsFiltered
        p_Level.TitleDisplay = CType(l_CatLevel.TitleDisplay, eCubeTitleDisplay)

        ' Date and score categories cannot be score groups. For other categories IsScoreGroup is
        ' left untouched.
        If Cube_Est_Categorie_Date_Score(p_Code) Then
            p_Level.IsScoreGroup = False
        End If


    End Sub

#Region "Parametrage Comparatif Y0 Y1"
    ''' <summary>
    ''' Year-over-year comparison when the measures category is not on a column panel. It compares
    ''' Y0 with Y1 for the default measure only, using the N and N-1 flags of that measure row.
    ''' </summary>
    Private Sub Cube_Parametrer_Comparatif_Y0_Y1_Defaut()

        Dim l_Calc As VSCubeCalc
        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow = CType(_dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure), dsCubeConfig.dtCubeMesureRow)


        With vs_Cube
            ' The value column level has field "value" and no display name. The comparison
            ' operands below address this level through vs_Cube.ValueTitleText.
            .ColumnLevel2.FieldName = "value"
            .ColumnLevel2.DisplayFieldName = ""

            ' Sets the sort combo of the panel holding the Date-Y category to its second entry. C0
            ' is checked first, so only one combo is changed.
            If pan_C0.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C0.SelectedIndex = 1
            ElseIf pan_C1.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C1.SelectedIndex = 1
            End If

            ' Y0 uses the current-year (N) distribution, cumulative and cumulative-distribution
            ' flags, and Y1 uses the N-1 flags.
            Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1", "", "Y0", l_Mesure.id_Style, l_Mesure.Repart_N, l_Mesure.Cumul_N, l_Mesure.RepartCumul_N)
            Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1", "", "Y1", l_Mesure.id_Style, l_Mesure.Repart_N1, l_Mesure.Cumul_N1, l_Mesure.RepartCumul_N1)

            ' Adds a difference calc anchored under the Y1 column. Its result is the Y0 value
            ' minus the Y1 value, shown signed on a green background in highlight group "N/N".
            If l_Mesure.Prog_N_N1 Then

                l_Calc = New VSCubeCalc
                With l_Calc
                    .UpFieldName = "Date-Y0-Y1"
                    .LevelCode1 = "Y1"
                    .CalcName = "N/N-1"
                    .Operat = "-"
                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                    .OperandB.LevelCode1 = "Y1"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText
                    .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
                    .Style.Sign = eCubeSign.Signed
                    .Style.BackColor = _Color_VertNiveau1
                    .Highlight = True
                    .HighlightGroup = "N/N"
                End With
                .AddCalc(l_Calc)

            End If

            ' Adds the percent change (%EVO) between the Y0 and Y1 values. It uses the neutral
            ' style 0, and its format takes priority over the measure's own format.
            If l_Mesure.Prog_N_N1_pourcent Then

                l_Calc = New VSCubeCalc
                With l_Calc
                    .UpFieldName = "Date-Y0-Y1"
                    .LevelCode1 = "Y1"
                    .CalcName = "%N/N-1"
                    .Operat = "%EVO"
                    .OperandA.LevelCode1 = "Y0"
                    .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                    .OperandB.LevelCode1 = "Y1"
                    .OperandB.LevelCode2 = vs_Cube.ValueTitleText
                    .Style = CType(_Style(0).Clone, VSCubeStyle)
                    .Style.Sign = eCubeSign.Signed
                    .PriorityFormat = True
                End With
                .AddCalc(l_Calc)

            End If
        End With


    End Sub

    ''' <summary>
    ''' Year-over-year comparison for every selected plain measure. p_Level_Measure is 0 when
    ''' measures are the outer column level under "Date-Y0-Y1", and 1 when the measures category is
    ''' the up field, with years on level 0 and measures on level 1.
    ''' </summary>
    Private Sub Cube_Parametrer_Comparatif_Y0_Y1_Liste(ByVal p_Level_Measure As Integer)

        Dim l_Calc As VSCubeCalc
        Dim l_Mesure As dsCubeConfig.dtCubeMesureRow
        Dim l_ind As Integer

        With vs_Cube
            .ColumnLevel2.FieldName = "value"
            .ColumnLevel2.DisplayFieldName = ""

            If pan_C0.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C0.SelectedIndex = 1
            ElseIf pan_C1.Tag.ToString.StartsWith("Date-Y") Then
                cbo_SortOrder_C1.SelectedIndex = 1
            End If

            For l_ind = 0 To _dv_MesureSelect.Count - 1

                l_Mesure = CType(_dv_MesureSelect(l_ind).Row, dsCubeConfig.dtCubeMesureRow)
                ' Calculated measures (non-empty Operat) get no comparison columns.
                If l_Mesure.Operat = "" Then

                    ' The year code and the measure name swap places in the two middle arguments,
                    ' matching the swapped LevelCode0 and LevelCode1 of the calcs below.
                    If p_Level_Measure = 0 Then
                        Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1", l_Mesure.CubeName, "Y0", l_Mesure.id_Style, l_Mesure.Repart_N, l_Mesure.Cumul_N, l_Mesure.RepartCumul_N)
                    Else
                        Cube_Parametrer_Comparatif_Cumul_Repartition(_ctCategorie_Mesures, "Y0", l_Mesure.CubeName, l_Mesure.id_Style, l_Mesure.Repart_N, l_Mesure.Cumul_N, l_Mesure.RepartCumul_N)
                    End If

                    If p_Level_Measure = 0 Then
                        Cube_Parametrer_Comparatif_Cumul_Repartition("Date-Y0-Y1", l_Mesure.CubeName, "Y1", l_Mesure.id_Style, l_Mesure.Repart_N1, l_Mesure.Cumul_N1, l_Mesure.RepartCumul_N1)
                    Else
                        Cube_Parametrer_Comparatif_Cumul_Repartition(_ctCategorie_Mesures, "Y1", l_Mesure.CubeName, l_Mesure.id_Style, l_Mesure.Repart_N1, l_Mesure.Cumul_N1, l_Mesure.RepartCumul_N1)
                    End If


                    If l_Mesure.Prog_N_N1 Then

                        l_Calc = New VSCubeCalc
                        With l_Calc

                            ' Example for CubeName "CA". With p_Level_Measure = 0, the calc sits
                            ' at (CA, Y1) and computes (CA, Y0) minus (CA, Y1). With 1, it sits at
                            ' level 0 "Y1" and level 1 "CA", and the operands are (Y0, CA) and
                            ' (Y1, CA).
                            If p_Level_Measure = 0 Then
                                .UpFieldName = "Date-Y0-Y1"
                                .LevelCode0 = l_Mesure.CubeName
                                .LevelCode1 = "Y1"
                                .OperandA.LevelCode0 = l_Mesure.CubeName
                                .OperandA.LevelCode1 = "Y0"
                                .OperandB.LevelCode0 = l_Mesure.CubeName
                                .OperandB.LevelCode1 = "Y1"
                            Else
                                .UpFieldName = _ctCategorie_Mesures
                                .LevelCode1 = l_Mesure.CubeName
                                .LevelCode0 = "Y1"
                                .OperandA.LevelCode1 = l_Mesure.CubeName
                                .OperandA.LevelCode0 = "Y0"
                                .OperandB.LevelCode1 = l_Mesure.CubeName
                                .OperandB.LevelCode0 = "Y1"
                            End If
                            .CalcName = "N/N-1"
                            .Operat = "-"
                            ' Both operands read the value column. MeasureFieldName ties the calc
                            ' to this measure's field.
                            .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                            .OperandB.LevelCode2 = vs_Cube.ValueTitleText
                            .Style = CType(_Style(l_Mesure.id_Style).Clone, VSCubeStyle)
                            .Style.Sign = eCubeSign.Signed
                            .Style.BackColor = _Color_VertNiveau1
                            .MeasureFieldName = l_Mesure.CubeName
                            .Highlight = True
                            .HighlightGroup = "N/N"
                        End With
                        .AddCalc(l_Calc)

                    End If

                    If l_Mesure.Prog_N_N1_pourcent Then

                        l_Calc = New VSCubeCalc
                        With l_Calc
                            If p_Level_Measure = 0 Then
                                .UpFieldName = "Date-Y0-Y1"
                                .LevelCode0 = l_Mesure.CubeName
                                .LevelCode1 = "Y1"
                                .OperandA.LevelCode0 = l_Mesure.CubeName
                                .OperandA.LevelCode1 = "Y0"
                                .OperandB.LevelCode0 = l_Mesure.CubeName
                                .OperandB.LevelCode1 = "Y1"
                            Else
                                .UpFieldName = _ctCategorie_Mesures
                                .LevelCode1 = l_Mesure.CubeName
                                .LevelCode0 = "Y1"
                                .OperandA.LevelCode1 = l_Mesure.CubeName
                                .OperandA.LevelCode0 = "Y0"
                                .OperandB.LevelCode1 = l_Mesure.CubeName
                                .OperandB.LevelCode0 = "Y1"
                            End If
                            .CalcName = "%N/N-1"
                            .Operat = "%EVO"
                            .OperandA.LevelCode2 = vs_Cube.ValueTitleText
                            .OperandB.LevelCode2 = vs_Cube.ValueTitleText
                            .Style = CType(_Style(0).Clone, VSCubeStyle)
                            .Style.Sign = eCubeSign.Signed
                            .PriorityFormat = True
                            .MeasureFieldName = l_Mesure.CubeName
                        End With
                        .AddCalc(l_Calc)

                    End If

                End If

            Next l_ind

        End With


    End Sub

#End Region

End Class
