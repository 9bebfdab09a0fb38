''' <summary>
''' Labelled drop-down list. Items come from DataSource (DisplayMember / ValueMember), from
''' Items, or from AddKey (text and key). Item0Text puts a first entry whose value is 0.
''' </summary>
Public Class VSComboBox
    Inherits VSBox

    Protected WithEvents _Combo As New ComboBox
    Private _Source As Object
    Private _DisplayMember As String = ""
    Private _ValueMember As String = ""
    Private _Item0Text As String = ""
    Private _Keys As New List(Of String)
    Private _Item0ForeColor As Color = SystemColors.WindowText
    Private _ImageItemVisible As Boolean = False
    Private _Pushing As Boolean = False ' the binding is showing its row's value

    Public Shadows Event SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event SelectedValueChanged As EventHandler

    Public Sub New()
        MyBase.New()
        _Combo.DropDownStyle = ComboBoxStyle.DropDownList
        _Combo.DrawMode = DrawMode.OwnerDrawFixed
        SetBox(_Combo)
    End Sub

#Region "Source"
    Public Property DataSource() As Object
        Get
            Return _Source
        End Get
        Set(ByVal value As Object)
            _Source = value
            Rebind()
        End Set
    End Property

    Public Property DisplayMember() As String
        Get
            Return _DisplayMember
        End Get
        Set(ByVal value As String)
            _DisplayMember = If(value, "")
            Rebind()
        End Set
    End Property

    Public Property ValueMember() As String
        Get
            Return _ValueMember
        End Get
        Set(ByVal value As String)
            _ValueMember = If(value, "")
            Rebind()
        End Set
    End Property

    ''' <summary>Text of a first entry whose value is 0 (e.g. "&lt;Tous&gt;").</summary>
    Public Property Item0Text() As String
        Get
            Return _Item0Text
        End Get
        Set(ByVal value As String)
            _Item0Text = If(value, "")
            Rebind()
        End Set
    End Property

    Private Sub Rebind()
        If _Source Is Nothing Then
            If _Combo.DataSource IsNot Nothing Then _Combo.DataSource = Nothing
            Return
        End If
        Dim l_Source As Object = _Source
        If _Item0Text.Length > 0 AndAlso _DisplayMember.Length > 0 Then
            Dim dt As DataTable = Nothing
            If TypeOf _Source Is DataTable Then dt = CType(_Source, DataTable).Copy
            If TypeOf _Source Is DataView Then dt = CType(_Source, DataView).ToTable
            If dt IsNot Nothing AndAlso dt.Columns.Contains(_DisplayMember) Then
                For Each c As DataColumn In dt.Columns
                    c.AllowDBNull = True : c.ReadOnly = False : c.AutoIncrement = False
                Next
                dt.PrimaryKey = Nothing
                dt.Constraints.Clear()
                Dim r As DataRow = dt.NewRow
                r(_DisplayMember) = _Item0Text
                If _ValueMember.Length > 0 AndAlso dt.Columns.Contains(_ValueMember) Then
                    r(_ValueMember) = Convert.ChangeType(0, dt.Columns(_ValueMember).DataType)
                End If
                dt.Rows.InsertAt(r, 0)
                l_Source = dt
            End If
        End If
        _Combo.DataSource = Nothing
        _Combo.DisplayMember = _DisplayMember
        _Combo.ValueMember = _ValueMember
        _Combo.DataSource = l_Source
    End Sub

    Public ReadOnly Property Items() As ComboBox.ObjectCollection
        Get
            Return _Combo.Items
        End Get
    End Property

    ''' <summary>Adds an entry with a key (SelectedKey).</summary>
    Public Sub AddKey(ByVal p_Text As String, ByVal p_Key As String)
        If _Combo.Items.Count = 0 Then _Keys.Clear()
        While _Keys.Count < _Combo.Items.Count
            _Keys.Add(Nothing)
        End While
        _Combo.Items.Add(p_Text)
        _Keys.Add(p_Key)
    End Sub

    ''' <summary>Index of the entry showing this text (-1 when none).</summary>
    Public Function GetIndexOf(ByVal p_Text As String) As Integer
        For i As Integer = 0 To _Combo.Items.Count - 1
            If _Combo.GetItemText(_Combo.Items(i)) = p_Text Then Return i
        Next
        Return -1
    End Function
#End Region

#Region "Selection"
    Public Property SelectedIndex() As Integer
        Get
            Return _Combo.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            If value >= _Combo.Items.Count Then value = -1
            _Combo.SelectedIndex = value
        End Set
    End Property

    Public Property SelectedItem() As Object
        Get
            Return _Combo.SelectedItem
        End Get
        Set(ByVal value As Object)
            _Combo.SelectedItem = value
        End Set
    End Property

    <Bindable(True)> _
    Public Property SelectedValue() As Object
        Get
            Return _Combo.SelectedValue
        End Get
        Set(ByVal value As Object)
            If value Is Nothing OrElse IsDBNull(value) Then
                _Combo.SelectedIndex = -1
            ElseIf _Combo.DataSource Is Nothing Then
                Me.SelectedKey = CStr(value)
            Else
                ' Mono gives the list its entries only when the box is created (Windows Forms as soon as the box has
                ' a binding context), and finds an entry only by a value of the list's own type ("2" is not 2), so a
                ' number is converted before it is handed on.
                If _Combo.Items.Count = 0 Then _Combo.BindingContext = Me.BindingContext
                If IsNumeric(value) Then
                    Dim l_Valeur As PropertyDescriptor = ListBindingHelper.GetListItemProperties(_Combo.DataSource).Find(_ValueMember, True)
                    If l_Valeur IsNot Nothing Then value = Convert.ChangeType(value, l_Valeur.PropertyType)
                End If
                _Combo.SelectedValue = value
            End If
            _Pushing = False
        End Set
    End Property

    ''' <summary>Value (ValueMember) of the selected entry.</summary>
    Public ReadOnly Property SelectedValueMember() As Object
        Get
            If _Combo.DataSource Is Nothing Then Return Me.SelectedKey
            ' A list bound before its ValueMember is set has no value yet (the caller sets it next).
            If _ValueMember.Length = 0 Then Return Nothing
            Return _Combo.SelectedValue
        End Get
    End Property

    ''' <summary>Text (DisplayMember) of the selected entry.</summary>
    Public ReadOnly Property SelectedDisplayMember() As String
        Get
            If _Combo.SelectedIndex < 0 Then Return ""
            Return _Combo.GetItemText(_Combo.SelectedItem)
        End Get
    End Property

    ''' <summary>Key of the selected entry (AddKey); setting it selects the entry.</summary>
    Public Property SelectedKey() As String
        Get
            Dim i As Integer = _Combo.SelectedIndex
            If i < 0 OrElse i >= _Keys.Count Then Return Nothing
            Return _Keys(i)
        End Get
        Set(ByVal value As String)
            For i As Integer = 0 To _Keys.Count - 1
                If _Keys(i) IsNot Nothing AndAlso value IsNot Nothing AndAlso _Keys(i) = value Then
                    _Combo.SelectedIndex = i
                    Return
                End If
            Next
            _Combo.SelectedIndex = -1
        End Set
    End Property

    Private Sub _Combo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _Combo.SelectedIndexChanged
        ' The row's value that the binding shows is not written back to the row: Mono's binding would, while
        ' the row is still being added or changed. A choice is written to the row before SelectedIndexChanged,
        ' as Windows Forms does.
        If Not _Pushing Then RaiseEvent SelectedValueChanged(Me, e)
        RaiseEvent SelectedIndexChanged(Me, e)
    End Sub

    ''' <summary>Binds the selected value to "table.column" of a data source.</summary>
    Public Sub BindData(ByVal p_DataSource As Object, ByVal p_DataMember As String)
        Me.DataBindings.Clear()
        Dim b As New Binding("SelectedValue", p_DataSource, p_DataMember, True, DataSourceUpdateMode.OnPropertyChanged)
        AddHandler b.Format, Sub(sender As Object, e As ConvertEventArgs) _Pushing = True
        Me.DataBindings.Add(b)
    End Sub
#End Region

#Region "Look"
    Public Property MaxDropDownItems() As Integer
        Get
            Return _Combo.MaxDropDownItems
        End Get
        Set(ByVal value As Integer)
            _Combo.MaxDropDownItems = value
        End Set
    End Property

    Public Property Item0ForeColor() As Color
        Get
            Return _Item0ForeColor
        End Get
        Set(ByVal value As Color)
            _Item0ForeColor = value
        End Set
    End Property

    ''' <summary>Draws the image of ImageList with the same index before each entry.</summary>
    Public Property ImageItemVisible() As Boolean
        Get
            Return _ImageItemVisible
        End Get
        Set(ByVal value As Boolean)
            _ImageItemVisible = value
            _Combo.Invalidate()
        End Set
    End Property

    Public Property BoxBackColor() As Color
        Get
            Return _Combo.BackColor
        End Get
        Set(ByVal value As Color)
            _Combo.BackColor = value
        End Set
    End Property

    Public Property BoxForeColor() As Color
        Get
            Return _Combo.ForeColor
        End Get
        Set(ByVal value As Color)
            _Combo.ForeColor = value
        End Set
    End Property

    Public Property LbtnButtonEnabled() As Boolean
        Get
            Return Me.LbtnVisible
        End Get
        Set(ByVal value As Boolean)
            Me.LbtnVisible = value
        End Set
    End Property

    Public Property LbtnButtonVisible() As Boolean
        Get
            Return Me.LbtnVisible
        End Get
        Set(ByVal value As Boolean)
            Me.LbtnVisible = value
        End Set
    End Property

    Public Property RbtnButtonEnabled() As Boolean
        Get
            Return Me.RbtnVisible
        End Get
        Set(ByVal value As Boolean)
            Me.RbtnVisible = value
        End Set
    End Property

    Public Shadows Function Focus() As Boolean
        Return _Combo.Focus()
    End Function

    Private Sub _Combo_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles _Combo.DrawItem
        e.DrawBackground()
        If e.Index < 0 Then Return
        Dim x As Integer = e.Bounds.Left
        If _ImageItemVisible AndAlso Me.ImageList IsNot Nothing AndAlso e.Index < Me.ImageList.Images.Count Then
            e.Graphics.DrawImage(Me.ImageList.Images(e.Index), x, e.Bounds.Top, e.Bounds.Height, e.Bounds.Height)
            x += e.Bounds.Height + 2
        End If
        Dim c As Color = If((e.State And DrawItemState.Selected) = DrawItemState.Selected, SystemColors.HighlightText, _Combo.ForeColor)
        If e.Index = 0 AndAlso _Item0Text.Length > 0 AndAlso (e.State And DrawItemState.Selected) = 0 Then c = _Item0ForeColor
        TextRenderer.DrawText(e.Graphics, _Combo.GetItemText(_Combo.Items(e.Index)), e.Font, New Rectangle(x, e.Bounds.Top, e.Bounds.Right - x, e.Bounds.Height), c, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left Or TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis)
        e.DrawFocusRectangle()
    End Sub
#End Region

End Class

''' <summary>Choice of the language of the program (key: language code).</summary>
Public Class VSLanguageBox
    Inherits VSComboBox

    ''' <summary>Fills the list with the languages and selects p_Language (a code such as "fr").</summary>
    Public Sub Fill(ByVal p_Language As String)
        Me.Items.Clear()
        Me.AddKey("Français", "fr")
        Me.AddKey("English", "en")
        Me.SelectedKey = If(String.IsNullOrEmpty(p_Language), "fr", p_Language)
    End Sub
End Class
