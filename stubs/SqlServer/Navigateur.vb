' =====================================================================================================
' STAND-IN FOR THE SQL SERVER BROWSER (part of the SQL Server stand-in; test and development use only).
' A client given MACHINE\INSTANCE asks UDP port 1434 of MACHINE for the instance's TCP port (SSRP,
' CLNT_UCAST_INST) and gets SVR_RESP "ServerName;...;InstanceName;...;tcp;PORT;;". Each stand-in started
' with an instance name writes INSTANCE -> PORT in a folder shared by the stand-ins of this machine
' (<temp>/sqlserver-standin-instances); the one that holds UDP 1434 answers from it, the others wait and
' take over when it stops. An instance whose port no longer answers is forgotten.
' =====================================================================================================
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Public Class claNavigateur

    Private Const ctPortNavigateur As Integer = 1434
    Private Shared ReadOnly _Dossier As String = Path.Combine(Path.GetTempPath(), "sqlserver-standin-instances")

    ''' <summary>Déclare l'instance de ce remplaçant et répond au navigateur dès que le port UDP est libre.</summary>
    Public Shared Sub Demarrer(ByVal p_Instance As String, ByVal p_Port As Integer)
        Directory.CreateDirectory(_Dossier)
        ' Les instances des remplaçants arrêtés sont oubliées
        For Each l_Fichier In Directory.GetFiles(_Dossier)
            f_Port(Path.GetFileName(l_Fichier))
        Next
        File.WriteAllText(Path.Combine(_Dossier, p_Instance.ToUpperInvariant), p_Port.ToString)
        Dim l_Fil As New Threading.Thread(AddressOf Ecouter)
        l_Fil.IsBackground = True
        l_Fil.Start()
    End Sub

    Private Shared Sub Ecouter()
        Dim l_Udp As UdpClient = Nothing
        Do While l_Udp Is Nothing
            Try
                l_Udp = New UdpClient(New IPEndPoint(IPAddress.Any, ctPortNavigateur))
            Catch ex As SocketException
                ' Un autre remplaçant répond : on prendra sa place quand il s'arrêtera
                Threading.Thread.Sleep(500)
            End Try
        Loop
        Do
            Dim l_Client As New IPEndPoint(IPAddress.Any, 0)
            Dim l_Demande As Byte() = l_Udp.Receive(l_Client)
            ' CLNT_UCAST_INST : 0x04 puis le nom de l'instance, terminé ou non par un zéro
            If l_Demande.Length < 2 OrElse l_Demande(0) <> 4 Then Continue Do
            Dim l_Instance As String = Encoding.ASCII.GetString(l_Demande, 1, l_Demande.Length - 1).TrimEnd(ChrW(0)).ToUpperInvariant
            Dim l_Port As Integer = f_Port(l_Instance)
            If l_Port = 0 Then Continue Do
            Dim l_Texte As Byte() = Encoding.ASCII.GetBytes("ServerName;" & Environment.MachineName & ";InstanceName;" & l_Instance & ";IsClustered;No;Version;10.0.0.0;tcp;" & l_Port & ";;")
            Dim l_Reponse(l_Texte.Length + 2) As Byte
            l_Reponse(0) = 5 ' SVR_RESP, puis la longueur du texte
            BitConverter.GetBytes(CUShort(l_Texte.Length)).CopyTo(l_Reponse, 1)
            l_Texte.CopyTo(l_Reponse, 3)
            l_Udp.Send(l_Reponse, l_Reponse.Length, l_Client)
        Loop
    End Sub

    ''' <summary>Port TCP d'une instance déclarée dont le remplaçant répond encore, sinon 0.</summary>
    Private Shared Function f_Port(ByVal p_Instance As String) As Integer
        Dim l_Fichier As String = Path.Combine(_Dossier, p_Instance)
        If p_Instance.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 OrElse Not File.Exists(l_Fichier) Then Return 0
        Dim l_Port As Integer
        Try
            l_Port = Integer.Parse(File.ReadAllText(l_Fichier))
            Using l_Essai As New TcpClient
                l_Essai.Connect(IPAddress.Loopback, l_Port)
            End Using
            Return l_Port
        Catch ex As FormatException
            Return 0 ' en cours d'écriture par son remplaçant
        Catch ex As SocketException
            File.Delete(l_Fichier)
            Return 0
        End Try
    End Function

End Class
