Imports System.IO
Imports CalreVo.Kernel
Imports Xunit

Public Class claJournalTests

    ''' <summary>
    ''' A log file that cannot be opened leaves the entries unwritten; the program goes on.
    ''' </summary>
    <Fact>
    Public Sub Journal_Impossible_A_Ouvrir()
        Dim l_Fichier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "trace.log")
        Using l_Journal As New claJournal(l_Fichier)
            l_Journal.AjouterInfo("Début")
            Assert.False(File.Exists(l_Fichier))
        End Using
    End Sub

End Class
