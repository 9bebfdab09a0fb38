Imports System.Globalization

''' <summary>
''' Text column of a VSDataGrid. Before a cell is drawn it raises CellFormat, where the form
''' may change the brushes, the font or the image; the value is then written in the column
''' type (numbers with DecimalDigits, thousands, zero display and RightUnit; dates, in Format when the column has one; check boxes
''' for booleans; an image of ImageList alone for TypeImage and for a text column given an ImageList).
''' </summary>
Public Class VSDataGridTextBoxColumn
    Inherits DataGridTextBoxColumn

    Private _TableIndex As Integer
    Private _ColumnIndex As Integer

    Public Event CellFormat As VSFormatCellEventHandler

    Public Sub New(ByVal p_ColumnIndex As Integer)
        Me.New(0, p_ColumnIndex)
    End Sub

    Public Sub New(ByVal p_TableIndex As Integer, ByVal p_ColumnIndex As Integer)
        MyBase.New()
        _TableIndex = p_TableIndex
        _ColumnIndex = p_ColumnIndex
        Me.NullText = ""
    End Sub

    Public ReadOnly Property ColumnIndex() As Integer
        Get
            Return _ColumnIndex
        End Get
    End Property

    Public Property ColumnType() As eTextBoxColumnType = eTextBoxColumnType.Text
    Public Property ZeroValue() As eTextBoxZero = eTextBoxZero.Afficher_0_comme_une_valeur
    Public Property DecimalDigits() As Integer = 0
    Public Property ThousandsVisible() As Boolean = False
    Public Property RightUnit() As String = ""
    Public Property TextAlignment() As StringAlignment = StringAlignment.Near
    ''' <summary>The column shares the width left by the others (VSDataGrid.CalcAutosize).</summary>
    Public Property Autosize() As Boolean = False
    Public Property ImageList() As ImageList
    ''' <summary>Vertical alignment of the text in the cell.</summary>
    Public Property LineAlignment() As StringAlignment = StringAlignment.Center
    ''' <summary>False: the cell shows only its image (from CellFormat), not its value.</summary>
    Public Property ValueVisible() As Boolean = True
    ''' <summary>True: a null value is written as "&lt;DBNull&gt;" instead of an empty cell.</summary>
    Public Property DBNullVisible() As Boolean = False
    ''' <summary>The filter bar of the grid gives this column a filter box.</summary>
    Public Property FilterVisible() As Boolean = True
    ''' <summary>The sum bar of the grid writes the total of this column.</summary>
    Public Property SumVisible() As Boolean = False

    ''' <summary>Sets ColumnType from the type of the data column.</summary>
    Public WriteOnly Property DataColumnType() As Type
        Set(ByVal value As Type)
            Select Case Type.GetTypeCode(value)
                Case TypeCode.Byte, TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.SByte, TypeCode.UInt16, TypeCode.UInt32, TypeCode.UInt64
                    ColumnType = eTextBoxColumnType.Integer
                Case TypeCode.Decimal, TypeCode.Double, TypeCode.Single
                    ColumnType = eTextBoxColumnType.Numeric
                Case TypeCode.DateTime
                    ColumnType = eTextBoxColumnType.DateOnly
                Case TypeCode.Boolean
                    ColumnType = eTextBoxColumnType.Boolean
                Case Else
                    ColumnType = eTextBoxColumnType.Text
            End Select
        End Set
    End Property

    ''' <summary>Text of a value as the column shows it.</summary>
    Public Function FormatValue(ByVal p_Value As Object) As String
        If p_Value Is Nothing OrElse IsDBNull(p_Value) Then Return If(DBNullVisible, "<DBNull>", "")
        Dim l_Text As String
        Select Case ColumnType
            Case eTextBoxColumnType.Numeric, eTextBoxColumnType.Integer
                Dim n As Nullable(Of Decimal) = Nothing
                If TypeOf p_Value Is String Then
                    n = VSTextBox.ParseNumber(CStr(p_Value), eTextBoxDataType.Numeric)
                ElseIf TypeOf p_Value Is IConvertible AndAlso Not TypeOf p_Value Is Boolean AndAlso Not TypeOf p_Value Is Date Then
                    n = Convert.ToDecimal(p_Value, CultureInfo.InvariantCulture)
                End If
                If Not n.HasValue Then Return p_Value.ToString
                l_Text = VSTextBox.FormatNumber(n.Value, If(ColumnType = eTextBoxColumnType.Integer, 0, DecimalDigits), ThousandsVisible, ZeroValue)
                If l_Text.Length = 0 Then Return ""
            Case eTextBoxColumnType.DateOnly
                If Not TypeOf p_Value Is Date Then Return p_Value.ToString
                l_Text = If(String.IsNullOrEmpty(Format), CDate(p_Value).ToShortDateString, CDate(p_Value).ToString(Format, FormatInfo))
            Case eTextBoxColumnType.DateTime
                If Not TypeOf p_Value Is Date Then Return p_Value.ToString
                l_Text = If(String.IsNullOrEmpty(Format), CDate(p_Value).ToShortDateString & " " & CDate(p_Value).ToString("HH:mm"), CDate(p_Value).ToString(Format, FormatInfo))
            Case Else
                l_Text = p_Value.ToString
        End Select
        If Not String.IsNullOrEmpty(RightUnit) Then l_Text &= " " & RightUnit
        Return l_Text
    End Function

    ''' <summary>The cell shows only its image: a TypeImage column, or a text column the form gives an ImageList.</summary>
    Friend Function ImageOnly() As Boolean
        Return ColumnType = eTextBoxColumnType.TypeImage OrElse (ImageList IsNot Nothing AndAlso ColumnType = eTextBoxColumnType.Text)
    End Function

    ''' <summary>Raises CellFormat for a cell and gives back what the handlers set.</summary>
    Public Function FormatCell(ByVal p_Row As Integer, ByVal p_BackBrush As Brush, ByVal p_ForeBrush As Brush) As VSFormatCellEventArgs
        Dim l_State As eDataGridRowState = eDataGridRowState.Normal
        Dim l_Font As Font = Nothing
        Dim grid As DataGrid = If(Me.DataGridTableStyle IsNot Nothing, Me.DataGridTableStyle.DataGrid, Nothing)
        If grid IsNot Nothing Then
            l_Font = grid.Font
            ' Without row selection (RowSelectionEnabled False), the row of the current cell is the selected one
            Dim l_VSGrid As VSDataGrid = TryCast(grid, VSDataGrid)
            If If(l_VSGrid IsNot Nothing AndAlso Not l_VSGrid.RowSelectionEnabled, grid.CurrentCell.RowNumber = p_Row, grid.IsSelected(p_Row)) Then l_State = eDataGridRowState.Selected
        End If
        Dim e As New VSFormatCellEventArgs(p_Row, _ColumnIndex, l_State, p_ForeBrush, p_BackBrush, l_Font)
        RaiseEvent CellFormat(Me, e)
        Return e
    End Function

    ''' <summary>A check box or an image-only cell opens no text box over itself; a text cell opens DataGridTextBoxColumn's.</summary>
    Protected Overloads Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, _
                                           ByVal displayText As String, ByVal cellIsVisible As Boolean)
        If ColumnType = eTextBoxColumnType.Boolean OrElse ImageOnly() Then Return
        MyBase.Edit(source, rowNum, bounds, [readOnly], displayText, cellIsVisible)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer)
        Paint(g, bounds, source, rowNum, Brushes.White, Brushes.Black, False)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal alignToRight As Boolean)
        Paint(g, bounds, source, rowNum, Brushes.White, Brushes.Black, alignToRight)
    End Sub

    Protected Overloads Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, _
                                            ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
        ' While its list changes, Mono's grid may still paint a row that the list no longer holds: no CellFormat for it.
        If rowNum >= source.Count Then
            g.FillRectangle(backBrush, bounds)
            Return
        End If
        Dim e As VSFormatCellEventArgs = FormatCell(rowNum, backBrush, foreBrush)
        g.FillRectangle(If(e.BackBrush, backBrush), bounds)
        Dim l_Value As Object = Nothing
        Try
            l_Value = GetColumnValueAtRow(source, rowNum)
        Catch ex As Exception
        End Try
        Select Case If(ImageOnly(), eTextBoxColumnType.TypeImage, ColumnType)
            Case eTextBoxColumnType.Boolean
                Dim b As Boolean = False
                If l_Value IsNot Nothing AndAlso Not IsDBNull(l_Value) Then b = CBool(l_Value)
                Dim sz As Integer = Math.Min(13, bounds.Height - 2)
                ControlPaint.DrawCheckBox(g, bounds.Left + (bounds.Width - sz) \ 2, bounds.Top + (bounds.Height - sz) \ 2, sz, sz, _
                                          If(b, ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
            Case eTextBoxColumnType.TypeImage
                If ImageList IsNot Nothing AndAlso e.ImageIndex >= 0 AndAlso e.ImageIndex < ImageList.Images.Count Then
                    Dim img As Image = ImageList.Images(e.ImageIndex)
                    g.DrawImage(img, bounds.Left + (bounds.Width - img.Width) \ 2, bounds.Top + (bounds.Height - img.Height) \ 2, img.Width, img.Height)
                End If
            Case Else
                Dim r As Rectangle = bounds
                If ImageList IsNot Nothing AndAlso e.ImageIndex >= 0 AndAlso e.ImageIndex < ImageList.Images.Count Then
                    g.DrawImage(ImageList.Images(e.ImageIndex), r.Left, r.Top, r.Height, r.Height)
                    r = New Rectangle(r.Left + r.Height + 1, r.Top, Math.Max(0, r.Width - r.Height - 1), r.Height)
                End If
                Using sf As New StringFormat(StringFormatFlags.NoWrap)
                    sf.Alignment = TextAlignment
                    sf.LineAlignment = LineAlignment
                    sf.Trimming = StringTrimming.EllipsisCharacter
                    If ValueVisible Then g.DrawString(FormatValue(l_Value), If(e.TextFont, Me.DataGridTableStyle.DataGrid.Font), If(e.ForeBrush, foreBrush), r, sf)
                End Using
        End Select
    End Sub
End Class

''' <summary>Column showing a column of the parent row, reached through a relation.</summary>
Public Class VSDataGridJoinTextBoxColumn
    Inherits VSDataGridTextBoxColumn

    Private _RelationName As String
    Private _ParentColumn As DataColumn

    Public Sub New(ByVal p_ColumnIndex As Integer, ByVal p_RelationName As String, ByVal p_ParentColumn As DataColumn)
        MyBase.New(p_ColumnIndex)
        _RelationName = p_RelationName
        _ParentColumn = p_ParentColumn
    End Sub

    Protected Overrides Function GetColumnValueAtRow(ByVal source As CurrencyManager, ByVal rowNum As Integer) As Object
        Dim drv As DataRowView = TryCast(source.List(rowNum), DataRowView)
        If drv Is Nothing Then Return DBNull.Value
        Dim parent As DataRow = drv.Row.GetParentRow(_RelationName)
        If parent Is Nothing Then Return DBNull.Value
        Return parent(_ParentColumn.ColumnName)
    End Function
End Class
