Imports System.Globalization

''' <summary>
''' Labelled text box. BoxText holds the text in the box's data type: for the numeric types it
''' is the number written with the invariant culture ("1234.5"), or "" when the box is empty,
''' whatever the display (thousands separator, decimals, hidden zero, unit).
''' </summary>
Public Class VSTextBox
    Inherits VSBox

    ''' <summary>
    ''' The inner editing control, handed to the base class by SetBox in the constructor; for
    ''' numeric types its Text is only the display of _Value, while for Text it holds the value
    ''' itself.
    ''' </summary>
    Protected WithEvents _TextBox As New TextBox
    Private WithEvents _Unit As New Label
    ''' <summary>
    ''' Any value other than Text makes the box numeric (IsNumeric), so BoxText then comes from the
    ''' parsed _Value and not from the typed text.
    ''' </summary>
    Private _DataType As eTextBoxDataType = eTextBoxDataType.Text
    Private _ZeroValue As eTextBoxZero = eTextBoxZero.Afficher_0_comme_une_valeur
    Private _DecimalDigits As Integer = 0
    Private _ThousandsVisible As Boolean = False
    ''' <summary>
    ''' MinValue and MaxValue start at the Integer range as Doubles, so by default any number within
    ''' it passes IsValueInRange and the minus key is accepted.
    ''' </summary>
    Private _MinValue As Double = Integer.MinValue
    Private _MaxValue As Double = Integer.MaxValue
    ''' <summary>
    ''' Parsed number of a numeric box; Nothing stands for an empty box or for text that did not
    ''' parse.
    ''' </summary>
    Private _Value As Nullable(Of Decimal)
    Private _BoxBackColor As Color = SystemColors.Window
    Private _BoxForeColor As Color = SystemColors.WindowText
    Private _BoxRoBackColor As Color = SystemColors.Control
    Private _BoxRoForeColor As Color = SystemColors.WindowText
    ''' <summary>
    ''' Set while ShowValue rewrites the text, so ShowValue cannot re-enter and _TextBox_TextChanged
    ''' neither raises BoxTextChanged nor writes the bindings for the control's own reformatting.
    ''' </summary>
    Private _Updating As Boolean = False
    ''' <summary>
    ''' Set by Binding_Format just before the binding assigns BoxText, and cleared at the end of
    ''' BoxText's setter; meanwhile TextChanged skips WriteValue so the row's value is not written
    ''' back onto itself.
    ''' </summary>
    Private _Pushing As Boolean = False ' the binding is showing its row's value

    ''' <summary>Messages of the boxes, in the language of the program.</summary>
    Public Shared Msg_IncorrectValue As String = "Valeur incorrecte."
    Public Shared Msg_MinMax As String = "La valeur doit être comprise entre %1 et %2."
    Public Shared Msg_Copy As String = "Copier"

    ''' <summary>Raised when BoxText changes, for the data binding.</summary>
    Public Event BoxTextChanged As EventHandler

    Public Sub New()
        MyBase.New()
        _Unit.AutoSize = True
        _Unit.Visible = False
        Me.Controls.Add(_Unit)
        ' _Unit is added first; DoLayout later takes its width off the right of Box when a
        ' RightUnit is set.
        SetBox(_TextBox)
        ApplyColors()
        ' Setting this menu replaces the TextBox's built-in context menu, leaving one Copy item.
        Dim l_Menu As New ContextMenuStrip
        ' Items(0) is the Copy item added next; its text is re-read from Msg_Copy on each opening,
        ' so a later change of the shared message shows.
        AddHandler l_Menu.Opening, Sub(s, e) l_Menu.Items(0).Text = Msg_Copy
        l_Menu.Items.Add(Msg_Copy, Nothing, Sub(s, e) _TextBox.Copy())
        _TextBox.ContextMenuStrip = l_Menu
    End Sub

    Protected Overrides Sub DoLayout()
        MyBase.DoLayout()
        ' The Nothing checks cover a call made during MyBase.New, since the field initializers of
        ' this class run only after the base constructor returns.
        If _Unit Is Nothing OrElse Box Is Nothing OrElse Not _Unit.Visible Then Return
        Dim w As Integer = _Unit.PreferredWidth
        Dim r As Rectangle = Box.Bounds
        ' Box gives up the unit's width: a box 120 pixels wide with a unit 18 wide shrinks to 102
        ' and the label sits at r.Right - 18; Math.Max keeps the width at 0 when the unit is wider
        ' than the box.
        Box.SetBounds(r.Left, r.Top, Math.Max(0, r.Width - w), r.Height)
        _Unit.SetBounds(r.Right - w, r.Top + 3, w, r.Height)
    End Sub

#Region "Data type and value"
    Public Property BoxDataType() As eTextBoxDataType
        Get
            Return _DataType
        End Get
        Set(ByVal value As eTextBoxDataType)
            ' Reading BoxText under the old type and writing it back under the new one reparses
            ' the value: "12.7" going from Numeric to Integer becomes 12, and going to Text puts
            ' "12.7" in the box.
            Dim l_Text As String = Me.BoxText
            _DataType = value
            Me.BoxText = l_Text
        End Set
    End Property

    Public Property ZeroValue() As eTextBoxZero
        Get
            Return _ZeroValue
        End Get
        Set(ByVal value As eTextBoxZero)
            _ZeroValue = value
            ShowValue()
        End Set
    End Property

    Public Property DecimalDigits() As Integer
        Get
            Return _DecimalDigits
        End Get
        Set(ByVal value As Integer)
            ' Negative counts become 0; ShowValue redraws at once, but only an unfocused numeric
            ' box shows the digit count.
            _DecimalDigits = Math.Max(0, value)
            ShowValue()
        End Set
    End Property

    Public Property ThousandsVisible() As Boolean
        Get
            Return _ThousandsVisible
        End Get
        Set(ByVal value As Boolean)
            _ThousandsVisible = value
            ShowValue()
        End Set
    End Property

    Public Property MinValue() As Double
        Get
            Return _MinValue
        End Get
        Set(ByVal value As Double)
            ' Neither bound clamps or redraws the value; they are only read by IsValueInRange and
            ' the minus-key check.
            _MinValue = value
        End Set
    End Property

    Public Property MaxValue() As Double
        Get
            Return _MaxValue
        End Get
        Set(ByVal value As Double)
            _MaxValue = value
        End Set
    End Property

    ''' <summary>Unit written to the right of the box ("%", "kg"...).</summary>
    Public Property RightUnit() As String
        Get
            Return _Unit.Text
        End Get
        Set(ByVal value As String)
            ' Nothing is stored as "", which hides the label; DoLayout then recomputes the widths.
            _Unit.Text = If(value, "")
            _Unit.Visible = _Unit.Text.Length > 0
            DoLayout()
        End Set
    End Property

    Public Property Autoscaling() As Boolean = True

    Private ReadOnly Property IsNumeric() As Boolean
        Get
            Return _DataType <> eTextBoxDataType.Text
        End Get
    End Property

    ''' <summary>The text of the box in its data type (see the class summary).</summary>
    <Bindable(True)> _
    Public Property BoxText() As String
        Get
            If Not IsNumeric Then Return _TextBox.Text
            ' While focused the box shows what the user is typing, so the text is reparsed here
            ' and BoxText reflects it before any Leave.
            If _TextBox.Focused Then ReadValue()
            If Not _Value.HasValue Then Return ""
            ' Twenty-eight optional digits cover every fraction a Decimal can hold, so nothing is
            ' rounded and trailing zeros drop: 1234.50 gives "1234.5", 0 gives "0".
            Return _Value.Value.ToString("0.############################", CultureInfo.InvariantCulture)
        End Get
        Set(ByVal value As String)
            If Not IsNumeric Then
                _TextBox.Text = If(value, "")
            Else
                ' ParseNumber takes either separator, so the invariant text from the binding and
                ' text typed by a user both read; Integer truncates.
                _Value = ParseNumber(value, _DataType)
                ShowValue()
            End If
            ' Raised even when the value is unchanged; for a Text box _TextBox_TextChanged has
            ' usually raised it already, while a numeric box's own change is silenced by
            ' _Updating.
            RaiseEvent BoxTextChanged(Me, EventArgs.Empty)
            _Pushing = False
        End Set
    End Property

    Public Overrides Property Text() As String
        Get
            Return Me.BoxText
        End Get
        Set(ByVal value As String)
            Me.BoxText = value
        End Set
    End Property

    ''' <summary>Sets a numeric value.</summary>
    Public Sub SetValue(ByVal p_Value As Double)
        ' "R" writes a Double that reads back to the same number, e.g. 0.1 gives "0.1"; a value
        ' beyond Decimal's range, such as 1E+30, fails to parse and empties the box.
        Me.BoxText = p_Value.ToString("R", CultureInfo.InvariantCulture)
    End Sub

    ''' <summary>The value of the box as a Double (0 when empty or not a number).</summary>
    Public Function GetDoubleValue() As Double
        ' The text is always read as Numeric, whatever the box type, so a Text box holding "12,5"
        ' gives 12.5 and text that is not a number gives 0.
        Dim v As Nullable(Of Decimal) = ParseNumber(Me.BoxText, eTextBoxDataType.Numeric)
        Return If(v.HasValue, CDbl(v.Value), 0)
    End Function

    ''' <summary>Reads a number written with a comma or a point, spaces as thousands.</summary>
    Public Shared Function ParseNumber(ByVal p_Text As String, ByVal p_Type As eTextBoxDataType) As Nullable(Of Decimal)
        If p_Text Is Nothing Then Return Nothing
        ' No-break, narrow no-break and ordinary spaces are removed, as group separators, so "1
        ' 234,5" reads as 1234.5.
        Dim s As String = p_Text.Replace(ChrW(160), "").Replace(ChrW(8239), "").Replace(" ", "").Trim
        If s.Length = 0 Then Return Nothing
        ' With both separators, the one that comes last is the decimal and the other is dropped as
        ' grouping: "1.234,56" and "1,234.56" both become 1234.56.
        If s.Contains(",") AndAlso s.Contains(".") Then
            s = s.Replace(If(s.LastIndexOf(",") > s.LastIndexOf("."), ".", ","), "")
        End If
        ' A lone comma is always a decimal separator: "1,234" reads as 1.234, not 1234.
        s = s.Replace(",", ".")
        Dim d As Decimal
        ' NumberStyles.Float takes a sign, a decimal point and an exponent but no group
        ' separators; a failed parse gives Nothing, as an empty text does.
        If Not Decimal.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Nothing
        ' Truncation goes toward zero: -3.9 gives -3.
        If p_Type = eTextBoxDataType.Integer Then d = Decimal.Truncate(d)
        Return d
    End Function

    ''' <summary>Writes a number as a box or a grid column shows it.</summary>
    Public Shared Function FormatNumber(ByVal p_Value As Decimal, ByVal p_DecimalDigits As Integer, ByVal p_Thousands As Boolean, ByVal p_Zero As eTextBoxZero) As String
        If p_Value = 0 AndAlso p_Zero = eTextBoxZero.Display_EmptyString Then Return ""
        ' "N" groups digits with the current culture's separator and "F" does not; in fr-FR,
        ' 1234.5 with 2 digits and thousands gives "1 234,50", whose space-like separator
        ' ParseNumber strips back out.
        Return p_Value.ToString(If(p_Thousands, "N", "F") & p_DecimalDigits.ToString, CultureInfo.CurrentCulture)
    End Function

    Private Sub ReadValue()
        If IsNumeric Then _Value = ParseNumber(_TextBox.Text, _DataType)
    End Sub

    Private Sub ShowValue()
        If Not IsNumeric OrElse _Updating Then Return
        _Updating = True
        If Not _Value.HasValue Then
            _TextBox.Text = ""
        ElseIf _TextBox.Focused Then
            ' A focused box shows the full value without grouping or a hidden zero so it can be
            ' edited: 1234.5 in fr-FR shows "1234,5".
            _TextBox.Text = _Value.Value.ToString("0.############################", CultureInfo.CurrentCulture)
        Else
            ' Only the display is rounded to DecimalDigits (0 for Integer); _Value keeps its full
            ' precision.
            _TextBox.Text = FormatNumber(_Value.Value, If(_DataType = eTextBoxDataType.Integer, 0, _DecimalDigits), _ThousandsVisible, _ZeroValue)
        End If
        _Updating = False
    End Sub

    ''' <summary>True when the value lies between MinValue and MaxValue (an empty box is valid).</summary>
    Public Function IsValueInRange() As Boolean
        If Not IsNumeric Then Return True
        ' The current text is reparsed first, so a value typed but not yet left is checked; an
        ' empty box or text that is not a number counts as in range.
        ReadValue()
        If Not _Value.HasValue Then Return True
        Return CDbl(_Value.Value) >= _MinValue AndAlso CDbl(_Value.Value) <= _MaxValue
    End Function

    Private Sub _TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.Enter
        ShowValue()
    End Sub

    Private Sub _TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.Leave
        If IsNumeric Then
            ' Leave stores the typed text and shows it formatted: "1234,567" with 2 digits and
            ' thousands keeps 1234.567 and shows "1 234,57"; text that is not a number empties the
            ' box.
            ReadValue()
            ShowValue()
        End If
    End Sub

    Private Sub _TextBox_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _TextBox.TextChanged
        If Not _Updating Then
            ' BoxTextChanged follows the PropertyNameChanged pattern that WinForms bindings watch
            ' for BoxText; OnTextChanged raises this control's own TextChanged.
            RaiseEvent BoxTextChanged(Me, EventArgs.Empty)
            Me.OnTextChanged(e)
            ' What is typed or set reaches the bound row at once, but for the row's own value that the binding
            ' shows: Mono's EndCurrentEdit, which the forms call before saving, does not pull it from the box.
            If Not _Pushing Then
                For Each b As Binding In Me.DataBindings
                    b.WriteValue()
                Next b
            End If
        End If
    End Sub

    ''' <summary>Numeric boxes take digits, one separator and a leading minus only.</summary>
    Private Sub _TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _TextBox.KeyPress
        ' Control keys such as Backspace or Ctrl+C, digits, and every key of a Text box pass
        ' unchanged.
        If Not IsNumeric OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        ' A minus is let through only when MinValue is negative.
        If e.KeyChar = "-"c AndAlso _MinValue < 0 Then Return
        ' A separator is accepted only in a Numeric box with DecimalDigits above 0 and no
        ' separator yet, so an Integer box refuses both.
        If (e.KeyChar = ","c OrElse e.KeyChar = "."c) AndAlso _DataType = eTextBoxDataType.Numeric _
            AndAlso _DecimalDigits > 0 AndAlso _TextBox.Text.IndexOfAny(New Char() {","c, "."c}) < 0 Then Return
        ' Handled drops the key before it reaches the text.
        e.Handled = True
    End Sub
#End Region

#Region "Box"
    Public Property [ReadOnly]() As Boolean
        Get
            Return _TextBox.ReadOnly
        End Get
        Set(ByVal value As Boolean)
            _TextBox.ReadOnly = value
            ApplyColors()
        End Set
    End Property

    Public Property MaxLength() As Integer
        Get
            Return _TextBox.MaxLength
        End Get
        Set(ByVal value As Integer)
            _TextBox.MaxLength = value
        End Set
    End Property

    Public Property TextAlign() As HorizontalAlignment
        Get
            Return _TextBox.TextAlign
        End Get
        Set(ByVal value As HorizontalAlignment)
            _TextBox.TextAlign = value
        End Set
    End Property

    Public Property PasswordChar() As Char
        Get
            Return _TextBox.PasswordChar
        End Get
        Set(ByVal value As Char)
            _TextBox.PasswordChar = value
        End Set
    End Property

    Public Property Multiline() As Boolean
        Get
            Return _TextBox.Multiline
        End Get
        Set(ByVal value As Boolean)
            _TextBox.Multiline = value
            ' Turning Multiline off leaves ScrollBars as it was.
            If value Then _TextBox.ScrollBars = ScrollBars.Vertical
            DoLayout()
        End Set
    End Property

    Public Property CharacterCasing() As CharacterCasing
        Get
            Return _TextBox.CharacterCasing
        End Get
        Set(ByVal value As CharacterCasing)
            _TextBox.CharacterCasing = value
        End Set
    End Property

    Public Shadows Property BorderStyle() As BorderStyle
        Get
            Return _TextBox.BorderStyle
        End Get
        Set(ByVal value As BorderStyle)
            _TextBox.BorderStyle = value
        End Set
    End Property

    Public Property SelectionStart() As Integer
        Get
            Return _TextBox.SelectionStart
        End Get
        Set(ByVal value As Integer)
            _TextBox.SelectionStart = value
        End Set
    End Property

    Public Property SelectionLength() As Integer
        Get
            Return _TextBox.SelectionLength
        End Get
        Set(ByVal value As Integer)
            _TextBox.SelectionLength = value
        End Set
    End Property

    ''' <summary>True when a numeric box holds text that is not a number.</summary>
    Public Function IsIncorrectValue() As Boolean
        Return IsNumeric AndAlso _TextBox.Text.Trim.Length > 0 AndAlso Not ParseNumber(_TextBox.Text, _DataType).HasValue
    End Function

    Public Sub SelectAll()
        _TextBox.SelectAll()
    End Sub

    Public Sub Cut()
        If Not _TextBox.ReadOnly Then _TextBox.Cut() ' Mono's TextBox would empty a read-only box
    End Sub

    Public Sub Copy()
        _TextBox.Copy()
    End Sub

    Public Sub Paste()
        If Not _TextBox.ReadOnly Then _TextBox.Paste() ' Mono's TextBox would paste into a read-only box
    End Sub

    Public Shadows Function Focus() As Boolean
        ' Focusing the inner box fires its Enter, which switches a numeric box to its editable
        ' display.
        Return _TextBox.Focus()
    End Function

    Public Property BoxBackColor() As Color
        Get
            Return _BoxBackColor
        End Get
        Set(ByVal value As Color)
            _BoxBackColor = value
            ApplyColors()
        End Set
    End Property

    Public Property BoxForeColor() As Color
        Get
            Return _BoxForeColor
        End Get
        Set(ByVal value As Color)
            _BoxForeColor = value
            ApplyColors()
        End Set
    End Property

    Public Property BoxRoBackColor() As Color
        Get
            Return _BoxRoBackColor
        End Get
        Set(ByVal value As Color)
            _BoxRoBackColor = value
            ApplyColors()
        End Set
    End Property

    Public Property BoxRoForeColor() As Color
        Get
            Return _BoxRoForeColor
        End Get
        Set(ByVal value As Color)
            _BoxRoForeColor = value
            ApplyColors()
        End Set
    End Property

    Private Sub ApplyColors()
        ' The inner box's ReadOnly chooses between the two color pairs.
        _TextBox.BackColor = If(_TextBox.ReadOnly, _BoxRoBackColor, _BoxBackColor)
        _TextBox.ForeColor = If(_TextBox.ReadOnly, _BoxRoForeColor, _BoxForeColor)
    End Sub
