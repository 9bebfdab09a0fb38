Option Strict On
Option Explicit On


''' <summary>
''' Classe de base du manager de licence
''' </summary>
''' <remarks></remarks>
Public MustInherit Class ClaLicenceManagerRoot

    ' Volume License Server
    Public Const VLS_APP As String = "Volume_Licence_Server"

    ''' <summary>
    ''' Section names inside the XML ini files. The server subclass reads the general section for
    ''' the products-file date, and reads and writes activation-key entries in the licenses section.
    ''' </summary>
    Protected Const SECTION_GENERAL As String = "general"
    Protected Const SECTION_VLS As String = "server"
    Protected Const SECTION_CA As String = "licenses"

    ' Clés générales
    Protected Const KEY_DATE_FICHIER As String = "date-fichier"

    ' Clés VLS
    Protected Const KEY_VLS_CLIENT As String = "vls-client"
    Protected Const KEY_VLS_HOST As String = "vls-host"
    Protected Const KEY_VLS_PORT As String = "vls-port"

    ' Clés CA
    Protected Const KEY_CA_PRODUCT_CODE As String = "product-code"
    ''' <summary>
    ''' Each activation key is saved in the licenses section as one dictionary holding these five
    ''' keys.
    ''' </summary>
    Protected Const KEY_CA_PRODUCT_VERSION As String = "product-version"
    Protected Const KEY_CA_ENV_CODE As String = "env-code"
    Protected Const KEY_CA_DESCRIPTION As String = "description"
    Protected Const KEY_CA_ACTIVATION_KEY As String = "activation-key"

    ''' <summary>
    ''' The default port is kept as text and exposed unchanged through Num_Port_Defaut.
    ''' </summary>
    Protected Const NUMPORT_DEFAUT As String = "17000"

    ''' <summary>
    ''' Source of every user-facing message and status text below. Each GetText call also supplies a
    ''' French fallback text.
    ''' </summary>
    Protected _oLocal As New ClaLocalisation("calrevo.kernel")
    Protected _dsLicences As dsLicences

    ''' <summary>
    ''' The key is the licence key from Construire_Cle_Licence: one base-32 character for IL, one
    ''' for VL, then the CRCE code. f_RAZ_Licences replaces the whole dictionary, together with the
    ''' dataset.
    ''' </summary>
    Protected _DicLicences As Generic.Dictionary(Of String, ClaLicence)                         ' Licences mises en oeuvre ici
    Protected _oClePoste As claClePoste
    ''' <summary>
    ''' Stays Nothing until the server subclass has read the licence file. The server's write method
    ''' returns False while it is Nothing.
    ''' </summary>
    Protected _oXmlLicence As claXmlIniManager
    Protected _XmlPathLicence As String = ""
    Protected _Date_Fichier_Produits As Date
    ''' <summary>
    ''' Raw activation-key entries read from the licenses section. Every ClaLicence built by the
    ''' server receives this list.
    ''' </summary>
    Protected _Table_Xml_CA As ArrayList
    ''' <summary>
    ''' Created in the constructor. Its TDES_SP is used both to decrypt the licence file on reading
    ''' and to encrypt its licenses section on writing.
    ''' </summary>
    Protected _oCryptoLicence As ClaCryptographie

    ''' <summary>
    ''' Set to True by the server's loading routine. It changes the wording of the E#0315 message.
    ''' </summary>
    Protected _VLS_Serveur As Boolean ' False si c'est un client VLS
    Protected _Nom_Produit As String
    Protected _Nom_Version As String
    ''' <summary>
    ''' Together with VL, CLV, NbParties and AvecCRCE, this describes the product currently being
    ''' handled. The server overwrites these fields for each product section it loads and for each
    ''' key it declares, so they hold the last product processed.
    ''' </summary>
    Protected _LIC_IL As Byte
    Protected _LIC_VL As Byte
    Protected _LIC_CLV As String
    Protected _LIC_NbParties As Byte
    Protected _LIC_AvecCRCE As Boolean

    Protected _Texte_Application As String = ""
    Protected _Texte_Copyright As String = ""
    Protected _Texte_Copyright_Composants As String = ""

    Protected _UrlProduit As String = ""
    Protected _Logo As Image
    Protected _BackColorLogo As Color
    Protected _Icon As Icon
    Protected _ListeOcxDll As New ArrayList

    ''' <summary>
    ''' Holds the last error code, in the "E#nnnn" form that Set_Message_Erreur_CA maps to messages.
    ''' </summary>
    Protected _Code_Erreur As String = ""
    Protected _Message_Erreur As String = ""
    Protected _Texte_Statut As String = ""

    ''' <summary>
    ''' Only the constructor resets these two flags in this class. Callers set them through the
    ''' public properties.
    ''' </summary>
    Protected _LicenceModifiee As Boolean
    Protected _DescriptionModifiee As Boolean


#Region " Accesseurs "

    Public ReadOnly Property Local() As ClaLocalisation
        Get
            Return _oLocal
        End Get
    End Property

    Public Property ClePoste() As claClePoste
        Get
            Return Me._oClePoste
        End Get
        Set(ByVal value As claClePoste)
            Me._oClePoste = value
        End Set
    End Property

    Public ReadOnly Property VLS_Serveur() As Boolean
        Get
            Return Me._VLS_Serveur
        End Get
    End Property

    ''' <summary>
    ''' Identificateur de la licence
    ''' </summary>
    Public Property LIC_IL() As Byte
        Get
            Return _LIC_IL
        End Get
        Set(ByVal value As Byte)
            _LIC_IL = value
        End Set
    End Property

    ''' <summary>
    ''' Version du produit
    ''' </summary>
    Public Property LIC_VL() As Byte
        Get
            Return _LIC_VL
        End Get
        Set(ByVal value As Byte)
            _LIC_VL = value
        End Set
    End Property

    ''' <summary>
    ''' Clé de vérification produit
    ''' </summary>
    Public Property LIC_CLV() As String
        Get
            Return _LIC_CLV
        End Get
        Set(ByVal value As String)
            _LIC_CLV = value
        End Set
    End Property

    ''' <summary>
    ''' Nombre de parties dans une clé d'activation CA
    ''' </summary>
    Public Property LIC_NbParties() As Byte
        Get
            Return Me._LIC_NbParties
        End Get
        Set(ByVal value As Byte)
            Me._LIC_NbParties = value
        End Set
    End Property

    ''' <summary>
    ''' Indique si la clé de CA prend en charge les CRCE
    ''' </summary>
    Public Property LIC_AvecCRCE() As Boolean
        Get
            Return Me._LIC_AvecCRCE
        End Get
        Set(ByVal value As Boolean)
            Me._LIC_AvecCRCE = value
        End Set
    End Property

    ''' <summary>
    ''' Nom de produit
    ''' </summary>
    Public Property Nom_Produit() As String
        Get
            Return _Nom_Produit
        End Get
        Set(ByVal value As String)
            _Nom_Produit = value
        End Set
    End Property

    ''' <summary>
    ''' Nom de version du produit
    ''' </summary>
    Public Property Nom_Version() As String
        Get
            Return _Nom_Version
        End Get
        Set(ByVal value As String)
            _Nom_Version = value
        End Set
    End Property

    ''' <summary>
    ''' Dataset global contenant les données de la licence, à sérialiser
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property dsLicences() As dsLicences
        Get
            Return Me._dsLicences
        End Get
        Set(ByVal value As dsLicences)
            Me._dsLicences = value
        End Set
    End Property

    ''' <summary>
    ''' Dictionnaire des licences
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property DicLicences() As Generic.Dictionary(Of String, ClaLicence)
        Get
            Return Me._DicLicences
        End Get
        Set(ByVal value As Generic.Dictionary(Of String, ClaLicence))
            Me._DicLicences = value
        End Set
    End Property

    Public Property Texte_Application() As String
        Get
            Return _Texte_Application
        End Get
        Set(ByVal value As String)
            _Texte_Application = value
        End Set
    End Property

    Public Property Texte_Copyright() As String
        Get
            Return _Texte_Copyright
        End Get
        Set(ByVal value As String)
            _Texte_Copyright = value
        End Set
    End Property

    Public Property Texte_Copyright_Composants() As String
        Get
            Return _Texte_Copyright_Composants
        End Get
        Set(ByVal value As String)
            _Texte_Copyright_Composants = value
        End Set
    End Property

    Public Property UrlProduit() As String
        Get
            Return _UrlProduit
        End Get
        Set(ByVal value As String)
            _UrlProduit = value
        End Set
    End Property

    Public Property Logo() As Image
        Get
            Return Me._Logo
        End Get
        Set(ByVal value As Image)
            Me._Logo = value
        End Set
    End Property

    Public Property Icon() As Icon
        Get
            Return Me._Icon
        End Get
        Set(ByVal value As Icon)
            Me._Icon = value
        End Set
    End Property

    Public Property BackColorLogo() As Color
        Get
            Return Me._BackColorLogo
        End Get
        Set(ByVal value As Color)
            Me._BackColorLogo = value
        End Set
    End Property

    Public Property ListeOcxDll() As ArrayList
        Get
            Return Me._ListeOcxDll
        End Get
        Set(ByVal value As ArrayList)
            Me._ListeOcxDll = value
        End Set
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

    Public ReadOnly Property Texte_Statut() As String
        Get
            Return _Texte_Statut
        End Get
    End Property

    Public Property DescriptionModifiee() As Boolean
        Get
            Return Me._DescriptionModifiee
        End Get
        Set(ByVal Value As Boolean)
            Me._DescriptionModifiee = Value
        End Set
    End Property

    Public Property LicenceModifiee() As Boolean
        Get
            Return Me._LicenceModifiee
        End Get
        Set(ByVal Value As Boolean)
            Me._LicenceModifiee = Value
        End Set
    End Property

    ''' <summary>
    ''' Numéro de port par défaut
    ''' </summary>
    Public ReadOnly Property Num_Port_Defaut() As String
        Get
            Return NUMPORT_DEFAUT
        End Get
    End Property

    Public ReadOnly Property Date_Fichier_Produits() As Date
        Get
            Return Me._Date_Fichier_Produits
        End Get
    End Property

#End Region

    ''' <summary>
    ''' The workstation key object is created and filled here, before any subclass builds a
    ''' ClaCleActivation, because each activation key receives this object.
    ''' </summary>
    Public Sub New()
        _oCryptoLicence = New ClaCryptographie("<LICENCE_DES_KEY>", "<LICENCE_DES_IV>")
        _oClePoste = New claClePoste
        _oClePoste.Lire_Fichier_CP_Local()

        ' Ensures that the licence dictionary and the dataset are never Nothing once construction
        ' has finished.
        f_RAZ_Licences()

        _VLS_Serveur = False
        ' The default of one part matches f_RAZ_Licence in the server subclass.
        _LIC_NbParties = 1
        _LIC_AvecCRCE = False
        _LicenceModifiee = False
        _DescriptionModifiee = False

    End Sub

    ''' <summary>
    ''' The base manager writes nothing and reports False. Subclasses override this to persist their
    ''' licences.
    ''' </summary>
    Public Overridable Function Ecrire_Fichier_Licence() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' The base manager returns Nothing. Only an override produces a real activation-key object.
    ''' </summary>
    Public Overridable Function Declarer_CA(ByVal p_chaine_CA As String, ByVal p_partie As Byte) As ClaCleActivation
        Return Nothing
    End Function

    ''' <summary>
    ''' The base manager ignores the key. The server override stores it under its licence.
    ''' </summary>
    Public Overridable Sub Ajouter_CA(ByVal p_oCA As ClaCleActivation)

    End Sub

    ''' <summary>
    ''' Assigns new instances instead of clearing the existing ones. Any reference obtained earlier
    ''' through DicLicences or dsLicences keeps the old contents.
    ''' </summary>
    Protected Sub f_RAZ_Licences()
        Me._DicLicences = New Generic.Dictionary(Of String, ClaLicence)
        Me._dsLicences = New dsLicences
    End Sub


    ''' <summary>
    ''' Turns the key's error code into a localized message, prefixes it with the code, then sets
    ''' the key's status text. Worked case: Code_Erreur "E#0310" with Partie 2 gives "[0310] "
    ''' followed by the localized text for _#0046, with "2" passed as the part argument.
    ''' </summary>
    Public Sub Set_Message_Erreur_CA(ByRef p_CA As ClaCleActivation)
        Dim l_Message_Erreur As String
        Dim l_NumPartie As String

        Select Case p_CA.Code_Erreur

            ' An empty code means no error. The message then only says whether the key was
            ' accepted or ignored.
            Case ""

                If p_CA.Acceptee Then
                    l_Message_Erreur = Me.Local.GetText("_#0027", "Clé acceptée.")
                Else
                    l_Message_Erreur = Me.Local.GetText("_#0028", "Clé ignorée.")
                End If

            Case "E#0251"   ' GcTErreurCleNonTrouveeDES
                l_Message_Erreur = Me.Local.GetText("_#0029", "L'utilisation d'une clé temporaire a échoué.")

            ' Several error codes are grouped so that they share a single message.
            Case "E#0252", "E#0253" ' GcTErreurCleNonTrouveeSHA1 - GcTErreurCleDETruandeeTrouvee
                l_Message_Erreur = Me.Local.GetText("_#0041", "La protection logicielle a mis fin à cette licence temporaire.")

            Case "E#0301", "E#0302" ' GcTErreurHMACSHA1cpeNonConformeeErreurHMACSHA1cleNonConforme
                l_Message_Erreur = Me.Local.GetText("_#0084", "Un élément technique a peut-être été changé sur ce poste. Veuillez contacter Logiciels Ardent pour obtenir une nouvelle clé d'activation.")

            Case "E#0303"   ' GcTErreurDateDepassee
                l_Message_Erreur = Me.Local.GetText("_#0092", "La clé temporaire est périmée.")

            ' These four codes are all reported as the same key-entry error.
            Case "E#0306", "E#0307", "E#0308", "E#0309"
                l_Message_Erreur = Me.Local.GetText("_#0230", "Erreur de saisie de la clé d'activation.")

            Case "E#0310"   ' GcTErreurPartieSaisieNonConforme
                l_NumPartie = CStr(p_CA.Partie)
                l_Message_Erreur = Me.Local.GetText("_#0046", "La partie de clé d'activation (%1) est incorrecte.", l_NumPartie)

            Case "E#0311"   ' GcTErreurCleDejaEnregistree
                l_Message_Erreur = Me.Local.GetText("_#0231", "La clé d'activation existe déjà.")

            Case "E#0314"   ' GcTErreurCleIncompatibleIL
                l_Message_Erreur = Me.Local.GetText("_#0232", "La clé d'activation est incompatible avec ce logiciel.")

            Case "E#0315"   ' GcTErreurCleIncompatibleVL
                ' The same incompatible-version code is worded for a version mismatch in server
                ' mode. In client mode it is worded as a request for a new key after an upgrade.
                If _VLS_Serveur Then
                    l_Message_Erreur = Me.Local.GetText("_#0050", "La clé d'activation est incompatible avec la version de ce logiciel.")
                Else
                    l_Message_Erreur = Me.Local.GetText("_#0128", "Une nouvelle version du logiciel a été installée sur ce poste. Veuillez saisir la clé d'activation fournie par Logiciels Ardent.")
                End If

            Case "E#0316"   ' GcTErreurCleSansEnv
                l_Message_Erreur = Me.Local.GetText("_#0053", "La clé d'activation n'est afférente à aucun environnement.")

            Case "E#0317"   ' GcTErreurCleAvecEnv
                l_Message_Erreur = Me.Local.GetText("_#0054", "La clé d'activation est afférente à un environnement.")

            Case "E#0452"   ' claVLSCodeConfidentielKbdBase32incorrect
                l_Message_Erreur = Me.Local.GetText("_#0057", "Volume Licence Server ne gère pas ce produit ou cette version de produit.")

            ' Any code not listed above, including E#0451 from the server's product lookup, falls
            ' back to the generic invalid-key message.
            Case Else
                l_Message_Erreur = Me.Local.GetText("_#0058", "La clé d'activation n'est pas valide.")

        End Select

        ' Successful keys get the bare message. For errors, the first two characters of the code
        ' are dropped inside the brackets: "E#0303" becomes "[0303] " followed by the expiry
        ' message.
        If p_CA.Code_Erreur = "" Then
            p_CA.Message_Erreur = l_Message_Erreur
        Else
            p_CA.Message_Erreur = "[" & p_CA.Code_Erreur.Substring(2) & "] " & l_Message_Erreur
        End If

        ' Statut
        f_Set_Texte_Statut_CA(p_CA)

    End Sub

    ''' <summary>
    ''' Status precedence is accepted, then valid but not accepted (ignored), then expired, then
    ''' invalid. Only an accepted temporary key shows its end date, in short date format.
    ''' </summary>
    Private Sub f_Set_Texte_Statut_CA(ByRef p_CA As ClaCleActivation)
        If p_CA.Acceptee Then
            If p_CA.Temporaire Then
                p_CA.Texte_Statut = Me.Local.GetText("_#0059", "Temp.->%1", p_CA.DL_Date.ToShortDateString)
            Else
                p_CA.Texte_Statut = Me.Local.GetText("_#0060", "Permanente")
            End If
        ElseIf p_CA.Valide Then
            If p_CA.Temporaire Then
                p_CA.Texte_Statut = Me.Local.GetText("_#0061", "Temp. (Ignorée)")
            Else
                p_CA.Texte_Statut = Me.Local.GetText("_#0233", "Perm. (Ignorée)")
            End If
        ElseIf p_CA.Perimee Then
            p_CA.Texte_Statut = Me.Local.GetText("_#0064", "Périmée")
        Else
            p_CA.Texte_Statut = Me.Local.GetText("_#0066", "Non Valide")
        End If
    End Sub


