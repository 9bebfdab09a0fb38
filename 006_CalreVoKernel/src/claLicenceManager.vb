' Manages single-seat licences. It reads an encrypted XML file of activation keys from the common
' application data folder and builds one ClaLicence per environment code, kept both in a
' dictionary and in a dataset table. It then picks the licence for the requested code as the
' active one whose options the program reads. Valider_Licence_Monoposte is the entry point: it
' resets status, reloads everything and falls back to the evaluation period when no key is stored.
' Declarer_CA checks a typed key, Ajouter_CA attaches it to its licence, and
' Ecrire_Fichier_Licence rewrites the file from memory.
Imports System.IO

Partial Public Class claLicenceManager
    Inherits ClaLicenceManagerRoot

    Private _oLicenceActive As ClaLicence 'Licence active sélectionnée pour la lecture des options (null lors de la session initiale ou si l'on souhaite utiliser les droits de licence monoposte sans se soucier de la licence serveur attribuée à la connexion)
    Private _oOptions As claChaineOptions
    Private _oEval As ClaEvaluation

    ''' <summary>
    ''' Environment code used by the last validation; after construction only
    ''' Valider_Licence_Monoposte changes it.
    ''' </summary>
    Private _LIC_CRCE As String
    Private _LIC_CEV As String 'code d'évaluation unique

    ''' <summary>
    ''' Client/server settings are overwritten by f_Lire_Fichier_XML_Licence on every load, so a
    ''' value set through the properties reaches the file only if Ecrire_Fichier_Licence runs before
    ''' the next load.
    ''' </summary>
    Private _VLS_Client As Boolean
    Private _VLS_NomServeur As String
    Private _VLS_NumPortServeur As String

    'Fichiers XML// Licences Monoposte
    Private Const FILENAME_XML_MONOPOSTE As String = "local-licenses.xml"

    Public Sub New()
        ' The evaluation helper receives a back-reference to this manager.
        _oEval = New ClaEvaluation(Me)
        _oLicenceActive = Nothing
        _oOptions = Nothing
        _LIC_CEV = ""
        _LIC_CRCE = "0000"
    End Sub

    Public Property Options() As claChaineOptions
        Get
            Return Me._oOptions
        End Get
        Set(ByVal Value As claChaineOptions)
            Me._oOptions = Value
        End Set
    End Property

    Public Property LicenceActive() As ClaLicence
        Get
            Return Me._oLicenceActive
        End Get
        Set(ByVal Value As ClaLicence)
            Me._oLicenceActive = Value
        End Set
    End Property

    Public Property Eval() As ClaEvaluation
        Get
            Return Me._oEval
        End Get
        Set(ByVal Value As ClaEvaluation)
            Me._oEval = Value
        End Set
    End Property

    Public Property LIC_CEV() As String
        Get
            Return Me._LIC_CEV
        End Get
        Set(ByVal Value As String)
            Me._LIC_CEV = Value
        End Set
    End Property

    Public ReadOnly Property LIC_CRCE() As String 'Contient le code d'environnement a la licence validee (on attend une valeur de 4 caracteres max au format texte)
        Get
            Return Me._LIC_CRCE
        End Get
    End Property

    Public Property VLS_Client() As Boolean
        Get
            Return _VLS_Client
        End Get
        Set(ByVal Value As Boolean)
            _VLS_Client = Value
        End Set
    End Property

    Public Property VLS_NomServeur() As String
        Get
            Return _VLS_NomServeur
        End Get
        Set(ByVal Value As String)
            _VLS_NomServeur = Value
        End Set
    End Property

    Public Property VLS_NumPortServeur() As String
        Get
            Return _VLS_NumPortServeur
        End Get
        Set(ByVal Value As String)
            _VLS_NumPortServeur = Value
        End Set
    End Property

#Region "Declaration Cle d'activation"
#Region "Fonction Statique"
    ''' <summary>
    ''' Each stage runs only if the previous one left the key valid: grouping the raw text,
    ''' decomposing, validating, checking the requested part, then looking for a duplicate in the
    ''' licence already loaded for the key's environment code. On any failure the manager's error
    ''' message is set from the key. The key object is returned either way, so the caller must test
    ''' Valide. Nothing is added or saved here; that is left to Ajouter_CA.
    ''' </summary>
    Public Overrides Function Declarer_CA(ByVal p_chaine_CA As String, ByVal p_partie As Byte) As ClaCleActivation
        Dim Cle_Licence As String
        Dim oCA As New ClaCleActivation(_oClePoste, Me._VLS_Serveur, Me._LIC_IL, Me._LIC_VL, Me._LIC_CLV)
        ' The parameter is ByVal, so the grouped text replaces only the local copy.
        p_chaine_CA = ClaCleActivation.Grouper_CA(p_chaine_CA)
        If oCA.Decomposer_CA(p_chaine_CA) Then
            oCA.Valider_CA()
        End If

        If oCA.Valide Then
            oCA.Valider_Partie(p_partie, Me._LIC_AvecCRCE)
        End If

        If oCA.Valide Then
            ' The licence key is built from product code, version and the key's own environment
            ' code, so the duplicate check only looks at the licence for that environment.
            Cle_Licence = ClaLicenceManagerRoot.Construire_Cle_Licence(Me._LIC_IL, Me._LIC_VL, oCA.LIC_CRCE)
            If Me._DicLicences.ContainsKey(Cle_Licence) Then
                Dim oLicence As ClaLicence = Me._DicLicences(Cle_Licence)
                oLicence.Controler_CA_Doublon(oCA)
            End If
        End If
        If Not oCA.Valide Then
            Me.Set_Message_Erreur_CA(oCA)
        End If

        Return oCA
    End Function

    ''' <summary>
    ''' If no licence exists yet for the key's environment, it is first loaded from the table read
    ''' from the file, and the key is then handed to it. Nothing is written to disk;
    ''' Ecrire_Fichier_Licence must follow.
    ''' </summary>
    Public Overrides Sub Ajouter_CA(ByVal p_oCA As ClaCleActivation)
        Dim Cle_Licence As String = claLicenceManagerRoot.Construire_Cle_Licence(Me._LIC_IL, Me._LIC_VL, p_oCA.LIC_CRCE)

        If Not Me._DicLicences.ContainsKey(Cle_Licence) Then
            Me.f_Charger_Licence_CRCE(p_oCA.LIC_CRCE, Nothing)
        End If
        If Me._DicLicences.ContainsKey(Cle_Licence) Then
            Dim oLicence As ClaLicence = Me._DicLicences(Cle_Licence)
            oLicence.Ajouter_CA(p_oCA)
        End If
    End Sub
#End Region
#End Region

    ''' <summary>
    ''' The only public path that persists keys.
    ''' </summary>
    Public Overrides Function Ecrire_Fichier_Licence() As Boolean
        Return Me.f_Ecrire_Fichier_XML_Licence()
    End Function

