Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Grid of the lists. Over the DataGrid it gives: the cell events (LeftClick, DoubleClick,
''' right clicks) with the cell under the mouse, row selection (RowSelectionEnabled) and its
''' walk (GetSelection_*), the row colours for the CellFormat handlers (SetRowBrushes),
''' drag and drop of rows between grids, printing and export.
''' </summary>
Public Class VSDataGrid
    Inherits DataGrid

    Private _RowSelectionEnabled As Boolean = True
    Private _RowSelectionBackColor As Color = SystemColors.Highlight
    Private _RowSelectionForeColor As Color = SystemColors.HighlightText
    Private _UseAlternateColor As Boolean = False
    Private _LastMouse As Point
    Private _LastButton As MouseButtons
    Private _DragStart As Rectangle = Rectangle.Empty
    Private _DragRow As Integer = -1
    Private _AnchorRow As Integer = -1
    Private _PrintRow As Integer = 0
    Private _CurrentYPrint As Integer = 0
    Private _ListeSuivie As IBindingList

    Public Event LeftClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs)
    Public Shadows Event DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs)
    Public Event BackgroundDoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs)
    Public Event BackgroundRightClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs)
    Public Event ColumnHeaderRightClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs)
    Public Event SelectionChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Shadows Event DragDrop(ByVal Source As VSGridDragEventArgs, ByVal Target As VSGridDragEventArgs)
    Public Event ProcessingStep(ByVal sender As Object, ByRef e As VSProcessingStepEventArgs)

#Region "Properties"
    Public Property RowSelectionEnabled() As Boolean
        Get
            Return _RowSelectionEnabled
        End Get
        Set(ByVal value As Boolean)
            _RowSelectionEnabled = value
        End Set
    End Property

    Public Property RowSelectionBackColor() As Color
        Get
            Return _RowSelectionBackColor
        End Get
        Set(ByVal value As Color)
            _RowSelectionBackColor = value
        End Set
    End Property

    Public Property RowSelectionForeColor() As Color
        Get
            Return _RowSelectionForeColor
        End Get
        Set(ByVal value As Color)
            _RowSelectionForeColor = value
        End Set
    End Property

    Public Property UseAlternateColor() As Boolean
        Get
            Return _UseAlternateColor
        End Get
        Set(ByVal value As Boolean)
            _UseAlternateColor = value
        End Set
    End Property

    Public Property AllowColumnMoving() As Boolean
    Public Property ExportLinesStepMessage() As String = ""
    Public Property ExportStartStepMessage() As String = ""
    Public Property ExportWriteStepMessage() As String = ""
    ''' <summary>Column whose change of value ends a group when printing (with its sub-total).</summary>
    Public Property BreakMappingName() As String = ""
    Public Property BreakSumPrinted() As Boolean
    Public Property BreakSumText() As String = ""
    Public Property ReportSumPrinted() As Boolean
    Public Property ReportSumText() As String = ""

    ''' <summary>The list shown. When a list with no row gets rows, Mono's grid moves to the first before it has made its
    ''' rows, and fails there (the list's events swallow it): its current row no longer follows the rows picked. The
    ''' grid listens to the list before its list manager does, and is bound again to it before.</summary>
    Public Shadows Property DataSource() As Object
        Get
            Return MyBase.DataSource
        End Get
        Set(ByVal value As Object)
            If _ListeSuivie IsNot Nothing Then RemoveHandler _ListeSuivie.ListChanged, AddressOf f_Liste_Changee
            _ListeSuivie = TryCast(value, IBindingList)
            If _ListeSuivie IsNot Nothing Then AddHandler _ListeSuivie.ListChanged, AddressOf f_Liste_Changee
            MyBase.DataSource = value
        End Set
    End Property

    Private Sub f_Liste_Changee(ByVal sender As Object, ByVal e As ListChangedEventArgs)
        If Me.ListManager Is Nothing OrElse Me.ListManager.Position >= 0 OrElse Me.ListManager.Count = 0 Then Exit Sub
        MyBase.DataSource = Nothing
        MyBase.DataSource = _ListeSuivie
    End Sub

    ''' <summary>Number of rows of the list shown.</summary>
    Public ReadOnly Property RowCount() As Integer
        Get
            If Me.ListManager Is Nothing Then Return 0
            Return Me.ListManager.Count
        End Get
    End Property

    Private ReadOnly Property CurrentStyle() As DataGridTableStyle
        Get
            If Me.ListManager Is Nothing Then Return If(Me.TableStyles.Count > 0, Me.TableStyles(0), Nothing)
            Dim l_Name As String = Me.GetCurrentTableName()
            If Me.TableStyles.Contains(l_Name) Then Return Me.TableStyles(l_Name)
            Return If(Me.TableStyles.Count > 0, Me.TableStyles(0), Nothing)
        End Get
    End Property

    ''' <summary>Name of the table shown (it changes when the grid navigates to child rows).</summary>
    Public Function GetCurrentTableName() As String
        If Me.ListManager Is Nothing Then Return ""
        Dim dv As DataView = TryCast(Me.ListManager.List, DataView)
        If dv IsNot Nothing AndAlso dv.Table IsNot Nothing Then Return dv.Table.TableName
        Dim dt As DataTable = TryCast(Me.ListManager.List, DataTable)
        If dt IsNot Nothing Then Return dt.TableName
        Return Me.DataMember
    End Function

    Public ReadOnly Property AllColumnsWidth() As Integer
        Get
            Dim w As Integer = If(Me.RowHeadersVisible, Me.RowHeaderWidth, 0)
            Dim ts As DataGridTableStyle = CurrentStyle
            If ts IsNot Nothing Then
                For Each c As DataGridColumnStyle In ts.GridColumnStyles
                    w += c.Width
                Next
            End If
            Return w
        End Get
    End Property

    Public ReadOnly Property AllRowsHeight() As Integer
        Get
            Return (Me.RowCount + 1) * Me.PreferredRowHeight + If(Me.CaptionVisible, Me.CaptionFont.Height + 4, 0)
        End Get
    End Property