#End Region

#Region "Binding"
    ''' <summary>Binds BoxText to "table.column" of a data source (a DataSet).</summary>
    Public Sub BindData(ByVal p_DataSource As Object, ByVal p_DataMember As String)
        ' Earlier bindings are removed, leaving the single binding that TextChanged writes
        ' through.
        Me.DataBindings.Clear()
        ' With formatting off, Binding_Format and Binding_Parse do all conversion; updates happen
        ' on validation and, through WriteValue in TextChanged, on each change.
        Dim b As New Binding("BoxText", p_DataSource, p_DataMember, False, DataSourceUpdateMode.OnValidation)
        AddHandler b.Format, AddressOf Binding_Format
        AddHandler b.Parse, AddressOf Binding_Parse
        Me.DataBindings.Add(b)
    End Sub

    ''' <summary>Value of the row to BoxText: null gives "", numbers the invariant text.</summary>
    Private Shared Sub Binding_Format(ByVal sender As Object, ByVal e As ConvertEventArgs)
        ' Marks the box as showing its row's value before the binding assigns BoxText, whose
        ' setter clears the flag.
        CType(CType(sender, Binding).Control, VSTextBox)._Pushing = True
        If e.Value Is Nothing OrElse IsDBNull(e.Value) Then
            e.Value = ""
        ElseIf TypeOf e.Value Is IFormattable Then
            ' Numbers reach BoxText in invariant form: a Decimal 12.50 gives "12.50", which
            ' ParseNumber then reads as 12.5.
            e.Value = CType(e.Value, IFormattable).ToString(Nothing, CultureInfo.InvariantCulture)
        Else
            e.Value = e.Value.ToString
        End If
    End Sub

    ''' <summary>BoxText to the row: "" gives DBNull for a column that is not text.</summary>
    Private Shared Sub Binding_Parse(ByVal sender As Object, ByVal e As ConvertEventArgs)
        Dim t As String = If(TryCast(e.Value, String), "")
        ' Text and Object columns take the box text as is, "" included.
        If e.DesiredType Is GetType(String) OrElse e.DesiredType Is GetType(Object) Then
            e.Value = t
        ElseIf t.Length = 0 Then
            ' An empty box writes DBNull into a typed column instead of a failed conversion.
            e.Value = DBNull.Value
        Else
            ' Invariant culture matches BoxText's own form, so "1234.5" becomes 1234.5; text that
            ' is not valid for the column type makes ChangeType throw.
            e.Value = Convert.ChangeType(t, e.DesiredType, CultureInfo.InvariantCulture)
        End If
    End Sub
#End Region

End Class