#Region "Gestion des licences monoposte (Fonctions publiques)"
    ''' <summary>
    ''' On every early return the caller gets a blank option string sized by the number of parts and
    ''' no active licence. With no stored key on a non-client post, the result is the evaluation
    ''' check's result. With keys stored only for other codes, a non-client post returns False with
    ''' the "not registered" status.
    ''' </summary>
    Public Function Valider_Licence_Monoposte(Optional ByVal p_CRCE As String = "0000") As Boolean
        Me._LIC_CRCE = p_CRCE
        Me._oLicenceActive = Nothing 'Pas de licence utilisateur active
        Me._oOptions = New claChaineOptions(CType(Me._LIC_NbParties, Integer))
        Me._Texte_Statut = ""
        Me._Code_Erreur = ""
        Me._Message_Erreur = ""
        Dim Cle_Licence As String = claLicenceManagerRoot.Construire_Cle_Licence(Me._LIC_IL, Me._LIC_VL, p_CRCE)

        'On lit les licences stockées dans les registres et on peuple la collection de licences
        f_Charger_Licences_Monoposte()

        If Me._DicLicences.Count = 0 Then 'C'est le premier envoi, on saisit la licence
            If Me._VLS_Client Then
                Me._Texte_Statut = _oLocal.GetText("_#0098", "Poste Client.")
                Return True
            Else
                Return f_Autoriser_Periode_Evaluation() 'on initialise la licence d'evaluation si besoin
            End If
        Else
            ' Keys exist but none for this code: a client post still succeeds, while a local post
            ' fails.
            If Not Me._DicLicences.ContainsKey(Cle_Licence) Then
                If Me._VLS_Client Then
                    Me._Texte_Statut = _oLocal.GetText("_#0098", "Poste Client.")
                    Return True
                Else
                    Me._Texte_Statut = _oLocal.GetText("_#0095", "Licence non valide ou non enregistrée.")
                    Return False
                End If
            End If
        End If

        'on affecte à oLicenceActive la licence utilisateur
        Me._oLicenceActive = Me._DicLicences(Cle_Licence)
        ' The active licence is assigned before this test, so a client post keeps it but copies
        ' neither its status, its errors nor its options.
        If Me._VLS_Client Then
            Me._Texte_Statut = _oLocal.GetText("_#0098", "Poste Client.")
            Return True
        End If
        ' A non-client post copies the licence's status, errors and options into the manager.
        Me._Code_Erreur = Me._oLicenceActive.Code_Erreur
        Me._Message_Erreur = Me._oLicenceActive.Message_Erreur
        Me._Texte_Statut = Me._oLicenceActive.Texte_Statut
        Me._oOptions = Me._oLicenceActive.ChaineOptions

        ' Evaluation data is cleared only once a real licence has validated.
        If Me._oLicenceActive.Valide Then
            Me._oEval.Nettoyer_DL_Evaluation() 'On supprime la licence d'evaluation si la licence client est valide
        End If

        Return Me._oLicenceActive.Valide
    End Function

