Imports System.Globalization
Imports System.Text

''' <summary>
''' Cross table of the cube (a plain version built on a DataGridView): the rows of CubeTable
''' are grouped by the row levels and the column levels, the measures are added up in the
''' cells, the calculations (AddCalc) add sub-totals, report totals, ratios, shares, running
''' totals and ranks. A level named "measure" lays the measures out along its axis. The cross
''' table is also given as ReportTable, and as lists for the charts.
''' </summary>
Public Class VSCube
    Inherits UserControl

    ''' <summary>
    ''' FieldName that marks a measure level (compared ignoring case). Such a level reads no table
    ''' column: BuildAxis gives each source row one header for each visible measure, with the
    ''' measure's FieldName as the key code at that level.
    ''' </summary>
    Private Const ctMeasureLevel As String = "measure"
    ''' <summary>
    ''' The only child control. The handlers below are bound through WithEvents, and ShowReport
    ''' binds it to _ReportTable, so grid row and column indexes are those of the report table.
    ''' </summary>
    Private WithEvents _Grid As New DataGridView
    ''' <summary>
    ''' Clear replaces both axis objects instead of emptying them, so an axis read from RowAxis or
    ''' ColumnAxis before Clear keeps its old levels and headers.
    ''' </summary>
    Private _RowAxis As New VSCubeAxis(eCubeDimension.RowAxis)
    Private _ColumnAxis As New VSCubeAxis(eCubeDimension.ColumnAxis)
    ''' <summary>
    ''' The order counts: the first visible measure that is not a calculation is DefaultMeasure's
    ''' fallback, and a measure level lists its headers in this order.
    ''' </summary>
    Private _Measures As New List(Of VSCubeMeasure)
    ''' <summary>
    ''' Where each calculation goes depends on its UpFieldName: the FieldName of a level of either
    ''' axis, or "REPORT_R" / "REPORT_C" for report totals. AddCalcHeaders writes Level on these
    ''' shared objects at every build.
    ''' </summary>
    Private _Calcs As New List(Of VSCubeCalc)
    Private _Values As New Dictionary(Of String, Double)
    ''' <summary>
    ''' Headers keep row indexes into this table, and SumRows reads them back, so its rows must stay
    ''' as they are between Build and any later Sort, CellValue, chart or click call.
    ''' </summary>
    Private _Table As DataTable
    ''' <summary>
    ''' Replaced as a whole, never edited: FillReport makes a new table, and click and formatting
    ''' handlers map grid indexes through it.
    ''' </summary>
    Private _ReportTable As New DataTable("report")
    ''' <summary>
    ''' Set from the BuildConfirm handler's answer; while it is True, Build and Sort compute the
    ''' report but do not bind it to the grid.
    ''' </summary>
    Private _NoDrawing As Boolean
    ''' <summary>
    ''' Next report row to print, kept between Print calls so each page starts where the previous
    ''' one stopped.
    ''' </summary>
    Private _PrintRow As Integer

    ''' <summary>
    ''' Passed ByRef so a handler can set Cancel; StepCancelled reads it back once all handlers have
    ''' run.
    ''' </summary>
    Public Event ProcessingStep(ByVal sender As Object, ByRef e As VSProcessingStepEventArgs)
    ''' <summary>
    ''' Raised only when a size limit is passed or the table would exceed 10000 cells; the handler
    ''' may cancel or ask for no drawing.
    ''' </summary>
    Public Event BuildConfirm(ByVal sender As Object, ByRef e As VSCubeBuildConfirmEventArgs)
    ''' <summary>
    ''' Click events carry the row and column headers under the mouse, found from the grid indexes
    ''' in RaiseClick.
    ''' </summary>
    Public Event CellClick(ByVal sender As Object, ByVal e As VSCubeCellClicEventArgs)
    Public Event CellDoubleClick(ByVal sender As Object, ByVal e As VSCubeCellClicEventArgs)
    Public Event RowHeaderClick(ByVal sender As Object, ByVal e As VSCubeHeaderClicEventArgs)
    Public Event RowHeaderDoubleClick(ByVal sender As Object, ByVal e As VSCubeHeaderClicEventArgs)
    Public Event ColumnHeaderClick(ByVal sender As Object, ByVal e As VSCubeHeaderClicEventArgs)
    Public Event ColumnHeaderDoubleClick(ByVal sender As Object, ByVal e As VSCubeHeaderClicEventArgs)
    ''' <summary>
    ''' Raised with no cell, and with the position the grid reports for a click outside its cells
    ''' and headers.
    ''' </summary>
    Public Event BackgroundClick(ByVal sender As Object, ByVal e As VSCubeCellClicEventArgs)

    ''' <summary>
    ''' The grid has no row headers: row labels are data columns (R0..R2) written by FillReport. It
    ''' is read-only and selects single cells, so each click names one crossing.
    ''' </summary>
    Public Sub New()
        _Grid.Dock = DockStyle.Fill
        _Grid.ReadOnly = True
        _Grid.AllowUserToAddRows = False
        _Grid.AllowUserToDeleteRows = False
        _Grid.RowHeadersVisible = False
        _Grid.SelectionMode = DataGridViewSelectionMode.CellSelect
        _Grid.BackgroundColor = Color.White
        Me.Controls.Add(_Grid)
    End Sub

#Region "Settings"
    ''' <summary>
    ''' The setter only stores the table; no axis or value is computed until Build.
    ''' </summary>
    Public Property CubeTable() As DataTable
        Get
            Return _Table
        End Get
        Set(ByVal value As DataTable)
            _Table = value
        End Set
    End Property

    ''' <summary>
    ''' Column that every "Date-" level reads; when it is missing, or a row holds DBNull there, the
    ''' row gets an empty key at that level.
    ''' </summary>
    Public Property DateFieldName() As String = ""
    ''' <summary>
    ''' Anchor of the relative year keys. Today is read when the control is created, not at each
    ''' build. Example with MonthLag 3 and DateRef 10 Feb 2025: the shifted date falls in 2024, so a
    ''' row of 1 May 2024 (shifted year 2024) is Y0 and one of 1 Feb 2024 (shifted year 2023) is Y1.
    ''' </summary>
    Public Property DateRef() As Date = Today
    ''' <summary>
    ''' Selects the day number of Date-D: Relative gives the day of the year, Both the weekday from
    ''' Monday (1) to Sunday (7), any other value the day of the month.
    ''' </summary>
    Public Property DayNumbering() As eCubeDayNumbering = eCubeDayNumbering.Relative
    Public Property DisplayDayAndMonth() As Boolean
    ''' <summary>
    ''' Months taken off each date before its year, quarter and month are read, so fiscal periods
    ''' start that many months after January.
    ''' </summary>
    Public Property MonthLag() As Integer
    ''' <summary>
    ''' When set, it wins over the first visible measure as the field a cell adds up when neither a
    ''' level nor a calculation names one.
    ''' </summary>
    Public Property PrimaryMeasureFieldName() As String = ""
    ''' <summary>
    ''' Used as the caption of an unnamed column, as the only row label when no row level is used,
    ''' and in operands as a code that accepts any key on a level the axis does not use.
    ''' </summary>
    Public Property ValueTitleText() As String = ""
    ''' <summary>
    ''' Text of the only row shown when there is no data; when empty, the grid shows no row.
    ''' </summary>
    Public Property EmptyCubeText() As String = ""
    Public Property QuarterShortText() As String = ""
    Public Property QuarterLongText() As String = ""
    Public Property WeekShortText() As String = ""
    Public Property InitStepMessage() As String = ""
    Public Property AxesStepMessage() As String = ""
    Public Property CubeStepMessage() As String = ""
    Public Property CalcStepMessage() As String = ""
    Public Property SortStepMessage() As String = ""
    Public Property ColorOrderDimension() As eCubeDimension = eCubeDimension.ColumnAxis
    Public Property Highlight() As Boolean
    Public Property HighlightType() As eCubeHighlightType = eCubeHighlightType.None
    Public Property ImageList() As ImageList
    Public Property Score() As New VSCubeScore
    Public Property ScoreDimension() As eCubeDimension = eCubeDimension.ColumnAxis
    Public Property ScoreVisible() As Boolean
    ''' <summary>Number of data rows shown (0: all); TOP and OTHER add up the shown and the others.</summary>
    Public Property TopRows() As Integer
    ''' <summary>
    ''' Ceiling on columns times rows; going over it makes Build raise BuildConfirm with error 7.
    ''' </summary>
    Public Property MaxCellsCount() As Integer = 1000000
    ''' <summary>
    ''' Width of each report column, both on the grid (value columns) and in Print and CubeWidth,
    ''' where every column gets this width.
    ''' </summary>
    Public Property CellWidth() As Integer = 80
    Public Property CellHeight() As Integer = 18
    Public Property HorizontalMargin() As Integer = 7
    ''' <summary>
    ''' The margins are used only by CubeWidth and CubeHeight.
    ''' </summary>
    Public Property VerticalMargin() As Integer = 7
    Public Property Title() As String = ""
    Public Property SubTitle() As String = ""
    Public Property TitleFont() As Font = Control.DefaultFont
    Public Property SubTitleFont() As Font = Control.DefaultFont
    ''' <summary>
    ''' Colours of calculation cells whose calculation style leaves the colour empty.
    ''' </summary>
    Public Property SumBackColor() As Color = Color.FromArgb(255, 214, 91)
    Public Property SumForeColor() As Color = Color.Black

    ''' <summary>
    ''' Print uses this font too, falling back on the control's font when none is set.
    ''' </summary>
    Public Sub SetDefaultFont(ByVal p_Font As Font)
        _Grid.DefaultCellStyle.Font = p_Font
    End Sub

    Public Sub SetColumnAxisFont(ByVal p_Font As Font)
        _Grid.ColumnHeadersDefaultCellStyle.Font = p_Font
    End Sub

    ''' <summary>True when the last Build was asked to make the cube without drawing it.</summary>
    Public ReadOnly Property NoDrawing() As Boolean
        Get
            Return _NoDrawing
        End Get
    End Property

    Public ReadOnly Property RowAxis() As VSCubeAxis
        Get
            Return _RowAxis
        End Get
    End Property

    Public ReadOnly Property ColumnAxis() As VSCubeAxis
        Get
            Return _ColumnAxis
        End Get
    End Property

    ''' <summary>
    ''' p_Index runs from 0 to 2: the whole class reads Levels(0) to Levels(2), so each axis must
    ''' hold at least three levels.
    ''' </summary>
    Public ReadOnly Property RowLevel(ByVal p_Index As Integer) As VSCubeLevel
        Get
            Return _RowAxis.Levels(p_Index)
        End Get
    End Property

    Public ReadOnly Property ColumnLevel(ByVal p_Index As Integer) As VSCubeLevel
        Get
            Return _ColumnAxis.Levels(p_Index)
        End Get
    End Property

    ''' <summary>
    ''' Shortcuts for RowLevel(0..2); the ColumnLevel ones below do the same on the column axis.
    ''' </summary>
    Public ReadOnly Property RowLevel0() As VSCubeLevel
        Get
            Return _RowAxis.Levels(0)
        End Get
    End Property

    Public ReadOnly Property RowLevel1() As VSCubeLevel
        Get
            Return _RowAxis.Levels(1)
        End Get
    End Property

    Public ReadOnly Property RowLevel2() As VSCubeLevel
        Get
            Return _RowAxis.Levels(2)
        End Get
    End Property

    Public ReadOnly Property ColumnLevel0() As VSCubeLevel
        Get
            Return _ColumnAxis.Levels(0)
        End Get
    End Property

    Public ReadOnly Property ColumnLevel1() As VSCubeLevel
        Get
            Return _ColumnAxis.Levels(1)
        End Get
    End Property

    Public ReadOnly Property ColumnLevel2() As VSCubeLevel
        Get
            Return _ColumnAxis.Levels(2)
        End Get
    End Property

    ''' <summary>
    ''' No duplicate check: a measure added twice makes two headers on a measure level.
    ''' </summary>
    Public Sub AddMeasure(ByVal p_Measure As VSCubeMeasure)
        _Measures.Add(p_Measure)
    End Sub

    ''' <summary>
    ''' The calculation's Level is set again by AddCalcHeaders at each build, so a value set before
    ''' Build is not kept.
    ''' </summary>
    Public Sub AddCalc(ByVal p_Calc As VSCubeCalc)
        _Calcs.Add(p_Calc)
    End Sub

    ''' <summary>Forgets the levels, measures, calculations and the cross table.</summary>
    Public Sub Clear()
        ' New axis objects also drop the levels' own settings (field names, SortValue, styles),
        ' not only the headers.
        _RowAxis = New VSCubeAxis(eCubeDimension.RowAxis)
        _ColumnAxis = New VSCubeAxis(eCubeDimension.ColumnAxis)
        _Measures.Clear()
        _Calcs.Clear()
        _Values.Clear()
        _ReportTable = New DataTable("report")
        ' The grid is detached so it keeps no rows of the old report.
        _Grid.DataSource = Nothing
        _NoDrawing = False
    End Sub

    ''' <summary>
    ''' After this, SortAxis orders every level by its codes or texts again; the new order shows
    ''' only after Sort or Build.
    ''' </summary>
    Public Sub ClearSort()
        For Each a As VSCubeAxis In New VSCubeAxis() {_RowAxis, _ColumnAxis}
            For Each l As VSCubeLevel In a.Levels
                l.SortValue = Nothing
                l.DescendingSort = False
            Next
        Next
    End Sub
#End Region

#Region "Build"
    ''' <summary>
    ''' p_Pourcent is the progress reported to the handler; Build uses 0, 30, 60, 80 and 100.
    ''' </summary>
    Private Function StepCancelled(ByVal p_Text As String, ByVal p_Pourcent As Integer) As Boolean
        Dim e As New VSProcessingStepEventArgs(p_Text, p_Pourcent)
        RaiseEvent ProcessingStep(Me, e)
        Return e.Cancel
    End Function

    ''' <summary>
    ''' An unused level is never a measure level, even if its FieldName matches.
    ''' </summary>
    Private Function IsMeasureLevel(ByVal l As VSCubeLevel) As Boolean
        Return l.IsUsed AndAlso String.Equals(l.FieldName, ctMeasureLevel, StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>
    ''' Measures marked IsCalc take part neither in measure levels nor in the default measure.
    ''' </summary>
    Private Function VisibleMeasures() As List(Of VSCubeMeasure)
        Return _Measures.FindAll(Function(m) m.Visible AndAlso Not m.IsCalc)
    End Function

    ''' <summary>Field of the measure a cell adds up when no level nor calculation names one.</summary>
    Private Function DefaultMeasure() As String
        ' The order of precedence is PrimaryMeasureFieldName, then the first visible measure, then
        ' an empty name.
        If PrimaryMeasureFieldName.Length > 0 Then Return PrimaryMeasureFieldName
        Dim m As List(Of VSCubeMeasure) = VisibleMeasures()
        Return If(m.Count > 0, m(0).FieldName, "")
    End Function

    ''' <summary>
    ''' Key of a Date- level, from the row's DateFieldName: year, quarter and month counted from the
    ''' fiscal start (MonthLag 3: April is month 1 of the fiscal year that starts in its year), as
    ''' the time filters count them; Y0, Y1, Y2 for the fiscal years N, N-1, N-2 of DateRef.
    ''' </summary>
    Private Function DateKeyOf(ByVal r As DataRow, ByVal l As VSCubeLevel) As VSCubeKey
        ' A key is returned empty (not Nothing) when the date is missing, so every row still has a
        ' key at each level.
        Dim k As New VSCubeKey
        If Not _Table.Columns.Contains(DateFieldName) OrElse IsDBNull(r(DateFieldName)) Then Return k
        Dim d As Date = CDate(r(DateFieldName))
        ' f is the fiscal date. Example with MonthLag 3: 15 Apr 2025 becomes 15 Jan 2025, so
        ' fiscal year 2025, quarter 1, month M01; 10 Feb 2025 becomes 10 Nov 2024, so fiscal year
        ' 2024, quarter 4, month M11.
        Dim f As Date = d.AddMonths(-MonthLag)
        ' Fiscal months 1-3 give quarter 1, months 10-12 give quarter 4.
        Dim q As Integer = (f.Month - 1) \ 3 + 1
        ' The month name comes from the calendar month, so the text reads "April" while the code
        ' is the fiscal M01.
        Dim mois As String = CultureInfo.CurrentCulture.DateTimeFormat.GetMonthName(d.Month)
        Select Case l.FieldName
            Case "Date-Y" : k.Code = f.Year.ToString : k.Text = k.Code
            Case "Date-QQ" : k.Code = "Q" & q : k.Text = QuarterShortText & " " & q
            Case "Date-QQY" : k.Code = f.Year & "-Q" & q : k.Text = f.Year & " " & QuarterShortText & " " & q
            ' Zero-padded month codes ("M04", "2025-M04") sort in time order as strings, which
            ' SortAxis relies on for date levels.
            Case "Date-MMM" : k.Code = "M" & f.Month.ToString("00") : k.Text = mois
            Case "Date-MMMY" : k.Code = f.Year & "-M" & f.Month.ToString("00") : k.Text = f.Year & " " & mois
            Case "Date-W"
                ' Week of the real (not shifted) date: a week starting Monday, week 1 being the
                ' first one with at least four days in the new year.
                Dim w As Integer = CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
                k.Code = "W" & w.ToString("00") : k.Text = WeekShortText & " " & w
            Case "Date-D"
                ' the day as the day filter counts it: of the year, of the month, or of the week
                Dim n As Integer = If(DayNumbering = eCubeDayNumbering.Relative, d.DayOfYear, If(DayNumbering = eCubeDayNumbering.Both, (d.DayOfWeek + 6) Mod 7 + 1, d.Day))
                ' Three-digit codes keep day 9 before day 120 in a string sort; DisplayDayAndMonth
                ' only changes the text.
                k.Code = "Day" & n.ToString("000") : k.Text = If(DisplayDayAndMonth, d.ToString("dd/MM"), n.ToString)
            Case Else ' Date-Y0, Date-Y1, Date-Y2, Date-Y0-Y1, Date-Y0-Y1-Y2
                ' The code is the gap in fiscal years between DateRef and the row, so the same
                ' code keeps its meaning whatever DateRef is; a row later than DateRef's fiscal
                ' year gets a negative gap such as "Y-1".
                k.Code = "Y" & (DateRef.AddMonths(-MonthLag).Year - f.Year) : k.Text = f.Year.ToString
        End Select
        Return k
    End Function

    Private Function KeyOf(ByVal r As DataRow, ByVal l As VSCubeLevel) As VSCubeKey
        ' Any FieldName starting with "Date-" is a date level, whether or not the table has a
        ' column of that name.
        If l.FieldName.StartsWith("Date-") Then Return DateKeyOf(r, l)
        Dim k As New VSCubeKey
        ' A missing column reads as DBNull, giving an empty code, so all rows then share one
        ' header at that level.
        Dim v As Object = If(_Table.Columns.Contains(l.FieldName), r(l.FieldName), DBNull.Value)
        ' Invariant culture writes 1.5 as "1.5", so SortAxis can parse numeric codes back with the
        ' same culture.
        k.Code = If(IsDBNull(v), "", Convert.ToString(v, CultureInfo.InvariantCulture))
        Dim lib_ As String = k.Code
        ' The designation comes from DisplayFieldName when that column exists and is not DBNull;
        ' otherwise it is the code itself.
        If l.DisplayFieldName.Length > 0 AndAlso _Table.Columns.Contains(l.DisplayFieldName) AndAlso Not IsDBNull(r(l.DisplayFieldName)) Then lib_ = CStr(r(l.DisplayFieldName))
        Select Case l.TitleDisplay
            Case eCubeTitleDisplay.Code : k.Text = k.Code
            ' When the designation equals the code, it is shown once, not twice.
            Case eCubeTitleDisplay.CodeDesignation : k.Text = If(lib_ = k.Code, k.Code, k.Code & " " & lib_)
            Case eCubeTitleDisplay.DesignationCode : k.Text = If(lib_ = k.Code, k.Code, lib_ & " " & k.Code)
            Case Else : k.Text = lib_
        End Select
        Return k
    End Function

    ''' <summary>Data headers of an axis: one for each set of codes found (and each measure on a measure level).</summary>
    Private Sub BuildAxis(ByVal a As VSCubeAxis)
        ' Headers are rebuilt from scratch, calculation headers included, at each call.
        a.Headers.Clear()
        Dim found As New Dictionary(Of String, VSCubeHeader)
        Dim order As New List(Of String)
        ' Rows are walked by index because the index is what headers store and SumRows reads back.
        For i As Integer = 0 To _Table.Rows.Count - 1
            Dim r As DataRow = _Table.Rows(i)
            ' A deleted row's values cannot be read, so it belongs to no header.
            If r.RowState = DataRowState.Deleted Then Continue For
            Dim paths As New List(Of VSCubeKey())
            ' Every row starts as one path of three empty keys; unused levels keep their empty
            ' key, so they never split headers.
            paths.Add(New VSCubeKey(2) {New VSCubeKey, New VSCubeKey, New VSCubeKey})
            For lv As Integer = 0 To 2
                Dim l As VSCubeLevel = a.Levels(lv)
                If Not l.IsUsed Then Continue For
                ' A measure level multiplies the paths. Example with measures M1 and M2 at level
                ' 1: each row yields two paths, and its index is added to two headers.
                If IsMeasureLevel(l) Then
                    Dim nouveaux As New List(Of VSCubeKey())
                    For Each p As VSCubeKey() In paths
                        For Each m As VSCubeMeasure In VisibleMeasures()
                            ' Each path gets its own array, so writing the measure slot of one
                            ' copy leaves the others unchanged.
                            Dim q As VSCubeKey() = CType(p.Clone, VSCubeKey())
                            q(lv) = New VSCubeKey With {.Code = m.FieldName, .Text = If(m.MeasureName.Length > 0, m.MeasureName, m.FieldName), .Tag = m}
                            nouveaux.Add(q)
                        Next
                    Next
                    paths = nouveaux
                Else
                    Dim k As VSCubeKey = KeyOf(r, l)
                    For Each p As VSCubeKey() In paths
                        ' A plain level writes the same key into every path built so far, so
                        ' levels after a measure level share one key object across the measure
                        ' copies.
                        p(lv) = k
                    Next
                End If
            Next
            For Each p As VSCubeKey() In paths
                ' ChrW(1) between codes keeps splits apart: ("A","BC") and ("AB","C") would
                ' collide if the codes were just joined.
                Dim code As String = p(0).Code & ChrW(1) & p(1).Code & ChrW(1) & p(2).Code
                Dim h As VSCubeHeader = Nothing
                If Not found.TryGetValue(code, h) Then
                    h = New VSCubeHeader(a)
                    For lv As Integer = 0 To 2
                        ' The header copies the code, text and tag instead of keeping the key
                        ' objects, so later changes to its keys do not touch other headers.
                        h.Key(lv).Code = p(lv).Code : h.Key(lv).Text = p(lv).Text : h.Key(lv).Tag = p(lv).Tag
                    Next
                    found(code) = h
                    ' Remembers first-seen order; the dictionary alone gives no order to rely on.
                    order.Add(code)
                End If
                h.Rows.Add(i)
            Next
        Next
        For Each c As String In order
            a.Headers.Add(found(c))
        Next
        ' Without the other axis, SortValue cannot be read, so this first order uses only codes
        ' and texts.
        SortAxis(a, Nothing)
    End Sub

    ''' <summary>Orders the data headers by their codes, or by the values of SortValue, level by level.</summary>
    Private Sub SortAxis(ByVal a As VSCubeAxis, ByVal p_Other As VSCubeAxis)
        ' Only data headers are sorted; the calculation headers are dropped here and must be put
        ' back by AddCalcHeaders, as SortAxes does.
        Dim data As List(Of VSCubeHeader) = a.Headers.FindAll(Function(h) Not h.IsLevelCalc)
        Dim sortKey As Func(Of VSCubeHeader, Integer, Object) =
            Function(h, lv)
                Dim l As VSCubeLevel = a.Levels(lv)
                ' SortValue is used only when the other axis is given and at least one entry is
                ' not empty.
                If p_Other IsNot Nothing AndAlso l.SortValue IsNot Nothing AndAlso l.SortValue.Any(Function(s) Not String.IsNullOrEmpty(s)) Then
                    ' value of the group of h at this level, in the headers of the other axis named by SortValue
                    Dim total As Double = 0
                    ' The group value is the sum, over the other axis' headers that match
                    ' SortValue, of the cells of every data header sharing h's codes up to this
                    ' level. Example: sorting regions by a column "2025" adds up the 2025 cells of
                    ' all cities of each region.
                    For Each o As VSCubeHeader In p_Other.Headers
                        ' a calculation (the total) only when SortValue names it
                        If Not o.Matches(l.SortValue) OrElse (o.IsLevelCalc AndAlso Not l.SortValue.Contains(o.Calc.CalcName)) Then Continue For
                        For Each g As VSCubeHeader In data
                            If SameGroup(g, h, lv) Then total += CellValue(If(a Is _RowAxis, g, o), If(a Is _RowAxis, o, g))
                        Next
                    Next
                    Return total
                End If
                Dim d As Double
                ' A numeric code becomes a Double key; when only one of the two keys is numeric,
                ' both are compared as strings.
                If Double.TryParse(h.Key(lv).Code, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return d
                ' the codes of a date level (Q1, 2025-M04...) stand in the order of the time
                Return If(l.FieldName.StartsWith("Date-"), h.Key(lv).Code, h.Key(lv).Text)
            End Function
        data.Sort(Function(x, y)
                      For lv As Integer = 0 To 2
                          ' Measure levels and unused levels are not compared, so headers
                          ' differing only in their measure compare as equal.
                          If Not a.Levels(lv).IsUsed OrElse IsMeasureLevel(a.Levels(lv)) Then Continue For
                          Dim kx As Object = sortKey(x, lv), ky As Object = sortKey(y, lv)
                          Dim c As Integer
                          ' Example: codes "9" and "10" are both numbers, so 9 comes first; "10"
                          ' against "A" falls back to a culture string compare ignoring case.
                          If TypeOf kx Is Double AndAlso TypeOf ky Is Double Then
                              c = CDbl(kx).CompareTo(CDbl(ky))
                          Else
                              c = String.Compare(kx.ToString, ky.ToString, StringComparison.CurrentCultureIgnoreCase)
                          End If
                          ' The direction is set per level, so level 0 may rise while level 1
                          ' falls.
                          If a.Levels(lv).DescendingSort Then c = -c
                          If c <> 0 Then Return c
                      Next
                      Return 0
                  End Function)
        a.Headers.Clear()
        a.Headers.AddRange(data)
    End Sub

    ''' <summary>
    ''' Compares codes at levels 0 to p_Depth; a depth of -1 runs no comparison and returns True.
    ''' </summary>
    Private Shared Function SameGroup(ByVal x As VSCubeHeader, ByVal y As VSCubeHeader, ByVal p_Depth As Integer) As Boolean
        For lv As Integer = 0 To p_Depth
            If x.Key(lv).Code <> y.Key(lv).Code Then Return False
        Next
        Return True
    End Function

    ''' <summary>Adds the calculation headers of an axis: after each group of their level, or at the end for REPORT.</summary>
    Private Sub AddCalcHeaders(ByVal a As VSCubeAxis, ByVal p_Report As String)
        ' Calculation headers are removed first, so calling this again after SortAxis does not
        ' duplicate them.
        Dim data As List(Of VSCubeHeader) = a.Headers.FindAll(Function(h) Not h.IsLevelCalc)
        ' Visibility follows position after sorting. Example: TopRows 10 with 25 data rows keeps
        ' the first ten visible and hides the other fifteen, which TOP and OTHER then add up
        ' separately.
        If TopRows > 0 AndAlso a Is _RowAxis Then
            For i As Integer = 0 To data.Count - 1
                data(i).Visible = i < TopRows
            Next
        End If
        Dim result As New List(Of VSCubeHeader)(data)
        ' Levels are worked from the deepest one up, so each pass sees the calculation headers the
        ' deeper passes have already placed.
        For lv As Integer = 2 To 0 Step -1
            Dim l As VSCubeLevel = a.Levels(lv)
            If Not l.IsUsed Then Continue For
            ' Calculations attached to this level that name no codes go after every group of the
            ' level.
            Dim calcs As List(Of VSCubeCalc) = _Calcs.FindAll(Function(c) String.Equals(c.UpFieldName, l.FieldName, StringComparison.OrdinalIgnoreCase) AndAlso Not c.HasLevelCodes)
            ' a calculation with level codes is put once, after the last header of its group
            For Each c As VSCubeCalc In _Calcs.FindAll(Function(x) String.Equals(x.UpFieldName, l.FieldName, StringComparison.OrdinalIgnoreCase) AndAlso x.HasLevelCodes)
                ' depth is the deepest level whose code is not empty; with only the first code
                ' set, depth is 0.
                Dim codes() As String = c.LevelCodes
                Dim depth As Integer = -1
                For i As Integer = 0 To 2
                    If codes(i).Length > 0 Then depth = i
                Next
                ' The header goes after the last data header matching the codes; when none
                ' matches, the calculation is left out of this build.
                Dim lastIdx As Integer = result.FindLastIndex(Function(h) Not h.IsLevelCalc AndAlso h.Matches(codes))
                If lastIdx < 0 Then Continue For
                ' Level is what GroupOf and OperandValue read to know how many levels define the
                ' group.
                c.Level = depth + 1
                Dim ch As VSCubeHeader = CalcHeader(a, c, result(lastIdx), depth)
                For i As Integer = 0 To depth
                    If codes(i).Length = 0 OrElse codes(i) = "*" Then Continue For
                    ' A "*" code keeps the key of the matched header, so the calculation header
                    ' takes that header's code at that level.
                    ch.Key(i).Code = codes(i)
                Next
                ' Put directly after that data header, ahead of any calculation header already
                ' placed after it.
                result.Insert(lastIdx + 1, ch)
            Next
            ' No calculation for this level: the list is kept as it is.
            If calcs.Count = 0 Then Continue For
            Dim withCalcs As New List(Of VSCubeHeader)
            For i As Integer = 0 To result.Count - 1
                withCalcs.Add(result(i))
                Dim h As VSCubeHeader = result(i)
                Dim nextH As VSCubeHeader = If(i + 1 < result.Count, result(i + 1), Nothing)
                If h.IsLevelCalc Then Continue For
                ' h ends its group at this level when the next data header (calculation headers
                ' are skipped) has other codes at levels 0 to lv, or when no data header follows.
                Dim last As Boolean = True
                For j As Integer = i + 1 To result.Count - 1
                    If Not result(j).IsLevelCalc Then
                        last = Not SameGroup(result(j), h, lv)
                        Exit For
                    End If
                Next
                If last Then
                    For Each c As VSCubeCalc In calcs
                        ' Level is written on the shared calculation object; every copy placed at
                        ' this level carries the same value.
                        c.Level = lv + 1
                        withCalcs.Add(CalcHeader(a, c, h, lv))
                    Next
                End If
            Next
            result = withCalcs
        Next
        ' Report totals go last, with Level 0 and no group, so GroupOf gives them every data
        ' header of the axis.
        For Each c As VSCubeCalc In _Calcs.FindAll(Function(x) String.Equals(x.UpFieldName, p_Report, StringComparison.OrdinalIgnoreCase))
            c.Level = 0
            result.Add(CalcHeader(a, c, Nothing, -1))
        Next
        a.Headers.Clear()
        a.Headers.AddRange(result)
    End Sub

    ''' <summary>
    ''' The header copies the group's keys up to p_Depth and takes the calculation name on the
    ''' deeper levels; with no group and depth -1, all three keys carry the name.
    ''' </summary>
    Private Function CalcHeader(ByVal a As VSCubeAxis, ByVal c As VSCubeCalc, ByVal p_Group As VSCubeHeader, ByVal p_Depth As Integer) As VSCubeHeader
        Dim h As New VSCubeHeader(a) With {.IsLevelCalc = True, .Calc = c, .Visible = c.Visible}
        For lv As Integer = 0 To 2
            If lv <= p_Depth Then
                h.Key(lv).Code = p_Group.Key(lv).Code : h.Key(lv).Text = p_Group.Key(lv).Text
            Else
                h.Key(lv).Code = c.CalcName : h.Key(lv).Text = c.CalcName
            End If
        Next
        Return h
    End Function

    ''' <summary>Data headers under a calculation header (all of them for a report total).</summary>
    Private Function GroupOf(ByVal h As VSCubeHeader) As List(Of VSCubeHeader)
        ' Level 0 gives depth -1, which takes every data header.
        Dim depth As Integer = h.Calc.Level - 1
        Return h.Axis.Headers.FindAll(Function(x) Not x.IsLevelCalc AndAlso (depth < 0 OrElse SameGroup(x, h, depth)))
    End Function

    ''' <summary>Measure a cell adds up: the measure level of either header, else the calculation's, else the default.</summary>
    Private Function MeasureOf(ByVal p_Row As VSCubeHeader, ByVal p_Col As VSCubeHeader) As String
        ' Only data headers name a measure this way, and the row header is checked before the
        ' column header.
        For Each h As VSCubeHeader In New VSCubeHeader() {p_Row, p_Col}
            For lv As Integer = 0 To 2
                If IsMeasureLevel(h.Axis.Levels(lv)) AndAlso Not h.IsLevelCalc Then Return h.Key(lv).Code
            Next
        Next
        For Each h As VSCubeHeader In New VSCubeHeader() {p_Row, p_Col}
            ' A calculation header's own measure comes next, row first.
            If h.IsLevelCalc AndAlso h.Calc.MeasureFieldName.Length > 0 Then Return h.Calc.MeasureFieldName
        Next
        Return DefaultMeasure()
    End Function

    ''' <summary>
    ''' Adds up p_Measure over the source rows present on both sides. Example: p_Rows {1,2,2,5} and
    ''' p_Other {2,5,7} sum rows 2 and 5, once each. An unknown column gives 0 and DBNull values are
    ''' skipped.
    ''' </summary>
    Private Function SumRows(ByVal p_Rows As IEnumerable(Of Integer), ByVal p_Other As IEnumerable(Of Integer), ByVal p_Measure As String) As Double
        If Not _Table.Columns.Contains(p_Measure) Then Return 0
        ' A hash set keeps the membership test fast for each row.
        Dim other As New HashSet(Of Integer)(p_Other)
        Dim s As Double = 0
        ' Each row once: the headers of a measure level all hold the same rows.
        For Each i As Integer In p_Rows.Distinct()
            If other.Contains(i) Then
                Dim v As Object = _Table.Rows(i)(p_Measure)
                If Not IsDBNull(v) Then s += Convert.ToDouble(v, CultureInfo.InvariantCulture)
            End If
        Next
        Return s
    End Function

    ''' <summary>
    ''' Duplicate indexes are kept; SumRows removes them.
    ''' </summary>
    Private Shared Function RowsOf(ByVal l As List(Of VSCubeHeader)) As List(Of Integer)
        Dim r As New List(Of Integer)
        For Each h As VSCubeHeader In l
            r.AddRange(h.Rows)
        Next
        Return r
    End Function

    ''' <summary>Value of the cell at a row header and a column header.</summary>
    Public Function CellValue(ByVal p_Row As VSCubeHeader, ByVal p_Col As VSCubeHeader) As Double
        ' The column calculation is used when it has PriorityFormat, when the row is a data
        ' header, or when it is a formula and the row is not. Example: a row subtotal (SUM)
        ' crossing a %EVO column takes the growth of the subtotals; two SUM calculations use the
        ' row's.
        If p_Col.IsLevelCalc AndAlso (p_Col.Calc.PriorityFormat OrElse Not p_Row.IsLevelCalc OrElse (IsFormula(p_Col.Calc) AndAlso Not IsFormula(p_Row.Calc))) Then Return CalcValue(p_Col, p_Row)
        If p_Row.IsLevelCalc Then Return CalcValue(p_Row, p_Col)
        Return SumRows(p_Row.Rows, p_Col.Rows, MeasureOf(p_Row, p_Col))
    End Function

    ''' <summary>True for a calculation made from other values (not a plain sum or mean).</summary>
    Private Shared Function IsFormula(ByVal c As VSCubeCalc) As Boolean
        ' Operat is compared without case, so "moy" counts as "MOY".
        Dim op As String = c.Operat.ToUpperInvariant
        Return op <> "SUM" AndAlso op <> "" AndAlso op <> "MOY"
    End Function

    ''' <summary>Value of a calculation header crossed with a header of the other axis.</summary>
    Private Function CalcValue(ByVal p_Calc As VSCubeHeader, ByVal p_Other As VSCubeHeader) As Double
        Dim c As VSCubeCalc = p_Calc.Calc
        ' The data headers the calculation covers on its own axis.
        Dim group As List(Of VSCubeHeader) = GroupOf(p_Calc)
        ' A calculation header on the other side stands for all the rows of its group.
        Dim otherRows As List(Of Integer) = If(p_Other.IsLevelCalc, RowsOf(GroupOf(p_Other)), p_Other.Rows)
        ' The calculation's own measure wins; otherwise MeasureOf gets the headers in row/column
        ' order, whichever axis holds the calculation.
        Dim measure As String = If(c.MeasureFieldName.Length > 0, c.MeasureFieldName, MeasureOf(If(p_Calc.Axis Is _RowAxis, p_Calc, p_Other), If(p_Calc.Axis Is _RowAxis, p_Other, p_Calc)))
        Dim sumOf As Func(Of List(Of VSCubeHeader), Double) = Function(l) SumRows(RowsOf(l), otherRows, measure)
        Dim operand As Func(Of VSCubeOperand, Double) = Function(op) OperandValue(p_Calc, op, p_Other)
        Dim all As List(Of VSCubeHeader) = p_Calc.Axis.Headers.FindAll(Function(x) Not x.IsLevelCalc)
        Select Case c.Operat.ToUpperInvariant
            Case "SUM", "" : Return sumOf(group)
            ' The mean is taken over data headers, not over source rows. Example: four headers
            ' totalling 100 give 25.
            Case "MOY" : Return If(group.Count = 0, 0, sumOf(group) / group.Count)
            Case "+" : Return operand(c.OperandA) + operand(c.OperandB)
            Case "-" : Return operand(c.OperandA) - operand(c.OperandB)
            Case "*" : Return operand(c.OperandA) * operand(c.OperandB)
            ' Ratio gives 0 instead of dividing by zero.
            Case "/" : Return Ratio(operand(c.OperandA), operand(c.OperandB), 1)
            ' Example: A = 120, B = 100 gives 20; A = 80, B = -100 gives 180, since the base is
            ' taken without its sign.
            Case "%EVO" : Return Ratio(operand(c.OperandA) - operand(c.OperandB), Math.Abs(operand(c.OperandB)), 100)
            Case "A" : Return operand(c.OperandA)
            ' TOP and OTHER cover the whole axis, split by the visibility that TopRows set, not by
            ' the calculation's group.
            Case "TOP" : Return sumOf(all.FindAll(Function(h) h.Visible))
            Case "OTHER" : Return sumOf(all.FindAll(Function(h) Not h.Visible))
            Case "%SUM", "CUM", "%CUM", "#"
                ' shares, running totals and ranks are taken along the other axis
                Return AlongOtherAxis(c.Operat.ToUpperInvariant, p_Calc, p_Other, measure)
            ' An unknown operator gives the plain sum of the group.
            Case Else : Return sumOf(group)
        End Select
    End Function

    ''' <summary>
    ''' Value of an operand: the headers of the axis whose codes match the operand's ("*" or ""
    ''' for any, ValueTitleText for a level the axis does not use), in the group of the
    ''' calculation. A calculation header found that way is read alone; else the data headers
    ''' found are added up.
    ''' </summary>
    Private Function OperandValue(ByVal p_Calc As VSCubeHeader, ByVal op As VSCubeOperand, ByVal p_Other As VSCubeHeader) As Double
        Dim a As VSCubeAxis = p_Calc.Axis
        Dim codes() As String = op.Codes
        ' Levels up to fixedDepth belong to the calculation's group.
        Dim fixedDepth As Integer = p_Calc.Calc.Level - 1
        Dim match As Predicate(Of VSCubeHeader) =
            Function(h)
                If h Is p_Calc Then Return False
                For i As Integer = 0 To 2
                    Dim code As String = codes(i)
                    ' On a wildcard level inside the group, a header must still share the
                    ' calculation's own code, so the operand stays in the same group.
                    If String.IsNullOrEmpty(code) OrElse code = "*" Then
                        If i <= fixedDepth AndAlso h.Key(i).Code <> p_Calc.Key(i).Code Then Return False
                        Continue For
                    End If
                    ' ValueTitleText on a level the axis does not use accepts any key there.
                    If Not a.Levels(i).IsUsed AndAlso code = ValueTitleText Then Continue For
                    If h.Key(i).Code <> code Then Return False
                Next
                Return True
            End Function
        ' A matching calculation header is preferred and read on its own, for example a subtotal
        ' named by its codes.
        Dim calcH As VSCubeHeader = a.Headers.Find(Function(h) h.IsLevelCalc AndAlso match(h))
        If calcH IsNot Nothing Then Return CalcValue(calcH, p_Other)
        Dim total As Double = 0
        For Each h As VSCubeHeader In a.Headers.FindAll(Function(x) Not x.IsLevelCalc AndAlso match(x))
            ' The data headers found are added up cell by cell, keeping the row/column order of
            ' the crossing.
            total += If(a Is _RowAxis, CellValue(h, p_Other), CellValue(p_Other, h))
        Next
        Return total
    End Function

    Private Function AlongOtherAxis(ByVal p_Op As String, ByVal p_Calc As VSCubeHeader, ByVal p_Other As VSCubeHeader, ByVal p_Measure As String) As Double
        ' Rows of the calculation's group, matched against each visible data header of the other
        ' axis.
        Dim groupRows As List(Of Integer) = RowsOf(GroupOf(p_Calc))
        ' Hidden headers (past TopRows) and calculation headers take no part in shares, running
        ' totals or ranks.
        Dim others As List(Of VSCubeHeader) = p_Other.Axis.Headers.FindAll(Function(x) Not x.IsLevelCalc AndAlso x.Visible)
        Dim vals As New List(Of Double)
        For Each o As VSCubeHeader In others
            vals.Add(SumRows(groupRows, o.Rows, p_Measure))
        Next
        Dim total As Double = vals.Sum()
        ' Against a calculation header of the other axis: the rank is 0, the running total is the
        ' full total, and a share is 100 (or 0 when the total is 0).
        If p_Other.IsLevelCalc Then Return If(p_Op = "#", 0, If(p_Op = "CUM", total, If(total = 0, 0, 100)))
        ' A header not in the list (hidden or a calculation) gets 0.
        Dim idx As Integer = others.IndexOf(p_Other)
        If idx < 0 Then Return 0
        Select Case p_Op
            ' Example with vals [10, 30, 20] (total 60): %SUM at the second is 50, CUM at the
            ' third is 60, %CUM at the second about 66.67, and the rank of the third is 2. Equal
            ' values share a rank.
            Case "%SUM" : Return Ratio(vals(idx), total, 100)
            Case "CUM" : Return vals.Take(idx + 1).Sum()
            Case "%CUM" : Return Ratio(vals.Take(idx + 1).Sum(), total, 100)
            Case Else ' rank, the biggest first
                Return 1 + vals.Where(Function(v) v > vals(idx)).Count()
        End Select
    End Function

    ''' <summary>
    ''' Returns 0 when b is 0, otherwise a / b times p_Factor.
    ''' </summary>
    Private Shared Function Ratio(ByVal a As Double, ByVal b As Double, ByVal p_Factor As Double) As Double
        Return If(b = 0, 0, a / b * p_Factor)
    End Function

    ''' <summary>
    ''' Style of a cell: the calculation's, else the measure's. A plain total of no measure of its own
    ''' crossing a header that names a measure (measures on the other axis) takes that measure's style.
    ''' </summary>
    Private Function StyleOf(ByVal p_Row As VSCubeHeader, ByVal p_Col As VSCubeHeader) As VSCubeStyle
        ' The calculation is chosen by the same rule as in CellValue, so the style follows the
        ' value shown.
        Dim calc As VSCubeHeader = If(p_Col.IsLevelCalc AndAlso (p_Col.Calc.PriorityFormat OrElse Not p_Row.IsLevelCalc OrElse (IsFormula(p_Col.Calc) AndAlso Not IsFormula(p_Row.Calc))), p_Col, If(p_Row.IsLevelCalc, p_Row, Nothing))
        If calc IsNot Nothing Then
            Dim other As VSCubeHeader = If(calc Is p_Col, p_Row, p_Col)
            ' A calculation with its own format, formula or measure keeps its style.
            If calc.Calc.PriorityFormat OrElse IsFormula(calc.Calc) OrElse calc.Calc.MeasureFieldName.Length > 0 Then Return calc.Calc.Style
            ' Two plain totals crossing: the other one's style wins only if it names a measure.
            If other.IsLevelCalc Then Return If(other.Calc.MeasureFieldName.Length > 0, other.Calc.Style, calc.Calc.Style)
            ' With no measure level on the other axis, the total keeps its own style; otherwise
            ' the crossing header's measure style is used below.
            If Not other.Axis.Levels.Any(AddressOf IsMeasureLevel) Then Return calc.Calc.Style
        End If
        ' Measure found by exact FieldName; none found gives a default style.
        Dim m As VSCubeMeasure = _Measures.Find(Function(x) x.FieldName = MeasureOf(p_Row, p_Col))
        Return If(m IsNot Nothing, m.Style, New VSCubeStyle)
    End Function

    ''' <summary>Makes the cross table; False when there is no data or the build is cancelled.</summary>
    Public Function Build() As Boolean
        ' Every build starts from an empty report and a detached grid, so a failed build leaves
        ' nothing of the previous one.
        _NoDrawing = False
        _Grid.DataSource = Nothing
        _ReportTable = New DataTable("report")
        If StepCancelled(InitStepMessage, 0) Then Return False
        ' No table or no rows shows the empty report and returns False.
        If _Table Is Nothing OrElse _Table.Rows.Count = 0 Then
            ShowEmpty()
            Return False
        End If
        BuildAxis(_RowAxis)
        BuildAxis(_ColumnAxis)
        If StepCancelled(AxesStepMessage, 30) Then Return False
        ' Each axis count adds all calculations once, taken before calculation headers exist.
        Dim nbCols As Integer = _ColumnAxis.Headers.Count + _Calcs.Count, nbRows As Integer = _RowAxis.Headers.Count + _Calcs.Count
        Dim err As Integer = 0
        ' Only the first limit passed is reported: 5 for columns, 6 for rows, 7 for cells.
        ' Example: 1200 columns by 900 rows is 1,080,000 cells, over the default 1,000,000, so 7
        ' unless an axis MaxCount was already passed.
        If nbCols > _ColumnAxis.MaxCount Then
            err = 5
        ElseIf nbRows > _RowAxis.MaxCount Then
            err = 6
        ElseIf CLng(nbCols) * nbRows > MaxCellsCount Then
            err = 7
        End If
        ' Large tables are confirmed even without an error, for example 150 columns by 80 rows,
        ' which is 12000 cells.
        If err > 0 OrElse CLng(nbCols) * nbRows > 10000 Then
            ' The cell count is capped at Integer.MaxValue for the event.
            Dim e As New VSCubeBuildConfirmEventArgs(CInt(Math.Min(Integer.MaxValue, CLng(nbCols) * nbRows)), err)
            RaiseEvent BuildConfirm(Me, e)
            If e.Cancel Then Return False
            ' The cube is still built and FillReport still runs; only ShowReport is skipped.
            _NoDrawing = e.NoDrawing
        End If
        ' the totals first: a sort by a total reads them
        AddCalcHeaders(_RowAxis, "REPORT_R")
        AddCalcHeaders(_ColumnAxis, "REPORT_C")
        If StepCancelled(CubeStepMessage, 60) Then Return False
        ' The second pass can sort by values, since each axis now holds its calculation headers.
        SortAxes()
        If StepCancelled(CalcStepMessage, 80) Then Return False
        FillReport()
        If StepCancelled(SortStepMessage, 100) Then Return False
        If Not _NoDrawing Then ShowReport()
        Return True
    End Function

    ''' <summary>Orders the rows and columns by their SortValue, each axis' calculations put back among them.</summary>
    Private Sub SortAxes()
        ' Rows are sorted first, reading column headers that still hold their calculation headers,
        ' so SortValue may name a column total. The row calculations are put back before the
        ' columns are sorted by reading the row axis.
        SortAxis(_RowAxis, _ColumnAxis)
        AddCalcHeaders(_RowAxis, "REPORT_R")
        SortAxis(_ColumnAxis, _RowAxis)
        AddCalcHeaders(_ColumnAxis, "REPORT_C")
    End Sub

    ''' <summary>Orders the rows and columns of the built cube again by their SortValue, and shows them.</summary>
    Public Sub Sort()
        ' Works on the built axes; with no data there is nothing to sort.
        If _Table Is Nothing OrElse _Table.Rows.Count = 0 Then Return
        SortAxes()
        FillReport()
        If Not _NoDrawing Then ShowReport()
    End Sub

    Private Sub FillReport()
        ' Label columns are named R plus the level index, so ShowReport can read the level back
        ' from the name.
        Dim t As New DataTable("report")
        Dim rowLevels As New List(Of Integer)
        For lv As Integer = 0 To 2
            If _RowAxis.Levels(lv).IsUsed Then
                rowLevels.Add(lv)
                t.Columns.Add("R" & lv, GetType(String)).Caption = _RowAxis.Levels(lv).FieldName
            End If
        Next
        ' With no row level, one "R" column holds ValueTitleText as the label.
        If rowLevels.Count = 0 Then t.Columns.Add("R", GetType(String)).Caption = ValueTitleText
        ' Value column k is the k-th visible column header; RaiseClick and CellFormatting count
        ' visible headers the same way.
        Dim cols As List(Of VSCubeHeader) = _ColumnAxis.Headers.FindAll(Function(h) h.Visible)
        For k As Integer = 0 To cols.Count - 1
            t.Columns.Add("C" & k, GetType(String)).Caption = If(cols(k).Caption.Length > 0, cols(k).Caption, ValueTitleText)
        Next
        For Each r As VSCubeHeader In _RowAxis.Headers.FindAll(Function(h) h.Visible)
            Dim dr As DataRow = t.NewRow
            If r.IsLevelCalc Then
                dr(0) = r.Calc.CalcName
            ElseIf rowLevels.Count = 0 Then
                dr(0) = ValueTitleText
            Else
                For i As Integer = 0 To rowLevels.Count - 1
                    dr(i) = r.Key(rowLevels(i)).Text
                Next
            End If
            For k As Integer = 0 To cols.Count - 1
                ' hasData is False only where two data headers share no source row; Format gets it
                ' with the value.
                Dim hasData As Boolean = r.IsLevelCalc OrElse cols(k).IsLevelCalc OrElse r.Rows.Intersect(cols(k).Rows).Any()
                ' Value columns are the last cols.Count columns, after the label columns.
                dr(t.Columns.Count - cols.Count + k) = StyleOf(r, cols(k)).Format(CellValue(r, cols(k)), hasData)
            Next
            t.Rows.Add(dr)
        Next
        _ReportTable = t
    End Sub

    Private Sub ShowReport()
        ' The grid is detached before its columns change, and auto-generation is off, so only the
        ' columns built here appear.
        _Grid.DataSource = Nothing
        _Grid.Columns.Clear()
        _Grid.AutoGenerateColumns = False
        For Each dc As DataColumn In _ReportTable.Columns
            Dim c As New DataGridViewTextBoxColumn With {.DataPropertyName = dc.ColumnName, .HeaderText = dc.Caption, .SortMode = DataGridViewColumnSortMode.NotSortable}
            ' Value columns (C…) are right-aligned at CellWidth. Label columns R0..R2 take their
            ' level's back colour; the lone "R" column is skipped by the length test.
            If dc.ColumnName.StartsWith("C") Then
                c.Width = CellWidth
                c.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
            ElseIf dc.ColumnName.Length > 1 AndAlso Not _RowAxis.Levels(CInt(dc.ColumnName.Substring(1))).Style.BackColor.IsEmpty Then
                c.DefaultCellStyle.BackColor = _RowAxis.Levels(CInt(dc.ColumnName.Substring(1))).Style.BackColor
            End If
            _Grid.Columns.Add(c)
        Next
        ' Set before binding so the rows created by the binding take this height.
        _Grid.RowTemplate.Height = CellHeight
        _Grid.DataSource = _ReportTable
    End Sub

    Private Sub ShowEmpty()
        _ReportTable = New DataTable("report")
        _ReportTable.Columns.Add("R", GetType(String)).Caption = ""
        If EmptyCubeText.Length > 0 Then _ReportTable.Rows.Add(EmptyCubeText)
        ShowReport()
    End Sub

    ''' <summary>The cross table as shown: the row labels then one column for each column header.</summary>
    Public ReadOnly Property ReportTable() As DataTable
        Get
            Return _ReportTable
        End Get
    End Property

    Public ReadOnly Property CubeWidth() As Integer
        Get
            ' Every column is counted as CellWidth wide, with at least one column. Example: 5
            ' columns, width 80, margins 7 give 414.
            Return Math.Max(1, _ReportTable.Columns.Count) * CellWidth + 2 * HorizontalMargin
        End Get
    End Property

    Public ReadOnly Property CubeHeight() As Integer
        Get
            ' One more row counts for the header. Example: 10 rows, height 18, margins 7 give 212.
            Return (_ReportTable.Rows.Count + 1) * CellHeight + 2 * VerticalMargin
        End Get
    End Property

    Public Function GetDebugInfos() As String
        Dim sb As New StringBuilder
        sb.AppendLine("Lignes de données : " & If(_Table Is Nothing, 0, _Table.Rows.Count))
        sb.AppendLine("Niveaux lignes : " & String.Join(", ", _RowAxis.Levels.Where(Function(l) l.IsUsed).Select(Function(l) l.FieldName).ToArray))
        sb.AppendLine("Niveaux colonnes : " & String.Join(", ", _ColumnAxis.Levels.Where(Function(l) l.IsUsed).Select(Function(l) l.FieldName).ToArray))
        sb.AppendLine("Mesures : " & String.Join(", ", _Measures.Select(Function(m) m.FieldName).ToArray))
        sb.AppendLine("Calculs : " & String.Join(", ", _Calcs.Select(Function(c) c.UpFieldName & ":" & c.CalcName & "(" & c.Operat & ")").ToArray))
        sb.AppendLine("Tableau : " & _RowAxis.VisibleCount & " lignes x " & _ColumnAxis.VisibleCount & " colonnes")
        Return sb.ToString
    End Function
#End Region

#Region "Charts"
    Private Function ReportHeader(ByVal a As VSCubeAxis) As VSCubeHeader
        ' An existing report total is a SUM calculation at Level 0.
        Dim h As VSCubeHeader = a.Headers.Find(Function(x) x.IsLevelCalc AndAlso x.Calc.Level = 0 AndAlso x.Calc.Operat.ToUpperInvariant = "SUM")
        If h IsNot Nothing Then Return h
        ' no report total asked: the whole axis
        Dim c As New VSCubeCalc With {.CalcName = "REPORT", .Operat = "SUM", .Level = 0}
        Return CalcHeader(a, c, Nothing, -1)
    End Function

    ''' <summary>Totals of the rows (the report total column, row by row).</summary>
    Public Function GetGraphicList_ByReportSumColumn(ByVal p_IgnorerAutres As Boolean) As Double()
        Dim total As VSCubeHeader = ReportHeader(_ColumnAxis)
        Return _RowAxis.GraphicHeaders(p_IgnorerAutres).ConvertAll(Function(r) CellValue(r, total)).ToArray
    End Function

    ''' <summary>Totals of the columns (the report total row, column by column).</summary>
    Public Function GetGraphicList_ByReportSumRow() As Double()
        Dim total As VSCubeHeader = ReportHeader(_RowAxis)
        Return _ColumnAxis.GraphicHeaders(False).ConvertAll(Function(c) CellValue(total, c)).ToArray
    End Function

    ''' <summary>Values of the column with these codes, row by row.</summary>
    Public Function GetGraphicList_ByColumn(ByVal p_Keys() As String, ByVal p_IgnorerAutres As Boolean) As Double()
        ' The first data column whose codes match; when none matches, every value is 0.
        Dim col As VSCubeHeader = _ColumnAxis.Headers.Find(Function(h) Not h.IsLevelCalc AndAlso h.Matches(p_Keys))
        Return _RowAxis.GraphicHeaders(p_IgnorerAutres).ConvertAll(Function(r) If(col Is Nothing, 0, CellValue(r, col))).ToArray
    End Function

    ''' <summary>Values of the row with these codes, column by column.</summary>
    Public Function GetGraphicList_ByRow(ByVal p_Keys() As String) As Double()
        Dim row As VSCubeHeader = _RowAxis.Headers.Find(Function(h) Not h.IsLevelCalc AndAlso h.Matches(p_Keys))
        Return _ColumnAxis.GraphicHeaders(False).ConvertAll(Function(c) If(row Is Nothing, 0, CellValue(row, c))).ToArray
    End Function
#End Region

#Region "Mouse and print"
    ''' <summary>
    ''' Counts visible headers only, as FillReport does, so a grid index maps to its header.
    ''' </summary>
    Private Function HeaderAt(ByVal a As VSCubeAxis, ByVal p_Index As Integer) As VSCubeHeader
        Dim l As List(Of VSCubeHeader) = a.Headers.FindAll(Function(h) h.Visible)
        Return If(p_Index >= 0 AndAlso p_Index < l.Count, l(p_Index), Nothing)
    End Function

    Private Sub RaiseClick(ByVal e As DataGridViewCellMouseEventArgs, ByVal p_Double As Boolean)
        ' Label columns come first in the report, so columns before nbRowCols are labels.
        Dim nbRowCols As Integer = _ReportTable.Columns.Count - _ColumnAxis.VisibleCount
        ' The position is read from the mouse and converted to this control's coordinates.
        Dim p As Point = Me.PointToClient(Control.MousePosition)
        ' RowIndex -1 is the header row; only value column headers raise a header event.
        If e.RowIndex = -1 AndAlso e.ColumnIndex >= nbRowCols Then
            Dim h As VSCubeHeader = HeaderAt(_ColumnAxis, e.ColumnIndex - nbRowCols)
            If h Is Nothing Then Return
            Dim box As New VSCubeHeaderBox(h, _ColumnAxis.GraphicUpLevel)
            If p_Double Then RaiseEvent ColumnHeaderDoubleClick(Me, New VSCubeHeaderClicEventArgs(box, e.Button, p.X, p.Y)) Else RaiseEvent ColumnHeaderClick(Me, New VSCubeHeaderClicEventArgs(box, e.Button, p.X, p.Y))
        ElseIf e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso e.ColumnIndex < nbRowCols Then
            Dim h As VSCubeHeader = HeaderAt(_RowAxis, e.RowIndex)
            If h Is Nothing Then Return
            Dim used As New List(Of Integer)
            For lv As Integer = 0 To 2
                If _RowAxis.Levels(lv).IsUsed Then used.Add(lv)
            Next
            ' The label column index maps to the level it shows. Example: with levels 0 and 2
            ' used, the second label column is level 2.
            Dim box As New VSCubeHeaderBox(h, If(e.ColumnIndex < used.Count, used(e.ColumnIndex), 0))
            If p_Double Then RaiseEvent RowHeaderDoubleClick(Me, New VSCubeHeaderClicEventArgs(box, e.Button, p.X, p.Y)) Else RaiseEvent RowHeaderClick(Me, New VSCubeHeaderClicEventArgs(box, e.Button, p.X, p.Y))
        ElseIf e.RowIndex >= 0 AndAlso e.ColumnIndex >= nbRowCols Then
            Dim r As VSCubeHeader = HeaderAt(_RowAxis, e.RowIndex), c As VSCubeHeader = HeaderAt(_ColumnAxis, e.ColumnIndex - nbRowCols)
            If r Is Nothing OrElse c Is Nothing Then Return
            ' The cell carries the text shown, as formatted by FillReport.
            Dim cell As New VSCubeCell(r, c, CStr(_ReportTable.Rows(e.RowIndex)(e.ColumnIndex)))
            If p_Double Then RaiseEvent CellDoubleClick(Me, New VSCubeCellClicEventArgs(cell, e.Button, p.X, p.Y)) Else RaiseEvent CellClick(Me, New VSCubeCellClicEventArgs(cell, e.Button, p.X, p.Y))
        End If
    End Sub

    ''' <summary>Calculated rows and columns take the colours of the sums, or of their style.</summary>
    Private Sub _Grid_CellFormatting(ByVal sender As Object, ByVal e As DataGridViewCellFormattingEventArgs) Handles _Grid.CellFormatting
        ' Header cells (index -1) keep the grid's own style.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim nbRowCols As Integer = _ReportTable.Columns.Count - _ColumnAxis.VisibleCount
        Dim r As VSCubeHeader = HeaderAt(_RowAxis, e.RowIndex)
        Dim c As VSCubeHeader = If(e.ColumnIndex >= nbRowCols, HeaderAt(_ColumnAxis, e.ColumnIndex - nbRowCols), Nothing)
        ' The column is checked before the row, so where two calculations cross, the column's
        ' colours win.
        For Each h As VSCubeHeader In New VSCubeHeader() {c, r}
            If h IsNot Nothing AndAlso h.IsLevelCalc Then
                e.CellStyle.BackColor = If(h.Calc.Style.BackColor.IsEmpty, SumBackColor, h.Calc.Style.BackColor)
                e.CellStyle.ForeColor = If(h.Calc.Style.ForeColor.IsEmpty, SumForeColor, h.Calc.Style.ForeColor)
                Exit For
            End If
        Next
    End Sub

    Private Sub _Grid_CellMouseClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _Grid.CellMouseClick
        RaiseClick(e, False)
    End Sub

    Private Sub _Grid_CellMouseDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellMouseEventArgs) Handles _Grid.CellMouseDoubleClick
        RaiseClick(e, True)
    End Sub

    Private Sub _Grid_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _Grid.MouseClick
        ' HitTest type None means the click fell outside every cell and header.
        If _Grid.HitTest(e.X, e.Y).Type = DataGridViewHitTestType.None Then
            RaiseEvent BackgroundClick(Me, New VSCubeCellClicEventArgs(Nothing, e.Button, e.X, e.Y))
        End If
    End Sub

    ''' <summary>Prints the rows of the cross table from page p_PageNum on; True when pages remain.</summary>
    Public Function Print(ByVal g As Graphics, ByVal p_PageSettings As Printing.PageSettings, ByVal p_PageNum As Integer, ByVal p_Scale As Single, ByVal p_Cut As Boolean) As Boolean
        ' Page 1 (or less) starts again at the first row; later pages carry on from _PrintRow, so
        ' pages must be asked for in order.
        If p_PageNum <= 1 Then _PrintRow = 0
        If p_Scale <= 0 Then p_Scale = 1
        Dim f As Font = If(_Grid.DefaultCellStyle.Font, Me.Font)
        Dim m As Rectangle = p_PageSettings.Bounds
        ' Inflate shrinks both sides equally: left and right by the left margin, top and bottom by
        ' the top margin.
        m.Inflate(-p_PageSettings.Margins.Left, -p_PageSettings.Margins.Top)
        Dim state As Drawing2D.GraphicsState = g.Save()
        ' Page positions are divided by the scale before drawing, so once scaled they land back at
        ' page coordinates. Example: scale 0.5 and a left edge of 100 give x0 = 200, drawn at 100.
        g.ScaleTransform(p_Scale, p_Scale)
        Dim h As Integer = CellHeight
        ' The header row starts 40 units below the top of the printable area.
        Dim y As Integer = CInt(m.Top / p_Scale) + 40
        Dim bottom As Integer = CInt(m.Bottom / p_Scale)
        Dim w As Integer = CellWidth
        Dim x0 As Integer = CInt(m.Left / p_Scale)
        For k As Integer = 0 To _ReportTable.Columns.Count - 1
            ' The column captions are printed in bold at the top of every page.
            VSCtlManager.Imprimer_Chaine(g, _ReportTable.Columns(k).Caption, New Font(f, FontStyle.Bold), Brushes.Black, New RectangleF(x0 + k * w, y, w, h))
        Next
        y += h
        ' A row is printed only if it fits whole above the bottom; otherwise it waits for the next
        ' page.
        While _PrintRow < _ReportTable.Rows.Count AndAlso y + h <= bottom
            For k As Integer = 0 To _ReportTable.Columns.Count - 1
                ' Value columns are right-aligned, as on the grid.
                Dim sf As New StringFormat With {.Alignment = If(_ReportTable.Columns(k).ColumnName.StartsWith("C"), StringAlignment.Far, StringAlignment.Near)}
                VSCtlManager.Imprimer_Chaine(g, CStr(_ReportTable.Rows(_PrintRow)(k)), f, Brushes.Black, New RectangleF(x0 + k * w, y, w, h), sf)
            Next
            y += h
            _PrintRow += 1
        End While
        g.Restore(state)
        ' True tells the caller to ask for another page.
        Return _PrintRow < _ReportTable.Rows.Count
    End Function
#End Region

End Class
