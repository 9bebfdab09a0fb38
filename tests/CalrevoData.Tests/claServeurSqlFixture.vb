Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Starts the SQL Server stand-in (stubs/SqlServer, built beside the tests) on a free port of
''' 127.0.0.1 with its data in a temporary folder, and stops it after the tests.
''' </summary>
Public Class claServeurSqlFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly Dossier As String = Path.Combine(Path.GetTempPath(), "sqlstandin_" & Guid.NewGuid.ToString("N"))
    Private ReadOnly _Processus As Process

    Public Sub New()
        Dim l_Ecoute As New TcpListener(IPAddress.Loopback, 0)
        l_Ecoute.Start()
        Port = CType(l_Ecoute.LocalEndpoint, IPEndPoint).Port
        l_Ecoute.Stop()
        Dim l_Rep As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(l_Rep.FullName, "stubs", "SqlServer"))
            l_Rep = l_Rep.Parent
        End While
        Dim l_Dll As String = Directory.GetFiles(Path.Combine(l_Rep.FullName, "stubs", "SqlServer", "bin"), "SqlServerStandIn.dll", SearchOption.AllDirectories)(0)
        Dim l_Info As New ProcessStartInfo("dotnet", """" & l_Dll & """ " & Port & " """ & Dossier & """")
        l_Info.UseShellExecute = False
        l_Info.RedirectStandardOutput = True
        _Processus = Process.Start(l_Info)
        ' The stand-in writes one line once it listens.
        _Processus.StandardOutput.ReadLine()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Processus.HasExited Then _Processus.Kill()
        _Processus.WaitForExit()
        Directory.Delete(Dossier, True)
    End Sub

End Class
