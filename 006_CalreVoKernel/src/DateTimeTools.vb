Public Class DateTimeTools

    ''' <summary>
    ''' The literal has slashes and the month first, whatever the thread's culture.
    ''' </summary>
    Public Shared Function DateToLitteral(ByVal p_Date As DateTime) As String
        'transforme une date en masque US pour les requetes Access
        Return "#" + p_Date.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "#"
    End Function

    Public Shared Function DateTimeToLitteral(ByVal p_Date As DateTime) As String
        'transforme une date/heure en masque US pour les requetes Access
        Return "#" + p_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "#"
    End Function

    ''' <summary>
    ''' Style 103 tells SQL Server to read the text as dd/mm/yyyy, whatever the server's
    ''' language setting.
    ''' </summary>
    Public Shared Function DateToSQLServer(ByVal p_Date As DateTime) As String
        'transforme une date en masque Microsoft SQL Server
        Return "CONVERT(datetime,'" + p_Date.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "',103)"
    End Function

    ''' <summary>
    ''' Style 120 is the ODBC canonical yyyy-mm-dd hh:mi:ss form, read the same way under any
    ''' server setting.
    ''' </summary>
    Public Shared Function DateTimeToSQLServer(ByVal p_Date As DateTime) As String
        'transforme un datetime en masque ISO pour les objets Microsoft SQL Server
        Return "CONVERT(datetime,'" + p_Date.ToString("yyyy-MM-dd HH:mm:ss") + "',120)"
    End Function

    Public Shared Function DateTimeToISO(ByVal p_Date As DateTime) As String
        'transforme un datetime au format deboguable par les requetes SQL
        Return p_Date.ToString("yyyy-MM-dd HH:mm:ss")
    End Function

    Public Shared Function NowInMinutes() As DateTime
        'Retourne maintenant , sans les secondes ni les millisecondes

        Dim ld_Now As DateTime

        ' Now is read once so the date and time parts come from the same instant. For example,
        ' 14:37:52.123 gives 14:37:00.
        ld_Now = Now()
        Dim ld_RetNow As DateTime = ld_Now.Date
        ld_RetNow = ld_RetNow.AddHours(ld_Now.Hour)
        ld_RetNow = ld_RetNow.AddMinutes(ld_Now.Minute)
        Return ld_RetNow
    End Function

    Public Shared Function NowInSeconds() As DateTime
        'Retourne maintenant , sans les millisecondes

        Dim ld_Now As DateTime

        ld_Now = Now()
        Dim ld_RetNow As DateTime = ld_Now.Date
        ld_RetNow = ld_RetNow.AddHours(ld_Now.Hour)
        ld_RetNow = ld_RetNow.AddMinutes(ld_Now.Minute)
        ld_RetNow = ld_RetNow.AddSeconds(ld_Now.Second)
        Return ld_RetNow
    End Function

    Public Shared Function NowInMinutesToLocalString() As String
        'Retourne maintenant en format local , sans les secondes ni les millisecondes

        Dim ld_Now As DateTime

        ld_Now = Now()
        ' ToShortDateString follows the current culture, while the time part is always
        ' 24-hour.
        Return ld_Now.ToShortDateString + " " + ld_Now.ToString("HH:mm")
    End Function

    Public Shared Function NowInSecondsToLocalString() As String
        'Retourne maintenant en format local , sans les millisecondes

        Dim ld_Now As DateTime

        ld_Now = Now()
        Return ld_Now.ToShortDateString + " " + ld_Now.ToString("HH:mm:ss")
    End Function

    Public Shared Function NowToFileNameString() As String
        'Retourne maintenant pour etre insere dans un nom de fichier
        Dim ld_Now As DateTime

        ld_Now = Now()
        ' Hyphens replace colons, which Windows does not allow in file names. The year-first
        ' order makes the names sort by time.
        Return ld_Now.ToString("yyyy-MM-dd HH-mm-ss")
    End Function

    ''' <summary>
    ''' Integer division and Mod split the duration: 135 gives "2 h 15 min", 120 gives "2 h", 45
    ''' gives "45 min" and 0 gives "0 min".
    ''' </summary>
    Public Shared Function MinutesToString(ByVal p_duree As Integer) As String

        Dim Heures As Integer = p_duree \ 60
        Dim Minutes As Integer = p_duree Mod 60

        If Heures = 0 Then
            Return Minutes.ToString() + " min"
        ElseIf Minutes = 0 Then
            Return Heures.ToString() + " h"
        Else
            Return Heures.ToString() + " h " + Minutes.ToString() + " min"
        End If

    End Function

    ''' <summary>
    ''' The weekend is tested first, so 25 December or 1 January on a weekend moves to the
    ''' Monday. Otherwise those two days move one day on, to 26/12 and 02/01.
    ''' </summary>
    Public Shared Function ReportWeekEnd(ByVal p_Date As DateTime) As DateTime
        'Retourne la date du lundi suivant p_Date si le samedi ou dimanche, ou le 26/12 ou le 02/01

        Dim ld_Ret As DateTime = p_Date

        'Week-End
        If ld_Ret.DayOfWeek = DayOfWeek.Saturday Then
            Return ld_Ret.AddDays(2)
        ElseIf ld_Ret.DayOfWeek = DayOfWeek.Sunday Then
            Return ld_Ret.AddDays(1)
            'Noel, Jour de l'an
        ElseIf ld_Ret.Day = 25 And ld_Ret.Month = 12 Then
            Return ld_Ret.AddDays(1)
        ElseIf ld_Ret.Day = 1 And ld_Ret.Month = 1 Then
            Return ld_Ret.AddDays(1)
        End If

        Return ld_Ret

    End Function

    ''' <summary>
    ''' DayOfWeek numbers Sunday 0 to Saturday 6, so only Sunday needs remapping, to 7.
    ''' </summary>
    Public Shared Function GetDayOfWeek(ByVal p_Date As DateTime) As Integer
        'retourne le jour de la semaine au format Lundi = 1, Dimanche = 7
        If p_Date.DayOfWeek = DayOfWeek.Sunday Then
            Return 7
        Else
            Return CType(p_Date.DayOfWeek, Integer)
        End If
    End Function
    Public Shared Function GetFirstDayOfWeek(ByVal p_Date As DateTime) As DateTime
        'retourne le changement de lundi le plus proche de p_Date
        Dim l_DayOfWeek As Integer

        l_DayOfWeek = GetDayOfWeek(p_Date)

        If l_DayOfWeek = DayOfWeek.Monday Then
            Return p_Date.Date
        Else
            ' A Wednesday (3) moves back 2 days to its Monday, and a Sunday (7) 6 days. The time
            ' part is dropped.
            Return p_Date.Date.AddDays(1 - l_DayOfWeek)
        End If
    End Function

    Public Shared Function GetLastDayOfWeek(ByVal p_Date As DateTime) As DateTime
        'retourne le changement de dimanche le plus proche de p_Date
        Dim l_DayOfWeek As Integer

        l_DayOfWeek = CType(p_Date.DayOfWeek, Integer)

        If l_DayOfWeek = DayOfWeek.Sunday Then
            Return p_Date.Date
        Else
            ' A Wednesday (3) moves forward 4 days to the Sunday. The time part is dropped.
            Return p_Date.Date.AddDays(7 - l_DayOfWeek)
        End If
    End Function

    Public Shared Function GetWeekOfYear(ByVal p_date As Date) As Integer
        'Retourne le Numero de semaine selon la norme ISO-8601

        'ISO-8601 : "The first week of the year is the one that includes the first Thursday" (or equivalently, the week with the year's first Thursday in it)


        Dim l_gc As New Globalization.GregorianCalendar


        ' FirstFourDayWeek with Monday as the first day matches the ISO rule that week 1 holds
        ' the year's first Thursday, once Monday to Wednesday are moved on to the Thursday of their week.
        Dim l_day As DayOfWeek = l_gc.GetDayOfWeek(p_date)
        If l_day >= DayOfWeek.Monday AndAlso l_day <= DayOfWeek.Wednesday Then
            p_date = p_date.AddDays(3)
        End If
        Return l_gc.GetWeekOfYear(p_date, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)

    End Function

    Public Shared Function GetFirstDayOfFirstWeek(ByVal p_Year As Short) As Date
        'Retourne le 1er jour de la semaine 1 de l'annee selon la norme ISO-8601
        Dim l_gc As New Globalization.GregorianCalendar
        Dim l_week As Short
        Dim l_Date As DateTime = DateSerial(p_Year, 1, 1)

        ' Finds the first Monday on or after 1 January, at most six days on.
        Do While Not l_Date.DayOfWeek = DayOfWeek.Monday
            l_Date = l_Date.AddDays(1)
        Loop

        ' If that Monday is already in week 2, then 1 January fell in week 1 (Tuesday to
        ' Thursday), so week 1 began in the previous December. For example, 1 January on a
        ' Wednesday gives Monday 6 January in week 2, so the result is 30 December.
        l_week = l_gc.GetWeekOfYear(l_Date, Globalization.CalendarWeekRule.FirstFourDayWeek, DayOfWeek.Monday)
        If l_week = 2 Then
            l_Date = l_Date.AddDays(-7)
        End If
        Return l_Date

    End Function

    Public Shared Function GetFirstDayOfMonth(ByVal p_Date As DateTime) As DateTime
        'retourne le 1er jour du mois de p_Date

        Return New DateTime(p_Date.Year, p_Date.Month, 1)

    End Function

    Public Shared Function GetLastDayOfMonth(ByVal p_Date As DateTime) As DateTime
        'retourne le dernier jour du mois de p_Date
        Dim ld_Ret As DateTime

        ld_Ret = New DateTime(p_Date.Year, p_Date.Month, 1)
        ' Going to the first of the next month and back one day handles 28, 29, 30 and 31-day
        ' months; a leap-year February gives the 29th.
        ld_Ret = ld_Ret.AddMonths(1).AddDays(-1)
        Return ld_Ret

    End Function

    Public Shared Function GetFirstDayOfQuarter(ByVal p_Date As DateTime) As DateTime
        'retourne le 1er jour du trimestre de p_Date

        ' Months 10 to 12 fall to Case Else. The time part of p_Date is dropped.
        Select Case p_Date.Month
            Case 1, 2, 3
                Return New DateTime(p_Date.Year, 1, 1)
            Case 4, 5, 6
                Return New DateTime(p_Date.Year, 4, 1)
            Case 7, 8, 9
                Return New DateTime(p_Date.Year, 7, 1)
            Case Else
                Return New DateTime(p_Date.Year, 10, 1)
        End Select

    End Function

    Public Shared Function GetLastDayOfQuarter(ByVal p_Date As DateTime) As DateTime
        'retourne le dernier jour du trimestre de p_Date

        Select Case p_Date.Month
            Case 1, 2, 3
                Return New DateTime(p_Date.Year, 3, 31)
            Case 4, 5, 6
                Return New DateTime(p_Date.Year, 6, 30)
            Case 7, 8, 9
                Return New DateTime(p_Date.Year, 9, 30)
            Case Else
                Return New DateTime(p_Date.Year, 12, 31)
        End Select

    End Function

    Public Shared Function GetFirstDayOfYear(ByVal p_Date As DateTime) As DateTime
        'retourne le 1er jour de l'annee de p_Date

        Return New DateTime(p_Date.Year, 1, 1)

    End Function

    Public Shared Function GetLastDayOfYear(ByVal p_Date As DateTime) As DateTime
        'retourne le dernier jour de l'annee de p_Date

        Return New DateTime(p_Date.Year, 12, 31)

    End Function

    ''' <summary>
    ''' IIf evaluates both arguments and returns Object, which is converted back on return.
    ''' Equal dates return p_date2.
    ''' </summary>
    Public Shared Function GetMaxDate(ByVal p_date1 As DateTime, ByVal p_date2 As DateTime) As DateTime
        'Retourne la date la plus elevee des deux
        Return IIf(p_date1 > p_date2, p_date1, p_date2)
    End Function

    Public Shared Function GetMinDate(ByVal p_date1 As DateTime, ByVal p_date2 As DateTime) As DateTime
        'Retourne la date la plus faible des deux
        Return IIf(p_date1 < p_date2, p_date1, p_date2)
    End Function

End Class
