Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

''' <summary>
''' Stand-in for the update server read by claAutoUpdate (through claWebClient): an HTTP server on
''' 127.0.0.1 that answers GET with the files of a folder (www beside it: the version file
''' download/&lt;product&gt;/&lt;product&gt;_update.xml and the installers it names). The client keeps
''' its own address; the framework's proxy setting (http_proxy, or defaultProxy in the program's
''' .config) sends its requests here, so the request line carries the whole address, of which only
''' the path is used.
''' </summary>
Public Class claServeurMaj
    Inherits claServeurTcp

    Private _Dossier As String

    Public Sub New(ByVal p_Dossier As String, ByVal p_Port As Integer)
        MyBase.New(p_Port)
        _Dossier = Path.GetFullPath(p_Dossier)
    End Sub

    ''' <summary>
    ''' One request a connection: the file asked for with 200, an existing folder with 200 and no
    ''' body, anything else (or a path outside the folder) with 404.
    ''' </summary>
    Protected Overrides Sub f_Servir(ByVal p_Flux As NetworkStream)
        Dim l_Lecteur As New StreamReader(p_Flux, Encoding.ASCII)
        Dim l_Mots As String() = l_Lecteur.ReadLine().Split(" "c)
        Do While l_Lecteur.ReadLine() <> ""
        Loop

        Dim l_Adresse As String = l_Mots(1)
        If Not l_Adresse.StartsWith("/") Then l_Adresse = New Uri(l_Adresse).AbsolutePath
        Dim l_Chemin As String = Path.GetFullPath(Path.Combine(_Dossier, Uri.UnescapeDataString(l_Adresse).TrimStart("/"c)))
        Dim l_Contenu As Byte() = Nothing
        If l_Chemin.StartsWith(_Dossier) Then
            If File.Exists(l_Chemin) Then
                l_Contenu = File.ReadAllBytes(l_Chemin)
            ElseIf Directory.Exists(l_Chemin) Then
                l_Contenu = New Byte() {}
            End If
        End If
        Console.WriteLine(l_Mots(0) & " " & l_Adresse & If(l_Contenu Is Nothing, " : 404", " : 200"))

        Dim l_Entete As String = If(l_Contenu Is Nothing, "HTTP/1.0 404 Not Found", "HTTP/1.0 200 OK") & vbCrLf & _
            "Content-Length: " & If(l_Contenu Is Nothing, 0, l_Contenu.Length) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf
        Dim l_Octets As Byte() = Encoding.ASCII.GetBytes(l_Entete)
        p_Flux.Write(l_Octets, 0, l_Octets.Length)
        If l_Contenu IsNot Nothing AndAlso l_Mots(0) <> "HEAD" Then p_Flux.Write(l_Contenu, 0, l_Contenu.Length)
    End Sub

End Class

Module Programme

    ''' <summary>
    ''' ServeurMaj.exe [folder [port]]: the www folder copied beside the program and 8070 when not
    ''' given.
    ''' </summary>
    Sub Main(ByVal p_Arguments As String())
        Dim l_Dossier As String = If(p_Arguments.Length > 0, p_Arguments(0), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "www"))
        Dim l_Port As Integer = If(p_Arguments.Length > 1, CInt(p_Arguments(1)), 8070)
        Dim l_Serveur As New claServeurMaj(l_Dossier, l_Port)
        l_Serveur.Demarrer()
        Console.WriteLine("Serveur de mises à jour sur 127.0.0.1:" & l_Serveur.Port & " (" & l_Dossier & ")")
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
