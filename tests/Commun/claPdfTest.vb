''' <summary>
''' Les impressions des tests sur l'imprimante PDF par défaut (CUPS et cups-pdf, que .ci/run pose) : le dernier
''' travail de l'imprimante, le texte du PDF du travail suivant.
''' </summary>
Friend Module claPdfTest

    ''' <summary>Le dernier travail de l'imprimante PDF que CUPS connaît (.ci/run en fait l'imprimante par défaut).</summary>
    Friend Function f_Travaux_PDF() As Integer
        Using l_Lpstat As Process = Process.Start(New ProcessStartInfo("lpstat", "-W all -o PDF") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim l_Sortie As String = l_Lpstat.StandardOutput.ReadToEnd
            l_Lpstat.WaitForExit()
            ' Le numéro du dernier travail (« PDF-12 ... ») : l'historique de CUPS peut en oublier d'anciens
            Return l_Sortie.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) CInt(Val(l.Split(" "c)(0).Substring(4)))).DefaultIfEmpty(0).Max
        End Using
    End Function

    ''' <summary>
    ''' Le texte (pdftotext -layout) du PDF du travail suivant p_Travaux : cups-pdf l'écrit dans le dossier PDF
    ''' de l'utilisateur (celui de /etc/passwd), sous un nom qui finit par « -job_&lt;numéro&gt;.pdf ».
    ''' </summary>
    Friend Function f_Texte_PDF(ByVal p_Travaux As Integer) As String
        Dim l_Dossier As String = IO.File.ReadAllLines("/etc/passwd").Select(Function(l) l.Split(":"c)).First(Function(c) c(0) = Environment.UserName)(5) & "/PDF"
        For i As Integer = 1 To 60
            Threading.Thread.Sleep(500)
            Dim l_Fichier As String = If(IO.Directory.Exists(l_Dossier), IO.Directory.GetFiles(l_Dossier, "*-job_" & (p_Travaux + 1) & ".pdf").FirstOrDefault, Nothing)
            If l_Fichier Is Nothing Then Continue For
            Using l_Pdf As Process = Process.Start(New ProcessStartInfo("pdftotext", "-layout """ & l_Fichier & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
                Dim l_Texte As String = l_Pdf.StandardOutput.ReadToEnd
                l_Pdf.WaitForExit()
                If l_Pdf.ExitCode = 0 Then Return f_Espaces(l_Texte) ' sinon, encore en cours d'écriture
            End Using
        Next
        Return ""
    End Function

    ''' <summary>Les blancs de suite du texte réduits à un (pdftotext -layout en met entre les colonnes).</summary>
    Friend Function f_Espaces(ByVal p_Texte As String) As String
        Return Text.RegularExpressions.Regex.Replace(p_Texte.Normalize(Text.NormalizationForm.FormKC), " +", " ")
    End Function

End Module
