Imports System.Net
Imports System.IO

''' <summary>
''' Permet d'acceder aux ressources du WEB
''' </summary>
Public Class claWebClient

    Private _BaseAddress As String
    Private _Message As String

    Public Property BaseAddress() As String
        Get
            Return _BaseAddress
        End Get
        Set(ByVal Value As String)
            _BaseAddress = Value
        End Set
    End Property

    Public ReadOnly Property Message() As String
        Get
            Return _Message
        End Get
    End Property

    Public Sub New()
        ' The default base address is the target of CheckInternet and the base for relative URLs
        ' in DownloadFile.
        _BaseAddress = "http://www.northwind-tools.example"
        _Message = ""
    End Sub

    ''' <summary>
    ''' Starts a request on the baseaddress to look for an internet connection
    ''' </summary>
    Public Function CheckInternet() As Boolean
        Dim v_Request As HttpWebRequest = Nothing
        Dim v_Response As HttpWebResponse = Nothing
        _Message = ""

        Try
            v_Request = WebRequest.Create(_BaseAddress)
            ' GetResponse raises HTTP error statuses as WebException, so those are reported
            ' through the catch. Only other non-OK statuses reach StatusDescription.
            v_Response = v_Request.GetResponse
            v_Request.Abort()

            If v_Response.StatusCode = HttpStatusCode.OK Then
                Return True
            End If

            _Message = v_Response.StatusDescription
            Return False
        Catch v_Ex As Net.WebException
            _Message = v_Ex.Message
            If v_Ex.Response IsNot Nothing Then v_Ex.Response.Close()
            Return False
        Catch v_Ex As Exception
            _Message = v_Ex.Message
            Return False
        Finally
            If v_Response IsNot Nothing Then v_Response.Close()
        End Try
    End Function

    ''' <summary>
    ''' Download a file to the local disk. If the file already exists, it will be erased.
    ''' </summary>
    ''' <returns>true if successfull</returns>
    Public Function DownloadFile(ByVal p_Url As String, ByVal p_Path As String) As Boolean
        Dim v_WebClient As New WebClient
        _Message = ""

        Try
            ' A relative p_Url is resolved against BaseAddress, while an absolute one is used as
            ' is.
            v_WebClient.BaseAddress = _BaseAddress
            ' The existing file is deleted before downloading, so a failed download also leaves no
            ' old file behind.
            If IO.File.Exists(p_Path) Then IO.File.Delete(p_Path)
            v_WebClient.DownloadFile(p_Url, p_Path)
        Catch v_Ex As Exception
            _Message = v_Ex.Message
            v_WebClient.Dispose()
            Return False
        End Try

        v_WebClient.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Opens an url in the default web navigator
    ''' </summary>
    ''' <param name="p_site">the site url</param>
    Public Shared Sub Atteindre_URL(ByVal p_site As String)

        Dim v_URL As String
        v_URL = p_site.Trim

        If Not v_URL.StartsWith("http://") AndAlso Not v_URL.StartsWith("https://") Then
            v_URL = "http://" & v_URL
        End If

        'open the default browser 
        Try
            System.Diagnostics.Process.Start(v_URL)
        Catch ex As Exception
            MsgBox("Une erreur s'est produite dans la communication avec votre navigateur web.", MsgBoxStyle.Critical, "Sytem error")
        End Try
    End Sub
End Class
