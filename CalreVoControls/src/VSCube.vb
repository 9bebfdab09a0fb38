Imports System.Globalization
Imports System.Text

#Region "Enumerations"
''' <summary>How a zero shows in a cube cell: Smart writes nothing for a cell without data.</summary>
Public Enum eCubeZero
    Smart = 0
    Zero = 1
    Empty = 2
End Enum

''' <summary>How the sign of a cube value is written.</summary>
Public Enum eCubeSign
    Signed = 0
    Unsigned = 1
    Positive = 2
    Symbol = 3
    Console = 4
End Enum

Public Enum eCubeDimension
    RowAxis = 0
    ColumnAxis = 1
End Enum

Public Enum eCubeTitleDisplay
    Code = 0
    Designation = 1
    CodeDesignation = 2
    DesignationCode = 3
End Enum

Public Enum eCubeDayNumbering
    Relative = 0
    Absolute = 1
    [Date] = 2
    Both = 3
End Enum

Public Enum eCubeHighlightType
    None = 0
    Vertical = 1
    NoZeroColumn = 2
End Enum

Public Enum eCubeScoreType
    None = 0
    Percentage = 1
End Enum
#End Region

#Region "Parts of the cube"
''' <summary>Format of the values of a measure or a calculation.</summary>
Public Class VSCubeStyle
    Implements ICloneable

    Public Property BackColor() As Color = Color.Empty
    Public Property ForeColor() As Color = Color.Empty
    Public Property DecimalDigits() As Integer = 0
    Public Property ExcelFormat() As String = ""
    Public Property RightUnit() As String = ""
    Public Property Sign() As eCubeSign = eCubeSign.Signed
    Public Property Zero() As eCubeZero = eCubeZero.Smart
    ''' <summary>Colouring of the values by sign: 1 normal, -1 inverted, 0 none (as the cube datasets hold it).</summary>
    Public Property Colorization() As Integer

    Public Function Clone() As Object Implements ICloneable.Clone
        Return Me.MemberwiseClone()
    End Function

    ''' <summary>Text of a value in this style (p_HasData False: no row of data behind it).</summary>
    Public Function Format(ByVal p_Value As Double, ByVal p_HasData As Boolean) As String
        If p_Value = 0 Then
            If Zero = eCubeZero.Empty OrElse (Zero = eCubeZero.Smart AndAlso Not p_HasData) Then Return ""
        End If
        Dim v As Double = If(Sign = eCubeSign.Unsigned OrElse Sign = eCubeSign.Positive, Math.Abs(p_Value), p_Value)
        Dim s As String = v.ToString("N" & Math.Max(0, DecimalDigits).ToString, CultureInfo.CurrentCulture)
        If Sign = eCubeSign.Symbol AndAlso p_Value > 0 Then s = "+" & s
        If Sign = eCubeSign.Console AndAlso p_Value < 0 Then s = "(" & s.TrimStart("-"c) & ")"
        If RightUnit.Length > 0 Then s &= " " & RightUnit
        Return s
    End Function
End Class

''' <summary>Scorecard: the image of a value from the ranges it falls in.</summary>
Public Class VSCubeScore
    Private _Ranges As New SortedList(Of Double, Integer)
    Private _LowImage As Integer = -1

    Public Property ScoreType() As eCubeScoreType = eCubeScoreType.None
    Public Property BaseImageIndex() As Integer = -1

    ''' <summary>Image below the first range.</summary>
    Public Sub SetLowRange(ByVal p_ImageIndex As Integer)
        _LowImage = p_ImageIndex
    End Sub

    ''' <summary>From p_Min on, the image p_ImageIndex.</summary>
    Public Sub AddRange(ByVal p_Min As Double, ByVal p_ImageIndex As Integer)
        _Ranges(p_Min) = p_ImageIndex
    End Sub

    ''' <summary>Image (offset by BaseImageIndex) of a value; -1 when none.</summary>
    Public Function GetImageIndex(ByVal p_Value As Double) As Integer
        If ScoreType = eCubeScoreType.None AndAlso _Ranges.Count = 0 Then Return -1
        Dim img As Integer = _LowImage
        For Each kv As KeyValuePair(Of Double, Integer) In _Ranges
            If p_Value >= kv.Key Then img = kv.Value
        Next
        If img < 0 Then Return -1
        Return If(BaseImageIndex > 0, BaseImageIndex, 0) + img
    End Function
End Class

''' <summary>Level of an axis: the field of the cube table it groups the data by.</summary>
Public Class VSCubeLevel
    Public Property FieldName() As String = ""
    ''' <summary>Field holding the label of the codes of FieldName.</summary>
    Public Property DisplayFieldName() As String = ""
    Public Property TitleDisplay() As eCubeTitleDisplay = eCubeTitleDisplay.Designation
    Public Property Style() As New VSCubeStyle
    Public Property IsFilterable() As Boolean = True
    Public Property IsFiltered() As Boolean
    Public Property FilterDescription() As String = ""
    Public Property IsScoreGroup() As Boolean
    ''' <summary>Codes (one for each level of the other axis, "*" for any) of the values the level is sorted by.</summary>
    Public Property SortValue() As String()
    Public Property DescendingSort() As Boolean

    Friend ReadOnly Property IsUsed() As Boolean
        Get
            Return Not String.IsNullOrEmpty(FieldName)
        End Get
    End Property