#End Region

#Region "Gestion des licences monoposte (Fonctions privees)"
    ''' <summary>
    ''' Order matters: the server flag is cleared and licences are reset, then the file is read so
    ''' _Table_Xml_CA is current. Next, a licence built with an empty code lists the environment
    ''' codes present in that table, and each one is loaded in turn.
    ''' </summary>
    Private Sub f_Charger_Licences_Monoposte()
        Dim oLicence As ClaLicence
        Dim List_CRCE As ArrayList
        Dim CRCE As String

        Me._VLS_Serveur = False
        Me.f_RAZ_Licences()
        Me.f_Lire_Fichier_XML_Licence()
        oLicence = New ClaLicence(Me, "", Me._Table_Xml_CA)
        List_CRCE = oLicence.Get_List_CRCE()
        If List_CRCE.Count > 0 Then
            For Each CRCE In List_CRCE
                Me.f_Charger_Licence_CRCE(CRCE, Nothing)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Validates one licence against the table of keys, registers it and adds a matching display
    ''' row. Dictionary.Add throws if the key is already present, so callers check ContainsKey or
    ''' reset first.
    ''' </summary>
    Private Sub f_Charger_Licence_CRCE(ByVal p_CRCE As String, ByVal p_dic_option As Dictionary(Of String, String))
        Dim Cle_Licence As String = ClaLicenceManagerRoot.Construire_Cle_Licence(Me._LIC_IL, Me._LIC_VL, p_CRCE)
        Dim oLic As New ClaLicence(Me, p_CRCE, Me._Table_Xml_CA)
        oLic.Valider_Licence()

        oLic.LicenceManager = Me
        Me._DicLicences.Add(Cle_Licence, oLic)

        'insertion dans la table de licence
        Dim r_licence As dsLicences.lic_licenceRow = Me._dsLicences.lic_licence.Newlic_licenceRow()
        With r_licence
            .Cle_Licence = Cle_Licence
            ' Product key is the first two characters of the licence key; Substring throws if the
            ' key is shorter than that.
            .Cle_Produit = Cle_Licence.Substring(0, 2)
            .IL = Me._LIC_IL
            .VL = Me._LIC_VL
            .CRCE = p_CRCE
            .Nom_Produit = Me._Nom_Produit
            .Nom_Version = Me._Nom_Version
            .NU = oLic.NU
            .Open = oLic.Open
            .Valide = oLic.Valide
            .Texte_Statut = oLic.Texte_Statut
            ' Temporary licences get their end date appended to the status, as " (->" followed by
            ' the short date and ")".
            If oLic.Temporaire Then .Texte_Statut += " (->" + oLic.DL_Date.ToShortDateString + ")"
            .Description = oLic.Description
            .Chaine_Options = ""
        End With
        Me._dsLicences.lic_licence.Addlic_licenceRow(r_licence)
    End Sub

    ''' <summary>
    ''' Client settings are reset before reading, so keys absent from the file give client off, an
    ''' empty host and the default port. The document is decrypted with the licence crypto object's
    ''' key. After this call _oXmlLicence is set, which is what lets f_Ecrire_Fichier_XML_Licence
    ''' write.
    ''' </summary>
    Private Sub f_Lire_Fichier_XML_Licence()
        Me._VLS_Client = False
        Me._VLS_NomServeur = ""
        Me._VLS_NumPortServeur = ""

        Me._XmlPathLicence = System.IO.Path.Combine(claXmlIniManager.Get_CommonAppData_Path(), _
                                                    FILENAME_XML_MONOPOSTE)
        Me._oXmlLicence = New claXmlIniManager()
        Me._oXmlLicence.Load_ThisPath(Me._XmlPathLicence)
        Me._oXmlLicence.DecrypteDoc(Me._oCryptoLicence.TDES_SP)

        Me._Table_Xml_CA = Me._oXmlLicence.GetDataInSection(SECTION_CA)
        ' The string default "0" converts implicitly to False.
        Me._VLS_Client = Me._oXmlLicence.GetValue(SECTION_VLS, KEY_VLS_CLIENT, "0")
        Me._VLS_NomServeur = Me._oXmlLicence.GetValue(SECTION_VLS, KEY_VLS_HOST, "")
        Me._VLS_NumPortServeur = Me._oXmlLicence.GetValue(SECTION_VLS, KEY_VLS_PORT, NUMPORT_DEFAUT)
    End Sub

    ''' <summary>
    ''' Returns False without touching disk when the file was never read in this session. Otherwise
    ''' a fresh document is built at the same path instead of editing the loaded one, so the file
    ''' ends up holding only the keys now in memory. Each key of each licence becomes one record.
    ''' </summary>
    Private Function f_Ecrire_Fichier_XML_Licence() As Boolean
        Dim oCA As ClaCleActivation
        Dim records As New List(Of Dictionary(Of String, String))
        Dim dic As Dictionary(Of String, String)

        If Me._oXmlLicence Is Nothing Then
            'Fichier XML Non généré, rien à ecrire
            'Un transfert de fichier client XML ne doit pas ecraser le fichier serveur!
            Return False
        End If

        Me._oXmlLicence = New claXmlIniManager
        Me._oXmlLicence.Init_ThisPath(Me._XmlPathLicence)

        Me._oXmlLicence.SetValue(SECTION_VLS, KEY_VLS_CLIENT, Me._VLS_Client)
        Me._oXmlLicence.SetValue(SECTION_VLS, KEY_VLS_HOST, Me._VLS_NomServeur)
        If Me._VLS_NumPortServeur = NUMPORT_DEFAUT Then
            'le num de port par defaut n'est pas ecrit car il est passe par registre (au momement du MSI)
            Me._oXmlLicence.SetValue(SECTION_VLS, KEY_VLS_PORT, Nothing)
        Else
            Me._oXmlLicence.SetValue(SECTION_VLS, KEY_VLS_PORT, Me._VLS_NumPortServeur)
        End If

        ' Duplicated keys rejected by Declarer_CA never reach Dic_CA, so each record here comes
        ' from the in-memory licences.
        For Each oLicence As ClaLicence In Me._DicLicences.Values
            For Each oCA In oLicence.Dic_CA.Values
                dic = New Dictionary(Of String, String)
                dic.Add(KEY_CA_ACTIVATION_KEY, oCA.CA)
                dic.Add(KEY_CA_PRODUCT_CODE, oCA.LIC_IL)
                dic.Add(KEY_CA_PRODUCT_VERSION, oCA.LIC_VL)
                dic.Add(KEY_CA_ENV_CODE, oCA.LIC_CRCE)
                dic.Add(KEY_CA_DESCRIPTION, oCA.Description)
                records.Add(dic)
            Next
        Next
        Me._oXmlLicence.SetDataInSection(SECTION_CA, records)

        ' Only the key section is encrypted; the client/server section is saved as set above.
        Me._oXmlLicence.EncrypteSection(SECTION_CA, Me._oCryptoLicence.TDES_SP)
        Me._oXmlLicence.Save()
        Return True
    End Function
#End Region

#Region "Gestion des licences d'évaluations (Fonctions privées)"
    ''' <summary>
    ''' The return value comes from Autoriser_Cle_Evaluation, while the status text depends
    ''' separately on Activee: "evaluation N days" when activated, "not valid" otherwise.
    ''' </summary>
    Private Function f_Autoriser_Periode_Evaluation() As Boolean
        Dim bResultat As Boolean
        bResultat = Me._oEval.Autoriser_Cle_Evaluation()
        Me._Code_Erreur = Me._oEval.Code_Erreur
        Me._Message_Erreur = Me.Get_Message_Erreur_Evaluation(Me._oEval.Code_Erreur)
        If Me._oEval.Activee Then
            Me._Texte_Statut = _oLocal.GetText("_#0096", "Licence non enregistrée (évaluation %1 jours).", Me._oEval.Nb_jours_eval)
        Else
            Me._Texte_Statut = _oLocal.GetText("_#0095", "Licence non valide ou non enregistrée.")
        End If
        Return bResultat
    End Function

    ''' <summary>
    ''' An empty code means the evaluation is running, and the message warns about days left. Any
    ''' other code selects a failure text and is prefixed with the code minus its first two
    ''' characters; for example "E#0207" gives "[0207] " followed by the end-of-evaluation text.
    ''' Unknown codes fall to the generic protection message.
    ''' </summary>
    Public Function Get_Message_Erreur_Evaluation(ByVal p_Code_Erreur As String) As String
        Dim Message_Erreur As String
        Select Case p_Code_Erreur
            Case ""
                ' Exactly one day left gives the last-day warning; any other count, including
                ' zero, uses the count message.
                If Me._oEval.Nb_jours_restant = 1 Then
                    Message_Erreur = _oLocal.GetText("_#0120", "ATTENTION, aujourd'hui dernier jour de la période d'évaluation.")
                Else
                    Message_Erreur = _oLocal.GetText("_#0121", "Il reste %1 jours avant la fin de la période d'évaluation.", Me._oEval.Nb_jours_restant)
                End If
            Case "E#0221"
                Message_Erreur = Me.f_Get_Message_Erreur_Debut_Evaluation()
            Case "E#0222", "E#0223", "E#0224", "E#0225"
                Message_Erreur = _oLocal.GetText("_#0114", "L'installation d'une licence d'évaluation de %1 a échoué.", Me._Nom_Produit)
            Case "E#0207"
                Message_Erreur = _oLocal.GetText("_#0116", "La période d'évaluation de %1 est terminée.", Me._Nom_Produit) + vbCrLf + _
                   _oLocal.GetText("_#0117", "Veuillez contacter TelviRia pour acquérir ce produit ou prolonger votre période d'évaluation.")
            Case Else
                Message_Erreur = _oLocal.GetText("_#0112", "La protection logicielle de %1 a mis fin à la période d'évaluation.", Me._Nom_Produit)
        End Select
        If p_Code_Erreur = "" Then
            Return Message_Erreur
        Else
            Return "[" + p_Code_Erreur.Substring(2) + "] " + Message_Erreur
        End If
    End Function

    ''' <summary>
    ''' Chooses wording by OS: on the NT platform with major version 6 or later, the message tells
    ''' the user to right-click and run as administrator; otherwise it asks for an administrator
    ''' account.
    ''' </summary>
    Private Function f_Get_Message_Erreur_Debut_Evaluation() As String
        Dim Message_Erreur As String
        Dim VistaOrLater As Boolean = False

        Dim osInfo As OperatingSystem = System.Environment.OSVersion
        With osInfo
            If .Platform = PlatformID.Win32NT AndAlso _
                .Version.Major >= 6 Then

                VistaOrLater = True

            End If
        End With

        If VistaOrLater Then

            Message_Erreur = _oLocal.GetText("_#0056", "Le premier démarrage de %1 nécessite des droits d'administrateur.", Me._Nom_Produit) + vbCrLf + _
                            _oLocal.GetText("_#0187", "Veuillez effectuer un clic droit sur l'icone de %1, puis choisissez :", Me._Nom_Produit) + vbCrLf + """" + _
                            _oLocal.GetText("_#0188", "Exécuter en tant qu'administrateur", Me._Nom_Produit) + """"

        Else

            Message_Erreur = _oLocal.GetText("_#0154", "Pour la première utilisation de %1,", Me._Nom_Produit) + vbCrLf + _
                           _oLocal.GetText("_#0155", "il est nécessaire que vous utilisiez un compte Administrateur de votre ordinateur.")

        End If

        Return Message_Erreur

    End Function


#End Region

End Class
