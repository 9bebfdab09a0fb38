Option Strict On
Option Explicit On

Public Class claProtocoleClientVMC

    ' indicateur de codage de la demande
    ' 0 =  non codé
    ' 1 = codé (cryptage + crc)
    Private _Cryptage As Boolean    ' true = Crypto en cours !

    Private _Code_Logiciel As String    ' code logiciel sur 2 caractères (pour le traitement de la réponse)
    Private _Code_Demande As String     ' code demande sur 3 caractères
    Private _Arguments As String        ' arguments sous forme de chaine de caractères

    Private _Demande_Client As String   ' demande du client = demande codée du logiciel
    Private _Reponse_Serveur As String  ' réponse serveur décodée
    '----------------------------------------------------------------
    Private Const CODE_PROTOCOLE As String = "03"   ' Code de version du procole

    Private Const CODE_RETOUR_OK As String = "OK_"
    Private Const CODE_RETOUR_ERREUR As String = "ERROR_"
    Private Const CODE_RETOUR_WARNING As String = "WARNING_"
    '----------------------------------------------------------------
    Private _Code_Erreur As String = ""
    Private _Message_Erreur As String = ""
    Private _Message_Erreur_Protocole As String
    '----------------------------------------------------------------
    Private _Reponse_Erreur As Boolean = False
    Private _Reponse_Warning As Boolean = False
    '-----------------------------------------------------------------
    ' GESTION DU CRYPTAGE
    Private _Crypto As ClaCryptographie
    Private _Cle4_Crypto_Demande As String ' clé envoyée par le client en début de demande

    Private _oLocal As ClaLocalisation


    ''' <summary>
    ''' Constructeur de la class claProtocoleClientVMC
    ''' </summary>
    ''' <param name="p_Code_Logiciel">Code logicial du client (2 caractères)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal p_Code_Logiciel As String, ByVal p_Local As ClaLocalisation)
        _oLocal = p_Local
        '-------------------------
        _Code_Logiciel = p_Code_Logiciel
        _Code_Demande = ""
        _Arguments = ""
        '-------------------------
        _Demande_Client = ""
        _Reponse_Serveur = ""
        '-------------------------
        _Cryptage = False
        '-------------------------
        _Cle4_Crypto_Demande = ""
        '-------------------------
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Message_Erreur_Protocole = _oLocal.GetText("_#0000", "Erreur Protocole Volume Media Center")
    End Sub

    Public ReadOnly Property Demande_Client() As String
        Get
            Return _Demande_Client
        End Get
    End Property

    Public ReadOnly Property Reponse_Serveur() As String
        Get
            Return _Reponse_Serveur
        End Get
    End Property

    Public ReadOnly Property Code_Erreur() As String
        Get
            Return _Code_Erreur
        End Get
    End Property

    Public ReadOnly Property Message_Erreur() As String
        Get
            Return _Message_Erreur
        End Get
    End Property

    Public ReadOnly Property Reponse_Erreur() As Boolean
        Get
            Return _Reponse_Erreur
        End Get
    End Property

    Public ReadOnly Property Reponse_Warning() As Boolean
        Get
            Return _Reponse_Warning
        End Get
    End Property

    Public Function Format_Demande_Tableur_Nouveau_Document() As Boolean
        Return Format_Demande_Client("100", "NEW")
    End Function

    Public Function Format_Demande_Tableur_Fin_Document() As Boolean
        Return Format_Demande_Client("101", "AFF")
    End Function

    Public Function Format_Demande_Test_Connexion() As Boolean
        Return Format_Demande_Client("000", "")
    End Function

    ''' <summary>
    ''' Cette fonction Formate la demande client (cryptage éventuel)
    ''' </summary>
    ''' <param name="p_Code_Demande">Code de la demande du client</param><remarks></remarks>
    Public Function Format_Demande_Client(ByVal p_Code_Demande As String, _
                                          ByVal p_Arguments As String) As Boolean
        '------------------------------------------------------------------
        _Code_Demande = p_Code_Demande
        _Demande_Client = ""
        _Cle4_Crypto_Demande = ""
        _Reponse_Serveur = ""
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Reponse_Erreur = False
        _Reponse_Warning = False
        '------------------------------------------------------------------
        If p_Code_Demande.Length <> 3 Then
            _Code_Erreur = "E#0721"
            _Message_Erreur = _Message_Erreur_Protocole
            Return False
        End If
        '-----------------------------------------------------------------------
        _Demande_Client = p_Code_Demande & p_Arguments
        '-----------------------------------------------------------------------
        If _Cryptage Then
            If f_Crypter_Demande() = False Then
                _Code_Erreur = "E#0723"
                _Message_Erreur = _Message_Erreur_Protocole
                Return False
            End If
        Else
            _Demande_Client = "0" & _Demande_Client ' flag pour indiquer que la demande n'est pas cryptée
        End If

        _Demande_Client = CODE_PROTOCOLE & _Code_Logiciel & _Demande_Client
        Return True
    End Function

    ''' <summary>
    ''' Fonction de gestion de la réponse serveur
    ''' </summary>
    ''' <param name="p_Reponse_Serveur">Reponse du serveur (br), encapsulée car cryptée ou non</param>
    ''' <returns>True si réponse du serveur correspond à une demande correcte.</returns>
    ''' <remarks></remarks>
    Public Function Gestion_Reponse_Serveur(ByRef p_Reponse_Serveur As String) As Boolean
        '-------------
        _Reponse_Serveur = ""
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Reponse_Warning = False
        _Reponse_Erreur = False
        '-------------
        _Reponse_Warning = False
        '-----------------------------------------------------------------------------
        If _Cryptage Then
            ' réponse cryptée : décryptage puis décodage
            If f_Decrypter_Reponse(p_Reponse_Serveur) = False Then
                _Code_Erreur = "E#0724"
                _Message_Erreur = _Message_Erreur_Protocole
                _Reponse_Erreur = True
                Return False
            End If
        Else
            ' réponse non cryptée donc pas de vérification CRC
            ' mais : contrôle du caractère non crypté
            If p_Reponse_Serveur.StartsWith("0") = False Then
                _Code_Erreur = "E#0725"
                _Message_Erreur = _Message_Erreur_Protocole
                _Reponse_Erreur = True
                Return False
            Else
                ' réponse au format clair simple
                _Reponse_Serveur = p_Reponse_Serveur.Substring(1)
            End If
        End If
        If _Reponse_Serveur.StartsWith(CODE_RETOUR_OK) Then
            '-----------------------------------------------------------------
            ' la réponse indique que la demande a été acceptée par le serveur
            ' et que le traitement serveur s'est correctement effectué,
            '-----------------------------------------------------------------
            Return True
        End If
        '-----------------------------------------------------------------------------
        ' message de type : ERROR_#ID Elément Message_Erreur
        '-----------------------------------------------------------------------------
        Dim index As Integer = _Reponse_Serveur.IndexOf(" "c)
        If index > -1 AndAlso index < (_Reponse_Serveur.Length - 1) Then
            _Code_Erreur = _Reponse_Serveur.Substring(0, index)
            _Message_Erreur = _Reponse_Serveur.Substring(index + 1)
        Else
            _Code_Erreur = _Reponse_Serveur.TrimEnd()
            _Message_Erreur = ""
        End If
        If _Code_Erreur.StartsWith(CODE_RETOUR_WARNING) AndAlso _Code_Erreur.Length > CODE_RETOUR_WARNING.Length Then
            _Code_Erreur = "E#" & _Code_Erreur.Substring(CODE_RETOUR_WARNING.Length)
            _Reponse_Warning = True
        ElseIf _Code_Erreur.StartsWith(CODE_RETOUR_ERREUR) AndAlso _Code_Erreur.Length > CODE_RETOUR_ERREUR.Length Then
            _Code_Erreur = "E#" & _Code_Erreur.Substring(CODE_RETOUR_ERREUR.Length)
            _Reponse_Erreur = True
        Else
            _Reponse_Erreur = True
        End If
        '----------------------------------------------------------------------------
        Return False
    End Function

    Private Function f_Reponse_Logiciel() As Boolean
        '--------------------------------------------------------------------------------
        ' Contrôles propres au logiciel, si besoin
        '--------------------------------------------------------------------------------
        Return False
    End Function

    Private Function f_Crypter_Demande() As Boolean
        '--------------------------------------------------------------------------------
        Dim Cle_Cryptage As String

        _Cle4_Crypto_Demande = NumerationTools.Generer_Chaine_Hexa_Aleatoire_Random(4)
        Cle_Cryptage = _Cle4_Crypto_Demande & "EGKJ"
        _Crypto = New ClaCryptographie(eDomaineCrypto.client_serveur, Cle_Cryptage)
        If _Crypto.EncrypteChaine(_Demande_Client) Then
            _Demande_Client = "1" & _Cle4_Crypto_Demande & _Crypto.ChaineEncryptee ' flag pour indiquer que la demande est cryptée
            Return True
        End If
        Return False
        '--------------------------------------------------------------------------------
    End Function

    Private Function f_Decrypter_Reponse(ByRef p_Reponse As String) As Boolean
        '--------------------------------------------------------------------------------
        Dim Cle4 As String
        ' test si reponse cryptée
        If p_Reponse.StartsWith("1") = False Then
            Return False
        End If
        ' dépouillement de l'en tête
        Cle4 = p_Reponse.Substring(1, 4)
        If Cle4 <> _Cle4_Crypto_Demande Then
            Return False
        End If
        ' envoi à la réponse
        If _Crypto IsNot Nothing Then
            If _Crypto.DecrypteChaine(p_Reponse.Substring(5)) Then
                _Reponse_Serveur = _Crypto.ChaineDecryptee
                Return True
            End If
        End If
        Return False
        '--------------------------------------------------------------------------------
    End Function


End Class
