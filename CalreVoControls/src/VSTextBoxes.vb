Imports System.Globalization
Imports System.Text

''' <summary>Phone number box: formats the number with the mask of its country (CountryTable).</summary>
Public Class VSPhoneTextBox
    Inherits VSTextBox

    ''' <summary>Title of the list of the country codes (right button).</summary>
    Public Shared Txt_Indicatifs As String = "Indicatifs"

    Public Property DefaultCountryCode() As String = ""
    ''' <summary>Country table: columns cod_pays and format (a mask where # stands for a digit).</summary>
    Public Property CountryTable() As DataTable

    ''' <summary>Reads the country table from its XML file; Nothing when it can't be read.</summary>
    Public Shared Function LoadCountryTable(ByVal p_FileName As String) As DataTable
        Try
            If Not IO.File.Exists(p_FileName) Then Return Nothing
            Dim ds As New DataSet
            ds.ReadXml(p_FileName)
            If ds.Tables.Count = 0 Then Return Nothing
            Return ds.Tables(0)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>Writes the number with the mask of DefaultCountryCode, when the digits fill it.</summary>
    Public Sub Format()
        If CountryTable Is Nothing OrElse String.IsNullOrEmpty(DefaultCountryCode) Then Return
        If Not CountryTable.Columns.Contains("cod_pays") OrElse Not CountryTable.Columns.Contains("format") Then Return
        Dim l_Text As String = Me.BoxText
        If l_Text.StartsWith("+") Then Return
        Dim digits As New StringBuilder
        For Each c As Char In l_Text
            If Char.IsDigit(c) Then digits.Append(c)
        Next
        For Each r As DataRow In CountryTable.Rows
            If String.Equals(CStr(r("cod_pays")), DefaultCountryCode, StringComparison.OrdinalIgnoreCase) Then
                Dim mask As String = If(IsDBNull(r("format")), "", CStr(r("format")))
                If mask.Length = 0 OrElse mask.Replace("#", "").Length + digits.Length <> mask.Length Then Return
                Dim sb As New StringBuilder, i As Integer = 0
                For Each m As Char In mask
                    If m = "#"c Then
                        sb.Append(digits(i)) : i += 1
                    Else
                        sb.Append(m)
                    End If
                Next
                Me.BoxText = sb.ToString
                Return
            End If
        Next
    End Sub

    ''' <summary>The right button lists the countries of CountryTable; a choice formats the number.</summary>
    Private Sub VSPhoneTextBox_RightButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.RightButtonClick
        If CountryTable Is Nothing OrElse Not CountryTable.Columns.Contains("cod_pays") Then Return
        Dim l_Menu As New ContextMenuStrip
        l_Menu.Items.Add(Txt_Indicatifs).Enabled = False
        For Each r As DataRow In CountryTable.Rows
            Dim code As String = CStr(r("cod_pays"))
            Dim l_Item As ToolStripItem = l_Menu.Items.Add(code)
            AddHandler l_Item.Click, Sub(s, a)
                                         DefaultCountryCode = code
                                         Format()
                                     End Sub
        Next
        l_Menu.Show(Me, New Point(Me.Width - 20, Me.Height))
    End Sub

    Private Sub VSPhoneTextBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Leave
        Format()
    End Sub
End Class

''' <summary>E-mail box: the left button (handled by the form) writes to the address.</summary>
Public Class VSEmailTextBox
    Inherits VSTextBox

    Public Shared Msg_IncorrectEmail As String = "Adresse email incorrecte."

    ''' <summary>True when the box is empty or holds one address (name@domain.ext).</summary>
    Public Function IsEmailValid() As Boolean
        Dim t As String = Me.BoxText.Trim
        Return t.Length = 0 OrElse System.Text.RegularExpressions.Regex.IsMatch(t, "^[^@\s;,]+@[^@\s;,]+\.[^@\s;,]+$")
    End Function
End Class

''' <summary>
''' Filter entry box: BuildFilter turns the criteria typed in the box into a filter on
''' ColumnName, in DataView.RowFilter syntax (Standard) or SQL (SqlEngine). Criteria: values
''' separated by ";" (any of them), each one optionally led by =, &lt;&gt;, &lt;, &gt;, &lt;=, &gt;=;
''' "*" is a wildcard for text.
''' </summary>
Public Class VSFilterTextBox
    Inherits VSTextBox

    Private _Filter As String = ""
    Public Property ColumnName() As String = ""
    Public Property TableAlias() As String = ""
    Public Property ColumnType() As eFilterTextBoxColumnType = eFilterTextBoxColumnType.Text
    Public Property Engine() As eFilterTextBoxEngine = eFilterTextBoxEngine.Standard
    Public Property DefaultOperatorIsEqual() As Boolean = False
    ''' <summary>SQL type the column is cast to before the comparison (SqlEngine).</summary>
    Public Property ColumnCast() As String = ""
    ''' <summary>Date format of the SQL engine (yyyyMMdd when empty).</summary>
    Public Property SQLDateFormat() As String = ""

    ''' <summary>The filter made by the last BuildFilter.</summary>
    Public ReadOnly Property Filter() As String
        Get
            Return _Filter
        End Get
    End Property

    ''' <summary>The criteria of the box ("" when empty).</summary>
    Public ReadOnly Property Value() As String
        Get
            Return Me.BoxText.Trim
        End Get
    End Property

    ''' <summary>True when the box holds one value compared for equality.</summary>
    Public ReadOnly Property ContainsOneValue() As Boolean
        Get
            Dim t As String = Me.BoxText.Trim
            If t.Length = 0 OrElse t.Contains(";") OrElse t.Contains("*") Then Return False
            Dim op As String = ""
            SplitOperator(t, op)
            Return op = "" OrElse op = "="
        End Get
    End Property

    Public Function BuildFilter() As Boolean
        _Filter = ""
        Dim t As String = Me.BoxText.Trim
        If t.Length = 0 Then Return True
        Dim col As String = If(String.IsNullOrEmpty(ColumnName), CStr(If(Me.Tag, "")), ColumnName)
        If TableAlias.Length > 0 Then col = TableAlias & "." & col
        If Engine = eFilterTextBoxEngine.SqlEngine AndAlso ColumnCast.Length > 0 Then col = "CAST(" & col & " AS " & ColumnCast & ")"
        Dim parts As New List(Of String)
        For Each v As String In t.Split(";"c)
            If v.Trim.Length = 0 Then Continue For
            Dim p As String = BuildOne(col, v.Trim)
            If p Is Nothing Then Return False
            parts.Add(p)
        Next
        If parts.Count = 0 Then Return True
        _Filter = If(parts.Count = 1, parts(0), "(" & String.Join(" OR ", parts.ToArray) & ")")
        Return True
    End Function

    Private Shared Function SplitOperator(ByVal p_Text As String, ByRef p_Op As String) As String
        For Each op As String In New String() {"<>", "<=", ">=", "=", "<", ">"}
            If p_Text.StartsWith(op) Then
                p_Op = op
                Return p_Text.Substring(op.Length).Trim
            End If
        Next
        p_Op = ""
        Return p_Text
    End Function

    Private Function BuildOne(ByVal p_Col As String, ByVal p_Text As String) As String
        Dim op As String = ""
        Dim v As String = SplitOperator(p_Text, op)
        Select Case ColumnType
            Case eFilterTextBoxColumnType.Numeric, eFilterTextBoxColumnType.Integer
                Dim n As Nullable(Of Decimal) = ParseNumber(v, If(ColumnType = eFilterTextBoxColumnType.Integer, eTextBoxDataType.Integer, eTextBoxDataType.Numeric))
                If Not n.HasValue Then Return Nothing
                Return p_Col & " " & If(op = "", "=", op) & " " & n.Value.ToString(CultureInfo.InvariantCulture)
            Case eFilterTextBoxColumnType.DateOnly
                Dim d As Date
                If Not Date.TryParse(v.Replace("#", ""), CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return Nothing
                d = d.Date
                If op = "" OrElse op = "=" Then
                    Return "(" & p_Col & " >= " & DateLiteral(d) & " AND " & p_Col & " < " & DateLiteral(d.AddDays(1)) & ")"
                ElseIf op = "<>" Then
                    Return "(" & p_Col & " < " & DateLiteral(d) & " OR " & p_Col & " >= " & DateLiteral(d.AddDays(1)) & ")"
                ElseIf op = ">" OrElse op = "<=" Then
                    Return p_Col & " " & If(op = ">", ">=", "<") & " " & DateLiteral(d.AddDays(1))
                Else
                    Return p_Col & " " & op & " " & DateLiteral(d)
                End If
            Case eFilterTextBoxColumnType.Boolean, eFilterTextBoxColumnType.RefUsualBit
                Dim b As Boolean
                Select Case v.ToUpperInvariant
                    Case "1", "OUI", "O", "YES", "Y", "TRUE", "VRAI" : b = True
                    Case "0", "NON", "N", "NO", "FALSE", "FAUX" : b = False
                    Case Else : Return Nothing
                End Select
                Dim lit As String = If(Engine = eFilterTextBoxEngine.SqlEngine OrElse ColumnType = eFilterTextBoxColumnType.RefUsualBit, If(b, "1", "0"), If(b, "True", "False"))
                Return p_Col & " " & If(op = "<>", "<>", "=") & " " & lit
            Case Else
                Dim s As String = v.Replace("'", "''")
                If op = "" AndAlso (s.Contains("*") OrElse Not DefaultOperatorIsEqual) Then
                    If Not s.Contains("*") Then s &= "*"
                    If Engine = eFilterTextBoxEngine.SqlEngine Then s = s.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]")
                    s = s.Replace("*", If(Engine = eFilterTextBoxEngine.SqlEngine, "%", "*"))
                    If Engine = eFilterTextBoxEngine.Standard AndAlso s.IndexOf("*"c) > 0 AndAlso s.IndexOf("*"c) < s.Length - 1 Then
                        ' RowFilter takes a wildcard only at the start or the end
                        s = s.Substring(0, s.IndexOf("*"c) + 1)
                    End If
                    Return p_Col & " LIKE '" & s & "'"
                End If
                Return p_Col & " " & If(op = "", "=", op) & " '" & s & "'"
        End Select
    End Function

    Private Function DateLiteral(ByVal p_Date As Date) As String
        If Engine = eFilterTextBoxEngine.SqlEngine Then
            Return "'" & p_Date.ToString(If(SQLDateFormat.Length > 0, SQLDateFormat, "yyyyMMdd"), CultureInfo.InvariantCulture) & "'"
        End If
        Return "#" & p_Date.ToString("MM/dd/yyyy", CultureInfo.InvariantCulture) & "#"
    End Function
End Class
