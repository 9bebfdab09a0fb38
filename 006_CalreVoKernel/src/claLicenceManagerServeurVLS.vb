Option Strict On
Option Explicit On
Imports System.Xml
Imports System.IO

''' <summary>
''' Manager de licence VLS côté serveur
''' </summary>
''' <remarks></remarks>
Public Class claLicenceManagerServeurVLS
    Inherits ClaLicenceManagerRoot

    ''' <summary>
    ''' The licence file is stored directly under the common application-data path. The products
    ''' file is stored under the company path, in a VLS_APP folder (see Charger_Licences_Serveur).
    ''' </summary>
    Private Const FILENAME_XML_SERVEUR As String = "server-licenses.xml"
    Public Const FILENAME_XML_PRODUCTS As String = "server-products.xml"

    ''' <summary>
    ''' Decrypted products file. Charger_Licences_Serveur loads it, and Ajouter_CA reads option
    ''' labels from it afterwards, so loading must come first.
    ''' </summary>
    Private _oXmlPro As claXmlIniManager

    ''' <summary>
    ''' The products file uses its own crypto object, separate from the licence file's.
    ''' </summary>
    Private _oCryptoProduit As New ClaCryptographie("<PRODUCTS_DES_KEY>", "<PRODUCTS_DES_IV>")
    Private _VLS_NumVersionServeur As String = ""
    Private _VLS_NumUpdateServeur As String = ""
    Private _VLS_DateFichierProduits As Date = Date.MinValue
    Private _VLS_NbClientsConnectes As Integer = 0

#Region " Accesseurs "

    Public Property VLS_NumVersionServeur() As String
        Get
            Return Me._VLS_NumVersionServeur
        End Get
        Set(ByVal Value As String)
            Me._VLS_NumVersionServeur = Value
        End Set
    End Property

    Public Property VLS_NumUpdateServeur() As String
        Get
            Return Me._VLS_NumUpdateServeur
        End Get
        Set(ByVal Value As String)
            Me._VLS_NumUpdateServeur = Value
        End Set
    End Property

    ''' <summary>
    ''' Date du fichier produit
    ''' </summary>
    Public Property VLS_DateFichierProduits() As Date
        Get
            Return Me._VLS_DateFichierProduits
        End Get
        Set(ByVal Value As Date)
            Me._VLS_DateFichierProduits = Value
        End Set
    End Property

    Public Property VLS_NbClientsConnectes() As Integer
        Get
            Return Me._VLS_NbClientsConnectes
        End Get
        Set(ByVal Value As Integer)
            Me._VLS_NbClientsConnectes = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' First resolves the product from the IL/VL inside the key string. The string is then grouped,
    ''' decomposed and validated, the part is checked, and the key is compared with any existing
    ''' licence for the same CRCE. The key is returned whether valid or not; storing it is left to
    ''' Ajouter_CA.
    ''' </summary>
    Public Overrides Function Declarer_CA(ByVal p_chaine_CA As String, ByVal p_partie As Byte) As ClaCleActivation

        Dim l_Cle_Licence As String
        Dim l_oCA As ClaCleActivation

        ' Identification produit par le IL/VL
        If f_Chercher_Produit_Serveur(p_chaine_CA) = False Then
            ' On lookup failure the key is built from whatever product fields the lookup left
            ' behind. It then carries the manager's E#0451 or E#0452 code and message.
            l_oCA = New ClaCleActivation(_oClePoste, _VLS_Serveur, _LIC_IL, _LIC_VL, _LIC_CLV)
            l_oCA.Code_Erreur = _Code_Erreur
            Me.Set_Message_Erreur_CA(l_oCA)
            Return l_oCA
        End If

        ' Création de l'objet
        l_oCA = New ClaCleActivation(_oClePoste, _VLS_Serveur, _LIC_IL, _LIC_VL, _LIC_CLV)

        ' Pour garantir un décodage correct, la chaine de clé d'activation est groupée
        p_chaine_CA = ClaCleActivation.Grouper_CA(p_chaine_CA)

        ' Décomposition
        If l_oCA.Decomposer_CA(p_chaine_CA) Then
            ' Validation runs only when decomposition succeeded.
            l_oCA.Valider_CA()
        End If

        ' Partie
        If l_oCA.Valide Then
            ' The part check uses the AvecCRCE flag that the product lookup copied from the
            ' product row.
            l_oCA.Valider_Partie(p_partie, _LIC_AvecCRCE)
        End If

        ' Erreur 
        If l_oCA.Valide Then

            ' Existence de la licence propre à la CA
            l_Cle_Licence = ClaLicenceManagerRoot.Construire_Cle_Licence(_LIC_IL, _LIC_VL, l_oCA.LIC_CRCE)

            If _DicLicences.ContainsKey(l_Cle_Licence) Then
                ' C'est la même clé de CA
                ' La bonne compréhension du code est la suivante:
                ' si c'est la même CA qu'un autre port, ça doit être géré par le VLS Client
                ' il faut donc la rejeter
                ' sauf si c'est un nouveau poste sur un même port, et là (portable), ça doit pouvoir passer

                ' Rechercher si c'est un doublon
                Dim oldLicence As ClaLicence = CType(_DicLicences(l_Cle_Licence), ClaLicence)
                ' Valide is read again right after this call, so any change it makes to the key is
                ' reported as an error.
                oldLicence.Controler_CA_Doublon(l_oCA)
            End If
        End If

        ' Only failing keys overwrite the manager's error code. A valid key leaves the previous
        ' _Code_Erreur in place and gets no message here.
        If l_oCA.Valide = False Then
            ' Mise a jour du code erreur du licence manager
            _Code_Erreur = l_oCA.Code_Erreur
            Set_Message_Erreur_CA(l_oCA)
        End If

        Return l_oCA

    End Function

    ''' <summary>
    ''' Relies on the product fields set by the preceding Declarer_CA call. If no licence exists yet
    ''' for the key's CRCE, one is created from the products file's option labels; the key is then
    ''' attached to that licence. Nothing is written to disk here.
    ''' </summary>
    Public Overrides Sub Ajouter_CA(ByVal p_oCA As ClaCleActivation)
        ' Ajout de la clé dans le fichier xml
        ' provient du VLS Client
        Dim l_Cle_Licence As String = ClaLicenceManagerRoot.Construire_Cle_Licence(_LIC_IL, _LIC_VL, p_oCA.LIC_CRCE)
        Dim oOption As Generic.Dictionary(Of String, String)
        Dim oNewLicence As ClaLicence

        If _DicLicences.ContainsKey(l_Cle_Licence) = False Then
            Dim l_Cle_Produit As String = ClaLicenceManagerRoot.Construire_Cle_Produit(_LIC_IL, _LIC_VL)

            ' Récupération du dictionnaire des libellés des options
            oOption = _oXmlPro.GetData(l_Cle_Produit, "opt")

            ' on crée une nouvelle licence lui associant la nouvelle clé
            f_Charger_Licence_CRCE(p_oCA.LIC_CRCE, oOption)
        End If

        ' This check is repeated so that it covers both an existing licence and the one just
        ' created.
        If _DicLicences.ContainsKey(l_Cle_Licence) Then
            oNewLicence = _DicLicences(l_Cle_Licence)
            oNewLicence.Ajouter_CA(p_oCA)
        End If

    End Sub

    Public Overrides Function Ecrire_Fichier_Licence() As Boolean
        Return f_Ecrire_Fichier_XML_Licence()
    End Function

    ''' <summary>
    ''' Marks the manager as server and resets all structures. It then decrypts the products file
    ''' and reads the licence file. Each product section becomes one product row, and each CRCE
    ''' found among the stored keys becomes a licence with its option rows.
    ''' </summary>
    Public Sub Charger_Licences_Serveur()

        Dim oOption As Generic.Dictionary(Of String, String)
        Dim aCrce As ArrayList
        Dim l_CRCE As String
        Dim l_oLicence As ClaLicence
        Dim l_oLic_ProduitRow As dsLicences.Lic_ProduitRow
        Dim l_Key As String


        _VLS_Serveur = True

        ' Init des structures
        _DicLicences = New Generic.Dictionary(Of String, ClaLicence)
        _dsLicences = New dsLicences
        f_RAZ_Licence()

        Dim l_XmlPath As String

        ' Détermination du chemin du fichier produits local
        l_XmlPath = System.IO.Path.Combine(claXmlIniManager.Get_CommonAppData_Company_Path, ClaLicenceManagerRoot.VLS_APP)
        l_XmlPath = Path.Combine(l_XmlPath, FILENAME_XML_PRODUCTS)

        _oXmlPro = New claXmlIniManager
        _oXmlPro.Load_ThisPath(l_XmlPath)

        ' The whole products document is decrypted in memory before any value is read from it.
        _oXmlPro.DecrypteDoc(_oCryptoProduit.TDES_SP)

        ' The licence file must be read before the loop, because each ClaLicence built below
        ' receives _Table_Xml_CA.
        f_Lire_Fichier_XML_Licence()

        ' The default is Date.MinValue in ISO form, so a file without this key yields
        ' Date.MinValue.
        _Date_Fichier_Produits = CDate(_oXmlPro.GetValue(SECTION_GENERAL, KEY_DATE_FICHIER, DateTimeTools.DateTimeToISO(Date.MinValue)))

        ' parcourir toutes les sections
        '  Section Produit
        For Each l_Key In _oXmlPro.Sections()
            ' Every section except the general one is treated as a product, and the section name
            ' is used as the product key.
            Select Case l_Key

                Case SECTION_GENERAL

                    ' rien à faire // déjà fait
                Case Else
                    ' Section produit
                    _Nom_Produit = _oXmlPro.GetValue(l_Key, "nom_produit", "")
                    _Nom_Version = _oXmlPro.GetValue(l_Key, "nom_version", "")
                    ' Val turns non-numeric text into 0. CByte throws OverflowException for values
                    ' above 255.
                    _LIC_IL = CByte(Val(_oXmlPro.GetValue(l_Key, "il", "0")))
                    _LIC_VL = CByte(Val(_oXmlPro.GetValue(l_Key, "vl", "0")))
                    _LIC_CLV = _oXmlPro.GetValue(l_Key, "clv", "")
                    _LIC_NbParties = CByte(Val(_oXmlPro.GetValue(l_Key, "nb_parties", "0")))
                    ' CBool throws InvalidCastException for text it cannot convert.
                    _LIC_AvecCRCE = CBool(_oXmlPro.GetValue(l_Key, "aveccrce", "False"))

                    ' chargement du dataset
                    l_oLic_ProduitRow = _dsLicences.Lic_Produit.NewLic_ProduitRow()
                    With l_oLic_ProduitRow
                        .Cle_Produit = l_Key
                        .Nom_Produit = Me._Nom_Produit
                        .Nom_Version = Me._Nom_Version
                        .IL = Me._LIC_IL
                        .VL = Me._LIC_VL
                        .CLV = Me._LIC_CLV
                        .Nb_Parties = Me._LIC_NbParties
                        .AvecCRCE = Me._LIC_AvecCRCE
                    End With
                    _dsLicences.Lic_Produit.AddLic_ProduitRow(l_oLic_ProduitRow)

                    ' Déterminer les CRCE
                    l_oLicence = New ClaLicence(Me, "", _Table_Xml_CA)
                    aCrce = l_oLicence.Get_List_CRCE

                    ' il y en a au moins une => récupération
                    If aCrce.Count > 0 Then
                        oOption = _oXmlPro.GetData(l_Key, "opt")
                        For Each l_CRCE In aCrce
                            f_Charger_Licence_CRCE(l_CRCE, oOption)
                        Next
                    End If
            End Select
        Next

        ' Clears the product fields, so no product stays current after loading. Declarer_CA sets
        ' them again for each key.
        f_RAZ_Licence()

    End Sub

    ''' <summary>
    ''' Links the licence back to this manager even when its key already exists, in which case the
    ''' existing entry is kept. The licence file is rewritten in both cases, but no dataset row is
    ''' added.
    ''' </summary>
    Public Sub Ajouter_Licence(ByVal p_oLicence As ClaLicence)
        Dim l_Cle_Licence = ClaLicenceManagerRoot.Construire_Cle_Licence(_LIC_IL, _LIC_VL, p_oLicence.LIC_CRCE)

        p_oLicence.LicenceManager = Me
        If _DicLicences.ContainsKey(l_Cle_Licence) = False Then
            _DicLicences.Add(l_Cle_Licence, p_oLicence)
        End If

        Me.Ecrire_Fichier_Licence()

    End Sub

#Region " Procédures privées "

    ''' <summary>
    ''' Resets the current-product fields. The number of parts goes back to 1, not 0.
    ''' </summary>
    Protected Sub f_RAZ_Licence()
        _Nom_Produit = ""
        _Nom_Version = ""
        _LIC_IL = 0
        _LIC_VL = 0
        _LIC_CLV = ""
        _LIC_NbParties = 1
        _LIC_AvecCRCE = False
    End Sub

    ''' <summary>
    ''' Recherche du produit en utilisant le IL / VL
    ''' </summary>
    ''' <param name="p_chaine_CA">Chaine de clé d'activation</param>
    Private Function f_Chercher_Produit_Serveur(ByVal p_chaine_CA As String) As Boolean

        ' Resets the product fields, extracts IL/VL from the key string and builds the product
        ' key. That key is then looked up in the product rows that Charger_Licences_Serveur
        ' filled. Before loading, the table is empty, so every key fails with E#0452.
        Dim l_Cle_Produit As String = ""

        f_RAZ_Licence()

        ' Extraction
        If ClaCleActivation.Extraire_Produit(p_chaine_CA, _LIC_IL, _LIC_VL) = False Then
            ' erreur !
            Me._Code_Erreur = "E#0451"  ' claVLSErreurCleInvalide
            Return False
        End If

        l_Cle_Produit = ClaLicenceManagerRoot.Construire_Cle_Produit(_LIC_IL, _LIC_VL)

        ' Contains and FindByCle_Produit search on the table's primary key, Cle_Produit.
        If _dsLicences.Lic_Produit.Rows.Contains(l_Cle_Produit) = False Then
            ' erreur !
            Me._Code_Erreur = "E#0452"  ' claVLSCodeConfidentielKbdBase32incorrect
            Return False
        End If
        With _dsLicences.Lic_Produit.FindByCle_Produit(l_Cle_Produit)
            _Nom_Produit = .Nom_Produit
            _Nom_Version = .Nom_Version
            _LIC_CLV = .CLV
            _LIC_AvecCRCE = .AvecCRCE
            _LIC_NbParties = CByte(.Nb_Parties)
        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds and validates the licence for one CRCE, registers it, then adds one licence row and
    ''' one option row per option. Chaine_Options holds the option count, then for each option its
    ''' number and token count, all converted to hexadecimal at a width of 2.
    ''' </summary>
    Private Sub f_Charger_Licence_CRCE(ByVal p_CRCE As String, ByVal p_dic_option As Generic.Dictionary(Of String, String))

        Dim l_cle_Licence As String
        Dim l_oLicence As ClaLicence
        Dim l_oLic_licenceRow As dsLicences.lic_licenceRow
        Dim l_oLic_optionRow As dsLicences.lic_optionRow
        Dim l_KV As KeyValuePair(Of String, String)

        l_cle_Licence = ClaLicenceManagerRoot.Construire_Cle_Licence(_LIC_IL, _LIC_VL, p_CRCE)
        l_oLicence = New ClaLicence(Me, p_CRCE, _Table_Xml_CA)
        l_oLicence.Valider_Licence()

        ' Dictionary.Add throws if this licence key is already present. Ajouter_CA tests
        ' ContainsKey before calling.
        _DicLicences.Add(l_cle_Licence, l_oLicence)

        ' Nlle Licence crce => Ajout dans le dataset

        l_oLic_licenceRow = _dsLicences.lic_licence.Newlic_licenceRow()
        With l_oLic_licenceRow
            .Cle_Licence = l_cle_Licence
            ' The first two characters of the licence key are the product key.
            .Cle_Produit = l_cle_Licence.Substring(0, 2)
            .IL = _LIC_IL
            .VL = _LIC_VL
            .CRCE = p_CRCE
            .Nom_Produit = _Nom_Produit
            .Nom_Version = _Nom_Version
            .NU = l_oLicence.NU
            .Open = l_oLicence.Open
            .Valide = l_oLicence.Valide
            .Texte_Statut = l_oLicence.Texte_Statut
            If l_oLicence.Temporaire Then
                ' Temporary licences show their end date after the status text.
                .Texte_Statut &= " (->" & l_oLicence.DL_Date.ToShortDateString & ")"
            End If
            .Description = l_oLicence.Description
            .Chaine_Options = ""
        End With


        ' The row is already in the table, so the options appended below change the stored row.
        _dsLicences.lic_licence.Addlic_licenceRow(l_oLic_licenceRow)
        l_oLic_licenceRow.Chaine_Options = NumerationTools.Convert_Integer_To_Hexa(CUInt(p_dic_option.Count), 2)

        ' Ajout des options

        For Each l_KV In p_dic_option
            l_oLic_optionRow = _dsLicences.lic_option.Newlic_optionRow
            With l_oLic_optionRow
                .Cle_Licence = l_cle_Licence
                ' Val turns a non-numeric option key into 0.
                .Num_Option = CInt(Val(l_KV.Key))
                .lib_Option = l_KV.Value        ' libellé
                ' NU 
                If l_oLicence.Open Then
                    ' open = nombre de jetons pour l'option = 255
                    .NU = 255
                Else
                    .NU = l_oLicence.ChaineOptions.GetOptionJeton(.Num_Option)
                    If .NU > l_oLicence.NU Then
                        .NU = l_oLicence.NU
                    End If
                End If
                l_oLic_licenceRow.Chaine_Options &= NumerationTools.Convert_Integer_To_Hexa(CUInt(.Num_Option), 2) & NumerationTools.Convert_Integer_To_Hexa(CUInt(.NU), 2)
            End With
            _dsLicences.lic_option.Addlic_optionRow(l_oLic_optionRow)
        Next

    End Sub

#Region " Gestion du Fichier XML des licences "

    ''' <summary>
    ''' Loads the licence file from the common application-data path and decrypts the whole
    ''' document. It then keeps the raw entries of the licenses section for the ClaLicence
    ''' constructors.
    ''' </summary>
    Private Sub f_Lire_Fichier_XML_Licence()

        ' Détermination du chemin du fichier des licences local
        _XmlPathLicence = System.IO.Path.Combine(claXmlIniManager.Get_CommonAppData_Path, FILENAME_XML_SERVEUR)

        _oXmlLicence = New claXmlIniManager
        _oXmlLicence.Load_ThisPath(_XmlPathLicence)

        _oXmlLicence.DecrypteDoc(_oCryptoLicence.TDES_SP)

        _Table_Xml_CA = _oXmlLicence.GetDataInSection(SECTION_CA)

    End Sub

    ''' <summary>
    ''' Returns False if the licence file was never read. Otherwise, every key of every licence
    ''' becomes one five-field entry in the licenses section, which is encrypted and saved to the
    ''' same path.
    ''' </summary>
    Private Function f_Ecrire_Fichier_XML_Licence() As Boolean

        Dim l_Licence As ClaLicence
        Dim l_CA As ClaCleActivation
        Dim oCurrentOption As Generic.Dictionary(Of String, String)
        Dim l_CAList As New Generic.List(Of Generic.Dictionary(Of String, String))

        If _oXmlLicence Is Nothing Then
            ' erreur, pb chargement fichier xml serveur
            Return False
        End If

        ' La journalisation n'est pas nécessaire
        _oXmlLicence = New claXmlIniManager
        _oXmlLicence.Init_ThisPath(Me._XmlPathLicence)

        ' Parcours des CA
        For Each l_Licence In _DicLicences.Values
            For Each l_CA In l_Licence.Dic_CA.Values
                oCurrentOption = New Generic.Dictionary(Of String, String)
                oCurrentOption.Add(KEY_CA_ACTIVATION_KEY, l_CA.CA)
                ' CStr writes IL and VL in decimal, for example 12 as "12", not in the base-32
                ' form used inside licence keys.
                oCurrentOption.Add(KEY_CA_PRODUCT_CODE, CStr(l_CA.LIC_IL))
                oCurrentOption.Add(KEY_CA_PRODUCT_VERSION, CStr(l_CA.LIC_VL))
                oCurrentOption.Add(KEY_CA_ENV_CODE, l_CA.LIC_CRCE)
                oCurrentOption.Add(KEY_CA_DESCRIPTION, l_CA.Description)
                l_CAList.Add(oCurrentOption)
            Next
        Next

        ' Sauvegarde
        _oXmlLicence.SetDataInSection(SECTION_CA, l_CAList)

        ' Chiffrement
        _oXmlLicence.EncrypteSection(SECTION_CA, _oCryptoLicence.TDES_SP)

        ' enregistrement du fichier
        _oXmlLicence.Save()

        Return True

    End Function

#End Region

#End Region

End Class
