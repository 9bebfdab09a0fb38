' Configures the vs_Cube control and then builds it. Cube_Build resets shared state, clears the
' control, and sets texts, date handling and cell width. It then calls the style and axis builders
' before adding measures: the measures come either from the selected measure list or from the
' single default measure. After that it applies the global score and bar settings, subtotals,
' distributions, ranking, sort and title, and returns the result of Build. The measure methods
' share _Style, _Win_Cube configuration, _ListeOperandes and _Level_MesuresCalculees. They also
' write the graphic unit label _Graphic_Lib_Unite, which is reset at the start of each build.
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Imports ReflexClient.AppLayer

Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region "Controles"
#End Region

#Region "Objects et variables"
#End Region

#Region "Cube - Mesures"
    ''' <summary>
    ''' Path taken by Cube_Build when _flag_LevelMeasure is False: a single measure on field "mes00"
    ''' described by the configured default measure row. It always receives the score ranges because
    ''' it is the only measure.
    ''' </summary>
    Private Sub Cube_Parametrer_Mesure_Defaut()
        Dim oMeasure As VSCubeMeasure
        Dim aMesureRow As dsCubeConfig.dtCubeMesureRow

        ' Precondition: _Config_DefaultMeasure must be a primary key present in _dt_MesureRef,
        ' because the row's properties are read below without a check.
        aMesureRow = CType(_dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure), dsCubeConfig.dtCubeMesureRow)

        oMeasure = New VSCubeMeasure
        With oMeasure
            .FieldName = "mes00"
            .MeasureName = aMesureRow.MeasureName
            ' The style is taken through Clone before its digits, Excel format and colorization
            ' are changed below.
            .Style = _Style(aMesureRow.id_Style).Clone
            ' A DecimalDigits of -1 keeps the style's own digits. For example, a value of 2 sets
            ' two digits and asks _Win_Cube for the Excel format matching that style and 2 digits.
            If aMesureRow.DecimalDigits > -1 Then
                .Style.DecimalDigits = aMesureRow.DecimalDigits
                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(aMesureRow.id_Style, aMesureRow.DecimalDigits)
            End If
            .Style.Colorization = aMesureRow.Colorization
        End With

        Cube_Parametrer_Score(oMeasure.Score)

        vs_Cube.AddMeasure(oMeasure)

        ' The unit label used by the graphic follows the default measure's style.
        _Graphic_Lib_Unite = _Win_Cube.Get_Libelle_CubeStyle(aMesureRow.id_Style)

    End Sub

    ''' <summary>
    ''' Path taken when measures form a level. Every entry of _ListeOperandes is first added as a
    ''' hidden measure (key = displayed name, value = cube field), so calculated measures can refer
    ''' to fields that are not selected. Then each row of _dv_MesureSelect is added in view order.
    ''' </summary>
    Private Sub Cube_Parametrer_Mesure_Liste()
        Dim oMeasure As VSCubeMeasure
        Dim iRow As Integer
        Dim aRowMesure As dsCubeConfig.dtCubeMesureRow
        Dim aRowMesureDeft As dsCubeConfig.dtCubeMesureRow
        Dim of_KeyValuePair As KeyValuePair(Of String, String)

        ' The default row is passed on so that generic measures can borrow its style, digits and
        ' colorization.
        aRowMesureDeft = CType(_dt_MesureRef.Rows.Find(_Win_Cube._Config_DefaultMeasure), dsCubeConfig.dtCubeMesureRow)

        For Each of_KeyValuePair In _ListeOperandes
            oMeasure = New VSCubeMeasure
            With oMeasure
                .FieldName = of_KeyValuePair.Value
                .MeasureName = of_KeyValuePair.Key
                ' Operand measures stay hidden; they exist only so calculations can reference
                ' their field names.
                .Visible = False
            End With
            vs_Cube.AddMeasure(oMeasure)
        Next

        For iRow = 0 To _dv_MesureSelect.Count - 1
            aRowMesure = CType(_dv_MesureSelect.Item(iRow).Row, dsCubeConfig.dtCubeMesureRow)
            ' An empty Operat marks a plain measure. Any other value is a calculation, which is
            ' only added when _Level_MesuresCalculees is not -1. Cube_Build resets it to -1 before
            ' this runs.
            If aRowMesure.Operat.Length = 0 Then
                Cube_Parametrer_Mesure_Liste_Simple(aRowMesure, aRowMesureDeft)
            Else
                If _Level_MesuresCalculees > -1 Then
                    Cube_Parametrer_Mesure_Liste_Calculee(aRowMesure, aRowMesureDeft)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picks the row that supplies style, digits and colorization. A non-generic row uses its own
    ''' values. A generic row uses the default measure's values, except when its FieldName starts
    ''' with "mesure_gen" and its SQLSelect lacks "mesure_cube": that case gets the quantity style,
    ''' -1 digits and no colorization override.
    ''' </summary>
    Private Sub Cube_Parametrer_Mesure_Liste_Simple(ByVal p_Row_Mesure As dsCubeConfig.dtCubeMesureRow, ByVal p_Row_Mesure_Defaut As dsCubeConfig.dtCubeMesureRow)
        Dim oMeasure As New VSCubeMeasure
        Dim byDecimalDigits As System.SByte
        Dim iStyle As Short
        Dim aRowColorization As dsCubeConfig.dtCubeMesureRow = Nothing
        With oMeasure
            .FieldName = p_Row_Mesure.CubeName
            .MeasureName = p_Row_Mesure.MeasureName
            If p_Row_Mesure.Generic = True Then
                If p_Row_Mesure.FieldName.StartsWith("mesure_gen") Then
                    If p_Row_Mesure.SQLSelect.Contains("mesure_cube") = False Then
                        iStyle = eCubeStyleMesure.mesure_quantite     ' Formattage d'une mesure générique non typee.
                        byDecimalDigits = -1
                    Else
                        iStyle = p_Row_Mesure_Defaut.id_Style
                        byDecimalDigits = p_Row_Mesure_Defaut.DecimalDigits
                        aRowColorization = p_Row_Mesure_Defaut
                    End If
                Else
                    iStyle = p_Row_Mesure_Defaut.id_Style
                    byDecimalDigits = p_Row_Mesure_Defaut.DecimalDigits
                    aRowColorization = p_Row_Mesure_Defaut
                End If
            Else
                iStyle = p_Row_Mesure.id_Style
                byDecimalDigits = p_Row_Mesure.DecimalDigits
                aRowColorization = p_Row_Mesure
            End If
            ' The style id chosen above indexes _Style; iStyle must therefore be a valid key
            ' there.
            .Style = _Style(iStyle).Clone
            ' Nothing only in the untyped generic case, where the cloned style keeps its own
            ' colorization.
            If aRowColorization IsNot Nothing Then
                .Style.Colorization = aRowColorization.Colorization
            End If
            ' The SByte value -1 means "keep the style's digits". Any value of 0 or more overrides
            ' both the digit count and the Excel format.
            If byDecimalDigits > -1 Then
                .Style.DecimalDigits = byDecimalDigits
                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(iStyle, eCubeStyleMesure), byDecimalDigits)
            End If
        End With

        ' Only the measure matching the configured score measure gets score ranges, becomes the
        ' cube's primary measure and sets the graphic unit label.
        If p_Row_Mesure.FieldName = _Win_Cube._Config_ScoreMeasure Then
            ' Si il s'agit de la mesure de score.
            Cube_Parametrer_Score(oMeasure.Score)
            vs_Cube.PrimaryMeasureFieldName = p_Row_Mesure.CubeName
            _Graphic_Lib_Unite = _Win_Cube.Get_Libelle_CubeStyle(CType(iStyle, eCubeStyleMesure))
        End If

        ' Added after score setup so the measure enters the cube fully configured.
        vs_Cube.AddMeasure(oMeasure)

    End Sub

    ''' <summary>
    ''' Adds a calculated measure. Each operand is looked up first among the selected measures (by
    ''' key) and then in _ListeOperandes. If an operand is found in neither, the sub exits and the
    ''' measure is not added. Nothing is added either when OperandA is empty. OperandB is optional
    ''' and stays "" when empty.
    ''' </summary>
    Private Sub Cube_Parametrer_Mesure_Liste_Calculee(ByVal p_Row_Mesure As dsCubeConfig.dtCubeMesureRow, ByVal p_Row_Mesure_Defaut As dsCubeConfig.dtCubeMesureRow)
        Dim oMeasure As VSCubeMeasure
        Dim aRow_OperandA As dsCubeConfig.dtCubeMesureRow
        Dim aRow_OperandB As dsCubeConfig.dtCubeMesureRow
        Dim iStyle As Short

        ' On récupère la mesure dans la ligne primaire.
        Dim sMeasureName_A As String = ""        ' Nom dans le cube de l'opérande A : liste ou base
        Dim sMeasureName_B As String = ""        ' Nom dans le cube de l'opérande B : liste ou base

        If p_Row_Mesure.OperandA.Length > 0 Then
            aRow_OperandA = CType(_dt_MesureSelect.Rows.Find(p_Row_Mesure.OperandA), dsCubeConfig.dtCubeMesureRow)
            If aRow_OperandA IsNot Nothing Then
                sMeasureName_A = aRow_OperandA.CubeName
            Else
                If _ListeOperandes.ContainsKey(p_Row_Mesure.OperandA) Then
                    sMeasureName_A = _ListeOperandes(p_Row_Mesure.OperandA)
                    ' For a list operand, the reference table supplies the row that the generic
                    ' style helper inspects. Only operand A's row is used for styling, so no row
                    ' is fetched for B.
                    aRow_OperandA = CType(_dt_MesureRef.Rows.Find(p_Row_Mesure.OperandA), dsCubeConfig.dtCubeMesureRow)
                Else
                    Exit Sub
                End If
            End If

            If p_Row_Mesure.OperandB.Length > 0 Then
                aRow_OperandB = CType(_dt_MesureSelect.Rows.Find(p_Row_Mesure.OperandB), dsCubeConfig.dtCubeMesureRow)
                If aRow_OperandB IsNot Nothing Then
                    sMeasureName_B = aRow_OperandB.CubeName
                Else
                    If _ListeOperandes.ContainsKey(p_Row_Mesure.OperandB) Then
                        sMeasureName_B = _ListeOperandes(p_Row_Mesure.OperandB)
                    Else
                        Exit Sub
                    End If
                End If
            End If

            oMeasure = New VSCubeMeasure
            With oMeasure
                .FieldName = p_Row_Mesure.CubeName
                .MeasureName = p_Row_Mesure.MeasureName
                .IsCalc = True
            End With

            ' The operands are wired by cube field name through LevelCode2. The calculation writes
            ' its result into the measure's own CubeName field.
            With oMeasure.Calc
                .UpFieldName = ""
                .CalcName = p_Row_Mesure.MeasureName
                .Operat = p_Row_Mesure.Operat
                .Expression = p_Row_Mesure.Expression
                .OperandA.LevelCode2 = sMeasureName_A
                .OperandB.LevelCode2 = sMeasureName_B
                .MeasureFieldName = p_Row_Mesure.CubeName
                .Highlight = True
            End With

            ' The style goes on oMeasure.Calc.Style, not on oMeasure.Style. The returned style id
            ' is reused for the unit label when this is the score measure.
            If p_Row_Mesure.Generic = True Then
                iStyle = Cube_Parametrer_Style_Mesure_Calculee_Generique(p_Row_Mesure, p_Row_Mesure_Defaut, aRow_OperandA, oMeasure)
            Else
                iStyle = Cube_Parametrer_Style_Mesure_Calculee_Typee(p_Row_Mesure, oMeasure)
            End If

            If p_Row_Mesure.FieldName = _Win_Cube._Config_ScoreMeasure Then
                ' Si il s'agit de la mesure de score.
                Cube_Parametrer_Score(oMeasure.Score)
                vs_Cube.PrimaryMeasureFieldName = p_Row_Mesure.CubeName
                _Graphic_Lib_Unite = _Win_Cube.Get_Libelle_CubeStyle(CType(iStyle, eCubeStyleMesure))
            End If

            vs_Cube.AddMeasure(oMeasure)

        End If

    End Sub

    ''' <summary>
    ''' Style for a generic calculation. Any Operat containing "%" uses the percentage style. "A",
    ''' "+", "-", "MOY" and "CUM" inherit operand A's style by the same generic rules as plain
    ''' measures, and every other operator uses the quantity style. Digits come from operand A for
    ''' "A", "+" and "-", and from the calculated row otherwise. For example, "+" on a non-generic
    ''' operand with style s and 2 digits gives style s with 2 digits, while "%" gives the
    ''' percentage style with the row's own digits.
    ''' </summary>
    Private Function Cube_Parametrer_Style_Mesure_Calculee_Generique(ByVal p_Row_Mesure As dsCubeConfig.dtCubeMesureRow, _
                                                                     ByVal p_Row_Mesure_Defaut As dsCubeConfig.dtCubeMesureRow, _
                                                                     ByVal p_Row_OperandA As dsCubeConfig.dtCubeMesureRow, _
                                                                     ByRef p_CubeMeasure As VSCubeMeasure) As Short

        Dim byDecimalDigits As System.SByte
        Dim iStyle As Short
        With p_CubeMeasure.Calc
            If p_Row_Mesure.Operat.Contains("%") Then
                iStyle = eCubeStyleMesure.mesure_pourcentage
            Else
                Select Case p_Row_Mesure.Operat
                    Case "A", "+", "-", "MOY", "CUM"
                        If p_Row_OperandA.Generic = True Then
                            If p_Row_OperandA.FieldName.StartsWith("mesure_gen") Then
                                If p_Row_OperandA.SQLSelect.Contains("mesure_cube") = False Then
                                    iStyle = eCubeStyleMesure.mesure_quantite     ' Formattage d'une mesure générique non typee.
                                Else
                                    iStyle = p_Row_Mesure_Defaut.id_Style
                                End If
                            Else
                                iStyle = p_Row_Mesure_Defaut.id_Style
                            End If
                        Else
                            iStyle = p_Row_OperandA.id_Style
                        End If
                    Case Else
                        iStyle = eCubeStyleMesure.mesure_quantite
                End Select
            End If
            .Style = _Style(iStyle).Clone
            Select Case p_Row_Mesure.Operat
                Case "A", "+", "-"
                    byDecimalDigits = p_Row_OperandA.DecimalDigits
                Case Else
                    byDecimalDigits = p_Row_Mesure.DecimalDigits
            End Select
            If byDecimalDigits > -1 Then
                .Style.DecimalDigits = byDecimalDigits
                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(iStyle, eCubeStyleMesure), byDecimalDigits)
            End If
            .Style.Colorization = p_Row_Mesure.Colorization
            ' Every calculated measure gets the same background colour, which sets it apart from
            ' plain measures.
            .Style.BackColor = _Color_Mesure_Calculee
        End With

        Return iStyle
    End Function

    ''' <summary>
    ''' Style for a typed calculation: the style id, digits and colorization all come from the
    ''' calculated row itself, with the shared calculated-measure background.
    ''' </summary>
    Private Function Cube_Parametrer_Style_Mesure_Calculee_Typee(ByVal p_Row_Mesure As dsCubeConfig.dtCubeMesureRow,
                                                                 ByRef p_CubeMeasure As VSCubeMeasure) As Short

        Dim byDecimalDigits As System.SByte
        Dim iStyle As Short
        With p_CubeMeasure.Calc
            iStyle = p_Row_Mesure.id_Style
            .Style = _Style(iStyle).Clone
            byDecimalDigits = p_Row_Mesure.DecimalDigits
            If byDecimalDigits > -1 Then
                .Style.DecimalDigits = byDecimalDigits
                .Style.ExcelFormat = _Win_Cube.Get_ExcelFormat(CType(iStyle, eCubeStyleMesure), byDecimalDigits)
            End If
            .Style.Colorization = p_Row_Mesure.Colorization
            .Style.BackColor = _Color_Mesure_Calculee
        End With

        Return iStyle
    End Function

