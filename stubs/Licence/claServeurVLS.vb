Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports CalreVo.Kernel

''' <summary>
''' Stand-in for the licence server (Volume Licence Server) questioned by claClientVLS. It listens
''' on 127.0.0.1 and reads each request as claProtocoleClientVLS writes it: "04" protocol, "4"
''' product, four hexadecimal characters that make the key, then the request encrypted with that
''' key. It always refuses: the reply, encrypted with the key of the request, is error 0604 (no
''' licence found on the server), so the client shows its message and gets no options.
''' </summary>
Public Class claServeurVLS
    Inherits claServeurTcp

    Private Const ENTETE_DEMANDE As String = "044"
    Private Const SUFFIXE_CLE As String = "EGKJ"
    Private Const CODE_REFUS As String = "0604"

    Public Sub New(ByVal p_Port As Integer)
        MyBase.New(p_Port)
    End Sub

    ''' <summary>
    ''' A connection may carry several requests, each written at once by the client, which then
    ''' waits for the reply; it ends when the client closes it.
    ''' </summary>
    Protected Overrides Sub f_Servir(ByVal p_Flux As NetworkStream)
        Dim l_Tampon(1023) As Byte
        Dim l_Lus As Integer
        Dim l_Demande As String
        Dim l_Reponse As String
        Do
            l_Lus = p_Flux.Read(l_Tampon, 0, l_Tampon.Length)
            If l_Lus = 0 Then Return
            l_Demande = Encoding.ASCII.GetString(l_Tampon, 0, l_Lus)
            Do While p_Flux.DataAvailable
                l_Lus = p_Flux.Read(l_Tampon, 0, l_Tampon.Length)
                l_Demande &= Encoding.ASCII.GetString(l_Tampon, 0, l_Lus)
            Loop
            l_Reponse = f_Refuser(l_Demande)
            If l_Reponse Is Nothing Then Return
            Dim l_Octets As Byte() = Encoding.ASCII.GetBytes(l_Reponse)
            p_Flux.Write(l_Octets, 0, l_Octets.Length)
        Loop
    End Sub

    ''' <summary>
    ''' Nothing, which ends the connection, for a request that does not follow the protocol.
    ''' </summary>
    Private Function f_Refuser(ByVal p_Demande As String) As String
        If p_Demande.Length < 8 OrElse Not p_Demande.StartsWith(ENTETE_DEMANDE) Then Return Nothing

        Dim l_Crypto As New ClaCryptographie(eDomaineCrypto.client_serveur, p_Demande.Substring(3, 4) & SUFFIXE_CLE)
        Dim l_Code As String = "?"
        If l_Crypto.DecrypteChaine(p_Demande.Substring(7)) Then l_Code = Left(l_Crypto.ChaineDecryptee, 3)
        Console.WriteLine("Demande " & l_Code & " : refusée (" & CODE_REFUS & ")")

        If Not l_Crypto.EncrypteChaine(CODE_REFUS) Then Return Nothing
        Return l_Crypto.ChaineEncryptee
    End Function

End Class

Module Programme

    ''' <summary>
    ''' ServeurVLS.exe [port], 17000 (the client's default port) when none is given.
    ''' </summary>
    Sub Main(ByVal p_Arguments As String())
        Dim l_Port As Integer = If(p_Arguments.Length > 0, CInt(p_Arguments(0)), 17000)
        Dim l_Serveur As New claServeurVLS(l_Port)
        l_Serveur.Demarrer()
        Console.WriteLine("Serveur de licences (refus) sur 127.0.0.1:" & l_Serveur.Port)
        Thread.Sleep(Timeout.Infinite)
    End Sub

End Module