#End Region

#Region "Selection"
    ''' <summary>Mono's grid can miss a change of the rows of its list (a narrower filter, rows merged in): its own rows
    ''' stay fewer than the list's and it fails on them. Bound again, it takes them.</summary>
    Private Sub f_Suivre_Lignes()
        If Me.RowCount = 0 Then Exit Sub
        Try
            MyBase.IsSelected(Me.RowCount - 1)
        Catch ex As IndexOutOfRangeException
            Dim l_Source As Object = Me.DataSource
            Me.DataSource = Nothing
            Me.DataSource = l_Source
        End Try
    End Sub

    Public Sub UnSelectAllRows()
        f_Suivre_Lignes()
        For i As Integer = 0 To Me.RowCount - 1
            If Me.IsSelected(i) Then Me.UnSelect(i)
        Next
        RaiseEvent SelectionChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Selects the rows from p_From to p_To.</summary>
    Public Sub SelectRange(ByVal p_From As Integer, ByVal p_To As Integer)
        For i As Integer = Math.Max(0, Math.Min(p_From, p_To)) To Math.Min(Me.RowCount - 1, Math.Max(p_From, p_To))
            Me.Select(i)
        Next
        RaiseEvent SelectionChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Selects a row, which becomes the current row; the forms select row 0 of a list that may be empty, where Mono's grid has no row.</summary>
    Public Shadows Sub [Select](ByVal p_Row As Integer)
        f_Suivre_Lignes()
        If p_Row < 0 OrElse p_Row >= Me.RowCount Then Exit Sub
        MyBase.Select(p_Row)
        If Me.IsHandleCreated Then Me.CurrentRowIndex = p_Row
    End Sub

    ''' <summary>Takes away from the selection the row that has just been deleted. Mono's grid fails half way when it moves
    ''' off a deleted last row, and stays "setting its current cell": it would take no current row any more, from the arrow
    ''' keys or a click.</summary>
    Public Sub UnselectRemovedRow(ByVal p_Row As Integer)
        GetType(DataGrid).GetField("setting_current_cell", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(Me, False)
        If p_Row >= 0 AndAlso p_Row < Me.RowCount AndAlso Me.IsSelected(p_Row) Then Me.UnSelect(p_Row)
    End Sub

    Public Function GetSelection_Count() As Integer
        Dim n As Integer = 0
        f_Suivre_Lignes()
        For i As Integer = 0 To Me.RowCount - 1
            If Me.IsSelected(i) Then n += 1
        Next
        Return n
    End Function

    ''' <summary>First selected row (-1 when none).</summary>
    Public Function GetSelection_FirstRowIndex() As Integer
        f_Suivre_Lignes()
        Return GetSelection_NextRowIndex(-1)
    End Function

    ''' <summary>Next selected row after p_Row (-1 after the last).</summary>
    Public Function GetSelection_NextRowIndex(ByVal p_Row As Integer) As Integer
        For i As Integer = p_Row + 1 To Me.RowCount - 1
            If Me.IsSelected(i) Then Return i
        Next
        Return -1
    End Function

    Public Function GetSelection_LastRowIndex() As Integer
        f_Suivre_Lignes()
        Return GetSelection_PrevRowIndex(Me.RowCount)
    End Function

    ''' <summary>Selected row before p_Row (-1 before the first).</summary>
    Public Function GetSelection_PrevRowIndex(ByVal p_Row As Integer) As Integer
        For i As Integer = Math.Min(p_Row, Me.RowCount) - 1 To 0 Step -1
            If Me.IsSelected(i) Then Return i
        Next
        Return -1
    End Function

    ''' <summary>Sets the brushes of a cell to the grid's colours for the state of its row.</summary>
    Public Sub SetRowBrushes(ByVal e As VSFormatCellEventArgs)
        If e.RowState = eDataGridRowState.Selected Then
            e.BackBrush = New SolidBrush(_RowSelectionBackColor)
            e.ForeBrush = New SolidBrush(_RowSelectionForeColor)
        Else
            e.BackBrush = New SolidBrush(If(_UseAlternateColor AndAlso e.Row Mod 2 = 1, Me.AlternatingBackColor, Me.BackColor))
            e.ForeBrush = New SolidBrush(Me.ForeColor)
        End If
    End Sub
#End Region

#Region "Mouse"
    Private Function CellArgs(ByVal p_Hit As HitTestInfo, ByVal p As Point, ByVal p_Button As MouseButtons) As VSCellPositionEventArgs
        Return New VSCellPositionEventArgs(p_Hit.Row, p_Hit.Column, p.X, p.Y, p_Button)
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        UnselectRemovedRow(-1) ' no row: only frees the grid a delete left stuck, where the delete did not
        _LastMouse = e.Location
        _LastButton = e.Button
        Dim hit As HitTestInfo = Me.HitTest(e.X, e.Y)
        If e.Button = MouseButtons.Left AndAlso hit.Type = HitTestType.Cell AndAlso _RowSelectionEnabled Then
            ' The row is selected as a whole: Ctrl adds or removes, Shift extends.
            Dim ctrl As Boolean = (Control.ModifierKeys And Keys.Control) = Keys.Control
            Dim shift As Boolean = (Control.ModifierKeys And Keys.Shift) = Keys.Shift
            If shift AndAlso _AnchorRow >= 0 Then
                For i As Integer = 0 To Me.RowCount - 1
                    If Me.IsSelected(i) Then Me.UnSelect(i)
                Next
                SelectRange(_AnchorRow, hit.Row)
            ElseIf ctrl Then
                If Me.IsSelected(hit.Row) Then Me.UnSelect(hit.Row) Else Me.Select(hit.Row)
                _AnchorRow = hit.Row
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            Else
                If Not Me.IsSelected(hit.Row) OrElse GetSelection_Count() > 1 Then
                    For i As Integer = 0 To Me.RowCount - 1
                        If Me.IsSelected(i) Then Me.UnSelect(i)
                    Next
                    Me.Select(hit.Row)
                End If
                _AnchorRow = hit.Row
                RaiseEvent SelectionChanged(Me, EventArgs.Empty)
            End If
            Me.CurrentRowIndex = hit.Row
            Dim ds As Size = SystemInformation.DragSize
            _DragStart = New Rectangle(e.X - ds.Width \ 2, e.Y - ds.Height \ 2, ds.Width, ds.Height)
            _DragRow = hit.Row
            Me.Invalidate()
            Return
        End If
        _DragStart = Rectangle.Empty
        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>Mono's grid edits its current cell when it gets the focus: on an empty list a read-only grid has no row
    ''' for it and fails half way, after which its current row no longer follows the rows picked.</summary>
    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        If Me.RowCount > 0 OrElse Not Me.ReadOnly Then MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        If e.Button = MouseButtons.Left AndAlso Not _DragStart.IsEmpty AndAlso Not _DragStart.Contains(e.Location) Then
            _DragStart = Rectangle.Empty
            Me.DoDragDrop(New VSGridDragEventArgs(Me, HitTestType.Cell, _DragRow), DragDropEffects.Move Or DragDropEffects.Copy)
            Return
        End If
        MyBase.OnMouseMove(e)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        _DragStart = Rectangle.Empty
        MyBase.OnMouseUp(e)
        Dim hit As HitTestInfo = Me.HitTest(e.X, e.Y)
        Select Case hit.Type
            Case HitTestType.Cell, HitTestType.RowHeader
                If e.Button = MouseButtons.Left Then RaiseEvent LeftClick(Me, CellArgs(hit, e.Location, e.Button))
            Case HitTestType.ColumnHeader
                If e.Button = MouseButtons.Right Then RaiseEvent ColumnHeaderRightClick(Me, CellArgs(hit, e.Location, e.Button))
            Case HitTestType.None, HitTestType.Caption
                If e.Button = MouseButtons.Right Then RaiseEvent BackgroundRightClick(Me, CellArgs(hit, e.Location, e.Button))
        End Select
    End Sub

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        Dim hit As HitTestInfo = Me.HitTest(_LastMouse.X, _LastMouse.Y)
        If hit.Type = HitTestType.Cell OrElse hit.Type = HitTestType.RowHeader Then
            RaiseEvent DoubleClick(Me, CellArgs(hit, _LastMouse, _LastButton))
        ElseIf hit.Type = HitTestType.None Then
            RaiseEvent BackgroundDoubleClick(Me, CellArgs(hit, _LastMouse, _LastButton))
        End If
    End Sub

    Protected Overrides Sub OnDragOver(ByVal e As DragEventArgs)
        MyBase.OnDragOver(e)
        If e.Data.GetDataPresent(GetType(VSGridDragEventArgs)) Then e.Effect = DragDropEffects.Move
    End Sub

    Protected Overrides Sub OnDragDrop(ByVal e As DragEventArgs)
        MyBase.OnDragDrop(e)
        Dim src As VSGridDragEventArgs = TryCast(e.Data.GetData(GetType(VSGridDragEventArgs)), VSGridDragEventArgs)
        If src Is Nothing Then Return
        Dim p As Point = Me.PointToClient(New Point(e.X, e.Y))
        Dim hit As HitTestInfo = Me.HitTest(p)
        RaiseEvent DragDrop(src, New VSGridDragEventArgs(Me, hit.Type, hit.Row))
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        MyBase.OnKeyUp(e)
        If _RowSelectionEnabled AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.PageUp OrElse e.KeyCode = Keys.PageDown) Then
            If e.Modifiers = Keys.None Then
                For i As Integer = 0 To Me.RowCount - 1
                    If Me.IsSelected(i) Then Me.UnSelect(i)
                Next
            End If
            If Me.CurrentRowIndex >= 0 Then Me.Select(Me.CurrentRowIndex)
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End If
    End Sub