#Region " Clés produit / licence CA "

    ''' <summary>
    ''' Builds the product key by converting IL and then VL to base 32, each requested at a width of
    ''' one character. For IL 3 and VL 5, this gives "35".
    ''' </summary>
    Public Shared Function Construire_Cle_Produit(ByVal p_IL As Byte, ByVal p_VL As Byte) As String
        Return NumerationTools.Convert_Integer_To_Base32(CUInt(p_IL), 1) & NumerationTools.Convert_Integer_To_Base32(CUInt(p_VL), 1)
    End Function

    ''' <summary>
    ''' Appends the CRCE code to the product key. Decomposer_Cle_Licence reads that code back as
    ''' four characters starting at position 2.
    ''' </summary>
    Public Shared Function Construire_Cle_Licence(ByVal p_IL As Byte, ByVal p_VL As Byte, ByVal p_CRCE As String) As String
        Return NumerationTools.Convert_Integer_To_Base32(CUInt(p_IL), 1) & NumerationTools.Convert_Integer_To_Base32(CUInt(p_VL), 1) & p_CRCE
    End Function


    ''' <summary>
    ''' Reverses Construire_Cle_Produit by reading only the first two characters. A string shorter
    ''' than two characters yields IL 0 and VL 0, and any extra characters are ignored.
    ''' </summary>
    Public Shared Sub Decomposer_Cle_Produit(ByVal p_Cle_Produit As String, ByRef p_IL As Byte, ByRef p_VL As Byte)
        If p_Cle_Produit.Length >= 2 Then
            p_IL = CByte(NumerationTools.Convert_Base32_To_Integer(p_Cle_Produit.Substring(0, 1)))
            p_VL = CByte(NumerationTools.Convert_Base32_To_Integer(p_Cle_Produit.Substring(1, 1)))
        Else
            p_IL = 0
            p_VL = 0
        End If
    End Sub

    ''' <summary>
    ''' Needs at least six characters: one for IL, one for VL and four for the CRCE. A shorter
    ''' string yields 0, 0 and "0000", and anything after the sixth character is dropped.
    ''' </summary>
    Public Shared Sub Decomposer_Cle_Licence(ByVal p_Cle_Licence As String, ByRef p_IL As Byte, ByRef p_VL As Byte, ByRef p_CRCE As String)
        If p_Cle_Licence.Length >= 6 Then
            p_IL = CByte(NumerationTools.Convert_Base32_To_Integer(p_Cle_Licence.Substring(0, 1)))
            p_VL = CByte(NumerationTools.Convert_Base32_To_Integer(p_Cle_Licence.Substring(1, 1)))
            p_CRCE = p_Cle_Licence.Substring(2, 4)
        Else
            p_IL = 0
            p_VL = 0
            p_CRCE = "0000"
        End If
    End Sub

#End Region

End Class
