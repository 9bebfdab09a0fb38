Imports System.Security.Cryptography
Imports System.IO
''' <summary>
''' Wraps a single TripleDES provider whose key and IV are fixed by the constructor; EncrypteChaine
''' and DecrypteChaine return True or False and leave their text result in ChaineEncryptee or
''' ChaineDecryptee, or the exception text in ErrorMsg.
''' </summary>
Public Class ClaCryptographie

#Region " Attributs "

    Private _TDES_SP As TripleDESCryptoServiceProvider
    Private _chaine_encryptee As String = ""
    Private _chaine_decryptee As String = ""
    ''' <summary>
    ''' Written only in the Catch blocks and never cleared, so after a success it may still hold an
    ''' older failure; read it only after a call has returned False.
    ''' </summary>
    Private _ErrorMsg As String = ""

#End Region

#Region " Propriétés "

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    Public ReadOnly Property ChaineEncryptee() As String
        Get
            Return _chaine_encryptee
        End Get
    End Property

    Public ReadOnly Property ChaineDecryptee() As String
        Get
            Return _chaine_decryptee
        End Get
    End Property

    Public ReadOnly Property TDES_SP() As TripleDESCryptoServiceProvider
        Get
            Return _TDES_SP
        End Get
    End Property

#End Region

#Region " Méthodes "

    ''' <summary>
    ''' Derives a 24-character key from an eight-character secret and uses a fixed eight-character
    ''' IV; any other secret length throws ArgumentException before anything is built.
    ''' </summary>
    Public Sub New(ByVal p_DomaineCrypto As eDomaineCrypto, ByVal p_Cle8 As String)

        Dim oTripleDesKey As String
        Dim oTripleDesIV As String

        ' Vérification longueur clé 8 caractères
        If p_Cle8.Length <> 8 Then
            Throw New ArgumentException("[Internal error] Longueur clé erronée !", "p_Cle8")
        End If

        ' Clé de cryptage spécifique
        Select Case p_DomaineCrypto
            Case eDomaineCrypto.client_serveur
                ' The pieces below total 24 characters (6 + 5 + 3 + 3 + 7) and use each character
                ' of p_Cle8 once, in a fixed shuffled order; with ASCII input UTF-8 gives 24
                ' bytes, the three-key TripleDES size.
                oTripleDesKey = p_Cle8(3) & "PHKA" & p_Cle8(1)
                oTripleDesKey &= "PHB" & p_Cle8(7) & p_Cle8(2)
                oTripleDesKey &= "PH" & p_Cle8(6)
                oTripleDesKey &= "P" & p_Cle8(0) & p_Cle8(4)
                oTripleDesKey &= "PHC" & p_Cle8(5) & "PH="
                oTripleDesIV = "PLACEHIV"
            Case Else
                MsgBox("[Internal error] Domaine Crypto erroné !")
                Exit Sub
        End Select

        ' Ce n'est pas très original, mais c'est ce qui marche :)
        _TDES_SP = New TripleDESCryptoServiceProvider
        ' The provider's Key setter accepts only 16 or 24 bytes, so characters that take several
        ' bytes in UTF-8 make this line throw.
        _TDES_SP.Key = System.Text.Encoding.UTF8.GetBytes(oTripleDesKey)
        _TDES_SP.IV = System.Text.Encoding.UTF8.GetBytes(oTripleDesIV)

    End Sub

    ''' <summary>
    ''' Lengths are checked in characters; the provider then checks the UTF-8 byte counts, 24 for
    ''' the key and 8 for the IV to match the 64-bit block.
    ''' </summary>
    Public Sub New(ByVal p_Cle24 As String, ByVal p_Vecteur8 As String)

        ' Vérification longueur clé 24 caractères
        If p_Cle24.Length <> 24 Then
            MsgBox("[Internal error] Longueur clé erronée !")
            Exit Sub
        End If

        ' Vérification longueur vecteur 8 caractères
        If p_Vecteur8.Length <> 8 Then
            MsgBox("[Internal error] Longueur vecteur erronée !")
            Exit Sub
        End If

        ' Initialisations
        _TDES_SP = New TripleDESCryptoServiceProvider

        ' Ce n'est pas très original, mais c'est ce qui marche :)
        _TDES_SP.Key = System.Text.Encoding.UTF8.GetBytes(p_Cle24)
        _TDES_SP.IV = System.Text.Encoding.UTF8.GetBytes(p_Vecteur8)

    End Sub

    ''' <summary>
    ''' Encrypts the UTF-8 bytes with the provider defaults, CBC mode and PKCS7 padding, and returns
    ''' Base64 text; a 5-byte input pads to one 8-byte block and gives 12 Base64 characters, and an
    ''' empty string still gives one full padding block.
    ''' </summary>
    Public Function EncrypteChaine(ByVal p_chaine_a_encrypter As String) As Boolean

        ' Both results are cleared first so neither property keeps a value from an earlier call
        ' when this one fails.
        _chaine_decryptee = ""
        _chaine_encryptee = ""

        Try

            Dim oEncrypteur As ICryptoTransform
            Dim myBytes() As Byte
            Dim vCryptoStream As CryptoStream
            oEncrypteur = _TDES_SP.CreateEncryptor(_TDES_SP.Key, _TDES_SP.IV)

            ' Chaîne à coder en binaire
            myBytes = System.Text.Encoding.UTF8.GetBytes(p_chaine_a_encrypter)

            ' Résultat encrypté
            Dim vEncryptedStream As New MemoryStream
            vCryptoStream = New CryptoStream(vEncryptedStream, oEncrypteur, CryptoStreamMode.Write)
            vCryptoStream.Write(myBytes, 0, myBytes.Length)
            ' Writes the padded last block; without it the output lacks its final bytes. ToArray
            ' below still works after Close has closed the MemoryStream.
            vCryptoStream.FlushFinalBlock()
            vCryptoStream.Close()
            _chaine_encryptee = System.Convert.ToBase64String(vEncryptedStream.ToArray)
            Return True

        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Reverses EncrypteChaine: Base64 to bytes, decrypt, then UTF-8 text; invalid Base64, or data
    ''' made with another key or IV that fails the padding check, throws inside the Try and gives
    ''' False.
    ''' </summary>
    Public Function DecrypteChaine(ByVal p_chaine_a_decrypter As String) As Boolean

        _chaine_decryptee = ""
        _chaine_encryptee = ""

        Try

            Dim vDecrypteur As ICryptoTransform
            Dim myBytes() As Byte
            Dim vCryptoStream As CryptoStream
            vDecrypteur = _TDES_SP.CreateDecryptor(_TDES_SP.Key, _TDES_SP.IV)

            ' Résultat encrypté
            myBytes = System.Convert.FromBase64String(p_chaine_a_decrypter)

            ' Chaîne à décoder en binaire
            Dim vEncryptedStream As New MemoryStream
            vCryptoStream = New CryptoStream(vEncryptedStream, vDecrypteur, CryptoStreamMode.Write)
            vCryptoStream.Write(myBytes, 0, myBytes.Length)
            vCryptoStream.FlushFinalBlock()
            vCryptoStream.Close()
            _chaine_decryptee = System.Text.Encoding.UTF8.GetString(vEncryptedStream.ToArray)
            Return True

        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

End Class
