Imports System.Globalization
Imports System.Threading
Imports CalreVo.Kernel
Imports Xunit

Public Class DateTimeToolsTests

    ''' <summary>
    ''' The week runs from Monday to Sunday, and ISO week 1 may start in late December.
    ''' </summary>
    <Fact>
    Public Sub Semaine_D_Un_Dimanche()
        Dim l_Dimanche As New Date(2026, 12, 20)
        Assert.Equal(New Date(2026, 12, 14), DateTimeTools.GetFirstDayOfWeek(l_Dimanche))
        Assert.Equal(l_Dimanche, DateTimeTools.GetLastDayOfWeek(l_Dimanche))
        Assert.Equal(1, DateTimeTools.GetWeekOfYear(New Date(2025, 12, 29)))
    End Sub

    ''' <summary>
    ''' List filters keep their date literals under a culture whose date separator is a dot.
    ''' </summary>
    <Fact>
    Public Sub Litteraux_De_Date_Sous_Une_Autre_Culture()
        Dim l_Culture As CultureInfo = Thread.CurrentThread.CurrentCulture
        Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Dim l_Date As New Date(2026, 12, 17, 9, 30, 0)
            Assert.Equal("#12/17/2026#", SqlTools.PrepareDate(l_Date))
            Assert.Equal("#12/17/2026 09:30:00#", SqlTools.PrepareDateTime(l_Date))
            Assert.Equal("#12/17/2026 09:30:00#", DateTimeTools.DateTimeToLitteral(l_Date))
        Finally
            Thread.CurrentThread.CurrentCulture = l_Culture
        End Try
    End Sub

End Class