#End Region

#Region "Cube - Scores"
    ''' <summary>
    ''' Global score and bar settings. A column-axis score is set only when a date category suited
    ''' to scores exists and at least one score box is ticked. Which box controls visibility depends
    ''' on the deepest filled row field: R0 if R1 is empty, R1 if R2 is empty, otherwise R2. The
    ''' cube-level score ranges are applied only when one of the row panels holds the measures
    ''' category.
    ''' </summary>
    Private Sub Cube_Parametrer_Score_Barre_General()

        If Cube_Existe_Categorie_Date_Score() = True Then
            If chk_Score_R0.Checked = True OrElse chk_Score_R1.Checked = True _
            OrElse chk_Score_R2.Checked = True OrElse chk_Score_R_Report.Checked = True Then
                '
                ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '
                '               Pour lignes et de colonnes Cumulees.
                '
                ' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                '
                vs_Cube.ScoreDimension = eCubeDimension.ColumnAxis
                If lbl_FieldName_R1.Text.Length = 0 Then
                    ' Si il s'agit d'une colonne cumulee.
                    vs_Cube.ScoreVisible = chk_Score_R0.Checked
                Else
                    If lbl_FieldName_R2.Text.Length = 0 Then
                        vs_Cube.ScoreVisible = chk_Score_R1.Checked
                    Else
                        vs_Cube.ScoreVisible = chk_Score_R2.Checked
                    End If
                End If
                If pan_R0.Tag.ToString = _ctCategorie_Mesures OrElse pan_R1.Tag.ToString = _ctCategorie_Mesures _
                OrElse pan_R2.Tag.ToString = _ctCategorie_Mesures Then
                    Cube_Parametrer_Score(vs_Cube.Score)
                End If
            End If
        End If

        ' Highlight uses the same deepest-level rule but is applied whether or not the score block
        ' ran.
        If lbl_FieldName_R1.Text.Length = 0 Then
            vs_Cube.Highlight = chk_Barre_R0.Checked
        Else
            If lbl_FieldName_R2.Text.Length = 0 Then
                vs_Cube.Highlight = chk_Barre_R1.Checked
            Else
                vs_Cube.Highlight = chk_Barre_R2.Checked
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks a quarter or month level as a score group, using the year-comparison setting, only
    ''' when its parent is the year level "Date-Y" or a code starting with "Date-Y0-". Any other
    ''' parent or level leaves IsScoreGroup untouched.
    ''' </summary>
    Private Sub Cube_Parametrer_Score_Annee_Periode(ByRef p_Level As VSCubeLevel, ByVal p_Code_Parent As String)
        If p_Code_Parent = "Date-Y" OrElse p_Code_Parent.StartsWith("Date-Y0-") Then
            If p_Level.FieldName.StartsWith("Date-Q") OrElse p_Level.FieldName.StartsWith("Date-M") Then
                p_Level.IsScoreGroup = _Win_Cube._Config_Score_CompAnnee
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets a percentage score with image 1 for the lowest band and images 2 to 5 for the four
    ''' configured progression thresholds. The same ranges are applied to per-measure scores and to
    ''' the cube-level score.
    ''' </summary>
    Private Sub Cube_Parametrer_Score(ByRef p_Score As VSCubeScore)
        p_Score.ScoreType = eCubeScoreType.Percentage
        p_Score.BaseImageIndex = 0
        p_Score.SetLowRange(1)
        p_Score.AddRange(_Win_Cube._Config_Score_Progression2, 2)
        p_Score.AddRange(_Win_Cube._Config_Score_Progression3, 3)
        p_Score.AddRange(_Win_Cube._Config_Score_Progression4, 4)
        p_Score.AddRange(_Win_Cube._Config_Score_Progression5, 5)
    End Sub

#End Region

#Region "Cube - Build"
    ''' <summary>
    ''' Builds the cube and returns the Boolean from vs_Cube.Build. The call order matters: styles
    ''' must exist before measures clone them, the axes are built before measures, and the score and
    ''' bar settings follow the measures.
    ''' </summary>
    Private Function Cube_Build() As Boolean

        ' Invoke runs the progress update on the wait form's own thread, reporting step 35.
        _frmAttente.Invoke(_frmAttente.Delegate_Attente_Progression, New Object() {"Paramètrage du cube", 35})

        ' Shared state is reset because later steps only set it conditionally, so it must not leak
        ' from a previous build.
        _Level_MesuresCalculees = -1
        lbl_Message_Cube.Text = ""
        lbl_Message_Cube.Visible = False
        _Graphic_Lib_Unite = ""

        With vs_Cube
            ' The control is cleared first so that measures, axes and subtotals from a previous
            ' build do not accumulate.
            .Clear()

            .CubeTable = ds_Cube.Tables("dt_cube")
            .DateFieldName = "date_cube"
            .ForeColor = Color.DarkBlue
            Cube_Parametrer_Polices()

            ' Each text is localized by key, with the French literal used as the fallback.
            .EmptyCubeText = [Global].g_Local.GetText("_#0536", "Aucune donnée n'a été trouvée.")
            .ValueTitleText = _ValueTitleText
            .QuarterShortText = [Global].g_Local.GetText("_#1452", "Trim.")
            .QuarterLongText = [Global].g_Local.GetText("_#0794", "Trimestre")
            .WeekShortText = [Global].g_Local.GetText("_#1453", "Sem.")
            .InitStepMessage = [Global].g_Local.GetText("_#0965", "Initialisation du cube")
            .AxesStepMessage = [Global].g_Local.GetText("_#0966", "Calcul des axes")
            .CubeStepMessage = [Global].g_Local.GetText("_#0539", "Calcul du cube")
            .CalcStepMessage = [Global].g_Local.GetText("_#0967", "Calculs complexes")
            .SortStepMessage = [Global].g_Local.GetText("_#0968", "Tri du cube")

            .ColorOrderDimension = eCubeDimension.ColumnAxis
            .ImageList = iml_Scorecards
            ' IIf returns Object, hence the CType back to the highlight enum.
            .HighlightType = CType(IIf(_Win_Cube._Config_ColorisationBarres, eCubeHighlightType.Vertical, eCubeHighlightType.None), eCubeHighlightType)
            .MonthLag = _Win_Cube._Config_Exercice_Mois

            ' 0 gives relative day numbers. 1 gives absolute numbers when week or day categories
            ' exist, and plain dates otherwise. Any other value shows both. Day and month are
            ' displayed only when the cube spans a single year.
            Select Case _Win_Cube._Config_Numerotation_Jours
                Case 0 : 'Relative
                    .DayNumbering = eCubeDayNumbering.Relative
                    If Cube_Est_Sur_Annee_Unique() = True Then .DisplayDayAndMonth = True
                Case 1 : 'Absolue
                    If Cube_Existe_Categories_Semaine_Jour() = True Then
                        .DayNumbering = eCubeDayNumbering.Absolute
                        If Cube_Est_Sur_Annee_Unique() = True Then .DisplayDayAndMonth = True
                    Else
                        .DayNumbering = eCubeDayNumbering.Date
                    End If
                Case Else
                    .DayNumbering = eCubeDayNumbering.Both
                    If Cube_Existe_Categories_Semaine_Jour() = True AndAlso Cube_Est_Sur_Annee_Unique() = True Then .DisplayDayAndMonth = True
            End Select

            ' A forced reference year starts on 1 January and is shifted by the fiscal month
            ' offset. For example, an offset of 3 gives 1 April of that year. Without a forced
            ' year, or with a year of 0 or less, today is used.
            If _Win_Cube._Config_AnneeRef_Forcee = True AndAlso _Win_Cube._Config_AnneeRef > 0 Then
                .DateRef = New Date(_Win_Cube._Config_AnneeRef, 1, 1)
                .DateRef = .DateRef.AddMonths(_Win_Cube._Config_Exercice_Mois)
            Else
                .DateRef = Today
            End If
            ' A configured width of -1 means the default of 80.
            If _Win_Cube._Config_CellWidth = -1 Then
                .CellWidth = 80
            Else
                .CellWidth = _Win_Cube._Config_CellWidth
            End If
            ' 15 is added for the score image when any score box is ticked. 15 more per currency
            ' character is added when units are shown. For example, 80 + 15 + 15 × 3 for a
            ' three-character currency gives 140.
            If chk_Score_R0.Checked = True OrElse chk_Score_R1.Checked = True _
            OrElse chk_Score_R2.Checked = True OrElse chk_Score_R_Report.Checked = True Then
                .CellWidth += 15
            End If

            ' Si les unites ne sont pas cachees, on allonge la largeur des colonnes.
            If _Win_Cube._Config_CacherUnites = False Then
                .CellWidth += (15 * _App_Cube.Parametre_Devise.Length)
            End If

            Cube_Parametrer_Styles()
            Cube_Build_ColumnAxis()
            Cube_Build_RowAxis()
            If _flag_LevelMeasure = True Then
                Cube_Parametrer_Mesure_Liste()
            Else
                Cube_Parametrer_Mesure_Defaut()
            End If
            Cube_Parametrer_Score_Barre_General()

            If _Win_Cube._Config_LimiterLignes = True Then
                Cube_Parametrer_Autre()
            End If

            ' When a column panel holds the measures category, the list variants of the subtotal
            ' methods are used instead of the default variants.
            Dim bo_SousTotal_Calcule As Boolean = (pan_C1.Tag.ToString = _ctCategorie_Mesures _
                                                   OrElse pan_C2.Tag.ToString = _ctCategorie_Mesures)
            ' A column report total is visible when its box is ticked. Otherwise it is still
            ' created invisibly when a distribution or cumulative column needs it.
            If Chk_Sum_C_Report.Checked = True Then
                If bo_SousTotal_Calcule = True Then
                    Cube_Parametrer_SousTotal_Liste("REPORT_C", _Level_MesuresCalculees, False, True, True)
                Else
                    Cube_Parametrer_SousTotal_Defaut("REPORT_C", False, True)
                End If
            Else
                If chk_Repartition_C_Report.Checked _
                OrElse Chk_Cum_C_Report.Checked _
                OrElse chk_RepartitionCum_C_Report.Checked Then

                    If bo_SousTotal_Calcule = True Then
                        Cube_Parametrer_SousTotal_Liste_Invisible("REPORT_C", _Level_MesuresCalculees, True)
                    Else
                        Cube_Parametrer_SousTotal_Defaut_Invisible("REPORT_C")
                    End If

                End If
            End If

            ' The cumulative subtotal is configured after the REPORT_C subtotal has been set up
            ' above.
            If Chk_Cum_C_Report.Checked = True Then
                If bo_SousTotal_Calcule = True Then
                    Cube_Parametrer_SousTotal_Liste_Cumule("REPORT_C")
                Else
                    Cube_Parametrer_SousTotal_Defaut_Cumule("REPORT_C")
                End If
            End If

            ' The argument selects a plain distribution (False) or a cumulative distribution
            ' (True), and both may be added.
            If chk_Repartition_C_Report.Checked = True Then
                Cube_Parametrer_Repartition_Generale(False)
            End If

            If chk_RepartitionCum_C_Report.Checked = True Then
                Cube_Parametrer_Repartition_Generale(True)
            End If

            ' Row report totals pass the row score box, so the total row can show a score.
            If Chk_Sum_R_Report.Checked = True Then
                If pan_R1.Tag.ToString = _ctCategorie_Mesures Or pan_R2.Tag.ToString = _ctCategorie_Mesures Then
                    Cube_Parametrer_SousTotal_Liste("REPORT_R", 0, chk_Score_R_Report.Checked, False, False)
                Else
                    Cube_Parametrer_SousTotal_Defaut("REPORT_R", chk_Score_R_Report.Checked, False)
                End If
            End If

            ' Ranking is optional, while sort and title are always configured before the build.
            If _Win_Cube._Config_Classement = True Then
                Cube_Parametrer_Classement()
            End If
            Cube_Parametrer_Sort()
            Cube_Parametrer_Titre()

            Return .Build()

        End With
    End Function

#End Region

End Class
