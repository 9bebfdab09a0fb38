Imports System.Globalization
Imports System.Text
Imports Microsoft.Data.Sqlite

''' <summary>Conversions entre les valeurs SQLite (Long, Double, String, Byte()) et les types SQL Server.</summary>
Public Class claConversion

    Public Const ctFormatDate As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private Shared ReadOnly _Inv As CultureInfo = CultureInfo.InvariantCulture
    Private Shared ReadOnly _Origine1900 As New DateTime(1900, 1, 1)

    Public Shared Function TexteDate(ByVal p_Date As DateTime) As String
        Return p_Date.ToString(ctFormatDate, _Inv)
    End Function

    Public Shared Function EstNul(ByVal v As Object) As Boolean
        Return v Is Nothing OrElse TypeOf v Is DBNull
    End Function

    Private Shared Function Echec(ByVal v As Object, ByVal p_Type As String) As Exception
        Return New InvalidCastException("Conversion failed when converting the nvarchar value '" & v.ToString & "' to data type " & p_Type & ".")
    End Function

    Public Shared Function VersEntier(ByVal v As Object) As Long
        If TypeOf v Is Long OrElse TypeOf v Is Integer OrElse TypeOf v Is Short OrElse TypeOf v Is Byte Then Return CLng(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        If TypeOf v Is Double OrElse TypeOf v Is Single OrElse TypeOf v Is Decimal Then Return CLng(Math.Truncate(CDbl(v)))
        Dim d As Decimal
        ' Text with decimals or an exponent is accepted and truncated: "2.7" gives 2 and "1e3"
        ' gives 1000. SQL Server fails when it converts such text to int.
        If Decimal.TryParse(v.ToString.Trim, NumberStyles.Float, _Inv, d) Then Return CLng(Math.Truncate(d))
        Throw Echec(v, "int")
    End Function

    Public Shared Function VersDouble(ByVal v As Object) As Double
        If TypeOf v Is String Then
            Dim d As Double
            If Double.TryParse(CStr(v).Trim, NumberStyles.Float, _Inv, d) Then Return d
            Throw Echec(v, "float")
        End If
        Return Convert.ToDouble(v, _Inv)
    End Function

    Public Shared Function VersDecimal(ByVal v As Object) As Decimal
        If TypeOf v Is Double Then Return CDec(CDbl(v))
        If TypeOf v Is String Then
            Dim d As Decimal
            If Decimal.TryParse(CStr(v).Trim, NumberStyles.Float, _Inv, d) Then Return d
            Throw Echec(v, "numeric")
        End If
        Return Convert.ToDecimal(v, _Inv)
    End Function

    Public Shared Function VersDate(ByVal v As Object) As DateTime
        If TypeOf v Is DateTime Then Return CDate(v)
        If TypeOf v Is Long OrElse TypeOf v Is Double OrElse TypeOf v Is Integer Then Return _Origine1900.AddDays(CDbl(v))
        Dim s As String = v.ToString.Trim
        Dim d As DateTime
        If DateTime.TryParseExact(s, New String() {ctFormatDate, "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd", "yyyyMMdd", "yyyy-MM-ddTHH:mm:ss", "yyyy-MM-ddTHH:mm:ss.fff", "yyyyMMdd HH:mm:ss", "yyyy-MM-dd HH:mm"}, _Inv, DateTimeStyles.None, d) Then Return d
        If DateTime.TryParse(s, _Inv, DateTimeStyles.None, d) Then Return d
        Throw New InvalidCastException("Conversion failed when converting date and/or time from character string.")
    End Function

    Public Shared Function VersTexte(ByVal v As Object) As String
        If TypeOf v Is String Then Return CStr(v)
        ' Up to 15 decimals and no exponent, so 1234567.0 gives "1234567", where SQL Server's
        ' default float-to-text conversion keeps six significant digits.
        If TypeOf v Is Double Then Return CDbl(v).ToString("0.###############", _Inv)
        If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(DirectCast(v, Byte()))
        If TypeOf v Is DateTime Then Return TexteDate(CDate(v))
        Return Convert.ToString(v, _Inv)
    End Function

    Public Shared Function VersOctets(ByVal v As Object) As Byte()
        If TypeOf v Is Byte() Then Return DirectCast(v, Byte())
        If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
        ' A number becomes the eight bytes BitConverter gives for a Long, whatever its SQL Server
        ' type, where SQL Server gives an int as four bytes, most significant first.
        Return BitConverter.GetBytes(VersEntier(v))
    End Function

    ''' <summary>Une chaîne produite par le stand-in pour un datetime (aaaa-mm-jj hh:mi:ss.mmm).</summary>
    Public Shared Function EstTexteDate(ByVal v As Object) As Boolean
        If Not TypeOf v Is String Then Return False
        Dim s As String = CStr(v)
        Return s.Length = 23 AndAlso s(4) = "-"c AndAlso s(7) = "-"c AndAlso s(10) = " "c AndAlso s(13) = ":"c AndAlso s(19) = "."c
    End Function

