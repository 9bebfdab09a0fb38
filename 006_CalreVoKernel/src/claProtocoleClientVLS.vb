''' <summary>
''' Builds request strings for a volume licence server and interprets its replies, reporting
''' failures through Code_Erreur and Message_Erreur instead of exceptions. A caller first calls
''' Format_Demande_Client with a three-character request code; the payload for that code is built,
''' encrypted with a fresh ClaCryptographie behind a random hex prefix, and the constants "04" and
''' "4" are placed in front, giving Demande_Client. After sending it, the caller passes the reply to
''' Gestion_Reponse_Serveur, which decrypts it with that same cryptography instance, splits off the
''' four-character status, and either parses the payload (request "010" fills the linked
''' claClientVLS) or maps the status to a localized message. _Code_Demande, _Cryptage and _Crypto
''' carry state between the two calls, so each reply must be handled by the same instance before the
''' next request is formatted.
''' </summary>
Public Class claProtocoleClientVLS
    Private _Cle_Licence As String
    Private _Code_Demande As String
    Private _Arguments As String
    Private _Demande_Client As String
    Private _Reponse_Serveur As String
    Private _Redemarrage_Session_Necessaire As Boolean
    Private _Saisie_Licence_Necessaire As Boolean
    ''' <summary>
    ''' Holds "E#" plus four digits: E#07xx codes are raised locally, and other values are server
    ''' statuses taken from the reply.
    ''' </summary>
    Private _Code_Erreur As String = ""
    Private _Message_Erreur As String = ""
    Private _Message_Erreur_Protocole As String
    ''' <summary>
    ''' Controls only whether the reply is decrypted. It is reset to True for every request and
    ''' cleared for codes 901 to 904.
    ''' </summary>
    Private _Cryptage As Boolean
    ''' <summary>
    ''' Replaced for every formatted request. Gestion_Reponse_Serveur needs it to decrypt, so a
    ''' reply handled before any successful format fails with E#0724 unless decryption is skipped.
    ''' </summary>
    Private _Crypto As ClaCryptographie
    ''' <summary>
    ''' Left as Nothing by the first constructor. Requests 020, 030 and 040, and the parsing of a
    ''' reply to 010, all read or write this object, so they need the second constructor.
    ''' </summary>
    Private _oClientVLS As claClientVLS
    Private _oLocal As ClaLocalisation

    ''' <summary>
    ''' Sent in clear in front of every encrypted request: "04" followed by "4".
    ''' </summary>
    Private Const CODE_PROTOCOLE As String = "04"
    Private Const CODE_LOGICIEL As String = "4"

    ''' <summary>
    ''' Without a client object the licence key is "", so request 010 sends only its code.
    ''' </summary>
    Public Sub New(ByVal p_Local As ClaLocalisation)
        MyBase.New()
        _oLocal = p_Local
        _oClientVLS = Nothing
        _Cle_Licence = ""
        _Code_Demande = ""
        _Arguments = ""
        _Demande_Client = ""
        _Reponse_Serveur = ""
        _Redemarrage_Session_Necessaire = False
        _Cryptage = True
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Message_Erreur_Protocole = _oLocal.GetText("_#0234", "Erreur Protocole Volume Licence Server")
    End Sub

    Public Sub New(ByVal p_Local As ClaLocalisation, ByRef p_ClientVLS As claClientVLS)
        MyBase.New()
        _oLocal = p_Local
        _oClientVLS = p_ClientVLS
        ' The key is read once here; GUID, MachineName and the other client values are read from
        ' p_ClientVLS each time a request is built.
        _Cle_Licence = p_ClientVLS.Cle_Licence
        _Code_Demande = ""
        _Arguments = ""
        _Demande_Client = ""
        _Reponse_Serveur = ""
        _Cryptage = True
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Message_Erreur_Protocole = _oLocal.GetText("_#0234", "Erreur Protocole Volume Licence Server")
    End Sub

    ReadOnly Property Demande_Client() As String
        Get
            Return _Demande_Client
        End Get
    End Property

    ReadOnly Property Code_Erreur() As String
        Get
            Return _Code_Erreur
        End Get
    End Property

    ReadOnly Property Message_Erreur() As String
        Get
            Return _Message_Erreur
        End Get
    End Property

    ReadOnly Property Redemarrage_Session_Necessaire() As Boolean
        Get
            Return (_Redemarrage_Session_Necessaire)
        End Get
    End Property

    ''' <summary>
    ''' Returns False with Code_Erreur set when the request cannot be built. _Message_Erreur is not
    ''' cleared here, so read it only after a False result.
    ''' </summary>
    Public Function Format_Demande_Client(ByVal p_Code_Demande As String, ByVal p_Arguments As String) As Boolean
        _Code_Demande = p_Code_Demande
        _Demande_Client = ""
        _Reponse_Serveur = ""
        _Cryptage = True
        _Code_Erreur = ""
        ' Only the length is checked here; an unknown three-character code is rejected by the
        ' dispatcher with E#0722.
        If p_Code_Demande.Length <> 3 Then
            _Code_Erreur = "E#0721"
            _Message_Erreur = _Message_Erreur_Protocole
            Return (False)
        End If
        If Not f_logiciel_Volume_Licence_Server(p_Code_Demande, p_Arguments, _Demande_Client) Then Return (False)
        ' Example: request "010" with key K becomes "010K", is encrypted into prefix + ciphertext,
        ' and the final string is "044" + prefix + ciphertext.
        _Demande_Client = CODE_PROTOCOLE & CODE_LOGICIEL & _Demande_Client
        Return (True)
    End Function

    Private Function f_logiciel_Volume_Licence_Server(ByVal p_Code_Demande As String, ByVal p_Arguments As String, ByRef p_Demande_Client As String) As Boolean
        ' Every payload starts with the request code; "000" adds nothing more but is still
        ' encrypted below.
        p_Demande_Client = p_Code_Demande
        Select Case p_Code_Demande
            Case "000" ' Keep_Alive
            Case "010" ' demande_Logiciel
                If Not f_demande_Logiciel(p_Demande_Client) Then Return (False)
            Case "020" ' demande_Connexion
                If Not f_demande_Connexion(p_Demande_Client, p_Arguments) Then Return (False)
            Case "030"
                If Not f_demande_keep_alive(p_Demande_Client) Then Return (False)
            Case "040"
                If Not f_demande_deconnexion(p_Demande_Client) Then Return (False)
            Case "901", "902", "903", "904"
                ' Arguments are appended verbatim. Clearing _Cryptage affects only reply handling;
                ' the request itself is still encrypted below.
                p_Demande_Client = p_Demande_Client & p_Arguments
                _Cryptage = False
            Case Else
                _Code_Erreur = "E#0722"
                _Message_Erreur = _Message_Erreur_Protocole
                Return (False)
        End Select
        ' Any code that reaches this point is encrypted, and a cryptography failure replaces the
        ' code with E#0723.
        If Not f_Crypter_Demande(p_Demande_Client) Then
            _Code_Erreur = "E#0723"
            _Message_Erreur = _Message_Erreur_Protocole
            Return (False)
        End If
        Return (True)
    End Function

    ''' <summary>
    ''' On return, p_Reponse_Serveur holds the decrypted reply with its four-character status
    ''' removed, for example "0000ABC" leaves "ABC". That remainder is how the caller receives the
    ''' payload.
    ''' </summary>
    Public Function Gestion_Reponse_Serveur(ByRef p_Reponse_Serveur As String) As Boolean

        _Reponse_Serveur = ""
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Redemarrage_Session_Necessaire = False

        ' A reply beginning with "066" is taken as plain text even when decryption is expected.
        If (_Cryptage) AndAlso (Not p_Reponse_Serveur.StartsWith("066")) Then
            If Not f_Decrypter_Reponse(p_Reponse_Serveur) Then
                _Code_Erreur = "E#0724"
                _Message_Erreur = _Message_Erreur_Protocole
                Return (False)
            End If
        End If

        ' Anything shorter than a full status, including an empty decrypted reply, is a protocol
        ' error.
        If (p_Reponse_Serveur.Length < 4) Then
            _Code_Erreur = "E#0725"
            _Message_Erreur = _Message_Erreur_Protocole
            Return (False)
        End If
        _Code_Erreur = p_Reponse_Serveur.Substring(0, 4)
        If (p_Reponse_Serveur.Length > 4) Then
            p_Reponse_Serveur = p_Reponse_Serveur.Substring(4)
        Else
            p_Reponse_Serveur = ""
        End If

        _Reponse_Serveur = p_Reponse_Serveur

        ' Status "0000" means success, so Code_Erreur is cleared and the payload is validated
        ' against the request that produced it.
        If _Code_Erreur = "0000" Then ' Pas d'erreur
            _Code_Erreur = ""
            Return f_Controle_Reponse_Serveur()
        End If

        ' Server statuses are prefixed so they match the cases below, for example "0610" becomes
        ' "E#0610".
        _Code_Erreur = "E#" & _Code_Erreur
        Return f_Gestion_Erreur_Reponse_Serveur()
    End Function

    ''' <summary>
    ''' Known server errors set a localized message and return False. E#0613 sets the restart flag
    ''' and returns True, and E#0614 returns True with no message. Code_Erreur stays set in both
    ''' True cases, so callers must check it as well as the result.
    ''' </summary>
    Private Function f_Gestion_Erreur_Reponse_Serveur() As Boolean

        Dim retour As Boolean = False

        Dim jetons As String = ""
        _Redemarrage_Session_Necessaire = False

        Select Case _Code_Erreur

            Case "E#0603" ' Volume Licence Server ne connait pas le produit
                _Message_Erreur = _oLocal.GetText("_#0235", "Le serveur ne connait pas ce produit ou la version de ce produit")

            Case "E#0604", "E#0607" ' Licence non trouvée
                _Message_Erreur = _oLocal.GetText("_#0071", "Le serveur n'a pas trouvé de licence.")

            Case "E#0605", "E#0615" ' Licence temporaire périmée
                _Message_Erreur = _oLocal.GetText("_#0072", "La licence temporaire est périmée sur le serveur.")

            Case "E#0606", "E#0608" ' Licence n'est pas valide
                _Message_Erreur = _oLocal.GetText("_#0073", "La licence du serveur n'est pas valide.")

            Case "E#0609" ' server fermé
                _Message_Erreur = _oLocal.GetText("_#0074", "Volume Licence Server est fermé.")

            Case "E#0610" ' Plus de licence disponible sur le serveur
                _Message_Erreur = _oLocal.GetText("_#0075", "Plus de licence disponible sur le serveur, veuillez contacter votre administrateur")

            Case "E#0611" ' Option inconnue 
                ' The reply payload after the status, presumably the option name, replaces %1 in
                ' the message; E#0612 does the same.
                _Message_Erreur = _oLocal.GetText("_#0082", "Le serveur ne connait pas l'option %1 de ce produit.", _Reponse_Serveur)

            Case "E#0612" ' Plus de licence disponible sur le serveur pour l'option
                _Message_Erreur = _oLocal.GetText("_#0085", "Plus de licence disponible sur le serveur pour l'option %1, veuillez contacter votre administrateur", _Reponse_Serveur)

            Case "E#0613" ' Redémarrage nécessaire suite à la libération de licence
                _Redemarrage_Session_Necessaire = True
                Return (True)

            Case "E#0614" ' erreur Serveur
                Return (True)

            Case Else 'E#0721 à E#.......
                ' Every other status, including statuses not listed here, gets the generic
                ' protocol message.
                _Message_Erreur = _Message_Erreur_Protocole
        End Select

        Return (retour)

    End Function

    Private Function f_Controle_Reponse_Serveur() As Boolean

        Dim retour As Boolean = True

        ' Only a reply to "010" is parsed; every other successful reply returns True, and its
        ' payload is left to the caller.
        Select Case _Code_Demande
            Case "010"
                Return f_Reponse_Logiciel()

        End Select

        Return (retour)
    End Function

    Private Function f_demande_Logiciel(ByRef p_Demande_Client As String) As Boolean

        ' With the first constructor the key is "", so only the code is sent.
        p_Demande_Client = p_Demande_Client & _Cle_Licence
        Return (True)

    End Function

    ''' <summary>
    ''' Layout: code, key, 36-character GUID, the byte count of the tokens plus the hex tokens, then
    ''' machine name, system user, application user and application version, each with a
    ''' two-character hex length in front. Errors E#0711 to E#0713 set no message of their own.
    ''' </summary>
    Private Function f_demande_Connexion(ByRef p_Demande_Client As String, ByVal p_Jetons As String) As Boolean
        Dim l_ii As Integer
        ' 36 is the length of a GUID in its hyphenated text form.
        If _oClientVLS.GUID.Length <> 36 Then
            _Code_Erreur = "E#0711"
            Return (False)
        End If

        p_Demande_Client = p_Demande_Client & _Cle_Licence & _oClientVLS.GUID

        ' An odd number of hex characters cannot form whole bytes, so it is rejected before the
        ' hex check.
        If p_Jetons.Length Mod 2 = 1 Then
            _Code_Erreur = "E#0712"
            Return (False)
        End If

        If Not NumerationTools.IsHexaString(p_Jetons) Then
            _Code_Erreur = "E#0713"
            Return (False)
        End If

        ' The count is in bytes, for example the tokens "0A1B" give 2.
        l_ii = p_Jetons.Length \ 2
        p_Demande_Client = p_Demande_Client & NumerationTools.Convert_Integer_To_Hexa(l_ii, 2) & p_Jetons

        ' Lengths are character counts of the strings as they are sent.
        l_ii = _oClientVLS.MachineName.Length
        p_Demande_Client = p_Demande_Client & NumerationTools.Convert_Integer_To_Hexa(l_ii, 2) & _oClientVLS.MachineName

        l_ii = _oClientVLS.SystemUserName.Length
        p_Demande_Client = p_Demande_Client & NumerationTools.Convert_Integer_To_Hexa(l_ii, 2) & _oClientVLS.SystemUserName

        l_ii = _oClientVLS.AppUserName.Length
        p_Demande_Client = p_Demande_Client & NumerationTools.Convert_Integer_To_Hexa(l_ii, 2) & _oClientVLS.AppUserName

        l_ii = _oClientVLS.AppVersion.Length
        p_Demande_Client = p_Demande_Client & NumerationTools.Convert_Integer_To_Hexa(l_ii, 2) & _oClientVLS.AppVersion

        Return (True)

    End Function

    Private Function f_demande_keep_alive(ByRef p_Demande_Client As String) As Boolean

        ' Same layout as the disconnect request, code + key + GUID; the GUID length is not checked
        ' here, unlike in the connect request.
        p_Demande_Client = p_Demande_Client & _Cle_Licence & _oClientVLS.GUID
        Return (True)

    End Function

    Private Function f_demande_deconnexion(ByRef p_Demande_Client As String) As Boolean

        p_Demande_Client = p_Demande_Client & _Cle_Licence & _oClientVLS.GUID
        Return (True)

    End Function

    ''' <summary>
    ''' Reply layout: one type character ("1" permanent, "2" temporary), then an eight-digit
    ''' DDMMYYYY expiry only for a temporary licence, then two hex digits for NU, then the options
    ''' string. Each part is removed from _Reponse_Serveur as it is read.
    ''' </summary>
    Private Function f_Reponse_Logiciel() As Boolean
        Dim l_Jour_Mois_Annee, jour, mois, annee As Integer
        Dim l_Date_bilair As String
        Dim l_temp As String

        If _Reponse_Serveur.Length < 1 Then
            _Code_Erreur = "E#0731"
            _Message_Erreur = _Message_Erreur_Protocole
            Return (False)
        End If

        l_temp = _Reponse_Serveur.Substring(0, 1)
        _Reponse_Serveur = _Reponse_Serveur.Substring(1)

        Select Case l_temp
            Case "1" ' licence permanente
                _oClientVLS.Temporaire = False
            Case "2" ' licence temporaire
                _oClientVLS.Temporaire = True
            Case Else
                _Code_Erreur = "E#0732"
                _Message_Erreur = _Message_Erreur_Protocole
                Return (False)
        End Select

        If _oClientVLS.Temporaire Then
            If _Reponse_Serveur.Length < 8 Then
                _Code_Erreur = "E#0733"
                _Message_Erreur = _Message_Erreur_Protocole
                Return (False)
            End If

            l_temp = _Reponse_Serveur.Substring(0, 8)
            _Reponse_Serveur = _Reponse_Serveur.Substring(8)

            ' Rearranges DDMMYYYY into YYYY-MM-DD so IsDate can reject impossible values before
            ' the Date constructor is called.
            l_Date_bilair = l_temp.Substring(4, 4) & "-" & l_temp.Substring(2, 2) & "-" & l_temp.Substring(0, 2)
            annee = l_temp.Substring(4, 4)
            mois = l_temp.Substring(2, 2)
            jour = l_temp.Substring(0, 2)

            If IsDate(l_Date_bilair) Then
                _oClientVLS.DL_Date = New Date(annee, mois, jour)
            Else
                _Code_Erreur = "E#0734"
                _Message_Erreur = _Message_Erreur_Protocole
                Return (False)
            End If
        End If

        ' At least 26 characters must remain: two for NU and the rest for the options string.
        If _Reponse_Serveur.Length < 26 Then
            _Code_Erreur = "E#0735"
            _Message_Erreur = _Message_Erreur_Protocole
            Return (False)
        End If

        l_temp = _Reponse_Serveur.Substring(0, 2)
        _Reponse_Serveur = _Reponse_Serveur.Substring(2)

        _oClientVLS.NU = NumerationTools.Convert_Hexa_To_Integer(l_temp)
        ' Open is True only when NU is 255, that is the hex pair "FF".
        _oClientVLS.Open = _oClientVLS.NU = 255
        _oClientVLS.Options = New claChaineOptions(_Reponse_Serveur)
        Return (True)

    End Function

    Private Function f_Crypter_Demande(ByRef p_Demande As String) As Boolean

        Dim l_Jetons As String
        Dim l_Divers As String
        Dim l_i As Short = 4

        ' A new random hex prefix (generated with l_i = 4) and a fixed suffix form the
        ' key-diversifying string. The prefix is sent in clear ahead of the ciphertext, and each
        ' call replaces _Crypto.
        l_Jetons = NumerationTools.Generer_Chaine_Hexa_Aleatoire_Random(l_i)
        l_Divers = l_Jetons & "EGKJ"
        _Crypto = New ClaCryptographie(eDomaineCrypto.client_serveur, l_Divers)
        If _Crypto.EncrypteChaine(p_Demande) Then
            p_Demande = l_Jetons & _Crypto.ChaineEncryptee
            Return (True)
        End If
        Return (False)
    End Function

    Private Function f_Decrypter_Reponse(ByRef p_Reponse As String) As Boolean
        ' Fails when no request has been encrypted yet, because there is no cryptography instance
        ' to decrypt with.
        If _Crypto IsNot Nothing Then
            If _Crypto.DecrypteChaine(p_Reponse) Then
                p_Reponse = _Crypto.ChaineDecryptee
                Return (True)
            End If
        End If
        Return (False)
    End Function

End Class
