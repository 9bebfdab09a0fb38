''' <summary>
''' Le remplaçant de SQL Server (stubs/SqlServer, construit avec les tests) lancé sur un port libre
''' de 127.0.0.1 (et du nom de la machine), sous une instance nommée, ses données dans un dossier
''' temporaire ; arrêté et son dossier effacé à la fin.
''' </summary>
Public Class claServeurSqlTest
    Implements IDisposable

    Public ReadOnly Port As Integer
    ''' <summary>Nom d'instance du remplaçant : MACHINE\Instance le joint, par son navigateur SQL (UDP 1434).</summary>
    Public ReadOnly Instance As String
    Public ReadOnly Dossier As String = IO.Path.Combine(IO.Path.GetTempPath(), "serveurSql_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _Processus As Process

    Public Sub New()
        Dim l_Ecoute As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l_Ecoute.Start()
        Port = CType(l_Ecoute.LocalEndpoint, Net.IPEndPoint).Port
        l_Ecoute.Stop()
        Instance = "REFLEX" & Port
        _Processus = Process.Start(New ProcessStartInfo("dotnet", """" & f_StandIn() & """ " & Port & " """ & Dossier & """ " & Instance) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        _Processus.StandardOutput.ReadLine() ' « listening » : le serveur accepte les connexions
    End Sub

    ''' <summary>SqlServerStandIn.dll sous stubs/SqlServer, en remontant depuis les tests ; construit s'il manque.</summary>
    Private Shared Function f_StandIn() As String
        Dim l_Dossier As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(l_Dossier.FullName, "stubs", "SqlServer"))
            l_Dossier = l_Dossier.Parent
        End While
        Dim l_Projet As String = IO.Path.Combine(l_Dossier.FullName, "stubs", "SqlServer")
        Dim l_Bin As String = IO.Path.Combine(l_Projet, "bin")
        If Not IO.Directory.Exists(l_Bin) OrElse IO.Directory.GetFiles(l_Bin, "SqlServerStandIn.dll", IO.SearchOption.AllDirectories).Length = 0 Then
            Process.Start(New ProcessStartInfo("dotnet", "build -nologo -v q """ & l_Projet & """") With {.UseShellExecute = False}).WaitForExit()
        End If
        Return IO.Directory.GetFiles(l_Bin, "SqlServerStandIn.dll", IO.SearchOption.AllDirectories)(0)
    End Function

    ''' <summary>La ligne de base par laquelle l'administrateur (sa) ouvre une base du serveur.</summary>
    Public Function Ligne_Base(ByVal p_Base As String) As dsBase0.crmx_baseRow
        Dim l_Row As dsBase0.crmx_baseRow = New dsBase0().crmx_base.Newcrmx_baseRow
        l_Row.type_moteur = "sql"
        l_Row.datasourcename = "127.0.0.1," & Port
        l_Row.databasename = p_Base
        l_Row.login = "sa"
        l_Row.password = ""
        Return l_Row
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Processus.HasExited Then _Processus.Kill()
        _Processus.WaitForExit()
        Try
            IO.Directory.Delete(Dossier, True)
        Catch
        End Try
    End Sub

End Class
