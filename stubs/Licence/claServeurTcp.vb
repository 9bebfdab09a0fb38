Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Listener on 127.0.0.1 shared by the stand-ins (licence server, update server): each connection
''' accepted is handed to f_Servir on a background thread, then closed.
''' </summary>
Public MustInherit Class claServeurTcp

    Private _oEcouteur As TcpListener

    Protected Sub New(ByVal p_Port As Integer)
        _oEcouteur = New TcpListener(IPAddress.Loopback, p_Port)
    End Sub

    ''' <summary>
    ''' Port listened to; with 0 given to New, the one the system chose.
    ''' </summary>
    Public ReadOnly Property Port() As Integer
        Get
            Return CType(_oEcouteur.LocalEndpoint, IPEndPoint).Port
        End Get
    End Property

    Public Sub Demarrer()
        _oEcouteur.Start()
        Dim l_Thread As New Thread(AddressOf f_Ecouter)
        l_Thread.IsBackground = True
        l_Thread.Start()
    End Sub

    Public Sub Arreter()
        _oEcouteur.Stop()
    End Sub

    Protected MustOverride Sub f_Servir(ByVal p_Flux As NetworkStream)

    Private Sub f_Ecouter()
        Dim l_Client As TcpClient
        Do
            Try
                l_Client = _oEcouteur.AcceptTcpClient()
            Catch
                ' Arreter closes the listener.
                Return
            End Try
            Try
                f_Servir(l_Client.GetStream())
            Catch ex As Exception
                Console.Error.WriteLine(ex.Message)
            Finally
                l_Client.Close()
            End Try
        Loop
    End Sub

End Class
