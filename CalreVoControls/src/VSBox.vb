''' <summary>
''' Base of the labelled boxes (VSTextBox, VSComboBox, VSDateTimeBox): a label on the left
''' (LabelText), the box on the right (BoxWidth wide), an optional left button before the box
''' and two optional right buttons after it. Key, focus and drag events of the box are raised
''' by the control itself.
''' </summary>
<ToolboxItem(False)> _
Public Class VSBox
    Inherits UserControl

    ''' <summary>
    ''' The label and three buttons exist from construction. WithEvents lets the Handles clauses at
    ''' the end turn button clicks into the control's own events.
    ''' </summary>
    Protected WithEvents _Label As New Label
    Protected WithEvents _Lbtn As New Button
    Protected WithEvents _Rbtn As New Button
    Protected WithEvents _Rbtn2 As New Button
    ''' <summary>
    ''' The inner box given by SetBox. It stays Nothing until a derived class calls SetBox, and
    ''' DoLayout, AllowDrop, OnGotFocus and ToolTip do nothing with it while it is Nothing.
    ''' </summary>
    Private _Box As Control
    ''' <summary>
    ''' Requested box width in pixels. DoLayout clamps it to the room left of the right buttons, and
    ''' ScaleControl multiplies it.
    ''' </summary>
    Private _BoxWidth As Integer = 100
    Private _LabelUnderLine As Boolean = False
    Private _KeepRbtnSpace As Boolean = False
    Private _LabelAlignment As StringAlignment = StringAlignment.Near
    Private _ToolTip As ToolTip
    Private _ImageList As ImageList

    Public Event LeftButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event RightButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    Public Event RightButton2Click(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' All three buttons start hidden, flat, 20 px wide and out of the tab order, so tabbing goes
    ''' only to the box.
    ''' </summary>
    Public Sub New()
        _Label.AutoSize = False
        _Label.TextAlign = ContentAlignment.MiddleLeft
        For Each b As Button In New Button() {_Lbtn, _Rbtn, _Rbtn2}
            b.Visible = False
            b.FlatStyle = FlatStyle.Flat
            b.FlatAppearance.BorderSize = 1
            b.TabStop = False
            b.Width = 20
        Next
        Me.Controls.Add(_Label)
        Me.Controls.Add(_Lbtn)
        Me.Controls.Add(_Rbtn)
        Me.Controls.Add(_Rbtn2)
        Me.Size = New Size(200, 20)
    End Sub

    ''' <summary>
    ''' The parent's binding context, as for a plain control: a box bound before it is placed (a form
    ''' that builds its fields) follows the form's position once added. Mono binds at once, and a
    ''' UserControl with no parent would make a context of its own.
    ''' </summary>
    Public Overrides Property BindingContext() As BindingContext
        Get
            If Parent Is Nothing Then Return Nothing
            Return MyBase.BindingContext
        End Get
        Set(ByVal value As BindingContext)
            MyBase.BindingContext = value
        End Set
    End Property

    ''' <summary>Puts the inner box in place and forwards its events.</summary>
    Protected Sub SetBox(ByVal p_Box As Control)
        _Box = p_Box
        Me.Controls.Add(p_Box)
        ' Each handler re-raises the box event through the control's own On methods. Code attached
        ' to the control's KeyDown, Click or drag events therefore sees what happens in the box,
        ' with the control as sender.
        AddHandler p_Box.KeyDown, Sub(s, e) Me.OnKeyDown(e)
        AddHandler p_Box.KeyUp, Sub(s, e) Me.OnKeyUp(e)
        AddHandler p_Box.KeyPress, Sub(s, e) Me.OnKeyPress(e)
        AddHandler p_Box.Click, Sub(s, e) Me.OnClick(e)
        AddHandler p_Box.DoubleClick, Sub(s, e) Me.OnDoubleClick(e)
        AddHandler p_Box.DragEnter, Sub(s, e) Me.OnDragEnter(e)
        AddHandler p_Box.DragDrop, Sub(s, e) Me.OnDragDrop(e)
        AddHandler p_Box.DragOver, Sub(s, e) Me.OnDragOver(e)
        ' Until a box is set, DoLayout returns at once, so this is the first real layout.
        DoLayout()
    End Sub

    Protected ReadOnly Property Box() As Control
        Get
            Return _Box
        End Get
    End Property

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        DoLayout()
    End Sub

    ''' <summary>
    ''' Scaled with its form (AutoScaleMode), the control scales its box width and lays its parts out
    ''' again: scaled one by one, they would stand past its right edge, the drop-down arrow hidden.
    ''' </summary>
    Protected Overrides ReadOnly Property ScaleChildren() As Boolean
        Get
            Return False
        End Get
    End Property

    Protected Overrides Sub ScaleControl(ByVal factor As SizeF, ByVal specified As BoundsSpecified)
        ' Only the horizontal factor scales the box width, and only when width is part of the
        ' scaling. For example, factor 1.25 turns 100 into 125, with CInt rounding.
        If (specified And BoundsSpecified.Width) <> 0 Then _BoxWidth = CInt(_BoxWidth * factor.Width)
        MyBase.ScaleControl(factor, specified)
    End Sub

    Public Overrides Property AllowDrop() As Boolean
        Get
            Return MyBase.AllowDrop
        End Get
        Set(ByVal value As Boolean)
            MyBase.AllowDrop = value
            ' Passes the setting on to the inner box, so drag events raised by the box reach the
            ' control.
            If _Box IsNot Nothing Then _Box.AllowDrop = value
        End Set
    End Property

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        ' Focus given to the control moves on to the box, so tabbing to the control puts the caret
        ' in the box.
        If _Box IsNot Nothing AndAlso _Box.CanFocus Then _Box.Focus()
    End Sub

    ''' <summary>A button counts only while it shows: laid out again once shown, the control keeps its room.</summary>
    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        DoLayout()
    End Sub

    ''' <summary>
    ''' Works right to left. The right buttons take space from the right edge, then the box, then
    ''' the left button, and the label gets what remains. For example, width 200, both right buttons
    ''' 20 wide, SizeBetweenRightButtons 2 and BoxWidth 100 give Rbtn2 at 180, Rbtn at 158, the box
    ''' at 58 (100 wide) and the label 58 wide.
    ''' </summary>
    Protected Overridable Sub DoLayout()
        If _Box Is Nothing Then Return
        Dim h As Integer = Me.ClientSize.Height
        Dim right As Integer = Me.ClientSize.Width
        ' Rbtn2 is handled first so it ends up rightmost, and the gap is inserted only when both
        ' are in play.
        For Each b As Button In New Button() {_Rbtn2, _Rbtn}
            ' With KeepRbtnSpace, the first right button's room is reserved even while it is
            ' hidden, so boxes stacked in a column line up whether or not they show it.
            If b.Visible OrElse (_KeepRbtnSpace AndAlso b Is _Rbtn) Then
                If b Is _Rbtn AndAlso _Rbtn2.Visible Then right -= SizeBetweenRightButtons
                right -= b.Width
                b.SetBounds(right, 0, b.Width, Math.Min(h, 20))
            End If
        Next
        ' Clamps the box between 0 and the room left of the buttons. With only 60 px of room, a
        ' BoxWidth of 100 shrinks to 60 and the label gets 0.
        Dim boxW As Integer = Math.Max(0, Math.Min(_BoxWidth, right))
        Dim left As Integer = right - boxW
        If _Lbtn.Visible Then
            left = Math.Max(0, left - _Lbtn.Width)
            _Lbtn.SetBounds(left, 0, _Lbtn.Width, Math.Min(h, 20))
        End If
        ' Label and buttons are capped at 20 px high, while the box takes the full client height.
        _Label.SetBounds(0, 0, Math.Max(0, left), Math.Min(h, 20))
        ' An empty label is hidden and the box keeps its own width, so no extra room is given to
        ' the box.
        _Label.Visible = _Label.Text.Length > 0
        _Box.SetBounds(right - boxW, 0, boxW, h)
    End Sub

#Region "Label"
    <DefaultValue("")> _
    Public Property LabelText() As String
        Get
            Return _Label.Text
        End Get
        Set(ByVal value As String)
            ' Nothing becomes an empty string so the Length test in DoLayout can run.
            _Label.Text = If(value, "")
            DoLayout()
        End Set
    End Property

    Public Property LabelUnderLine() As Boolean
        Get
            Return _LabelUnderLine
        End Get
        Set(ByVal value As Boolean)
            _LabelUnderLine = value
            ' The new font is derived from the control's Font as it is when this is set.
            _Label.Font = New Font(Me.Font, If(value, FontStyle.Underline, FontStyle.Regular))
        End Set
    End Property

    Public Property LabelAlignment() As StringAlignment
        Get
            Return _LabelAlignment
        End Get
        Set(ByVal value As StringAlignment)
            _LabelAlignment = value
            ' Near maps to left, Center to centre, and any other value (Far) to right, all
            ' vertically centred.
            Select Case value
                Case StringAlignment.Near : _Label.TextAlign = ContentAlignment.MiddleLeft
                Case StringAlignment.Center : _Label.TextAlign = ContentAlignment.MiddleCenter
                Case Else : _Label.TextAlign = ContentAlignment.MiddleRight
            End Select
        End Set
    End Property

    ''' <summary>Colour of the label text.</summary>
    Public Property LeftTextForeColor() As Color
        Get
            Return _Label.ForeColor
        End Get
        Set(ByVal value As Color)
            _Label.ForeColor = value
        End Set
    End Property

    Public Property LineColor() As Color

    ''' <summary>Width of the box, the label taking the rest of the control.</summary>
    Public Property BoxWidth() As Integer
        Get
            Return _BoxWidth
        End Get
        Set(ByVal value As Integer)
            _BoxWidth = value
            DoLayout()
        End Set
    End Property

    ''' <summary>Gives the box a new width, keeping the right edge of the control.</summary>
    Public Sub SetNewWidth(ByVal p_Width As Integer)
        ' The change in control width goes entirely to the box, so the label keeps its width. For
        ' example, going from 200 to 250 wide with BoxWidth 100 gives a box of 150; shrinking past
        ' the box width stops it at 0.
        Dim delta As Integer = p_Width - Me.Width
        Me.Width = p_Width
        Me.BoxWidth = Math.Max(0, _BoxWidth + delta)
    End Sub

    Public Property ToolTip() As ToolTip
        Get
            Return _ToolTip
        End Get
        Set(ByVal value As ToolTip)
            _ToolTip = value
            ' The tip text is the control's Text at the time of assignment and is attached to the
            ' box. Setting it before SetBox attaches nothing.
            If value IsNot Nothing AndAlso _Box IsNot Nothing Then value.SetToolTip(_Box, Me.Text)
        End Set
    End Property

    Public Property ImageList() As ImageList
        Get
            Return _ImageList
        End Get
        Set(ByVal value As ImageList)
            _ImageList = value
        End Set
    End Property
#End Region

#Region "Buttons"
    ''' <summary>Space left between the two right buttons.</summary>
    Public Property SizeBetweenRightButtons() As Integer

    Public Property KeepRbtnSpace() As Boolean
        Get
            Return _KeepRbtnSpace
        End Get
        Set(ByVal value As Boolean)
            _KeepRbtnSpace = value
            DoLayout()
        End Set
    End Property

    Public Property LbtnImage() As Image
        Get
            Return _Lbtn.Image
        End Get
        Set(ByVal value As Image)
            _Lbtn.Image = value
        End Set
    End Property

    Public Property LbtnVisible() As Boolean
        Get
            Return _Lbtn.Visible
        End Get
        Set(ByVal value As Boolean)
            ' Showing or hiding a button triggers a new layout, while changing Enabled or Image
            ' moves nothing.
            _Lbtn.Visible = value
            DoLayout()
        End Set
    End Property

    Public Property LbtnEnabled() As Boolean
        Get
            Return _Lbtn.Enabled
        End Get
        Set(ByVal value As Boolean)
            _Lbtn.Enabled = value
        End Set
    End Property

    Public Property RbtnImage() As Image
        Get
            Return _Rbtn.Image
        End Get
        Set(ByVal value As Image)
            _Rbtn.Image = value
        End Set
    End Property

    Public Property RbtnVisible() As Boolean
        Get
            Return _Rbtn.Visible
        End Get
        Set(ByVal value As Boolean)
            _Rbtn.Visible = value
            DoLayout()
        End Set
    End Property

    Public Property RbtnEnabled() As Boolean
        Get
            Return _Rbtn.Enabled
        End Get
        Set(ByVal value As Boolean)
            _Rbtn.Enabled = value
        End Set
    End Property

    Public Property Rbtn2Image() As Image
        Get
            Return _Rbtn2.Image
        End Get
        Set(ByVal value As Image)
            _Rbtn2.Image = value
        End Set
    End Property

    Public Property Rbtn2Visible() As Boolean
        Get
            Return _Rbtn2.Visible
        End Get
        Set(ByVal value As Boolean)
            _Rbtn2.Visible = value
            DoLayout()
        End Set
    End Property

    Public Property Rbtn2Enabled() As Boolean
        Get
            Return _Rbtn2.Enabled
        End Get
        Set(ByVal value As Boolean)
            _Rbtn2.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' The button clicks are raised again with the control as sender, so handlers need not know
    ''' which inner button fired.
    ''' </summary>
    Private Sub _Lbtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Lbtn.Click
        RaiseEvent LeftButtonClick(Me, e)
    End Sub

    Private Sub _Rbtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Rbtn.Click
        RaiseEvent RightButtonClick(Me, e)
    End Sub

    Private Sub _Rbtn2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _Rbtn2.Click
        RaiseEvent RightButton2Click(Me, e)
    End Sub
#End Region

End Class