End Class

''' <summary>Fonctions T-SQL enregistrées sur chaque connexion SQLite.</summary>
Public Class claFonctions

    Private Shared ReadOnly _Inv As CultureInfo = CultureInfo.InvariantCulture

    Public Shared Sub Enregistrer(ByVal p_Cnx As SqliteConnection, ByVal p_Session As claSession)
        ' The date comes back as text in ctFormatDate, not as a datetime value, as DATEADD and
        ' CONVERT to a date type also do here.
        p_Cnx.CreateFunction(Of Object)("getdate", Function() claConversion.TexteDate(DateTime.Now), False)
        p_Cnx.CreateFunction(Of Object)("getutcdate", Function() claConversion.TexteDate(DateTime.UtcNow), False)
        p_Cnx.CreateFunction(Of Object)("newid", Function() Guid.NewGuid.ToString.ToUpperInvariant, False)
        p_Cnx.CreateFunction(Of Object)("db_name", Function() p_Session.Base, False)
        p_Cnx.CreateFunction(Of Object)("db_id", Function() CLng(Math.Abs(p_Session.Base.ToLowerInvariant.GetHashCode) Mod 30000 + 5), False)
        p_Cnx.CreateFunction(Of Object, Object)("object_id", Function(n) If(claConversion.EstNul(n), Nothing, CObj(claSession.IdObjet(claConversion.VersTexte(n)))), True)
        p_Cnx.CreateFunction(Of Object, Object, Object)("datename", Function(p, d) If(claConversion.EstNul(d), Nothing, CObj(Nom(CStr(p), claConversion.VersDate(d)))), True)
        p_Cnx.CreateFunction(Of Object, Object)("serverproperty", Function(p) Propriete(claConversion.VersTexte(p)), True)
        p_Cnx.CreateFunction(Of Object, Object, Object)("mod", Function(a, b) If(claConversion.EstNul(a) OrElse claConversion.EstNul(b), Nothing, If(TypeOf a Is Long AndAlso TypeOf b Is Long, CObj(CLng(a) Mod CLng(b)), CObj(claConversion.VersDouble(a) Mod claConversion.VersDouble(b)))), True)
        p_Cnx.CreateFunction(Of Object)("suser_sname", Function() p_Session.Utilisateur, False)
        p_Cnx.CreateFunction(Of Object)("host_name", Function() p_Session.Machine, False)
        p_Cnx.CreateFunction(Of Object)("fetch_status", Function() CLng(p_Session.EtatFetch), False)
        p_Cnx.CreateFunction(Of Object, Object, Object)("tsql_plus", AddressOf Plus, True)
        p_Cnx.CreateFunction(Of Object)("tsql_convert", New Func(Of Object(), Object)(AddressOf Convertir), True)
        p_Cnx.CreateFunction(Of Object, Object, Object, Object)("dateadd", AddressOf DateAjouter, True)
        p_Cnx.CreateFunction(Of Object, Object, Object, Object)("datediff", AddressOf DateEcart, True)
        p_Cnx.CreateFunction(Of Object, Object, Object)("datepart", Function(p, d) If(claConversion.EstNul(d), Nothing, CObj(Partie(CStr(p), claConversion.VersDate(d)))), True)
        p_Cnx.CreateFunction(Of Object, Object)("year", Function(d) If(claConversion.EstNul(d), Nothing, CObj(CLng(claConversion.VersDate(d).Year))), True)
        p_Cnx.CreateFunction(Of Object, Object)("month", Function(d) If(claConversion.EstNul(d), Nothing, CObj(CLng(claConversion.VersDate(d).Month))), True)
        p_Cnx.CreateFunction(Of Object, Object)("day", Function(d) If(claConversion.EstNul(d), Nothing, CObj(CLng(claConversion.VersDate(d).Day))), True)
        p_Cnx.CreateFunction(Of Object, Object)("len", Function(s) If(claConversion.EstNul(s), Nothing, CObj(CLng(claConversion.VersTexte(s).TrimEnd(" "c).Length))), True)
        p_Cnx.CreateFunction(Of Object, Object)("upper", Function(s) If(claConversion.EstNul(s), Nothing, CObj(claConversion.VersTexte(s).ToUpperInvariant)), True)
        p_Cnx.CreateFunction(Of Object, Object)("lower", Function(s) If(claConversion.EstNul(s), Nothing, CObj(claConversion.VersTexte(s).ToLowerInvariant)), True)
        p_Cnx.CreateFunction(Of Object, Object, Object)("tsql_left", Function(s, n) If(claConversion.EstNul(s), Nothing, CObj(Gauche(claConversion.VersTexte(s), CInt(claConversion.VersEntier(n))))), True)
        p_Cnx.CreateFunction(Of Object, Object, Object)("tsql_right", Function(s, n) If(claConversion.EstNul(s), Nothing, CObj(Droite(claConversion.VersTexte(s), CInt(claConversion.VersEntier(n))))), True)
        p_Cnx.CreateFunction(Of Object)("charindex", Function(a As Object()) If(claConversion.EstNul(a(1)), Nothing, CObj(CLng(claConversion.VersTexte(a(1)).IndexOf(claConversion.VersTexte(a(0)), Math.Max(0, If(a.Length > 2, CInt(claConversion.VersEntier(a(2))) - 1, 0)), StringComparison.OrdinalIgnoreCase) + 1))), True)
        p_Cnx.CreateFunction(Of Object)("str", New Func(Of Object(), Object)(AddressOf Str), True)
        ' A negative count throws here, where SQL Server's SPACE returns NULL.
        p_Cnx.CreateFunction(Of Object, Object)("space", Function(n) New String(" "c, CInt(claConversion.VersEntier(n))), True)
        ' A negative count makes Enumerable.Repeat throw, where SQL Server's REPLICATE returns
        ' NULL.
        p_Cnx.CreateFunction(Of Object, Object, Object)("replicate", Function(s, n) If(claConversion.EstNul(s), Nothing, CObj(String.Concat(Enumerable.Repeat(claConversion.VersTexte(s), CInt(claConversion.VersEntier(n)))))), True)
        ' NULL gives "[]" because VersTexte turns it into an empty string, and long names are kept
        ' whole, where SQL Server's QUOTENAME returns NULL for NULL or for input over 128
        ' characters.
        p_Cnx.CreateFunction(Of Object, Object)("quotename", Function(s) "[" & claConversion.VersTexte(s).Replace("]", "]]") & "]", True)
        p_Cnx.CreateFunction(Of Object, Object)("ceiling", Function(x) If(claConversion.EstNul(x), Nothing, CObj(Math.Ceiling(claConversion.VersDouble(x)))), True)
        p_Cnx.CreateFunction(Of Object, Object)("floor", Function(x) If(claConversion.EstNul(x), Nothing, CObj(Math.Floor(claConversion.VersDouble(x)))), True)
        p_Cnx.CreateFunction(Of Object, Object)("soundex", Function(s) If(claConversion.EstNul(s), Nothing, CObj(Soundex(claConversion.VersTexte(s)))), True)
    End Sub

    Private Shared Function Gauche(ByVal s As String, ByVal n As Integer) As String
        ' A negative length gives an empty string here, in Gauche and Droite alike, where SQL
        ' Server's LEFT and RIGHT raise an invalid length error.
        Return s.Substring(0, Math.Max(0, Math.Min(n, s.Length)))
    End Function

    Private Shared Function Droite(ByVal s As String, ByVal n As Integer) As String
        n = Math.Max(0, Math.Min(n, s.Length))
        Return s.Substring(s.Length - n)
    End Function

    ''' <summary>Le + de T-SQL : deux chaînes se concatènent, sinon la chaîne est convertie en nombre (ou date + jours).</summary>
    Public Shared Function Plus(ByVal a As Object, ByVal b As Object) As Object
        If claConversion.EstNul(a) OrElse claConversion.EstNul(b) Then Return Nothing
        Dim l_TexteA As Boolean = TypeOf a Is String, l_TexteB As Boolean = TypeOf b Is String
        If l_TexteA AndAlso l_TexteB Then Return CStr(a) & CStr(b)
        If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return DirectCast(a, Byte()).Concat(DirectCast(b, Byte())).ToArray
        If claConversion.EstTexteDate(a) Then Return claConversion.TexteDate(claConversion.VersDate(a).AddDays(claConversion.VersDouble(b)))
        If claConversion.EstTexteDate(b) Then Return claConversion.TexteDate(claConversion.VersDate(b).AddDays(claConversion.VersDouble(a)))
        ' Text that holds a dot makes the sum a Double, so '1.5' + 1 gives 2.5, where SQL Server
        ' converts '1.5' to int and fails.
        If TypeOf a Is Double OrElse TypeOf b Is Double OrElse (l_TexteA AndAlso CStr(a).Contains(".")) OrElse (l_TexteB AndAlso CStr(b).Contains(".")) Then
            Return claConversion.VersDouble(a) + claConversion.VersDouble(b)
        End If
        Return claConversion.VersEntier(a) + claConversion.VersEntier(b)
    End Function

    ''' <summary>CONVERT(type, valeur [, style]) et CAST(valeur AS type) ; le type arrive sous forme de texte.</summary>
    Public Shared Function Convertir(ByVal a As Object()) As Object
        Dim l_Type As String = CStr(a(0)).ToLowerInvariant.Replace(" ", "")
        Dim v As Object = a(1)
        If claConversion.EstNul(v) Then Return Nothing
        Dim l_Style As Integer = If(a.Length > 2 AndAlso Not claConversion.EstNul(a(2)), CInt(claConversion.VersEntier(a(2))), 0)
        Dim l_Base As String = l_Type.Split("("c)(0)
        Dim l_Longueur As Integer = 30
        If l_Type.Contains("(") Then
            Dim l_Arg As String = l_Type.Split("("c)(1).TrimEnd(")"c).Split(","c)(0)
            If l_Arg <> "max" Then Integer.TryParse(l_Arg, l_Longueur) Else l_Longueur = Integer.MaxValue
        End If
        Select Case l_Base
            Case "datetime", "smalldatetime", "date", "datetime2"
                Dim d As DateTime
                Dim l_Ydm As RegularExpressions.Match = RegularExpressions.Regex.Match(If(TypeOf v Is String, CStr(v).Trim, ""), "^(\d{4})-(\d{1,2})-(\d{1,2})$")
                If l_Ydm.Success AndAlso l_Style = 0 AndAlso (l_Base = "datetime" OrElse l_Base = "smalldatetime") Then
                    ' Les connexions sont en français (DATEFORMAT dmy) : SQL Server y lit 'aaaa-jj-mm' dans un datetime
                    d = New DateTime(CInt(l_Ydm.Groups(1).Value), CInt(l_Ydm.Groups(3).Value), CInt(l_Ydm.Groups(2).Value))
                ElseIf TypeOf v Is String AndAlso Not claConversion.EstTexteDate(v) AndAlso FormatStyle(l_Style) IsNot Nothing Then
                    Dim s As String = CStr(v).Trim
                    If Not DateTime.TryParseExact(s, {FormatStyle(l_Style), FormatStyle(l_Style).Split(" "c)(0)}, _Inv, DateTimeStyles.None, d) Then d = claConversion.VersDate(s)
                Else
                    d = claConversion.VersDate(v)
                End If
                If l_Base = "date" Then d = d.Date
                Return claConversion.TexteDate(d)
            Case "int", "bigint", "smallint", "tinyint"
                Return claConversion.VersEntier(v)
            Case "bit"
                ' Only numbers and booleans are accepted, so the text 'true', which SQL Server
                ' turns into 1, throws here.
                Return If(claConversion.VersEntier(v) <> 0, 1L, 0L)
            Case "decimal", "numeric", "float", "real", "money"
                ' Every exact type becomes a Double with no precision or scale applied, so
                ' CONVERT(decimal(5,2), 1.239) gives 1.239 where SQL Server gives 1.24.
                Return claConversion.VersDouble(v)
            Case "varchar", "nvarchar", "char", "nchar", "text", "ntext", "sysname"
                Dim s As String
                If claConversion.EstTexteDate(v) Then
                    Dim d As DateTime = claConversion.VersDate(v)
                    s = If(FormatStyle(l_Style) Is Nothing, d.ToString("MMM d yyyy h:mmtt", _Inv), d.ToString(FormatStyle(l_Style), _Inv))
                Else
                    s = claConversion.VersTexte(v)
                End If
                If s.Length > l_Longueur Then s = s.Substring(0, l_Longueur)
                Return s
            Case "varbinary", "binary", "image"
                Return claConversion.VersOctets(v)
        End Select
        Return v
    End Function

    Private Shared Function FormatStyle(ByVal p_Style As Integer) As String
        ' Styles below 100 give the same formats as the same style plus 100, so style 1 yields a
        ' four-digit year where SQL Server's style 1 has two (mm/dd/yy).
        Select Case p_Style Mod 100
            Case 1 : Return "MM/dd/yyyy"
            Case 2 : Return "yyyy.MM.dd"
            Case 3 : Return "dd/MM/yyyy"
            Case 4 : Return "dd.MM.yyyy"
            Case 5 : Return "dd-MM-yyyy"
            Case 8 : Return "HH:mm:ss"
            Case 12 : Return "yyyyMMdd"
            Case 20 : Return "yyyy-MM-dd HH:mm:ss"
            Case 21 : Return claConversion.ctFormatDate
        End Select
        Return Nothing
    End Function

    Private Shared Function PartieNormale(ByVal p As String) As String
        Select Case p.ToLowerInvariant
            Case "yy", "yyyy", "year" : Return "yy"
            Case "qq", "q", "quarter" : Return "qq"
            Case "mm", "m", "month" : Return "mm"
            Case "dy", "y", "dayofyear" : Return "dy"
            Case "dd", "d", "day" : Return "dd"
            Case "wk", "ww", "week" : Return "wk"
            Case "dw", "w", "weekday" : Return "dw"
            Case "hh", "hour" : Return "hh"
            Case "mi", "n", "minute" : Return "mi"
            Case "ss", "s", "second" : Return "ss"
            Case "ms", "millisecond" : Return "ms"
        End Select
        Throw New ArgumentException("'" & p & "' is not a recognized datepart option.")
    End Function

    Private Shared Function Partie(ByVal p As String, ByVal d As DateTime) As Long
        Select Case PartieNormale(p)
            Case "yy" : Return d.Year
            Case "qq" : Return (d.Month - 1) \ 3 + 1
            Case "mm" : Return d.Month
            Case "dy" : Return d.DayOfYear
            Case "dd" : Return d.Day
            ' Weeks start on Sunday whatever SET DATEFIRST says, as with SQL Server's DATEFIRST 7,
            ' and 1 January is always week 1.
            Case "wk" : Return (d.DayOfYear + CInt(New DateTime(d.Year, 1, 1).DayOfWeek) - 1) \ 7 + 1
            ' Sunday is 1 and Saturday is 7, whatever SET DATEFIRST says.
            Case "dw" : Return CInt(d.DayOfWeek) + 1
            Case "hh" : Return d.Hour
            Case "mi" : Return d.Minute
            Case "ss" : Return d.Second
            Case Else : Return d.Millisecond
        End Select
    End Function

    Private Shared Function Nom(ByVal p As String, ByVal d As DateTime) As String
        Select Case PartieNormale(p)
            ' Day and month names are in English (the DayOfWeek name, and the invariant culture
            ' for months), where SQL Server's DATENAME uses the session language.
            Case "dw" : Return d.DayOfWeek.ToString
            Case "mm" : Return _Inv.DateTimeFormat.GetMonthName(d.Month)
        End Select
        Return Partie(p, d).ToString
    End Function

    Private Shared Function Propriete(ByVal p As String) As Object
        Select Case p.ToLowerInvariant
            Case "productversion" : Return "11.0.3000.0"
            Case "productlevel" : Return "RTM"
            Case "edition" : Return "SQLite stand-in"
            Case "machinename", "servername" : Return Environment.MachineName
            Case "collation" : Return "French_CI_AS"
        End Select
        Return Nothing
    End Function

    Private Shared Function DateAjouter(ByVal p As Object, ByVal n As Object, ByVal d As Object) As Object
        If claConversion.EstNul(n) OrElse claConversion.EstNul(d) Then Return Nothing
        Dim l_Date As DateTime = claConversion.VersDate(d)
        Dim k As Integer = CInt(claConversion.VersEntier(n))
        Select Case PartieNormale(CStr(p))
            Case "yy" : l_Date = l_Date.AddYears(k)
            Case "qq" : l_Date = l_Date.AddMonths(3 * k)
            Case "mm" : l_Date = l_Date.AddMonths(k)
            Case "wk" : l_Date = l_Date.AddDays(7 * k)
            Case "hh" : l_Date = l_Date.AddHours(k)
            Case "mi" : l_Date = l_Date.AddMinutes(k)
            Case "ss" : l_Date = l_Date.AddSeconds(k)
            Case "ms" : l_Date = l_Date.AddMilliseconds(k)
            Case Else : l_Date = l_Date.AddDays(k)
        End Select
        Return claConversion.TexteDate(l_Date)
    End Function

    ''' <summary>Nombre de limites franchies entre deux dates, comme DATEDIFF.</summary>
    Private Shared Function DateEcart(ByVal p As Object, ByVal a As Object, ByVal b As Object) As Object
        If claConversion.EstNul(a) OrElse claConversion.EstNul(b) Then Return Nothing
        Dim d1 As DateTime = claConversion.VersDate(a), d2 As DateTime = claConversion.VersDate(b)
        Select Case PartieNormale(CStr(p))
            Case "yy" : Return CLng(d2.Year - d1.Year)
            Case "qq" : Return CLng((d2.Year * 4 + (d2.Month - 1) \ 3) - (d1.Year * 4 + (d1.Month - 1) \ 3))
            Case "mm" : Return CLng((d2.Year * 12 + d2.Month) - (d1.Year * 12 + d1.Month))
            Case "wk"
                Dim l_Dimanche As New DateTime(1899, 12, 31)
                Return CLng(Math.Floor((d2.Date - l_Dimanche).TotalDays / 7) - Math.Floor((d1.Date - l_Dimanche).TotalDays / 7))
            Case "hh" : Return CLng(Math.Floor((d2 - d2.Date).TotalHours) - Math.Floor((d1 - d1.Date).TotalHours) + (d2.Date - d1.Date).TotalDays * 24)
            Case "mi" : Return CLng(Math.Floor((d2 - d2.Date).TotalMinutes) - Math.Floor((d1 - d1.Date).TotalMinutes) + (d2.Date - d1.Date).TotalDays * 1440)
            Case "ss" : Return CLng(Math.Floor((d2 - d1.Date).TotalSeconds) - Math.Floor((d1 - d1.Date).TotalSeconds))
            Case "ms" : Return CLng((d2 - d1).TotalMilliseconds)
            Case Else : Return CLng((d2.Date - d1.Date).TotalDays)
        End Select
    End Function

    Private Shared Function Str(ByVal a As Object()) As Object
        If claConversion.EstNul(a(0)) Then Return Nothing
        Dim l_Longueur As Integer = If(a.Length > 1, CInt(claConversion.VersEntier(a(1))), 10)
        Dim l_Decimales As Integer = If(a.Length > 2, CInt(claConversion.VersEntier(a(2))), 0)
        Dim s As String = Math.Round(claConversion.VersDouble(a(0)), l_Decimales, MidpointRounding.AwayFromZero).ToString("F" & l_Decimales, _Inv)
        Return If(s.Length > l_Longueur, New String("*"c, l_Longueur), s.PadLeft(l_Longueur))
    End Function

    Private Shared Function Soundex(ByVal s As String) As String
        Const ctCodes As String = "01230120022455012623010202"
        Dim l_Res As New StringBuilder
        Dim l_Prec As Char = " "c
        For Each ch As Char In s.ToUpperInvariant
            If ch < "A"c OrElse ch > "Z"c Then Continue For
            Dim l_Code As Char = ctCodes(AscW(ch) - 65)
            If l_Res.Length = 0 Then
                l_Res.Append(ch)
            ElseIf l_Code <> "0"c AndAlso l_Code <> l_Prec Then
                l_Res.Append(l_Code)
            End If
            If ch <> "H"c AndAlso ch <> "W"c Then l_Prec = l_Code
            If l_Res.Length = 4 Then Exit For
        Next
        Return If(l_Res.Length = 0, "", l_Res.ToString.PadRight(4, "0"c))
    End Function

End Class