End Class

''' <summary>Measure: a numeric field of the cube table, added up in the cells.</summary>
Public Class VSCubeMeasure
    Public Property FieldName() As String = ""
    Public Property MeasureName() As String = ""
    Public Property Style() As New VSCubeStyle
    Public Property Visible() As Boolean = True
    Public Property IsCalc() As Boolean
    Public Property Calc() As New VSCubeCalc
    Public Property Score() As New VSCubeScore
End Class

''' <summary>Operand of a calculation: the codes of the header it reads, "*" for any.</summary>
Public Class VSCubeOperand
    Public Property LevelCode0() As String = ""
    Public Property LevelCode1() As String = ""
    Public Property LevelCode2() As String = ""

    Friend Function Codes() As String()
        Return New String() {LevelCode0, LevelCode1, LevelCode2}
    End Function
End Class

''' <summary>
''' Calculated header added under UpFieldName (a level field, or REPORT_R / REPORT_C for the
''' total row or column). Operat: SUM, MOY, + - * /, %EVO (evolution of A over B), A (value
''' of A), %SUM (share of the total), CUM (running total), %CUM (running share), # (rank),
''' TOP (the first TopRows rows), OTHER (the rest).
''' </summary>
Public Class VSCubeCalc
    Public Property CalcName() As String = ""
    Public Property UpFieldName() As String = ""
    Public Property Operat() As String = "SUM"
    Public Property Expression() As String = ""
    Public Property MeasureFieldName() As String = ""
    Public Property OperandA() As New VSCubeOperand
    Public Property OperandB() As New VSCubeOperand
    Public Property Style() As New VSCubeStyle
    Public Property Visible() As Boolean = True
    Public Property Highlight() As Boolean
    Public Property HighlightGroup() As String = ""
    Public Property PriorityFormat() As Boolean
    Public Property ScoreVisible() As Boolean
    Public Property CellWidth() As Integer
    ''' <summary>Codes of the group the calculation is put after ("" at the levels left free).</summary>
    Public Property LevelCode0() As String = ""
    Public Property LevelCode1() As String = ""
    Public Property LevelCode2() As String = ""

    Friend Function LevelCodes() As String()
        Return New String() {LevelCode0, LevelCode1, LevelCode2}
    End Function

    Friend ReadOnly Property HasLevelCodes() As Boolean
        Get
            Return LevelCode0.Length > 0 OrElse LevelCode1.Length > 0 OrElse LevelCode2.Length > 0
        End Get
    End Property
    ''' <summary>Number of levels fixed above the calculation (0 for the report totals).</summary>
    Public Property Level() As Integer
End Class

