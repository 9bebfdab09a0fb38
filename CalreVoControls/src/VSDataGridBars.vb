Imports System.Globalization

''' <summary>
''' Bar of filter boxes over the columns of a VSDataGrid. Each box takes criteria for its
''' column (see VSFilterTextBox); Filter is the AND of the filters of the boxes, in
''' DataView.RowFilter syntax, and FilterChanged tells the form to apply it to its view.
''' </summary>
Public Class VSDataGridFilterBar
    Inherits Panel

    Private _Grid As VSDataGrid
    ''' <summary>
    ''' One entry per grid column, index for index; Nothing is kept for a column whose FilterVisible
    ''' is False, so the box at index i always belongs to column i.
    ''' </summary>
    Private _Boxes As New List(Of VSFilterTextBox)
    ''' <summary>
    ''' Criteria are kept by column index apart from the boxes, so they survive BuildFilter
    ''' disposing and recreating the boxes and can be set before any box exists.
    ''' </summary>
    Private _Texts As New Dictionary(Of Integer, String)
    ''' <summary>
    ''' The last combined filter built by MakeFilter; Changed compares the new filter with it to
    ''' decide whether FilterChanged is raised.
    ''' </summary>
    Private _Filter As String = ""
    ''' <summary>
    ''' True when any box's BuildFilter returned False at the last MakeFilter; that box then adds
    ''' nothing to _Filter.
    ''' </summary>
    Private _SyntaxError As Boolean = False

    Public Event FilterChanged(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        Me.Height = 24
    End Sub

    Public Property BtnVisible() As Boolean
    Public Property BtnBackColor() As Color
    ''' <summary>True: the filter changes at each key; else when Enter is pressed or the box is left.</summary>
    Public Property KeySensitive() As Boolean

    Public Property DataGrid() As VSDataGrid
        Get
            Return _Grid
        End Get
        Set(ByVal value As VSDataGrid)
            ' The handler is removed from the previous grid before the new one is stored, so
            ' resizes of a grid no longer set here stop moving these boxes.
            If _Grid IsNot Nothing Then RemoveHandler _Grid.Resize, AddressOf Grid_Resize
            _Grid = value
            If _Grid IsNot Nothing Then AddHandler _Grid.Resize, AddressOf Grid_Resize
        End Set
    End Property

    Public ReadOnly Property Filter() As String
        Get
            Return _Filter
        End Get
    End Property

    Public ReadOnly Property SyntaxError() As Boolean
        Get
            Return _SyntaxError
        End Get
    End Property

    ''' <summary>Criteria of the column p_Column ("" when none).</summary>
    Public Function FilterText(ByVal p_Column As Integer) As String
        Return If(_Texts.ContainsKey(p_Column), _Texts(p_Column), "")
    End Function

    Public Sub SetFilterText(ByVal p_Column As Integer, ByVal p_Text As String)
        ' The text is stored even for a column with no box, so a later BuildFilter picks it up;
        ' _Filter is not rebuilt here, only by BuildFilter or by a change in a box.
        _Texts(p_Column) = If(p_Text, "")
        ' Before BuildFilter, or for a column with no box, only the stored text changes.
        If p_Column < _Boxes.Count AndAlso _Boxes(p_Column) IsNot Nothing Then _Boxes(p_Column).BoxText = _Texts(p_Column)
    End Sub

    Private Function Columns() As GridColumnStylesCollection
        ' Only the first table style is used; with no grid or no style every caller does nothing.
        If _Grid Is Nothing OrElse _Grid.TableStyles.Count = 0 Then Return Nothing
        Return _Grid.TableStyles(0).GridColumnStyles
    End Function

    ''' <summary>Makes a box for each column of the grid and the filter of their criteria.</summary>
    Public Sub BuildFilter()
        ' The old boxes are removed from Controls and disposed first, so repeated calls do not
        ' pile boxes up in the panel.
        For Each b As VSFilterTextBox In _Boxes
            If b IsNot Nothing Then
                Me.Controls.Remove(b)
                b.Dispose()
            End If
        Next
        _Boxes.Clear()
        Dim cols As GridColumnStylesCollection = Columns()
        If cols IsNot Nothing Then
            For i As Integer = 0 To cols.Count - 1
                ' A column of another type gets a box too, typed Text, because
                ' ColumnTypeOf(Nothing) returns Text.
                Dim vc As VSDataGridTextBoxColumn = TryCast(cols(i), VSDataGridTextBoxColumn)
                If vc IsNot Nothing AndAlso Not vc.FilterVisible Then
                    _Boxes.Add(Nothing)
                    Continue For
                End If
                Dim b As New VSFilterTextBox
                b.ColumnName = cols(i).MappingName
                b.ColumnType = ColumnTypeOf(vc)
                b.BoxText = FilterText(i)
                ' The column index in Tag lets Changed write the criteria back to _Texts under the
                ' right key.
                b.Tag = i
                AddHandler b.Validated, AddressOf Box_Validated
                AddHandler b.KeyDown, AddressOf Box_KeyDown
                AddHandler b.BoxTextChanged, AddressOf Box_TextChanged
                _Boxes.Add(b)
                Me.Controls.Add(b)
            Next
        End If
        ' Boxes are placed before the filter is built; FilterChanged is not raised here, so the
        ' form reads Filter itself after calling BuildFilter.
        Realign()
        MakeFilter()
    End Sub

    Private Shared Function ColumnTypeOf(ByVal p_Col As VSDataGridTextBoxColumn) As eFilterTextBoxColumnType
        If p_Col Is Nothing Then Return eFilterTextBoxColumnType.Text
        Select Case p_Col.ColumnType
            Case eTextBoxColumnType.Numeric : Return eFilterTextBoxColumnType.Numeric
            Case eTextBoxColumnType.Integer : Return eFilterTextBoxColumnType.Integer
            ' DateTime columns are filtered by date alone, like DateOnly columns.
            Case eTextBoxColumnType.DateOnly, eTextBoxColumnType.DateTime : Return eFilterTextBoxColumnType.DateOnly
            Case eTextBoxColumnType.Boolean : Return eFilterTextBoxColumnType.Boolean
            Case Else : Return eFilterTextBoxColumnType.Text
        End Select
    End Function

    Private Sub MakeFilter()
        Dim parts As New List(Of String)
        _SyntaxError = False
        For Each b As VSFilterTextBox In _Boxes
            If b Is Nothing Then Continue For
            ' A box whose criteria don't parse sets the flag and is left out; others are joined,
            ' e.g. "A > 1", "" and "B = 'x'" give "A > 1 AND B = 'x'", the empty one skipped.
            If Not b.BuildFilter() Then
                _SyntaxError = True
            ElseIf b.Filter.Length > 0 Then
                parts.Add(b.Filter)
            End If
        Next
        ' With no criteria at all, String.Join over an empty array gives "", meaning no filter.
        _Filter = String.Join(" AND ", parts.ToArray)
    End Sub

    Private Sub Changed(ByVal p_Box As VSFilterTextBox)
        ' Stored first, so FilterText matches the box even when the filter stays the same.
        _Texts(CInt(p_Box.Tag)) = p_Box.BoxText
        Dim old As String = _Filter
        MakeFilter()
        ' An unchanged filter raises nothing, so Enter followed by leaving the box applies once; a
        ' syntax error is always reported.
        If _Filter <> old OrElse _SyntaxError Then RaiseEvent FilterChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub Box_Validated(ByVal sender As Object, ByVal e As EventArgs)
        Changed(CType(sender, VSFilterTextBox))
    End Sub

    Private Sub Box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' Enter commits the box whatever KeySensitive is.
        If e.KeyCode = Keys.Enter Then Changed(CType(sender, VSFilterTextBox))
    End Sub

    Private Sub Box_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' With KeySensitive, every text change rebuilds the filters of all boxes.
        If KeySensitive Then Changed(CType(sender, VSFilterTextBox))
    End Sub

    Private Sub Grid_Resize(ByVal sender As Object, ByVal e As EventArgs)
        Realign()
    End Sub

    ''' <summary>Puts each box over its column.</summary>
    Private Sub Realign()
        Dim cols As GridColumnStylesCollection = Columns()
        If cols Is Nothing Then Return
        ' Boxes start after the row headers when they are shown, in the bar's own coordinates.
        Dim x As Integer = If(_Grid.TableStyles(0).RowHeadersVisible, _Grid.TableStyles(0).RowHeaderWidth, 0)
        ' When grid and bar share a parent, the grid's offset is added: grid Left 10, bar Left 0
        ' and row headers 35 put the first box at x 45.
        If _Grid.Parent Is Me.Parent Then x += _Grid.Left - Me.Left
        ' Math.Min keeps the loop inside both lists if the columns changed since BuildFilter.
        For i As Integer = 0 To Math.Min(cols.Count, _Boxes.Count) - 1
            If _Boxes(i) IsNot Nothing Then
                _Boxes(i).SetBounds(x, 2, cols(i).Width, Me.Height - 4)
                _Boxes(i).BoxWidth = cols(i).Width
                ' A column of width 0 hides its box.
                _Boxes(i).Visible = cols(i).Width > 0
            End If
            ' x advances for every column, boxed or not, so later boxes stay over their columns.
            x += cols(i).Width
        Next
    End Sub

    Public Overrides Sub Refresh()
        Realign()
        MyBase.Refresh()
    End Sub
End Class

''' <summary>Bar under a VSDataGrid writing the totals of its SumVisible columns.</summary>
Public Class VSDataGridSumBar
    Inherits Panel

    Private _Grid As VSDataGrid
    ''' <summary>
    ''' Totals by column index, only for SumVisible columns whose property was found; OnPaint writes
    ''' only the indices present here.
    ''' </summary>
    Private _Sums As New Dictionary(Of Integer, Decimal)

    Public Sub New()
        Me.Height = 20
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
    End Sub

    Public Property DataGrid() As VSDataGrid
        Get
            Return _Grid
        End Get
        Set(ByVal value As VSDataGrid)
            _Grid = value
            ' Old totals are dropped so they are not drawn against the new grid's columns until
            ' Calculate runs.
            _Sums.Clear()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Total of a column after Calculate.</summary>
    Public Function Sum(ByVal p_Column As Integer) As Decimal
        Return If(_Sums.ContainsKey(p_Column), _Sums(p_Column), 0D)
    End Function

    ''' <summary>Adds up the rows shown for each SumVisible column.</summary>
    Public Sub Calculate()
        _Sums.Clear()
        ' With no grid, table style or data source, the bar is repainted empty.
        If _Grid Is Nothing OrElse _Grid.TableStyles.Count = 0 OrElse _Grid.DataSource Is Nothing Then
            Me.Invalidate()
            Return
        End If
        ' The same BindingContext pair the grid binds to, so cm.List holds the rows the grid
        ' shows, in its order and after any filter of its view.
        Dim cm As CurrencyManager = TryCast(_Grid.BindingContext(_Grid.DataSource, _Grid.DataMember), CurrencyManager)
        If cm Is Nothing Then Return
        Dim props As PropertyDescriptorCollection = cm.GetItemProperties
        Dim cols As GridColumnStylesCollection = _Grid.TableStyles(0).GridColumnStyles
        For i As Integer = 0 To cols.Count - 1
            Dim vc As VSDataGridTextBoxColumn = TryCast(cols(i), VSDataGridTextBoxColumn)
            If vc Is Nothing OrElse Not vc.SumVisible Then Continue For
            ' Find with ignoreCase True matches MappingName without regard to case.
            Dim pd As PropertyDescriptor = props.Find(vc.MappingName, True)
            If pd Is Nothing Then Continue For
            Dim s As Decimal = 0
            For r As Integer = 0 To cm.Count - 1
                Dim v As Object = pd.GetValue(cm.List(r))
                ' Nothing, DBNull and non-numeric values are skipped: 2.5, DBNull and "3" add up
                ' to 5.5, since IsNumeric accepts the string "3".
                If v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso IsNumeric(v) Then s += CDec(v)
            Next
            ' A column with no rows still gets an entry of 0, which OnPaint writes through
            ' FormatValue.
            _Sums(i) = s
        Next
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _Grid Is Nothing OrElse _Grid.TableStyles.Count = 0 Then Return
        Dim cols As GridColumnStylesCollection = _Grid.TableStyles(0).GridColumnStyles
        ' Same starting x as the filter bar's Realign, so totals sit under the same columns.
        Dim x As Integer = If(_Grid.TableStyles(0).RowHeadersVisible, _Grid.TableStyles(0).RowHeaderWidth, 0)
        If _Grid.Parent Is Me.Parent Then x += _Grid.Left - Me.Left
        For i As Integer = 0 To cols.Count - 1
            If _Sums.ContainsKey(i) Then
                ' The keys of _Sums come only from columns that were VSDataGridTextBoxColumn when
                ' Calculate ran.
                Dim vc As VSDataGridTextBoxColumn = CType(cols(i), VSDataGridTextBoxColumn)
                Using sf As New StringFormat(StringFormatFlags.NoWrap)
                    sf.Alignment = StringAlignment.Far
                    sf.LineAlignment = StringAlignment.Center
                    ' The total is formatted by the column's own FormatValue (digits, thousands,
                    ' unit) and drawn right-aligned and vertically centred in the column's
                    ' rectangle.
                    e.Graphics.DrawString(vc.FormatValue(_Sums(i)), Me.Font, Brushes.Black, New RectangleF(x, 0, cols(i).Width, Me.Height), sf)
                End Using
            End If
            x += cols(i).Width
        Next
    End Sub

    Public Overrides Sub Refresh()
        Me.Invalidate()
        MyBase.Refresh()
    End Sub
End Class

''' <summary>DataGridView with the selection walk of VSDataGrid.</summary>
Public Class VSDataGridView
    Inherits DataGridView

    Public Property RowSelectionEnabled() As Boolean
        Get
            ' True only in FullRowSelect; setting False leaves SelectionMode as it is.
            Return Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Get
        Set(ByVal value As Boolean)
            If value Then Me.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        End Set
    End Property

    Public Property TitleFont() As Font
    Public Property BreakSumPrinted() As Boolean
    Public Property ReportSumPrinted() As Boolean

    Public Property CurrentRowIndex() As Integer
        Get
            ' -1 when the grid has no current row.
            Return If(Me.CurrentRow Is Nothing, -1, Me.CurrentRow.Index)
        End Get
        Set(ByVal value As Integer)
            ' An index outside the rows, or a grid without columns, is ignored.
            If value >= 0 AndAlso value < Me.Rows.Count AndAlso Me.Columns.Count > 0 Then
                ' The search starts at the current cell's column and wraps: with 4 columns and
                ' column 2 current, it tries 2, 3, 0, then 1, so the column is kept when its cell
                ' is visible.
                Dim c As Integer = If(Me.CurrentCell Is Nothing, 0, Me.CurrentCell.ColumnIndex)
                For k As Integer = 0 To Me.Columns.Count - 1
                    If Me.Rows(value).Cells((c + k) Mod Me.Columns.Count).Visible Then
                        Me.CurrentCell = Me.Rows(value).Cells((c + k) Mod Me.Columns.Count)
                        Exit For
                    End If
                Next
            End If
        End Set
    End Property

    Private Function IsRowSelected(ByVal i As Integer) As Boolean
        ' Outside FullRowSelect, a row also counts as selected when any one of its cells is
        ' selected.
        Return Me.Rows(i).Selected OrElse (Me.SelectionMode <> DataGridViewSelectionMode.FullRowSelect AndAlso Me.Rows(i).Cells.Cast(Of DataGridViewCell).Any(Function(c) c.Selected))
    End Function

    Public Function GetSelection_Count() As Integer
        Dim n As Integer = 0
        For i As Integer = 0 To Me.Rows.Count - 1
            If IsRowSelected(i) Then n += 1
        Next
        Return n
    End Function

    Public Function GetSelection_FirstRowIndex() As Integer
        ' Starting from -1 makes the scan begin at row 0.
        Return GetSelection_NextRowIndex(-1)
    End Function

    ''' <summary>
    ''' Walk the selection by calling this with the last index returned until it gives -1; each call
    ''' scans on from p_Row + 1.
    ''' </summary>
    Public Function GetSelection_NextRowIndex(ByVal p_Row As Integer) As Integer
        For i As Integer = p_Row + 1 To Me.Rows.Count - 1
            If IsRowSelected(i) Then Return i
        Next
        Return -1
    End Function

    Public Sub UnselectRemovedRow(ByVal p_Row As Integer)
        ' An index outside the rows is ignored.
        If p_Row >= 0 AndAlso p_Row < Me.Rows.Count Then Me.Rows(p_Row).Selected = False
    End Sub
End Class
