''' <summary>
''' Holds the licence state for one CRCE value and decides whether that licence is valid. The
''' constructor copies the product identity, ClePoste and localisation from the
''' ClaLicenceManagerRoot. Valider_Licence checks the product name and ClePoste, turns the matching
''' XML entries of Table_Xml_CA into ClaCleActivation objects in Dic_CA, then picks one CA per part:
''' part 1 sets NU, Open, Temporaire and DL_Date, and each chosen part adds its OPT to
''' ChaineOptions. Ajouter_CA and Supprimer_CA change Dic_CA and make the manager rewrite the
''' licence file, while the error code, error message and status text are overwritten by whichever
''' step ran last.
''' </summary>
Public Class ClaLicence

    Private _oLocal As ClaLocalisation
    Private _oLicenceManager As ClaLicenceManagerRoot
    ''' <summary>
    ''' Keyed by the CA string of each activation key. The constructor replaces this instance with a
    ''' new dictionary.
    ''' </summary>
    Private _Dic_CA As New Dictionary(Of String, ClaCleActivation)
    Private _oClePoste As claClePoste
    Private _oChaineOptions As claChaineOptions

    Private _VLS_Serveur As Boolean
    Private _LIC_NbParties As Byte
    ''' <summary>
    ''' Copied from the manager in the constructor and used by f_Valider_CAs and Get_List_CRCE to
    ''' keep only XML entries for this product code and version.
    ''' </summary>
    Private _LIC_IL, _LIC_VL As Byte
    ''' <summary>
    ''' _LIC_CRCE comes from the constructor argument, not from the manager, and every CA entry must
    ''' carry exactly this env-code to be loaded.
    ''' </summary>
    Private _LIC_CLV, _LIC_CRCE As String
    ''' <summary>
    ''' _NU, _Open, _Temporaire and _DL_Date are filled only from the CA selected for part 1.
    ''' </summary>
    Private _NU As Byte
    Private _Open As Boolean
    Private _Temporaire As Boolean
    Private _DL_Date As Date

    ''' <summary>
    ''' Each element is read as a Dictionary(Of String, String) of XML keys to values; the For Each
    ''' loops cast to that type, so any other element type throws.
    ''' </summary>
    Private _Table_Xml_CA As ArrayList
    Private _Nom_Produit, _Nom_Version As String
    Private _Valide As Boolean
    Private _Perimee As Boolean
    Private _Description As String
    Private _Code_Erreur As String = ""
    Private _Message_Erreur As String = ""
    Private _Texte_Statut As String = ""

    Private Const KEY_CA_PRODUCT_CODE As String = "product-code"
    Private Const KEY_CA_PRODUCT_VERSION As String = "product-version"
    Private Const KEY_CA_ENV_CODE As String = "env-code"
    Private Const KEY_CA_DESCRIPTION As String = "description"
    Private Const KEY_CA_ACTIVATION_KEY As String = "activation-key"

    ''' <summary>
    ''' p_LicenceManager and its Local object are dereferenced here, so neither may be Nothing.
    ''' p_Table_Xml_CA is iterated by Valider_Licence and Get_List_CRCE, so it must be set before
    ''' they run.
    ''' </summary>
    Public Sub New(ByVal p_LicenceManager As ClaLicenceManagerRoot, ByVal p_CRCE As String, ByVal p_Table_Xml_CA As ArrayList)

        Me._oLicenceManager = p_LicenceManager
        Me._Table_Xml_CA = p_Table_Xml_CA
        With Me._oLicenceManager
            Me._oLocal = .Local
            Me._oClePoste = .ClePoste
            Me._LIC_IL = .LIC_IL
            Me._LIC_VL = .LIC_VL
            Me._LIC_CRCE = p_CRCE
            Me._LIC_CLV = .LIC_CLV
            Me._Nom_Produit = .Nom_Produit
            Me._Nom_Version = .Nom_Version
            Me._VLS_Serveur = .VLS_Serveur
            Me._LIC_NbParties = .LIC_NbParties
        End With

        Me._Dic_CA = New Dictionary(Of String, ClaCleActivation)
        Me._oChaineOptions = New claChaineOptions
        Me._NU = 0
        Me._Open = False
        Me._Temporaire = False
        Me._Perimee = False
        Me._DL_Date = Nothing
        Me._Valide = False
        Me._Description = ""
        Me._Code_Erreur = ""
        Me._Message_Erreur = ""
        ' Placeholder status until Valider_Licence runs, which always replaces it.
        Me._Texte_Statut = Me._oLocal.GetText("_#0226", "Licence prise en compte au prochain démarrage.")

    End Sub

    Public Property LicenceManager() As ClaLicenceManagerRoot
        Get
            LicenceManager = Me._oLicenceManager
        End Get
        Set(ByVal Value As ClaLicenceManagerRoot)
            Me._oLicenceManager = Value
        End Set
    End Property

    Public Property ClePoste() As claClePoste
        Get
            ClePoste = Me._oClePoste
        End Get
        Set(ByVal Value As claClePoste)
            Me._oClePoste = Value
        End Set
    End Property

    Public Property ChaineOptions() As claChaineOptions
        Get
            ChaineOptions = Me._oChaineOptions
        End Get
        Set(ByVal Value As claChaineOptions)
            Me._oChaineOptions = Value
        End Set
    End Property

    Public Property Dic_CA() As Dictionary(Of String, ClaCleActivation)
        Get
            Dic_CA = Me._Dic_CA
        End Get
        Set(ByVal Value As Dictionary(Of String, ClaCleActivation))
            Me._Dic_CA = Value
        End Set
    End Property

    Public ReadOnly Property Table_Xml_CA() As ArrayList
        Get
            Table_Xml_CA = Me._Table_Xml_CA
        End Get
    End Property

    Public Property Nom_Produit() As String
        Get
            Nom_Produit = Me._Nom_Produit
        End Get
        Set(ByVal Value As String)
            Me._Nom_Produit = Value
        End Set
    End Property

    Public Property Nom_Version() As String
        Get
            Nom_Version = Me._Nom_Version
        End Get
        Set(ByVal Value As String)
            Me._Nom_Version = Value
        End Set
    End Property

    Public Property LIC_CLV() As String
        Get
            LIC_CLV = Me._LIC_CLV
        End Get
        Set(ByVal Value As String)
            Me._LIC_CLV = Value
        End Set
    End Property

    Public ReadOnly Property LIC_CRCE() As String
        Get
            LIC_CRCE = Me._LIC_CRCE
        End Get
    End Property

    Public ReadOnly Property LIC_IL() As Byte
        Get
            LIC_IL = Me._LIC_IL
        End Get
    End Property

    Public ReadOnly Property LIC_VL() As Byte
        Get
            LIC_VL = Me._LIC_VL
        End Get
    End Property
    Public Property VLS_Serveur() As Boolean
        Get
            VLS_Serveur = Me._VLS_Serveur
        End Get
        Set(ByVal Value As Boolean)
            Me._VLS_Serveur = Value
        End Set
    End Property

    Public Property LIC_NbParties() As Byte
        Get
            LIC_NbParties = Me._LIC_NbParties
        End Get
        Set(ByVal Value As Byte)
            Me._LIC_NbParties = Value
        End Set
    End Property

    Public ReadOnly Property Code_Erreur() As String
        Get
            Code_Erreur = Me._Code_Erreur
        End Get
    End Property

    Public ReadOnly Property Message_Erreur() As String
        Get
            Message_Erreur = Me._Message_Erreur
        End Get
    End Property

    Public ReadOnly Property Texte_Statut() As String
        Get
            Texte_Statut = Me._Texte_Statut
        End Get
    End Property

    Public Property Description() As String
        Get
            Description = Me._Description
        End Get
        Set(ByVal Value As String)
            Me._Description = Value
        End Set
    End Property
    Public ReadOnly Property NU() As Byte
        Get
            NU = Me._NU
        End Get
    End Property
    Public ReadOnly Property Open() As Boolean
        Get
            Open = Me._Open
        End Get
    End Property
    Public ReadOnly Property Temporaire() As Boolean
        Get
            Temporaire = Me._Temporaire
        End Get
    End Property
    Public ReadOnly Property Perimee() As Boolean
        Get
            Perimee = Me._Perimee
        End Get
    End Property
    Public ReadOnly Property DL_Date() As Date
        Get
            DL_Date = Me._DL_Date
        End Get
    End Property

    Public ReadOnly Property Valide() As Boolean
        Get
            Valide = Me._Valide
        End Get
    End Property

    ' ###############################################################################################
    ' #                                        VALIDATE LICENCE                                     #
    ' ###############################################################################################
    Public Function Valider_Licence() As Boolean

        ' Set first so that every early return below leaves the "not valid" status; only the
        ' success path calls f_Set_Texte_Statut_Licence to replace it.
        Me._Texte_Statut = Me._oLocal.GetText("_#0095", "Licence non valide ou non enregistrée.")

        ' Contrôle des éléments principaux issus de la licence.
        If f_Controle_Elements_Licence() = False Then
            Me.f_Set_Message_Erreur_Licence(Me._Code_Erreur)
            Return False
        End If
        ' Contrôle de la Clé Poste.
        If (Me._oClePoste Is Nothing) Then
            ' A missing ClePoste gets its own code, while an invalid one passes through the code
            ' the ClePoste reported, so the message reflects the ClePoste failure.
            Me._Code_Erreur = "E#0401"
            Me.f_Set_Message_Erreur_CP(Me._Code_Erreur)
            Return False
        ElseIf Me._oClePoste.Valide = False Then
            Me._Code_Erreur = Me._oClePoste.Code_Erreur
            Me.f_Set_Message_Erreur_CP(Me._oClePoste.Code_Erreur)
            Return False
        End If
        ' Contrôle et sélection des CAs de licence permanents.
        f_Valider_CAs()
        ' Dic_CA has just been filled by f_Valider_CAs. A valid permanent part 1 CA is preferred
        ' and a valid temporary one is the fallback. If neither exists, the error fields hold the
        ' state of the last invalid part 1 CA that f_Selectionner_CA saw.
        If f_Selectionner_CA(1, True) = False Then
            If f_Selectionner_CA(1, False) = False Then
                Return False
            End If
        End If
        ' Contrôle et sélection des CAs optionnels permanents.
        For pi_Partie As Byte = 2 To 7
            ' Parts 2 to 7 are looked up with the same Temporaire flag as the accepted part 1. The
            ' loop stops at the first part with no valid CA: if part 3 is missing, parts 4 to 7
            ' are never added. The licence is still valid in that case.
            If f_Selectionner_CA(pi_Partie, Me._Temporaire) = False Then
                Exit For
            End If
        Next pi_Partie
        ' Contrôle de l'autorisation (ou non) de multi-sessions.
        If Me._VLS_Serveur = False Then
            ' The multi-session check applies only when VLS_Serveur is False.
            If f_Autoriser_Multisession() = False Then
                Return False
            End If
        End If

        ' The only place _Valide becomes True.
        Me._Valide = True
        Me.f_Set_Texte_Statut_Licence()
        Return True

    End Function

    ''' <summary>
    ''' Returns the first match in dictionary enumeration order, whether or not that CA is valid, or
    ''' Nothing when no CA has this part and flag.
    ''' </summary>
    Public Function Chercher_CA(ByVal p_Partie As Byte, ByVal p_Temporaire As Boolean) As ClaCleActivation

        For Each li_CA As ClaCleActivation In Me._Dic_CA.Values

            If li_CA.Partie = p_Partie AndAlso li_CA.Temporaire = p_Temporaire Then
                Return li_CA
            End If

        Next li_CA

        Return Nothing

    End Function

    ''' <summary>
    ''' Does not reject the CA; it only marks it through Declarer_CA_Doublon when its CA string is
    ''' already a key.
    ''' </summary>
    Public Sub Controler_CA_Doublon(ByVal p_oCA As ClaCleActivation)

        If Me._Dic_CA.ContainsKey(p_oCA.CA) Then
            p_oCA.Declarer_CA_Doublon()
        End If

    End Sub

    Public Sub Ajouter_CA(ByVal p_oCA As ClaCleActivation)

        ' Called before any check, so it runs even when the CA is later not added.
        p_oCA.Nettoyer_DDUT()

        If p_oCA.Temporaire Then
            ' Le CA temporaire retourne toujours Valide à True, nous devons donc contrôler par ailleurs la singularité de la téléactivation à sa date d'expiration.
            If p_oCA.Amorcer_CA_Temporaire() = False Then
                Exit Sub
            End If
        End If

        ' A CA string that is already present is ignored silently, with no file write.
        If Me._Dic_CA.ContainsKey(p_oCA.CA) = False Then

            ' Adding a part 1 CA first removes every CA with the same Temporaire flag, whatever
            ' its part. For example, adding a permanent part 1 CA drops all permanent CAs for
            ' parts 1 to 7 before the new one is stored.
            If p_oCA.Partie = 1 Then Me.f_Purger_CA(p_oCA.Temporaire)

            Me._Dic_CA.Add(p_oCA.CA, p_oCA)

            ' Each successful add rewrites the licence file and flags the licence as modified.
            Me._oLicenceManager.Ecrire_Fichier_Licence()
            Me._oLicenceManager.LicenceModifiee = True

        End If

    End Sub

    Public Sub Supprimer_CA(ByVal p_oCA As ClaCleActivation)

        ' Nothing is written when the CA is not in Dic_CA.
        If Me._Dic_CA.ContainsKey(p_oCA.CA) Then

            Me._Dic_CA.Remove(p_oCA.CA)

            Me._oLicenceManager.Ecrire_Fichier_Licence()
            Me._oLicenceManager.LicenceModifiee = True

        End If

    End Sub

    ''' <summary>
    ''' Returns the distinct env-code values, in first-seen order, of entries whose product code and
    ''' version equal LIC_IL and LIC_VL. An empty table gives an empty list.
    ''' </summary>
    Public Function Get_List_CRCE() As ArrayList

        Dim ci_Result As New ArrayList

        For Each CAItemDic As Dictionary(Of String, String) In Me._Table_Xml_CA

            ' The product code and version strings are compared with Byte values, so VB compares
            ' them as numbers. For example, "05" matches 5.
            If (CAItemDic.ContainsKey(KEY_CA_PRODUCT_CODE) AndAlso _
                CAItemDic.ContainsKey(KEY_CA_PRODUCT_VERSION) AndAlso _
                CAItemDic.ContainsKey(KEY_CA_ENV_CODE) AndAlso _
                CAItemDic(KEY_CA_PRODUCT_CODE) = Me._LIC_IL AndAlso _
                CAItemDic(KEY_CA_PRODUCT_VERSION) = Me._LIC_VL AndAlso _
                ci_Result.Contains(CAItemDic(KEY_CA_ENV_CODE)) = False) Then

                ci_Result.Add(CAItemDic(KEY_CA_ENV_CODE))

            End If

        Next

        Return ci_Result

    End Function

    ' ###############################################################################################

    Public Shared Sub Read_Version_From_Kernel_dat(ByRef p_Version As String, ByRef p_UpdateNumber As Integer)
        ' These defaults are what the caller receives whenever the setting is missing or has fewer
        ' than two dots.
        p_Version = "0.0"
        p_UpdateNumber = 0
        Dim ci_Ini As New claXmlIniManager("SelbeNix.dat", eXmlIniLocation.ApplicationFolder)
        Dim colonIndex As Integer
        Dim curStringVersion As String = ci_Ini.GetValue("Installation", "Version", "")
        ci_Ini = Nothing
        ' Example: "2.5.14" has its last dot at 3 and its first at 1, so Version is "2.5" and
        ' UpdateNumber is 14. "2.5" has a single dot, so both indexes are equal and the defaults
        ' stay.
        If curStringVersion.Trim.Length = 0 Then Exit Sub
        colonIndex = curStringVersion.LastIndexOf(".")
        If colonIndex = -1 Then Exit Sub
        If colonIndex = curStringVersion.IndexOf(".") Then Exit Sub
        p_Version = curStringVersion.Substring(0, colonIndex)
        ' Val reads only the leading digits, so "2.5.14b" still yields 14.
        p_UpdateNumber = CInt(Val(curStringVersion.Substring(colonIndex + 1)))
    End Sub

    Private Function f_Controle_Elements_Licence() As Boolean

        ' Only the product name is checked here; an empty one gives E#0402.
        If Me._Nom_Produit.Length = 0 Then Me._Code_Erreur = "E#0402" : Return False

        Return True

    End Function

    Private Function f_Autoriser_Multisession() As Boolean

        ' Outside a multi-session environment the check always passes.
        If SystemTools.MultiSession() = False Then Return True

        Dim ci_IniManager As New claXmlIniManager("SelbeNix.dat", eXmlIniLocation.ApplicationFolder)
        ' The AMPMS setting defaults to "0" when absent. Only the exact value "1" allows
        ' multi-session, and any other value gives E#0403.
        Dim cs_AMPMS As String = ci_IniManager.GetValue("Installation", "AMPMS", "0")
        If cs_AMPMS = "1" Then Return True

        Me._Code_Erreur = "E#0403"
        Me.f_Set_Message_Erreur_Licence(Me._Code_Erreur)
        Return False

    End Function

    Private Sub f_Valider_CAs()

        For Each CAItemDic As Dictionary(Of String, String) In Me._Table_Xml_CA
            ' Entries without an activation key are skipped before any other test.
            If CAItemDic.ContainsKey(KEY_CA_ACTIVATION_KEY) = False Then
                Continue For
            End If

            ' The product code and version filter applies only in VLS_Serveur mode; otherwise
            ' entries for any product code or version pass this step.
            If Me._VLS_Serveur Then

                If CAItemDic.ContainsKey(KEY_CA_PRODUCT_CODE) = False OrElse _
                    CAItemDic.ContainsKey(KEY_CA_PRODUCT_VERSION) = False OrElse _
                    CAItemDic(KEY_CA_PRODUCT_CODE) <> Me._LIC_IL OrElse _
                    CAItemDic(KEY_CA_PRODUCT_VERSION) <> Me._LIC_VL Then
                    Continue For
                End If

            End If

            ' The env-code must equal LIC_CRCE exactly, by string comparison.
            If CAItemDic.ContainsKey(KEY_CA_ENV_CODE) = False OrElse _
                CAItemDic(KEY_CA_ENV_CODE) <> Me._LIC_CRCE Then
                Continue For
            End If


            ' Every CA is built from the same ClePoste and product values held by this licence.
            Dim lo_CA As New ClaCleActivation(Me._oClePoste, Me._VLS_Serveur, Me._LIC_IL, Me._LIC_VL, Me._LIC_CLV)

            ' Each step runs only if the one before it succeeded. A CA that fails is still stored,
            ' so f_Selectionner_CA can later copy its error for part 1.
            If lo_CA.Decomposer_CA(CAItemDic(KEY_CA_ACTIVATION_KEY)) Then
                If lo_CA.Valider_CA() Then
                    If lo_CA.Temporaire Then lo_CA.Valider_Temporaire()
                End If
            End If

            ' The manager is told about every CA, successful or not.
            Me._oLicenceManager.Set_Message_Erreur_CA(lo_CA)

            If CAItemDic.ContainsKey(KEY_CA_DESCRIPTION) Then
                lo_CA.Description = CAItemDic(KEY_CA_DESCRIPTION)
            Else
                lo_CA.Description = ""
            End If

            ' The first entry with a given CA string wins. Later duplicates in the XML, and any CA
            ' left from an earlier call, keep their existing entry.
            If Me._Dic_CA.ContainsKey(lo_CA.CA) = False Then
                Me._Dic_CA.Add(lo_CA.CA, lo_CA)
            End If
        Next CAItemDic

    End Sub

    Private Function f_Selectionner_CA(ByVal p_Partie As Byte, ByVal p_Temporaire As Boolean) As Boolean

        Dim li_CA As ClaCleActivation = Nothing
        ' An unset Date is Date.MinValue, so the first valid temporary CA with any later DL_Date
        ' replaces it.
        Dim ldt_DL_Date As Date = Nothing

        For Each lo_cAux As ClaCleActivation In Me._Dic_CA.Values

            If lo_cAux.Partie = p_Partie AndAlso _
                lo_cAux.Temporaire = p_Temporaire Then

                If lo_cAux.Valide Then
                    ' Among valid temporary CAs, the one with the latest DL_Date is chosen; on
                    ' equal dates the first one found is kept. Among permanent CAs, the first
                    ' valid one found is chosen.
                    If p_Temporaire Then
                        If lo_cAux.DL_Date > ldt_DL_Date Then
                            li_CA = lo_cAux
                            ldt_DL_Date = lo_cAux.DL_Date
                        End If
                    Else
                        li_CA = lo_cAux
                        Exit For
                    End If
                ElseIf p_Partie = 1 Then
                    ' An invalid part 1 CA copies its state into the licence, so a failed
                    ' selection reports the last invalid CA in enumeration order. If a valid CA is
                    ' chosen later, the block for part 1 below overwrites this state.
                    Me._Temporaire = lo_cAux.Temporaire
                    Me._DL_Date = lo_cAux.DL_Date
                    Me._Description = lo_cAux.Description
                    Me._Code_Erreur = lo_cAux.Code_Erreur
                    Me._Message_Erreur = lo_cAux.Message_Erreur
                    Me._Perimee = lo_cAux.Perimee
                End If

            End If

        Next

        If li_CA Is Nothing Then
            Return False
        End If

        ' Only the chosen CA is accepted; the other candidates are left as they are.
        li_CA.Accepter_CA_Licence()

        ' Part 1 defines the licence itself, so its values are copied and the error state from any
        ' invalid CA is cleared.
        If p_Partie = 1 Then
            Me._NU = li_CA.NU
            Me._Open = li_CA.Open
            Me._Temporaire = li_CA.Temporaire
            Me._DL_Date = li_CA.DL_Date
            Me._Description = li_CA.Description
            Me._Code_Erreur = ""
            Me._Message_Erreur = ""
            Me._Perimee = False
        End If

        ' The options of every selected part are added to the same ChaineOptions, so parts 1 to 7
        ' build up together.
        Me._oChaineOptions.AjouterPartie(li_CA.OPT)

        Me._oLicenceManager.Set_Message_Erreur_CA(li_CA)

        Return True

    End Function

    Private Sub f_Purger_CA(ByVal p_Temporaire As Boolean)

        Dim li_CA As ClaCleActivation
        ' The keys are collected first because removing entries while enumerating
        ' Dictionary.Values throws InvalidOperationException.
        Dim li_Aux As New ArrayList

        For Each li_CA In Me._Dic_CA.Values
            If li_CA.Temporaire = p_Temporaire Then
                li_Aux.Add(li_CA.CA)
            End If
        Next

        Dim cs_Aux As String

        For Each cs_Aux In li_Aux
            Me._Dic_CA.Remove(cs_Aux)
        Next

    End Sub

    ''' <summary>
    ''' Public, unlike the CP variant, so callers outside the class can also set the licence
    ''' message. An empty code clears the message.
    ''' </summary>
    Public Sub f_Set_Message_Erreur_Licence(ByVal p_Code_Erreur As String)
        Select Case p_Code_Erreur
            Case ""
                Me._Message_Erreur = ""
            Case "E#0403"
                Me._Message_Erreur = Me._oLocal.GetText("_#0052", "Une licence monoposte n'est pas prévue pour fonctionner en environnement multi-utilisateurs (TSE ou CITRIX). Contactez notre service commercial pour étudier l'acquisition d'une licence Serveur.")
            Case Else
                Me._Message_Erreur = Me._oLocal.GetText("_#0227", "La validation de la licence a échouée.")
        End Select
        ' The first two characters of the code are dropped for the prefix. For example, "E#0403"
        ' gives "[0403] " followed by the text.
        If p_Code_Erreur <> "" Then Me._Message_Erreur = "[" & p_Code_Erreur.Substring(2) & "] " & Me._Message_Erreur
    End Sub

    Private Sub f_Set_Message_Erreur_CP(ByVal p_Code_Erreur As String)
        Select Case p_Code_Erreur
            Case ""
                Me._Message_Erreur = ""
            Case "E#0101"
                Me._Message_Erreur = Me._oLocal.GetText("_#0025", "La génération de la Clé Poste a échouée.")
            ' The three input error codes share one message, and any unlisted code falls through
            ' to the generic "not valid" text.
            Case "E#0102", "E#0103", "E#0104"
                Me._Message_Erreur = Me._oLocal.GetText("_#0228", "Erreur de saisie de la Clé Poste.")
            Case Else
                Me._Message_Erreur = Me._oLocal.GetText("_#0229", "Clé Poste non valide.  Un élément technique a peut-être été changé sur ce poste.")
        End Select
        ' Same prefix rule as the licence message: "E#0401" becomes "[0401] ".
        If p_Code_Erreur <> "" Then Me._Message_Erreur = "[" & p_Code_Erreur.Substring(2) & "] " & Me._Message_Erreur
    End Sub

    ''' <summary>
    ''' The checks run in this order: not valid, then VLS_Serveur (Open, or the NU count passed as
    ''' the text parameter), then temporary with its expiry date, and otherwise permanent
    ''' single-post.
    ''' </summary>
    Private Sub f_Set_Texte_Statut_Licence()
        If Me._Valide = False Then
            Me._Texte_Statut = Me._oLocal.GetText("_#0095", "Licence non valide ou non enregistrée.")
        ElseIf Me.VLS_Serveur Then
            If Me._Open Then
                Me._Texte_Statut = Me._oLocal.GetText("_#0026", "Licence Open.")
            Else
                Me._Texte_Statut = Me._oLocal.GetText("_#0099", "Licence %1 utilisateurs.", Me._NU)
            End If
        ElseIf Me._Temporaire Then
            Me._Texte_Statut = Me._oLocal.GetText("_#0088", "Licence monoposte temporaire jusqu'au %1.", Me._DL_Date.ToShortDateString())
        Else
            Me._Texte_Statut = Me._oLocal.GetText("_#0100", "Licence monoposte permanente.")
        End If
    End Sub

End Class