''' <summary>Code and label of a header at one level.</summary>
Public Class VSCubeKey
    Public Property Code() As String = ""
    Public Property Text() As String = ""
    Public Property Tag() As Object
End Class

''' <summary>Row or column of the cube: its keys at each level, or a calculation.</summary>
Public Class VSCubeHeader
    Private _Keys(2) As VSCubeKey

    Friend Sub New(ByVal p_Axis As VSCubeAxis)
        Axis = p_Axis
        For i As Integer = 0 To 2
            _Keys(i) = New VSCubeKey
        Next
    End Sub

    Public ReadOnly Property Axis() As VSCubeAxis
    Public ReadOnly Property Key(ByVal p_Level As Integer) As VSCubeKey
        Get
            Return _Keys(p_Level)
        End Get
    End Property
    Public Property IsLevelCalc() As Boolean
    Public Property Calc() As VSCubeCalc
    Public Property Visible() As Boolean = True
    Friend Property Rows() As New List(Of Integer)

    Friend ReadOnly Property Caption() As String
        Get
            If IsLevelCalc Then Return Calc.CalcName
            Dim parts As New List(Of String)
            For i As Integer = 0 To 2
                If Axis.Levels(i).IsUsed Then parts.Add(_Keys(i).Text)
            Next
            Return String.Join(" / ", parts.ToArray)
        End Get
    End Property

    ''' <summary>True when the keys of the header match these codes ("*" or "" for any).</summary>
    Friend Function Matches(ByVal p_Codes() As String) As Boolean
        If p_Codes Is Nothing Then Return False
        For i As Integer = 0 To Math.Min(2, p_Codes.Length - 1)
            If Not String.IsNullOrEmpty(p_Codes(i)) AndAlso p_Codes(i) <> "*" AndAlso p_Codes(i) <> _Keys(i).Code Then Return False
        Next
        Return True
    End Function
End Class

''' <summary>Axis of the cube (rows or columns): its three levels and its headers.</summary>
Public Class VSCubeAxis
    Friend Levels(2) As VSCubeLevel
    Friend Headers As New List(Of VSCubeHeader)

    Friend Sub New(ByVal p_Dimension As eCubeDimension)
        Dimension = p_Dimension
        For i As Integer = 0 To 2
            Levels(i) = New VSCubeLevel
        Next
    End Sub

    Public ReadOnly Property Dimension() As eCubeDimension
    Public Property MaxCount() As Integer = 5000

    Public ReadOnly Property NbLevels() As Integer
        Get
            Dim n As Integer = 0
            For Each l As VSCubeLevel In Levels
                If l.IsUsed Then n += 1
            Next
            Return n
        End Get
    End Property

    Public ReadOnly Property VisibleCount() As Integer
        Get
            Return Headers.FindAll(Function(h) h.Visible).Count
        End Get
    End Property

    ''' <summary>Level whose headers the charts show (the deepest one).</summary>
    Public ReadOnly Property GraphicUpLevel() As Integer
        Get
            For i As Integer = 2 To 0 Step -1
                If Levels(i).IsUsed Then Return i
            Next
            Return 0
        End Get
    End Property

    ''' <summary>Filters of the levels, for the title of the charts.</summary>
    Public ReadOnly Property GraphicFilterDescription() As String
        Get
            Dim parts As New List(Of String)
            For Each l As VSCubeLevel In Levels
                If l.IsUsed AndAlso l.IsFiltered AndAlso l.FilterDescription.Length > 0 Then parts.Add(l.FilterDescription)
            Next
            Return String.Join(", ", parts.ToArray)
        End Get
    End Property

    ''' <summary>Data headers shown in the charts ("Autres" left out when asked).</summary>
    Friend Function GraphicHeaders(ByVal p_IgnorerAutres As Boolean) As List(Of VSCubeHeader)
        Return Headers.FindAll(Function(h) h.Visible AndAlso Not h.IsLevelCalc)
    End Function

    Public Function GetGraphicLabelList(ByVal p_IgnorerAutres As Boolean) As String()
        Return GraphicHeaders(p_IgnorerAutres).ConvertAll(Function(h) h.Caption).ToArray
    End Function

    ''' <summary>Codes of the chart headers: one row per header, one column per level.</summary>
    Public Function GetGraphicKeyList(ByVal p_IgnorerAutres As Boolean) As String(,)
        Dim l As List(Of VSCubeHeader) = GraphicHeaders(p_IgnorerAutres)
        Dim r(Math.Max(0, l.Count - 1), 2) As String
        For i As Integer = 0 To l.Count - 1
            For k As Integer = 0 To 2
                r(i, k) = l(i).Key(k).Code
            Next
        Next
        Return r
    End Function
End Class

Public Class VSCubeHeaderBox
    Friend Sub New(ByVal p_Header As VSCubeHeader, ByVal p_Level As Integer)
        Header = p_Header : Level = p_Level
    End Sub

    Public ReadOnly Property Header() As VSCubeHeader
    Public ReadOnly Property Level() As Integer
    Public ReadOnly Property Text() As String
        Get
            Return If(Header.IsLevelCalc, Header.Calc.CalcName, Header.Key(Level).Text)
        End Get
    End Property
End Class

Public Class VSCubeCell
    Friend Sub New(ByVal p_Row As VSCubeHeader, ByVal p_Column As VSCubeHeader, ByVal p_Text As String)
        RowHeader = p_Row : ColumnHeader = p_Column : Text = p_Text
    End Sub

    Public ReadOnly Property RowHeader() As VSCubeHeader
    Public ReadOnly Property ColumnHeader() As VSCubeHeader
    Public ReadOnly Property Text() As String
End Class

Public Class VSCubeHeaderClicEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Box As VSCubeHeaderBox, ByVal p_Button As MouseButtons, ByVal p_X As Integer, ByVal p_Y As Integer)
        HeaderBox = p_Box : MouseButton = p_Button : X = p_X : Y = p_Y
    End Sub

    Public ReadOnly Property HeaderBox() As VSCubeHeaderBox
    Public ReadOnly Property MouseButton() As MouseButtons
    Public ReadOnly Property X() As Integer
    Public ReadOnly Property Y() As Integer
End Class

Public Class VSCubeCellClicEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_Cell As VSCubeCell, ByVal p_Button As MouseButtons, ByVal p_X As Integer, ByVal p_Y As Integer)
        Cell = p_Cell : MouseButton = p_Button : X = p_X : Y = p_Y
    End Sub

    Public ReadOnly Property Cell() As VSCubeCell
    Public ReadOnly Property MouseButton() As MouseButtons
    Public ReadOnly Property X() As Integer
    Public ReadOnly Property Y() As Integer
End Class

''' <summary>Asked before a big cube is drawn: Cancel stops, NoDrawing builds without drawing.</summary>
Public Class VSCubeBuildConfirmEventArgs
    Inherits EventArgs

    Public Sub New(ByVal p_CellsCount As Integer, ByVal p_ErrorNumber As Integer)
        CellsCount = p_CellsCount : ErrorNumber = p_ErrorNumber
    End Sub

    Public ReadOnly Property CellsCount() As Integer
    ''' <summary>0, or 5 too many columns, 6 too many rows, 7 and 8 too many cells.</summary>
    Public ReadOnly Property ErrorNumber() As Integer
    Public Property Cancel() As Boolean
    Public Property NoDrawing() As Boolean
End Class
#End Region