#End Region

#Region "Columns"
    ''' <summary>Shares the width the other columns leave among the Autosize columns.</summary>
    Public Sub CalcAutosize()
        Dim ts As DataGridTableStyle = CurrentStyle
        If ts Is Nothing Then Return
        Dim fixe As Integer = If(ts.RowHeadersVisible, ts.RowHeaderWidth, 0) + SystemInformation.VerticalScrollBarWidth + 4
        Dim auto As New List(Of VSDataGridTextBoxColumn)
        For Each c As DataGridColumnStyle In ts.GridColumnStyles
            Dim v As VSDataGridTextBoxColumn = TryCast(c, VSDataGridTextBoxColumn)
            If v IsNot Nothing AndAlso v.Autosize Then auto.Add(v) Else fixe += c.Width
        Next
        If auto.Count = 0 Then Return
        Dim w As Integer = Math.Max(30, (Me.ClientSize.Width - fixe) \ auto.Count)
        For Each v As VSDataGridTextBoxColumn In auto
            v.Width = w
        Next
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        CalcAutosize()
    End Sub

    Private Function VisibleColumns() As List(Of DataGridColumnStyle)
        Dim l As New List(Of DataGridColumnStyle)
        Dim ts As DataGridTableStyle = CurrentStyle
        If ts Is Nothing Then Return l
        For Each c As DataGridColumnStyle In ts.GridColumnStyles
            If c.Width > 0 AndAlso Me.ListManager IsNot Nothing AndAlso Me.ListManager.GetItemProperties.Find(c.MappingName, True) IsNot Nothing Then l.Add(c)
        Next
        Return l
    End Function

    Private Function CellText(ByVal c As DataGridColumnStyle, ByVal p_Row As Integer) As String
        Dim pd As PropertyDescriptor = Me.ListManager.GetItemProperties.Find(c.MappingName, True)
        Dim v As Object = pd.GetValue(Me.ListManager.List(p_Row))
        Dim vc As VSDataGridTextBoxColumn = TryCast(c, VSDataGridTextBoxColumn)
        If vc IsNot Nothing Then
            If vc.ImageOnly() Then Return ""
            Return vc.FormatValue(v)
        End If
        If v Is Nothing OrElse IsDBNull(v) Then Return ""
        Return v.ToString
    End Function

    Private Function CellNumber(ByVal c As DataGridColumnStyle, ByVal p_Row As Integer) As Nullable(Of Decimal)
        Dim vc As VSDataGridTextBoxColumn = TryCast(c, VSDataGridTextBoxColumn)
        If vc Is Nothing OrElse (vc.ColumnType <> eTextBoxColumnType.Numeric AndAlso vc.ColumnType <> eTextBoxColumnType.Integer) Then Return Nothing
        Dim v As Object = Me.ListManager.GetItemProperties.Find(c.MappingName, True).GetValue(Me.ListManager.List(p_Row))
        If v Is Nothing OrElse IsDBNull(v) OrElse Not IsNumeric(v) Then Return 0D
        Return CDec(v)
    End Function
#End Region

#Region "Print"
    ''' <summary>Starts a new print of the grid (PrintPage then prints page after page).</summary>
    Public Sub InitPrint()
        _PrintRow = 0
        _CurrentYPrint = 0
    End Sub

    ''' <summary>Y below the last row printed.</summary>
    Public ReadOnly Property CurrentYPrint() As Integer
        Get
            Return _CurrentYPrint
        End Get
    End Property

    ''' <summary>Prints on the page the rows not printed yet, with the group and report sums; a grid wider than the
    ''' margins is drawn at the scale that fits it between them.</summary>
    Public Sub PrintPage(ByVal e As Printing.PrintPageEventArgs)
        Dim w As Integer = Linq.Enumerable.Sum(VisibleColumns(), Function(c) c.Width)
        PrintPage(e, If(w > e.MarginBounds.Width, CSng(e.MarginBounds.Width / w), 1.0F))
    End Sub

    ''' <summary>Same as PrintPage, the grid drawn at the scale p_Scale.</summary>
    Public Sub PrintPage(ByVal e As Printing.PrintPageEventArgs, ByVal p_Scale As Single)
        If p_Scale <= 0 Then p_Scale = 1.0F
        Dim l_State As Drawing2D.GraphicsState = e.Graphics.Save()
        e.Graphics.ScaleTransform(p_Scale, p_Scale)
        Dim m As Rectangle = e.MarginBounds
        Dim top As Integer = CInt(m.Top / p_Scale)
        Dim y As Integer = If(_CurrentYPrint > top, _CurrentYPrint, top)
        Dim last As Integer = PrintRows(e.Graphics, New Point(CInt(m.Left / p_Scale), y), _PrintRow, Me.RowCount - 1, CInt(m.Bottom / p_Scale), True)
        e.Graphics.Restore(l_State)
        _PrintRow = last + 1
        e.HasMorePages = _PrintRow < Me.RowCount
        _CurrentYPrint = If(e.HasMorePages, 0, CInt(_CurrentYPrint * p_Scale))
    End Sub

    ''' <summary>Prints the first rows of the grid (p_MaxRows at most) at p_Point.</summary>
    Public Sub PrintFrame(ByVal e As Printing.PrintPageEventArgs, ByVal p_Point As Point, ByVal p_MaxRows As Integer)
        PrintRows(e.Graphics, p_Point, 0, Math.Min(Me.RowCount, p_MaxRows) - 1, e.MarginBounds.Bottom, False)
    End Sub

    Private Function PrintRows(ByVal g As Graphics, ByVal p As Point, ByVal p_From As Integer, ByVal p_To As Integer, ByVal p_Bottom As Integer, ByVal p_Sums As Boolean) As Integer
        Dim cols As List(Of DataGridColumnStyle) = VisibleColumns()
        Dim f As Font = Me.Font
        Dim h As Integer = CInt(f.GetHeight(g)) + 4
        Dim y As Integer = p.Y
        Dim x As Integer = p.X
        ' A header wider than its column wraps: the header band is as high as its longest header.
        Dim fh As New Font(f, FontStyle.Bold), hh As Integer = h
        For Each c As DataGridColumnStyle In cols
            hh = Math.Max(hh, CInt(Math.Ceiling(g.MeasureString(c.HeaderText, fh, c.Width).Height)) + 4)
        Next
        For Each c As DataGridColumnStyle In cols
            VSCtlManager.Imprimer_Chaine(g, c.HeaderText, fh, Brushes.Black, New RectangleF(x, y, c.Width, hh))
            x += c.Width
        Next
        g.DrawLine(Pens.Black, p.X, y + hh, x, y + hh)
        y += hh + 2
        Dim sums(cols.Count - 1) As Decimal, breakSums(cols.Count - 1) As Decimal
        Dim breakValue As String = Nothing
        Dim i As Integer = p_From
        Dim lastPrinted As Integer = p_From - 1
        While i <= p_To
            If y + h > p_Bottom Then Exit While
            If p_Sums AndAlso BreakSumPrinted AndAlso BreakMappingName.Length > 0 Then
                Dim pd As PropertyDescriptor = Me.ListManager.GetItemProperties.Find(BreakMappingName, True)
                Dim bv As String = If(pd Is Nothing, "", Convert.ToString(pd.GetValue(Me.ListManager.List(i))))
                If breakValue IsNot Nothing AndAlso bv <> breakValue Then
                    y = PrintSums(g, p.X, y, h, cols, breakSums, BreakSumText)
                    ReDim breakSums(cols.Count - 1)
                End If
                breakValue = bv
            End If
            x = p.X
            For k As Integer = 0 To cols.Count - 1
                Dim c As DataGridColumnStyle = cols(k)
                Dim sf As New StringFormat(StringFormatFlags.NoWrap)
                Dim vc As VSDataGridTextBoxColumn = TryCast(c, VSDataGridTextBoxColumn)
                If vc IsNot Nothing Then sf.Alignment = vc.TextAlignment
                VSCtlManager.Imprimer_Chaine(g, CellText(c, i), f, Brushes.Black, New RectangleF(x, y, c.Width, h), sf)
                Dim n As Nullable(Of Decimal) = CellNumber(c, i)
                If n.HasValue Then
                    sums(k) += n.Value
                    breakSums(k) += n.Value
                End If
                x += c.Width
            Next
            y += h
            lastPrinted = i
            i += 1
        End While
        If p_Sums AndAlso lastPrinted >= p_To Then
            If BreakSumPrinted AndAlso BreakMappingName.Length > 0 AndAlso breakValue IsNot Nothing Then y = PrintSums(g, p.X, y, h, cols, breakSums, BreakSumText)
            If ReportSumPrinted Then y = PrintSums(g, p.X, y, h, cols, sums, ReportSumText)
        End If
        _CurrentYPrint = y
        Return lastPrinted
    End Function

    Private Function PrintSums(ByVal g As Graphics, ByVal x0 As Integer, ByVal y As Integer, ByVal h As Integer, ByVal cols As List(Of DataGridColumnStyle), ByVal sums() As Decimal, ByVal p_Text As String) As Integer
        Dim x As Integer = x0
        Dim fb As New Font(Me.Font, FontStyle.Bold)
        For k As Integer = 0 To cols.Count - 1
            Dim vc As VSDataGridTextBoxColumn = TryCast(cols(k), VSDataGridTextBoxColumn)
            Dim s As String = If(k = 0, p_Text, "")
            If vc IsNot Nothing AndAlso (vc.ColumnType = eTextBoxColumnType.Numeric OrElse vc.ColumnType = eTextBoxColumnType.Integer) Then s = vc.FormatValue(sums(k))
            Dim sf As New StringFormat(StringFormatFlags.NoWrap)
            If vc IsNot Nothing AndAlso k > 0 Then sf.Alignment = vc.TextAlignment
            VSCtlManager.Imprimer_Chaine(g, s, fb, Brushes.Black, New RectangleF(x, y, cols(k).Width, h), sf)
            x += cols(k).Width
        Next
        g.DrawLine(Pens.Black, x0, y, x, y)
        Return y + h
    End Function
#End Region

#Region "Export"
    ''' <summary>Rows of the grid as shown (header first), the ProcessingStep handlers may stop it.</summary>
    Private Function GetExportRows() As List(Of String())
        Dim rows As New List(Of String())
        Dim cols As List(Of DataGridColumnStyle) = VisibleColumns()
        Dim e As New VSProcessingStepEventArgs(ExportStartStepMessage, 0)
        RaiseEvent ProcessingStep(Me, e)
        If e.Cancel Then Return Nothing
        rows.Add(cols.ConvertAll(Function(c) c.HeaderText).ToArray)
        Dim n As Integer = Me.RowCount
        For i As Integer = 0 To n - 1
            Dim r(cols.Count - 1) As String
            For k As Integer = 0 To cols.Count - 1
                r(k) = CellText(cols(k), i)
            Next
            rows.Add(r)
            If i Mod 100 = 0 Then
                e = New VSProcessingStepEventArgs(ExportLinesStepMessage, CInt(100 * i / Math.Max(1, n)))
                RaiseEvent ProcessingStep(Me, e)
                If e.Cancel Then Return Nothing
            End If
        Next
        e = New VSProcessingStepEventArgs(ExportWriteStepMessage, 100)
        RaiseEvent ProcessingStep(Me, e)
        If e.Cancel Then Return Nothing
        Return rows
    End Function

    Private Function FillExcel(ByVal p_Rows As List(Of String())) As Object
        Dim xl As Object = CreateObject("Excel.Application")
        Dim wb As Object = xl.Workbooks.Add()
        Dim ws As Object = wb.Worksheets(1)
        For i As Integer = 0 To p_Rows.Count - 1
            For k As Integer = 0 To p_Rows(i).Length - 1
                ws.Cells(i + 1, k + 1).Value = p_Rows(i)(k)
            Next
        Next
        Return xl
    End Function

    ''' <summary>Opens the rows of the grid in Excel.</summary>
    Public Sub ExportExcel()
        Dim rows As List(Of String()) = GetExportRows()
        If rows Is Nothing Then Return
        Dim xl As Object = FillExcel(rows)
        xl.Visible = True
    End Sub

    ''' <summary>Writes the rows of the grid to an Excel file; False when it fails.</summary>
    Public Function ExportExcelData(ByVal p_FileName As String) As Boolean
        Dim rows As List(Of String()) = GetExportRows()
        If rows Is Nothing Then Return False
        Try
            Dim xl As Object = FillExcel(rows)
            xl.DisplayAlerts = False
            xl.ActiveWorkbook.SaveAs(p_FileName)
            xl.Quit()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>Writes the rows of the grid to a CSV file and opens it with the spreadsheet of the system.</summary>
    Public Sub ExportOpenOffice()
        Dim rows As List(Of String()) = GetExportRows()
        If rows Is Nothing Then Return
        Dim l_File As String = Path.Combine(Path.GetTempPath, If(Me.Name.Length > 0, Me.Name, "liste") & ".csv")
        Dim sb As New StringBuilder
        For Each r As String() In rows
            sb.AppendLine(String.Join(";", Array.ConvertAll(r, Function(s) """" & s.Replace("""", """""") & """")))
        Next
        File.WriteAllText(l_File, sb.ToString, Encoding.UTF8)
        Process.Start(l_File)
    End Sub
#End Region

End Class
