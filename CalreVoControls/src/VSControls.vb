Imports System.Globalization

''' <summary>Check box whose text is LabelText.</summary>
Public Class VSCheckBox
    Inherits CheckBox

    Public Property LabelText() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public Property LabelAlignment() As StringAlignment
        Get
            ' Only MiddleRight reads as Far; any other CheckAlign, including the designer's other
            ' positions, reads as Near.
            Return If(Me.CheckAlign = ContentAlignment.MiddleRight, StringAlignment.Far, StringAlignment.Near)
        End Get
        Set(ByVal value As StringAlignment)
            ' Far puts the box at the right of the text; Near and Center both give MiddleLeft.
            Me.CheckAlign = If(value = StringAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
        End Set
    End Property

    ''' <summary>
    ''' These three properties are only stored; nothing in this class reads them.
    ''' </summary>
    Public Shadows Property ImageList() As ImageList
    Public Property RbtnButtonEnabled() As Boolean
    Public Property LineColor() As Color

    ''' <summary>Binds Checked to "table.column" of a data source (a bit or a number).</summary>
    Public Sub BindData(ByVal p_DataSource As Object, ByVal p_DataMember As String)
        Me.DataBindings.Clear()
        ' Formatting is on so that a bit or numeric column converts to Boolean, and the last
        ' argument makes a DBNull in the column show as unchecked. OnPropertyChanged writes each
        ' click to the row at once.
        Me.DataBindings.Add(New Binding("Checked", p_DataSource, p_DataMember, True, DataSourceUpdateMode.OnPropertyChanged, False))
    End Sub
End Class

''' <summary>
''' Labelled date box. It may hold no date (SetNullDate / IsNullDate); BoxDate is then
''' Date.MinValue. DayNameVisible writes the name of the day before the date.
''' </summary>
Public Class VSDateTimeBox
    Inherits VSBox

    ''' <summary>
    ''' _Picker always holds a real date; _IsNull says whether the box is shown and reported as
    ''' empty. _Setting marks changes made from code, so the picker's ValueChanged does not raise
    ''' BoxValueChanged a second time.
    ''' </summary>
    Protected WithEvents _Picker As New DateTimePicker
    Private _DataType As eDateTimeBoxDataType = eDateTimeBoxDataType.DateOnly
    Private _IsNull As Boolean = False
    Private _DayNameVisible As Boolean = False
    Private _ReadOnly As Boolean = False
    Private _Setting As Boolean = False

    Public Event BoxValueChanged As EventHandler

    Public Sub New()
        MyBase.New()
        _Picker.Format = DateTimePickerFormat.Custom
        SetBox(_Picker)
        ' Runs once here so the picker starts in the culture's format rather than the picker's
        ' default.
        ApplyFormat()
    End Sub

    Public Property BoxDataType() As eDateTimeBoxDataType
        Get
            Return _DataType
        End Get
        Set(ByVal value As eDateTimeBoxDataType)
            _DataType = value
            ApplyFormat()
        End Set
    End Property

    Public Property DayNameVisible() As Boolean
        Get
            Return _DayNameVisible
        End Get
        Set(ByVal value As Boolean)
            _DayNameVisible = value
            ApplyFormat()
        End Set
    End Property

    ''' <summary>
    ''' Builds the picker's custom format from the current culture's short date pattern. With
    ''' "dd/MM/yyyy", DateTime type and DayNameVisible it becomes "dddd dd/MM/yyyy HH:mm". A box
    ''' holding no date gets a single space as its format, so the picker shows an empty field while
    ''' keeping its last value underneath.
    ''' </summary>
    Private Sub ApplyFormat()
        If _IsNull Then
            _Picker.CustomFormat = " "
            _Picker.Invalidate() ' Mono's picker does not paint a new format again by itself
            Return
        End If
        Dim f As String = CultureInfo.CurrentCulture.DateTimeFormat.ShortDatePattern
        If _DataType = eDateTimeBoxDataType.DateTime Then f &= " HH:mm"
        If _DayNameVisible Then f = "dddd " & f
        _Picker.CustomFormat = f
    End Sub

    ''' <summary>The date of the box (Date.MinValue when it holds none).</summary>
    Public Property BoxDate() As Date
        Get
            ' Callers test for Date.MinValue (or IsNullDate) to detect an empty box.
            If _IsNull Then Return Date.MinValue
            ' DateOnly drops the time part, so 14/03/2024 10:30 in the picker reads as 14/03/2024
            ' 00:00.
            Return If(_DataType = eDateTimeBoxDataType.DateOnly, _Picker.Value.Date, _Picker.Value)
        End Get
        Set(ByVal value As Date)
            ' A date outside the picker's range, such as Date.MinValue, empties the box instead of
            ' being assigned, since the picker rejects such values.
            If value < _Picker.MinDate OrElse value > _Picker.MaxDate Then
                SetNullDate()
                Return
            End If
            ' _Setting is raised around the assignment so _Picker_ValueChanged ignores it. The
            ' event is then raised explicitly, which also covers a value equal to the current one,
            ' where the picker may raise nothing.
            _Setting = True
            _IsNull = False
            _Picker.Value = value
            ApplyFormat()
            _Setting = False
            RaiseEvent BoxValueChanged(Me, EventArgs.Empty)
        End Set
    End Property

    ''' <summary>The date or DBNull, for the data binding.</summary>
    <Bindable(True)> _
    Public Property BoxValue() As Object
        Get
            ' DBNull rather than Date.MinValue, so the binding writes a null into the column for
            ' an empty box.
            If _IsNull Then Return DBNull.Value
            Return Me.BoxDate
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse IsDBNull(value) Then
                SetNullDate()
            Else
                ' CDate throws on a value that is not a date or a parsable string.
                Me.BoxDate = CDate(value)
            End If
        End Set
    End Property

    Public ReadOnly Property IsNullDate() As Boolean
        Get
            Return _IsNull
        End Get
    End Property

    Public Sub SetNullDate()
        ' Raises BoxValueChanged even when the box was already empty.
        _IsNull = True
        ApplyFormat()
        RaiseEvent BoxValueChanged(Me, EventArgs.Empty)
    End Sub

    Public Property MinDate() As Date
        Get
            Return _Picker.MinDate
        End Get
        Set(ByVal value As Date)
            _Picker.MinDate = value
        End Set
    End Property

    Public Property MaxDate() As Date
        Get
            Return _Picker.MaxDate
        End Get
        Set(ByVal value As Date)
            _Picker.MaxDate = value
        End Set
    End Property

    Private Sub _Picker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Picker.ValueChanged
        ' Changes made through BoxDate are already announced there.
        If _Setting Then Return
        If _ReadOnly Then Return
        ' Any change the user makes in the picker fills an empty box again and restores the date
        ' format.
        _IsNull = False
        ApplyFormat()
        RaiseEvent BoxValueChanged(Me, EventArgs.Empty)
    End Sub

    Private Sub _Picker_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _Picker.KeyDown
        ' Delete empties the box
        If (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso Not _ReadOnly Then SetNullDate()
    End Sub

    Public Property [ReadOnly]() As Boolean
        Get
            Return _ReadOnly
        End Get
        Set(ByVal value As Boolean)
            _ReadOnly = value
            ' Disabling the picker also stops the Delete key and the drop-down from changing the
            ' date.
            _Picker.Enabled = Not value
        End Set
    End Property

    Public Property BoxForeColor() As Color
        Get
            Return _Picker.CalendarForeColor
        End Get
        Set(ByVal value As Color)
            _Picker.CalendarForeColor = value
        End Set
    End Property

    Public Property BoxRoForeColor() As Color
    Public Property BoxRoBackColor() As Color

    Public Property BoxBackColor() As Color
        Get
            Return _Picker.CalendarMonthBackground
        End Get
        Set(ByVal value As Color)
            _Picker.CalendarMonthBackground = value
        End Set
    End Property

    ''' <summary>Alignment of the date in the box (kept for the forms; the picker writes it on the left).</summary>
    Public Property TextAlign() As HorizontalAlignment
    ''' <summary>Shows the buttons of the calendar.</summary>
    Public Property CalButtonsVisible() As Boolean
        Get
            Return Me.RbtnVisible
        End Get
        Set(ByVal value As Boolean)
            Me.RbtnVisible = value
        End Set
    End Property

    ''' <summary>
    ''' Shared, so a change applies to every date box; %1 and %2 are places for the two limits.
    ''' </summary>
    Public Shared Msg_IncorrectValue As String = "Date incorrecte."
    Public Shared Msg_MinMax As String = "La date doit être comprise entre le %1 et le %2."

    Public Overrides Property Text() As String
        Get
            ' An empty box gives "" although the picker still holds its last date.
            If _IsNull Then Return ""
            Return _Picker.Text
        End Get
        Set(ByVal value As String)
            Dim d As Date
            ' Parsed with the current culture; an empty or unreadable string empties the box
            ' rather than failing.
            If Date.TryParse(value, d) Then Me.BoxDate = d Else SetNullDate()
        End Set
    End Property

    ''' <summary>Binds the date to "table.column" of a data source (DBNull: no date).</summary>
    Public Sub BindData(ByVal p_DataSource As Object, ByVal p_DataMember As String)
        Me.DataBindings.Clear()
        ' Binds BoxValue, not BoxDate, so DBNull passes both ways. OnValidation writes to the row
        ' only when the box is validated, such as on leaving it, not on each change.
        Dim b As New Binding("BoxValue", p_DataSource, p_DataMember, False, DataSourceUpdateMode.OnValidation)
        Me.DataBindings.Add(b)
    End Sub
End Class

''' <summary>Calendar window to pick a date (CurrentDate).</summary>
Public Class VSPickerCalendar
    Inherits Form

    Private WithEvents _Calendar As New MonthCalendar
    Private WithEvents _btnToday As New Button
    Private WithEvents _btnNoDate As New Button
    Private _ButtonsVisible As Boolean = True

    Public Sub New()
        Me.FormBorderStyle = FormBorderStyle.FixedToolWindow
        Me.StartPosition = FormStartPosition.Manual
        Me.ShowInTaskbar = False
        ' KeyPreview lets the form see Escape and Enter before the calendar handles them.
        Me.KeyPreview = True
        ' One day only, so SelectionStart is the whole selection.
        _Calendar.MaxSelectionCount = 1
        _Calendar.Location = New Point(0, 0)
        _btnToday.Text = "Aujourd'hui"
        _btnNoDate.Text = "Pas de date"
        Me.Controls.Add(_Calendar)
        Me.Controls.Add(_btnToday)
        Me.Controls.Add(_btnNoDate)
        DoLayout()
    End Sub

    Private Sub DoLayout()
        Dim s As Size = _Calendar.Size
        _btnToday.Visible = _ButtonsVisible
        _btnNoDate.Visible = _ButtonsVisible
        ' The buttons share the calendar's width, the second taking the odd pixel: a width of 227
        ' gives 113 and 114. The 28 extra pixels are the 2-pixel gap plus the 24-pixel buttons.
        If _ButtonsVisible Then
            _btnToday.SetBounds(0, s.Height + 2, s.Width \ 2, 24)
            _btnNoDate.SetBounds(s.Width \ 2, s.Height + 2, s.Width - s.Width \ 2, 24)
            Me.ClientSize = New Size(s.Width, s.Height + 28)
        Else
            Me.ClientSize = s
        End If
    End Sub

    Public Property ButtonsVisible() As Boolean
        Get
            Return _ButtonsVisible
        End Get
        Set(ByVal value As Boolean)
            _ButtonsVisible = value
            DoLayout()
        End Set
    End Property

    ''' <summary>The date shown and, after OK, the date chosen (Nothing after "no date").</summary>
    Public Property CurrentDate() As Date
        Get
            ' Still returns the calendar's date after "Pas de date"; callers tell that case by
            ' DialogResult.No.
            Return _Calendar.SelectionStart
        End Get
        Set(ByVal value As Date)
            ' Date.MinValue, the date box's "no date", opens the calendar on today.
            If value = Date.MinValue Then value = Today
            _Calendar.SetDate(value)
        End Set
    End Property

    Private Sub _Calendar_DateSelected(ByVal sender As Object, ByVal e As DateRangeEventArgs) Handles _Calendar.DateSelected
        ' Setting DialogResult closes the window when it is shown with ShowDialog, so one click on
        ' a day confirms it.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub _btnToday_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnToday.Click
        _Calendar.SetDate(Today)
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub _btnNoDate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _btnNoDate.Click
        ' No, not Cancel, so the caller can tell "empty the date" from Escape, which leaves it
        ' unchanged.
        Me.DialogResult = DialogResult.No
    End Sub

    Private Sub VSPickerCalendar_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.DialogResult = DialogResult.Cancel
        If e.KeyCode = Keys.Enter Then Me.DialogResult = DialogResult.OK
    End Sub
End Class

''' <summary>Separation line, with an optional title written on it.</summary>
Public Class VSLine
    Inherits Label

    Public Enum VSLine_STYLE
        Normal = 0
        Sunken = 1
    End Enum

    Private _Style As VSLine_STYLE = VSLine_STYLE.Normal
    Private _Epaisseur As Integer = 1
    Private _Orientation As Orientation = Orientation.Horizontal

    Public Sub New()
        Me.AutoSize = False
        Me.SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Public Property Style() As VSLine_STYLE
        Get
            Return _Style
        End Get
        Set(ByVal value As VSLine_STYLE)
            _Style = value
            Me.Invalidate()
        End Set
    End Property

    Public Property Orientation() As Orientation
        Get
            Return _Orientation
        End Get
        Set(ByVal value As Orientation)
            _Orientation = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>Thickness of the line.</summary>
    Public Property Epaisseur() As Integer
        Get
            Return _Epaisseur
        End Get
        Set(ByVal value As Integer)
            ' Kept at least 1 so the pen always draws.
            _Epaisseur = Math.Max(1, value)
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        Dim dark As New Pen(SystemColors.ControlDark, _Epaisseur)
        Dim light As New Pen(SystemColors.ControlLightLight, _Epaisseur)
        Dim x0 As Integer = 0
        If _Orientation = Orientation.Horizontal Then
            Dim y As Integer = Me.Height \ 2
            ' With a title, the text is centred on the line's height and the line starts 2 pixels
            ' after it.
            If Me.Text.Length > 0 Then
                Dim sz As Size = TextRenderer.MeasureText(Me.Text, Me.Font)
                TextRenderer.DrawText(g, Me.Text, Me.Font, New Point(0, y - sz.Height \ 2), Me.ForeColor)
                x0 = sz.Width + 2
            End If
            If _Style = VSLine_STYLE.Sunken Then
                g.DrawLine(dark, x0, y, Me.Width, y)
                ' The sunken look is a light line one thickness below or right of the dark one.
                g.DrawLine(light, x0, y + _Epaisseur, Me.Width, y + _Epaisseur)
            Else
                g.DrawLine(dark, x0, y, Me.Width, y)
            End If
        Else
            Dim x As Integer = Me.Width \ 2
            g.DrawLine(dark, x, 0, x, Me.Height)
            If _Style = VSLine_STYLE.Sunken Then g.DrawLine(light, x + _Epaisseur, 0, x + _Epaisseur, Me.Height)
        End If
    End Sub
End Class

''' <summary>Rich text box that can print itself.</summary>
Public Class VSRichTextBox
    Inherits RichTextBox

    Private _PrintFrom As Integer

    ''' <summary>Prints the text on the page of e, from where the last page stopped.</summary>
    Public Sub Print(ByVal e As Printing.PrintPageEventArgs)
        Dim r As Rectangle = e.MarginBounds
        ' Min keeps Substring valid if the text got shorter since the last page.
        Dim l_Text As String = Me.Text.Substring(Math.Min(_PrintFrom, Me.Text.Length))
        Dim sf As StringFormat = CType(StringFormat.GenericTypographic.Clone, StringFormat)
        sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.LineLimit
        ' The result of Imprimer_Chaine is taken as the number of characters that fitted on the
        ' page; LineLimit keeps partly visible lines off it.
        Dim chars As Integer = VSCtlManager.Imprimer_Chaine(e.Graphics, l_Text, Me.Font, Brushes.Black, r, sf)
        _PrintFrom += chars
        ' With 5000 characters and 1800 per page, _PrintFrom goes 1800, 3600, 5000 and the third
        ' page ends the job. chars > 0 stops the job when nothing fits, instead of asking for
        ' pages forever.
        e.HasMorePages = _PrintFrom < Me.Text.Length AndAlso chars > 0
        ' Reset, so the next print job starts from the top of the text.
        If Not e.HasMorePages Then _PrintFrom = 0
    End Sub
End Class

''' <summary>Tab control of the detail forms (bar of the views).</summary>
Public Class VSTabControl
    Inherits TabControl

    Public Property Style() As VSTabControlStyle = VSTabControlStyle.Outlook
End Class

''' <summary>Tree view where several nodes may be selected with Ctrl (SelectedNodesList).</summary>
Public Class VSTreeView
    Inherits TreeView

    Private _Selected As New List(Of TreeNode)

    Public Property EnableMultiSelection() As Boolean = False

    ''' <summary>Selected nodes; setting Nothing (a designer resource the form lacks) leaves the list empty.</summary>
    Public Property SelectedNodesList() As List(Of TreeNode)
        Get
            Return _Selected
        End Get
        Set(ByVal value As List(Of TreeNode))
            ' The list is used as given, not copied, so later changes by the caller show in the
            ' selection.
            _Selected = If(value, New List(Of TreeNode))
        End Set
    End Property

    Protected Overrides Sub OnNodeMouseClick(ByVal e As TreeNodeMouseClickEventArgs)
        MyBase.OnNodeMouseClick(e)
        If e.Button <> MouseButtons.Left Then Return
        ' Ctrl-click toggles the node in the selection; a plain click first repaints every
        ' selected node back to its colour, then keeps only the clicked one.
        If EnableMultiSelection AndAlso (Control.ModifierKeys And Keys.Control) = Keys.Control Then
            If _Selected.Contains(e.Node) Then _Selected.Remove(e.Node) Else _Selected.Add(e.Node)
        Else
            For Each n As TreeNode In _Selected
                PaintNode(n, False)
            Next
            _Selected.Clear()
            _Selected.Add(e.Node)
        End If
        For Each n As TreeNode In _Selected
            PaintNode(n, True)
        Next
        ' A node just removed with Ctrl is not in the loop above, so it is repainted unselected
        ' here.
        If Not _Selected.Contains(e.Node) Then PaintNode(e.Node, False)
    End Sub

    ''' <summary>Colour of a node when it is not selected.</summary>
    Public Sub SetNodeBackColor(ByVal p_Node As TreeNode, ByVal p_Color As Color)
        ' Remembered so PaintNode can restore it when the node loses the selection; a selected
        ' node keeps its highlight until then.
        _BackColors(p_Node) = p_Color
        If Not _Selected.Contains(p_Node) Then p_Node.BackColor = p_Color
    End Sub

    Private _BackColors As New Dictionary(Of TreeNode, Color)

    Private Sub PaintNode(ByVal p_Node As TreeNode, ByVal p_Selected As Boolean)
        ' Color.Empty lets the tree's own colours show for a node that has no colour of its own.
        p_Node.BackColor = If(p_Selected, SystemColors.Highlight, If(_BackColors.ContainsKey(p_Node), _BackColors(p_Node), Color.Empty))
        p_Node.ForeColor = If(p_Selected, SystemColors.HighlightText, Color.Empty)
    End Sub
End Class

''' <summary>Tree view with check boxes: checking a node checks its children.</summary>
Public Class VSTriStateTreeview
    Inherits TreeView

    ''' <summary>
    ''' True while children are being set, so the AfterCheck raised by each child does not start a
    ''' cascade of its own.
    ''' </summary>
    Private _Busy As Boolean

    Public Sub New()
        Me.CheckBoxes = True
    End Sub

    Public Sub CheckNode(ByVal p_Node As TreeNode)
        p_Node.Checked = True
    End Sub

    Public Sub UncheckNode(ByVal p_Node As TreeNode)
        p_Node.Checked = False
    End Sub

    Public Function IsNodeChecked(ByVal p_Node As TreeNode) As Boolean
        Return p_Node.Checked
    End Function

    ''' <summary>Number of checked nodes in the whole tree.</summary>
    Public Function GetNodeCheckedCount() As Integer
        Return CountChecked(Me.Nodes)
    End Function

    Private Function CountChecked(ByVal p_Nodes As TreeNodeCollection) As Integer
        Dim n As Integer = 0
        For Each t As TreeNode In p_Nodes
            If t.Checked Then n += 1
            ' Counts every depth, so a checked parent with three checked children counts 4.
            n += CountChecked(t.Nodes)
        Next
        Return n
    End Function

    Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
        If Not _Busy Then
            _Busy = True
            ' Checking or unchecking a node sets every descendant to the same state; parents are
            ' not changed.
            SetChildren(e.Node, e.Node.Checked)
            _Busy = False
        End If
        ' Runs for every node, cascaded ones included, so AfterCheck handlers see each change.
        MyBase.OnAfterCheck(e)
    End Sub

    Private Sub SetChildren(ByVal p_Node As TreeNode, ByVal p_Checked As Boolean)
        For Each t As TreeNode In p_Node.Nodes
            t.Checked = p_Checked
            SetChildren(t, p_Checked)
        Next
    End Sub
End Class

''' <summary>Area of a VSToolStripAreaMenuItem: an image and a text drawn at the right of the entry.</summary>
Public Class VSToolStripArea
    Public Property Image() As Image
    Public Property Text() As String = ""
End Class

''' <summary>
''' Menu entry with areas (Area(i)) drawn at its right, such as Asc and Desc. A click sets AreaIndex
''' to the area clicked, or to DefaultIndex when the click falls outside the areas, before Click.
''' </summary>
Public Class VSToolStripAreaMenuItem
    Inherits ToolStripMenuItem

    ''' <summary>
    ''' Where the last mouse button went down, used by OnClick to find the area; Nothing when the
    ''' click did not come from the mouse.
    ''' </summary>
    Private _Areas As New List(Of VSToolStripArea)
    Private _MouseDown As Point? = Nothing

    ''' <summary>Area shown as chosen (-1: none), then the area of the last click.</summary>
    Public Property AreaIndex() As Integer = -1
    Public Property DefaultIndex() As Integer

    Public ReadOnly Property Area(ByVal p_Index As Integer) As VSToolStripArea
        Get
            ' Reading an index past the end adds empty areas up to it, so Area(1).Text = "Desc"
            ' works on a new entry.
            While _Areas.Count <= p_Index
                _Areas.Add(New VSToolStripArea)
            End While
            Return _Areas(p_Index)
        End Get
    End Property

    ''' <summary>Rectangles of the areas, side by side at the right of the entry.</summary>
    Private Function AreaBounds() As List(Of Rectangle)
        Dim l_Bounds As New List(Of Rectangle)
        ' Areas are laid out from the right edge, keeping an 8-pixel margin, each 20 pixels wider
        ' than its text. With a width of 200 and texts of 25 and 30 pixels, area 1 gets x 142,
        ' width 50 and area 0 gets x 97, width 45. Inserting at 0 keeps the list in area order.
        Dim x As Integer = Me.Width - 8
        For i As Integer = _Areas.Count - 1 To 0 Step -1
            Dim w As Integer = 20 + TextRenderer.MeasureText(_Areas(i).Text, Me.Font).Width
            x -= w
            l_Bounds.Insert(0, New Rectangle(x, 1, w, Me.Height - 2))
        Next
        Return l_Bounds
    End Function

    ''' <summary>Index of the area under p_Point, DefaultIndex when none.</summary>
    Private Function HitArea(ByVal p_Point As Point) As Integer
        Dim l_Bounds As List(Of Rectangle) = AreaBounds()
        For i As Integer = 0 To l_Bounds.Count - 1
            If l_Bounds(i).Contains(p_Point) Then Return i
        Next
        ' A click on the entry's text, away from the areas, counts as a click on DefaultIndex.
        Return DefaultIndex
    End Function

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        _MouseDown = e.Location
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        ' Set before MyBase.OnClick, so Click handlers already read the area clicked; a keyboard
        ' click uses DefaultIndex.
        AreaIndex = If(_MouseDown.HasValue, HitArea(_MouseDown.Value), DefaultIndex)
        _MouseDown = Nothing
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim l_Bounds As List(Of Rectangle) = AreaBounds()
        For i As Integer = 0 To l_Bounds.Count - 1
            Dim r As Rectangle = l_Bounds(i)
            ' The chosen area is framed only while the entry is checked.
            If i = AreaIndex AndAlso Me.Checked Then
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, r)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r.X, r.Y, r.Width - 1, r.Height - 1)
            End If
            ' A 16x16 image is centred vertically at the left of the area, and the text starts
            ' after it at 18 pixels.
            If _Areas(i).Image IsNot Nothing Then e.Graphics.DrawImage(_Areas(i).Image, r.X + 2, r.Y + (r.Height - 16) \ 2, 16, 16)
            TextRenderer.DrawText(e.Graphics, _Areas(i).Text, Me.Font, New Rectangle(r.X + 18, r.Y, r.Width - 18, r.Height), Me.ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
        Next
    End Sub
End Class
