' Listens for TCP connections on all local addresses and serves one client at a time, reading its
' request as text and writing back a text reply in the configured code page. Calls go in this
' order: Set_Numero_Port_TSE or Numero_Port, Start_listener, then for each client
' Attente_Demande_Client, Lire_Demande_Client and Envoi_Reponse_Serveur; Stop_listener releases
' everything. Accepting a client first closes the previous client and stream, so the shared fields
' hold only the latest connection. Reads and writes wait for the stream up to ten times, half a
' second apart.
Imports System
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Imports System.Text


Public Class ClaTcpServeur

    Private _TcpListener As TcpListener
    Private _TcpClient As TcpClient
    Private _NetworkStream As NetworkStream
    Private _Numero_Port As Integer
    Private _CodePageData As String = "Windows-1252"
    Private _Point_Distant As String = ""

    Private _Local As New ClaLocalisation("calrevo.kernel")


    '--------------------------------------------------------------------------------------------
    '                          DEFINITIONS DES CONSTANTES PRIVEES
    '--------------------------------------------------------------------------------------------
    Private Const ctSendBufferSize As Integer = 1024
    Private Const ctSendTimeout As Integer = 0
    Private Const ctReceiveBufferSize As Integer = 1024
    ''' <summary>
    ''' Zero means no timeout: Read waits until the client sends data or closes.
    ''' </summary>
    Private Const ctReceiveTimeout As Integer = 0
    ''' <summary>
    ''' Tries for read and write while the stream is not ready, 500 ms apart, so about five seconds
    ''' at most.
    ''' </summary>
    Private Const ctNb_boucle_essai As Integer = 10



    '--------------------------------------------------------------------------------------------
    '                      DEBUT OPERATION POUR LE SERVEUR TCP/IP
    '--------------------------------------------------------------------------------------------
    Public Sub Start_listener()

        ' IPAddress.Any binds every local interface; the port must be set beforehand, and Start
        ' throws a SocketException if it is already in use.
        _TcpListener = New TcpListener(Net.IPAddress.Any, _Numero_Port)
        _TcpListener.Start()

    End Sub

    '--------------------------------------------------------------------------------------------
    '           ATTENTE DE LA DEMANDE D'UN CLIENT POUR LA CONNECTION TCP/IP
    '--------------------------------------------------------------------------------------------
    Public Sub Attente_Demande_Client()

        ' The previous connection is closed first so one listener serves clients one after
        ' another.
        If Not _NetworkStream Is Nothing Then
            Try
                _NetworkStream.Flush()
                _NetworkStream.Close()
                _NetworkStream.Dispose()
            Catch
            End Try
            _NetworkStream = Nothing
        End If

        If Not _TcpClient Is Nothing Then
            Try
                _TcpClient.Close()
            Catch
            End Try
            _TcpClient = Nothing
        End If

        _Point_Distant = ""

        Try
            ' Blocks until a client connects; if the listener is stopped or was never started this
            ' throws and the method returns with no stream, so Lire_Demande_Client then returns
            ' False.
            _TcpClient = _TcpListener.AcceptTcpClient()
            _TcpClient.SendBufferSize = ctSendBufferSize
            _TcpClient.SendTimeout = ctSendTimeout
            _TcpClient.ReceiveBufferSize = ctReceiveBufferSize
            _TcpClient.ReceiveTimeout = ctReceiveTimeout
            _TcpClient.NoDelay = True
            ' Remote address and port as text, read by the caller through Point_Distant.
            _Point_Distant = _TcpClient.Client.RemoteEndPoint.ToString
        Catch
            Exit Sub
        End Try

        _NetworkStream = _TcpClient.GetStream()

    End Sub

    '--------------------------------------------------------------------------------------------
    '               ARRET DES CONNECTIONS TCP/IP AU SERVEUR
    '--------------------------------------------------------------------------------------------
    Public Sub Stop_listener()

        ' Each object is closed in its own Try so one failure does not keep the others open; the
        ' fields are then cleared so Start_listener can be called again.
        If Not _NetworkStream Is Nothing Then
            Try
                _NetworkStream.Flush()
                _NetworkStream.Close()
                _NetworkStream.Dispose()
            Catch
            End Try
        End If

        If Not _TcpClient Is Nothing Then
            Try
                _TcpClient.Close()
            Catch
            End Try
        End If

        If Not _TcpListener Is Nothing Then
            Try
                _TcpListener.Stop()
            Catch
            End Try
        End If

        _NetworkStream = Nothing
        _TcpClient = Nothing
        _TcpListener = Nothing

    End Sub

    '--------------------------------------------------------------------------------------------
    '          LECTURE DE LA DEMANDE D'UN CLIENT
    '-------------------------------------------------------------------------------------------- 
    Public Function Lire_Demande_Client(ByRef p_Demande_Client As String) As Boolean

        Dim readed As String = ""
        Dim bytesReaded As Byte()
        Dim Nb_Bytes_Readed As Integer = 0
        Dim Client_Request_flag As Boolean = False
        Dim Can_Read As Boolean = False
        Dim dec As Decoder = Nothing

        p_Demande_Client = ""
        Dim i As Integer = 1

        ' The outer loop waits for a readable stream, checking up to ctNb_boucle_essai times with
        ' 500 ms sleeps; once readable it does one read pass and leaves.
        Do

            Try
                ' Wrapped because the stream is Nothing when no client was accepted; that case
                ' returns False.
                Can_Read = _NetworkStream.CanRead
            Catch
                Exit Do

            End Try

            If Can_Read Then
                Do

                    ' Réinitialisation du buffer de lecture
                    bytesReaded = New Byte(ctReceiveBufferSize - 1) {}

                    Try
                        ' The count is the client's ReceiveBufferSize, which
                        ' Attente_Demande_Client set to the same 1024 as the array length.
                        Nb_Bytes_Readed = _NetworkStream.Read(bytesReaded, 0, _TcpClient.ReceiveBufferSize)
                    Catch
                        ' A read failure ends reading; text already read stays in
                        ' p_Demande_Client.
                        Exit Do
                    End Try

                    ' Zero bytes means the client closed; nothing is added, and if it was the
                    ' first read the method returns False.
                    If Nb_Bytes_Readed > 0 Then
                        Client_Request_flag = True
                        Dim enc As Encoding = Encoding.GetEncoding(_CodePageData)
                        ' One decoder for the whole call, created on the first data, so a
                        ' character split between two reads is completed.
                        If dec Is Nothing Then dec = enc.GetDecoder()
                        ' Only the bytes read are decoded; the decoder keeps a character split
                        ' across reads until its remaining bytes arrive.
                        Dim chars As Char() = New Char(dec.GetCharCount(bytesReaded, 0, Nb_Bytes_Readed)) {}
                        Dim nbChars As Integer = dec.GetChars(bytesReaded, 0, Nb_Bytes_Readed, chars, 0)
                        readed = New String(chars, 0, nbChars)
                        p_Demande_Client = p_Demande_Client & readed
                    End If

                Loop While _NetworkStream.DataAvailable

                ' Leaves after one read pass, whatever its outcome.
                Exit Do
            Else
                Thread.Sleep(500)
            End If

            i = i + 1

        Loop While i <= ctNb_boucle_essai

        ' True when at least one byte was read, even if a later read failed.
        Lire_Demande_Client = Client_Request_flag

    End Function

    '--------------------------------------------------------------------------------------------
    '          ENVOI DE LA REPONSE DU SERVEUR
    '-------------------------------------------------------------------------------------------- 
    Public Sub Envoi_Reponse_Serveur(ByVal p_Reponse_Serveur As String)

        Dim enc As Encoding = Encoding.GetEncoding(_CodePageData)
        Dim bytesSent As Byte() = enc.GetBytes(p_Reponse_Serveur)

        Dim i As Integer = 1

        Do

            ' Write errors are not caught here and reach the caller; if the stream never becomes
            ' writable within the tries, the method returns without sending anything.
            If _NetworkStream.CanWrite Then

                _NetworkStream.Write(bytesSent, 0, bytesSent.Length)
                Exit Do
            Else
                Thread.Sleep(500)
            End If

            i = i + 1

        Loop While i <= ctNb_boucle_essai

    End Sub

    Public Sub Set_Numero_Port_TSE(ByVal p_Numero_Port As Object)

        Dim Numero_port_suffix As Integer
        Dim session_name As String
        Dim index As Integer

        ' The argument goes through CInt, so a number or numeric string is accepted and anything
        ' else throws.
        _Numero_Port = CInt(p_Numero_Port)

        Try
            session_name = My.Application.GetEnvironmentVariable("SESSIONNAME")
        Catch ex As ArgumentException
            session_name = ""
        End Try

        If session_name <> "" Then
            index = session_name.LastIndexOf("#")
            ' Same rule as the client side: base 5000 with SESSIONNAME "RDP-Tcp#2" listens on
            ' 5002, and a name without "#" keeps 5000.
            If index > 0 Then
                Numero_port_suffix = CInt(Val(session_name.Substring(index + 1)))
                _Numero_Port = _Numero_Port + Numero_port_suffix
            End If
        End If

    End Sub

    Public Property Numero_Port() As String
        Get
            Return CStr(_Numero_Port)
        End Get
        Set(ByVal Value As String)
            ' CInt throws InvalidCastException on non-numeric text; the new port only takes effect
            ' at the next Start_listener.
            _Numero_Port = CInt(Value)
        End Set
    End Property

    Public Property CodePageData() As String
        Get
            Return _CodePageData
        End Get
        Set(ByVal Value As String)
            _CodePageData = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing before Start_listener and after Stop_listener.
    ''' </summary>
    Public ReadOnly Property tcpListener() As TcpListener
        Get
            Return _TcpListener
        End Get
    End Property

    Public ReadOnly Property Point_Distant() As String
        Get
            ' Empty while waiting for a client or when the last accept failed.
            Return _Point_Distant
        End Get
    End Property

End Class
