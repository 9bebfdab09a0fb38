Imports System.Configuration
Imports System.Diagnostics
Imports System.Net.Configuration
Imports System.Net.Sockets
Imports System.Threading
Imports CalreVo.Kernel
Imports Xunit

Public Class claMailServiceTests

    ''' <summary>
    ''' The mail goes to the SMTP server that SmtpServer names, at the port of the configuration
    ''' (App.config), where Python's debugging SMTP server prints what it receives.
    ''' </summary>
    <Fact>
    Public Sub Send_Remet_Le_Mail_Au_Serveur_SMTP()
        ' The port comes from the smtp section of App.config, the same setting the mail service
        ' uses.
        Dim l_Port As Integer = CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection).Network.Port
        ' -u keeps the server's output unbuffered, so the received message reaches standard output
        ' before the process is killed.
        Dim l_Info As New ProcessStartInfo("python3", "-u -m smtpd -n -c DebuggingServer 127.0.0.1:" & l_Port)
        l_Info.UseShellExecute = False
        l_Info.RedirectStandardOutput = True
        l_Info.RedirectStandardError = True
        Dim l_Serveur As Process = Process.Start(l_Info)
        Try
            ' Send would fail if it ran before the server is listening.
            f_Attendre_Port(l_Port)
            Dim l_Mail As New claMailService
            l_Mail.SmtpServer = "127.0.0.1"
            l_Mail.From = "reflexclient@exemple.fr"
            ' The trailing ";" in To must not produce an empty or invalid recipient.
            l_Mail.To = "maintenance@exemple.fr;"
            l_Mail.Cc = "admin@exemple.fr"
            l_Mail.Subject = "Anomalie ReflexClient"
            l_Mail.Body = "Rapport"
            Assert.True(l_Mail.Send())
        Finally
            ' The pause gives the server time to print the message before it is killed.
            Thread.Sleep(500)
            l_Serveur.Kill()
        End Try
        ' Output is read after Kill, so ReadToEnd ends instead of waiting on a running process.
        Dim l_Recu As String = l_Serveur.StandardOutput.ReadToEnd()
        Assert.Contains("To: maintenance@exemple.fr", l_Recu)
        Assert.Contains("Cc: admin@exemple.fr", l_Recu)
    End Sub

    ''' <summary>
    ''' Tries to connect up to 50 times, 100 ms apart (about 5 s); if the port never opens it
    ''' returns without error, and Send then fails the test.
    ''' </summary>
    Private Sub f_Attendre_Port(ByVal p_Port As Integer)
        For l_Essai As Integer = 1 To 50
            Try
                Using l_Client As New TcpClient("127.0.0.1", p_Port)
                    Return
                End Using
            Catch ex As SocketException
                Thread.Sleep(100)
            End Try
        Next
    End Sub

End Class
