' Connects as a TCP client to a host and port, sends text requests and reads the replies, turning
' strings into bytes and back with a configurable code page. Connexion_Serveur must succeed before
' Envoi_Demande_Client or Lire_Reponse_Serveur, since both use the stream it opens;
' Deconnexion_Serveur releases both objects. Connect, send and read each make up to Nb_Essais
' tries, sleeping Pause_Entre_Essais seconds between tries, and keep the text of the last caught
' exception in Exception. While connecting, a timer closes the client when an attempt runs past
' Timeout seconds, which makes a blocked Connect throw so the loop moves on.
Imports System
Imports System.Threading
Imports System.Text
Imports System.Net.Sockets
Imports System.Timers


Public Class ClaTcpClient

    Private _Nom_Serveur As String
    Private _Numero_port As Integer
    ''' <summary>
    ''' Name passed to Encoding.GetEncoding on every send and read; both ends must use the same code
    ''' page for text to come back unchanged.
    ''' </summary>
    Private _CodePageData As String = "Windows-1252"
    Private _TcpClient As TcpClient
    Private _NetworkStream As NetworkStream
    ''' <summary>
    ''' Full text of the last caught exception, cleared at the start of connect, send and read;
    ''' empty means that operation caught nothing.
    ''' </summary>
    Private _Exception As String = ""
    Private _ConnexionTimer As Timers.Timer
    ''' <summary>
    ''' In seconds; multiplied by 1000 for both the connect watchdog interval and the socket
    ''' ReceiveTimeout, which are in milliseconds.
    ''' </summary>
    Private _Timeout As Integer = 5
    ''' <summary>
    ''' Seconds slept before each try after the first; the first try never waits.
    ''' </summary>
    Private _Pause_Entre_Essais As Integer = 1
    ''' <summary>
    ''' Maximum tries for connect, send and read; with 0 or less no try is made and each of them
    ''' returns False.
    ''' </summary>
    Private _Nb_Essais As Integer = 5

    '--------------------------------------------------------------------------------------------
    '                          DEFINITIONS DES CONSTANTES PRIVEES
    '--------------------------------------------------------------------------------------------
    Private Const ctSendBufferSize As Integer = 1024
    ''' <summary>
    ''' Zero means Write has no timeout and may block until the socket accepts the data.
    ''' </summary>
    Private Const ctSendTimeout As Integer = 0
    Private Const ctReceiveBufferSize As Integer = 1024


    '--------------------------------------------------------------------------------------------
    '                   DEFINITION DES EVENEMENTS PRIVES
    '--------------------------------------------------------------------------------------------
    Private Sub Evt_ConnexionTimer_Elapsed(ByVal sender As Object, ByVal e As ElapsedEventArgs)

        ' The Enabled check skips the work when Connexion_Serveur already stopped the timer before
        ' this tick was handled. Closing the client aborts a Connect still blocked in the current
        ' attempt, so it throws and counts as a failed try.
        If _ConnexionTimer.Enabled Then
            Try
                _TcpClient.Close()
            Catch ex As Exception
            End Try

            ' The timer auto-resets by default, so it is stopped to keep it from firing again
            ' before the next attempt restarts it.
            _ConnexionTimer.Stop()

        End If

    End Sub


    '--------------------------------------------------------------------------------------------
    '                       CONNEXION TCP/IP A UN SERVEUR
    '--------------------------------------------------------------------------------------------
    Public Function Connexion_Serveur() As Boolean

        Dim Returned_Code As Boolean = False

        _Exception = ""
        _NetworkStream = Nothing

        ' Démarrage d'un timer de secours en cas de dépassement de délais
        _ConnexionTimer = New Timers.Timer
        AddHandler _ConnexionTimer.Elapsed, AddressOf Me.Evt_ConnexionTimer_Elapsed
        ' Example: Timeout 5 gives a 5000 ms limit per attempt.
        _ConnexionTimer.Interval = _Timeout * 1000

        Dim i As Integer

        For i = 1 To _Nb_Essais

            If i > 1 Then
                Thread.Sleep(_Pause_Entre_Essais * 1000)
            End If

            ' Started before each attempt so every Connect gets the full interval.
            _ConnexionTimer.Start()

            ' Démarrage connexion sur socket tcp/ip
            Try

                ' A closed or failed TcpClient cannot connect again, so each attempt discards the
                ' previous one and builds a fresh instance.
                If _TcpClient IsNot Nothing Then
                    _TcpClient.Close()
                End If
                _TcpClient = New TcpClient
                _TcpClient.SendBufferSize = ctSendBufferSize
                _TcpClient.SendTimeout = ctSendTimeout
                _TcpClient.ReceiveBufferSize = ctReceiveBufferSize
                ' Reads wait at most Timeout seconds; after that Read throws and
                ' Lire_Reponse_Serveur counts a failed try.
                _TcpClient.ReceiveTimeout = _Timeout * 1000
                _TcpClient.NoDelay = True
                _TcpClient.Connect(_Nom_Serveur, _Numero_port)
                _Exception = ""
                Returned_Code = True

            Catch ex As Exception
                _Exception = ex.ToString()

            End Try

            ' Stopped after every attempt, success or not, so a late tick cannot close a client
            ' that has just connected.
            If _ConnexionTimer.Enabled Then
                _ConnexionTimer.Stop()
            End If

            If Returned_Code Then
                Exit For
            End If

        Next

        ' Definition du flux de lecture/ecriture
        If Returned_Code Then
            Try
                ' The stream is taken only after a successful connect; if that fails the client is
                ' released so no half-open state remains.
                _NetworkStream = _TcpClient.GetStream
            Catch ex As Exception
                _Exception = ex.ToString()
                Deconnexion_Serveur()
                Returned_Code = False
            End Try
        Else
            ' All tries failed: the fields are cleared so later calls find no client.
            Deconnexion_Serveur()
        End If

        Connexion_Serveur = Returned_Code

    End Function

    '--------------------------------------------------------------------------------------------
    '           DECONNEXION TCP/IP DU SERVEUR
    '--------------------------------------------------------------------------------------------
    Public Sub Deconnexion_Serveur()

        ' Each close has its own Try so a missing or already closed stream does not stop the
        ' client from being closed; with nothing open both fields simply end up Nothing.
        Try
            _NetworkStream.Flush()
            _NetworkStream.Close()
            _NetworkStream.Dispose()
        Catch
        End Try

        Try
            _TcpClient.Close()
        Catch
        End Try

        _NetworkStream = Nothing
        _TcpClient = Nothing

    End Sub

    '--------------------------------------------------------------------------------------------
    '           ENVOI DU MESSAGE D'UN CLIENT AU SERVEUR OU SIMULATEUR
    '--------------------------------------------------------------------------------------------
    Public Function Envoi_Demande_Client(ByVal p_Demande_Client As String, ByRef p_Message_erreur As String) As Boolean

        Dim Returned_Value As Boolean

        _Exception = ""
        p_Message_erreur = ""

        ' Ecriture de la commande dans le flux réseau TCP/IP
        Dim enc As Encoding = Encoding.GetEncoding(_CodePageData)
        ' The request is encoded once, outside the loop, and sent in a single Write with no
        ' terminator or length prefix added.
        Dim bytesSent As Byte() = enc.GetBytes(p_Demande_Client)

        Dim i As Integer

        For i = 1 To _Nb_Essais
            If i > 1 Then
                Thread.Sleep(_Pause_Entre_Essais * 1000)
            End If

            ' When the stream is not writable the try passes without touching Exception, and the
            ' next try sleeps and checks again.
            If _NetworkStream.CanWrite Then
                ' Traitement Cas nominal
                Try
                    _NetworkStream.Write(bytesSent, 0, bytesSent.Length)
                    _Exception = ""
                    Returned_Value = True
                Catch ex As System.Net.Sockets.SocketException
                    _Exception = "Socket Error [" & ex.ErrorCode.ToString & "] " & ex.ToString
                    ' The socket error code is kept in Exception and the write is retried after
                    ' the pause.
                    Continue For
                Catch ex As Exception
                    _Exception = ex.ToString()
                    Continue For
                End Try
                ' Reached only after a Write that did not throw, so this returns True.
                Return Returned_Value
            End If
        Next

        ' Every try failed or found the stream not writable; the detail of the last failure, if
        ' any, is in Exception.
        p_Message_erreur = "Internal Error - ClaTcpClient : Can not Write NetWorkStream"
        Return False

    End Function

    '--------------------------------------------------------------------------------------------
    '           LECTURE DE LA REPONSE DU SERVEUR
    '--------------------------------------------------------------------------------------------
    Public Function Lire_Reponse_Serveur(ByRef p_Reponse_Serveur As String, ByRef p_Message_erreur As String) As Boolean

        Dim Readed As String = ""

        Dim BytesReaded As Byte()
        Dim bytesReadedCount As Integer
        Dim Reply_Flag As Boolean = False

        _Exception = ""
        p_Reponse_Serveur = ""
        p_Message_erreur = ""

        Dim i As Integer

        For i = 1 To _Nb_Essais

            If i > 1 Then
                Thread.Sleep(_Pause_Entre_Essais * 1000)
            End If

            If _NetworkStream.CanRead Then

                Try

                    ' Traitement Cas nominal
                    Dim dec As Decoder = Encoding.GetEncoding(_CodePageData).GetDecoder()

                    ' The reply is taken to end when no more bytes are buffered after a read, so
                    ' data arriving after a gap is left for the next call.
                    Do

                        BytesReaded = New Byte(ctReceiveBufferSize - 1) {}
                        ' Blocks until at least one byte arrives, the server closes (returns 0) or
                        ' ReceiveTimeout elapses (throws).
                        bytesReadedCount = _NetworkStream.Read(BytesReaded, 0, BytesReaded.Length)

                        If bytesReadedCount > 0 Then
                            Reply_Flag = True
                            ' VB array bounds are inclusive, so this holds one char more than
                            ' GetCharCount; nChars gives the real length.
                            Dim chars As Char() = New Char(dec.GetCharCount(BytesReaded, 0, bytesReadedCount)) {}
                            Dim nChars As Integer = dec.GetChars(BytesReaded, 0, bytesReadedCount, chars, 0)
                            ' Only the bytes read are decoded; a character split between two reads
                            ' is kept by the decoder until its last bytes arrive.
                            Readed = New String(chars, 0, nChars)
                            p_Reponse_Serveur = p_Reponse_Serveur & Readed
                        End If

                    Loop While _NetworkStream.DataAvailable

                    ' Reply_Flag stays False only when the first Read returned 0, meaning the
                    ' server closed the connection; this is returned as a failure without another
                    ' try.
                    If Not Reply_Flag Then
                        If p_Reponse_Serveur.Length = 0 Then
                            p_Message_erreur = "Internal Error - ClaTcpClient : Received string is empty"
                        End If
                    End If

                    Return Reply_Flag

                Catch ex As Exception
                    _Exception = ex.ToString()
                    ' A read timeout or socket error lands here, and the next try waits
                    ' Pause_Entre_Essais seconds before reading again.
                    Continue For
                End Try

            End If

        Next

        p_Message_erreur = "Internal Error - ClaTcpClient : Can not Read NetWorkStream"
        Return False

    End Function

    '--------------------------------------------------------------------------------------------
    '                CONNEXION EN MODE TSE
    '--------------------------------------------------------------------------------------------
    Public Sub Set_Numero_Port_TSE(ByVal p_Numero_Port As Integer)

        Dim Numero_port_suffix As Integer
        Dim session_name As String
        Dim index As Integer

        ' The base port is stored first so it stands when no session suffix is found.
        _Numero_port = p_Numero_Port

        Try
            ' GetEnvironmentVariable throws ArgumentException when the variable is not defined,
            ' which is handled like an empty session name.
            session_name = My.Application.GetEnvironmentVariable("SESSIONNAME")
        Catch ex As ArgumentException
            session_name = ""
        End Try

        If session_name <> "" Then
            ' Extraction du suffixe du port et calcul de l'incrémentation du port
            index = session_name.LastIndexOf("#")
            ' Example: base port 5000 and SESSIONNAME "RDP-Tcp#3" give index 7, suffix Val("3") =
            ' 3 and port 5003; a name without "#" such as "Console" keeps 5000, and Val turns a
            ' non-numeric suffix into 0.
            If index > 0 Then
                Numero_port_suffix = CInt(Val(session_name.Substring(index + 1)))
                _Numero_port = _Numero_port + Numero_port_suffix
            End If
        End If

    End Sub


    '--------------------------------------------------------------------------------------------
    '                DEFINITIONS DES PROPRIETES PUBLIQUES
    '--------------------------------------------------------------------------------------------
    Public Property Numero_Port() As String
        Get
            ' Exposed as text; the setter uses CInt, so a non-numeric value throws
            ' InvalidCastException and a decimal string is rounded.
            Return CStr(_Numero_port)
        End Get
        Set(ByVal Value As String)
            _Numero_port = CInt(Value)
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

    Public Property Nom_serveur() As String
        Get
            Return _Nom_Serveur
        End Get
        Set(ByVal Value As String)
            _Nom_Serveur = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this replaces the client that Connexion_Serveur and Deconnexion_Serveur close,
    ''' without changing the stream already taken from the old one.
    ''' </summary>
    Public Property TcpClient() As TcpClient
        Get
            Return _TcpClient
        End Get
        Set(ByVal Value As TcpClient)
            _TcpClient = Value
        End Set
    End Property

    Public ReadOnly Property Exception() As String
        Get
            Return _Exception
        End Get
    End Property

    Public Property Pause_Entre_Essais() As Integer
        Get
            Return _Pause_Entre_Essais
        End Get
        Set(ByVal Value As Integer)
            _Pause_Entre_Essais = Value
        End Set
    End Property


    Public Property Nb_Essais() As Integer
        Get
            Return _Nb_Essais
        End Get
        Set(ByVal Value As Integer)
            _Nb_Essais = Value
        End Set
    End Property

    Public Property Timeout() As Integer
        Get
            Return _Timeout
        End Get
        Set(ByVal Value As Integer)
            _Timeout = Value
        End Set
    End Property

End Class
