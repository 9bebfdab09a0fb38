#Region "Imports"
#End Region

''' <summary>
''' Holds an option string and an activation key decoder. claChaineOptions keeps an option string
''' made of 24-character parts and reads or rewrites it by 1-based position: as raw substrings, as
''' two-hex-digit values, or as single bits inside one hex digit. ClaCleActivation takes a
''' dash-grouped 37-character base32 key and splits it into header, random part and payload. It
''' unmasks the payload with ALEA2 and LIC_CLV, checks a CRC-16 over the header, ALEA2 and CAB, then
''' cuts CAB into fields. Decomposer_CA must succeed (setting _Chargee) before Valider_CA can set
''' _Valide, which Valider_Partie and Accepter_CA_Licence in turn require. Each failure stops at the
''' first failing check and leaves an "E#03xx" code in _Code_Erreur.
''' </summary>
Public Class claChaineOptions
#Region "Attributs"
    ''' <summary>
    ''' Built by the constructors and AjouterPartie in 24-character parts; _NbParties counts those
    ''' parts.
    ''' </summary>
    Private _OPT As String
    Private _NbParties As Integer
#End Region
#Region "Constructeurs/Destructeurs"
    Public Sub New()
        _OPT = ""
        _NbParties = 0
    End Sub
    Public Sub New(ByVal p_NbParties As Integer)
        ' A string of 24 zeros per part, e.g. 2 parts give 48 "0" characters.
        _OPT = New String("0"c, 24 * p_NbParties)
        _NbParties = p_NbParties
    End Sub
    Public Sub New(ByVal p_OPT As String)
        ' Lengths that are not a multiple of 24 are padded with "0" to the next multiple, e.g.
        ' length 30 gives 30 \ 24 + 1 = 2 parts padded to 48. An empty string gives 0 parts.
        If p_OPT.Length Mod 24 = 0 Then
            _NbParties = p_OPT.Length \ 24
            _OPT = p_OPT
        Else
            _NbParties = p_OPT.Length \ 24 + 1
            _OPT = p_OPT.PadRight(24 * _NbParties, "0"c)
        End If
    End Sub
#End Region
#Region "Propriétés Publiques"
    Public ReadOnly Property OPT() As String
        Get
            Return _OPT
        End Get
    End Property
    Public ReadOnly Property NbParties() As Integer
        Get
            Return _NbParties
        End Get
    End Property
#End Region
#Region "Méthodes Publiques"
    ''' <summary>
    ''' Every added part is exactly 24 characters: longer input is cut to its first 24 characters
    ''' and shorter input is padded with "0", e.g. "A1" becomes "A1" followed by 22 zeros.
    ''' </summary>
    Public Sub AjouterPartie(ByVal p_OPT As String)
        If p_OPT.Length > 24 Then
            _OPT &= p_OPT.Substring(0, 24)
        Else
            _OPT &= p_OPT.PadRight(24, "0"c)
        End If
        _NbParties += 1
    End Sub

    Public Function GetOptionString(ByVal p_Position As Integer, ByVal p_Longueur As Integer) As String
        ' Positions are 1-based, so position 3 with length 4 returns the 3rd to 6th characters. A
        ' span that does not fit returns an empty string instead of throwing.
        If p_Position < 1 Or p_Position + p_Longueur - 1 > _OPT.Length Then Return ""
        Return _OPT.Substring(p_Position - 1, p_Longueur)
    End Function
    Public Sub SetOptionString(ByVal p_Position As Integer, ByVal p_Longueur As Integer, ByVal p_Valeur As String)
        ' A span that does not fit is ignored silently, leaving _OPT unchanged.
        If p_Position < 1 Or p_Position + p_Longueur - 1 > _OPT.Length Then Exit Sub

        Dim NvlleChaineOPT As String

        ' Rebuilds the string as prefix, value and suffix. The first two branches only drop the
        ' empty prefix or empty suffix.
        If p_Position = 1 Then
            NvlleChaineOPT = p_Valeur & _OPT.Substring(p_Longueur)
        Else
            If p_Position + p_Longueur - 1 = _OPT.Length Then
                NvlleChaineOPT = _OPT.Substring(0, p_Position - 1) & p_Valeur
            Else
                ' E.g. position 5, length 3 keeps characters 1-4, inserts p_Valeur, then resumes
                ' at 0-based index 7, the 8th character.
                NvlleChaineOPT = _OPT.Substring(0, p_Position - 1) & p_Valeur & _OPT.Substring(p_Position + p_Longueur - 1)
            End If
        End If

        _OPT = NvlleChaineOPT
    End Sub

    Public Function GetOptionJeton(ByVal p_Num_Jeton As Integer) As Integer
        ' p_Num_Jeton is a 1-based character position, not a pair index, so position 3 reads
        ' characters 3 and 4 and pairs may overlap. E.g. "0A" there gives 10. A pair that does not
        ' fit gives 0.
        If p_Num_Jeton < 1 Or p_Num_Jeton + 1 > _OPT.Length Then Return 0
        Return NumerationTools.Convert_Hexa_To_Integer(_OPT.Substring(p_Num_Jeton - 1, 2))
    End Function
    Public Sub SetOptionJeton(ByVal p_Num_Jeton As Integer, ByVal p_Valeur As Integer)
        ' The value is converted before the range check, so a negative p_Valeur fails in CUInt
        ' even when the position is out of range.
        Dim ChaineValeur As String = NumerationTools.Convert_Integer_To_Hexa(CUInt(p_Valeur), 2)

        If p_Num_Jeton < 1 Or p_Num_Jeton + 1 > _OPT.Length Then Exit Sub

        Dim NvlleChaineOPT As String
        If p_Num_Jeton = 1 Then
            ' Substring(2) skips the two characters being replaced.
            NvlleChaineOPT = ChaineValeur & _OPT.Substring(2)
        Else
            If p_Num_Jeton + 1 = _OPT.Length Then
                NvlleChaineOPT = _OPT.Substring(0, p_Num_Jeton - 1) & ChaineValeur
            Else
                ' Index p_Num_Jeton + 1 is the 0-based position just after the replaced pair.
                NvlleChaineOPT = _OPT.Substring(0, p_Num_Jeton - 1) & ChaineValeur & _OPT.Substring(p_Num_Jeton + 1)
            End If
        End If

        _OPT = NvlleChaineOPT
    End Sub

    Public Function GetOptionBool(ByVal p_Position As Integer, ByVal p_Bit As Integer) As Boolean
        Dim _PuissancedeBase As Integer
        Dim _Valeur As Integer

        ' Each character is one hex digit carrying four flags. An out-of-range position or a bit
        ' outside 1..4 reads as False.
        If p_Position < 1 Or p_Position > _OPT.Length Then Return False
        If p_Bit < 1 Or p_Bit > 4 Then Return False

        _Valeur = CInt(Val("&H" & _OPT.Chars(p_Position - 1)))
        ' Bit 1..4 becomes mask 1, 2, 4 or 8; the power gives a Double, hence CInt. E.g. digit "A"
        ' (1010): bit 2 gives 10 And 2 = 2, so True, while bit 1 gives 0, so False.
        _PuissancedeBase = CInt(2 ^ (p_Bit - 1))
        If (_Valeur And _PuissancedeBase) = _PuissancedeBase Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Sub SetOptionBool(ByVal p_Position As Integer, ByVal p_Bit As Integer, ByVal p_Valeur As Boolean)
        ' Same addressing and silent range checks as GetOptionBool; only the addressed bit of one
        ' digit changes.
        If p_Position < 1 Or p_Position > _OPT.Length Then Exit Sub
        If p_Bit < 1 Or p_Bit > 4 Then Exit Sub

        Dim NvlleChaineOPT As String
        Dim Jeton As Integer = CInt(Val("&H" & _OPT.Chars(p_Position - 1)))
        Dim _PuissancedeBase As Integer = CInt(2 ^ (p_Bit - 1))

        'Concaténation des valeurs de la position avant et de la position en cours 
        If p_Valeur = True Then
            ' The mask is added only when the bit is clear and subtracted only when it is set,
            ' keeping the digit within 0..15. E.g. "5" (0101) with bit 2 set becomes 5 + 2 = 7.
            If Not Me.GetOptionBool(p_Position, p_Bit) Then
                Jeton = Jeton + _PuissancedeBase
            End If
        Else
            If Me.GetOptionBool(p_Position, p_Bit) Then
                Jeton = Jeton - _PuissancedeBase
            End If
        End If

        'On reconstitue la chaine OPTION
        If p_Position = 1 Then
            ' Because Jeton stays within 0..15, Hex gives a single uppercase digit and the string
            ' keeps its length.
            NvlleChaineOPT = Hex(Jeton) & _OPT.Substring(p_Position)
        Else
            If p_Position = _OPT.Length Then
                NvlleChaineOPT = _OPT.Substring(0, p_Position - 1) & Hex(Jeton)
            Else
                NvlleChaineOPT = _OPT.Substring(0, p_Position - 1) & Hex(Jeton) & _OPT.Substring(p_Position)
            End If
        End If
        _OPT = NvlleChaineOPT
    End Sub
#End Region
End Class
Partial Public Class ClaCleActivation
#Region "Attributs"
    Protected _CA As String
    Protected _oClePoste As claClePoste
    Protected _VLS_Serveur As Boolean
    ''' <summary>
    ''' _LIC_IL, _LIC_VL and _LIC_CLV come from the caller's licence. Valider_CA compares the first
    ''' two with the values decoded from the key, and Decomposer_CA uses _LIC_CLV to unmask the
    ''' payload.
    ''' </summary>
    Protected _LIC_IL As Byte
    Protected _LIC_VL As Byte
    ''' <summary>
    ''' Must be 40 hex characters, or f_Controle_Elements_Licence rejects the key with E#0313.
    ''' </summary>
    Protected _LIC_CLV As String
    ''' <summary>
    ''' Despite the LIC prefix, f_Decomposer_CAB overwrites this with the first 4 hex characters of
    ''' CAB, and Valider_Partie treats "0000" as having no CRCE.
    ''' </summary>
    Protected _LIC_CRCE As String
    Protected _Partie As Byte
    Protected _Temporaire As Boolean
    ''' <summary>
    ''' Decoded from CAB characters 9-10; the value 255 also sets _Open.
    ''' </summary>
    Protected _NU As Byte
    Protected _Open As Boolean
    Protected _OPT As String

    ''' <summary>
    ''' 36 hex characters after unmasking: 4 for CRCE, 4 for CPC1, 2 for NU, 2 for DL or CPC2, and
    ''' 24 for OPT.
    ''' </summary>
    Protected _CAB As String
    Protected _ALEA2 As String
    Protected _CRC16 As String
    Protected _CPC1 As String = ""
    Protected _CPC2 As String = ""
    Protected _DL As String
    ''' <summary>
    ''' Last day of the month encoded by _DL; only set for temporary keys.
    ''' </summary>
    Protected _DL_Date As Date
    Protected _TC As String

    ''' <summary>
    ''' _CA_Serveur comes from TC; _CA_IL and _CA_VL come from the key's first two base32
    ''' characters.
    ''' </summary>
    Protected _CA_Serveur As Boolean
    Protected _CA_IL As Byte
    Protected _CA_VL As Byte

    Protected _Description As String
    ''' <summary>
    ''' _Chargee, _Valide and _Acceptee are set in that order by Decomposer_CA, Valider_CA and
    ''' Accepter_CA_Licence. Each step requires the one before.
    ''' </summary>
    Protected _Chargee As Boolean
    Protected _Valide As Boolean
    Protected _Acceptee As Boolean
    Protected _Perimee As Boolean
    Protected _Code_Erreur As String = ""
    Protected _Message_Erreur As String = ""
    Protected _Texte_Statut As String = ""
#End Region
#Region "Constructeurs/Destructeurs"
    Public Sub New()
        _oClePoste = Nothing
        _VLS_Serveur = False
        _LIC_IL = 0
        _LIC_VL = 0
        _LIC_CLV = ""
        _LIC_CRCE = ""
        _Partie = 0
        _Temporaire = False
        _NU = 0
        _Open = False
        _OPT = ""

        ' Starts with no decoded key and an empty status.
        f_RAZ_CA()
    End Sub
    Public Sub New(ByRef p_oClePoste As claClePoste, ByVal p_LIC_Serveur As Boolean, ByVal p_IL As Byte, ByVal p_VL As Byte, ByVal p_CLV As String)
        _oClePoste = p_oClePoste
        _VLS_Serveur = p_LIC_Serveur
        _LIC_IL = p_IL
        _LIC_VL = p_VL
        _LIC_CLV = p_CLV
        _LIC_CRCE = ""
        _Partie = 0
        _Temporaire = False
        _NU = 0
        _Open = False
        _OPT = ""

        f_RAZ_CA()
    End Sub
#End Region
#Region "Propriétés Publiques"
    Public Property ClePoste() As claClePoste
        Get
            Return _oClePoste
        End Get
        Set(ByVal p_Valeur As claClePoste)
            _oClePoste = p_Valeur
        End Set
    End Property
    Public Property LIC_CLV() As String
        Get
            Return _LIC_CLV
        End Get
        Set(ByVal p_Valeur As String)
            _LIC_CLV = p_Valeur
        End Set
    End Property
    Public Property LIC_CRCE() As String
        Get
            Return _LIC_CRCE
        End Get
        Set(ByVal pLIC_CRCE As String)
            _LIC_CRCE = pLIC_CRCE
        End Set
    End Property
    Public Property LIC_IL() As Byte
        Get
            Return _LIC_IL
        End Get
        Set(ByVal p_Valeur As Byte)
            _LIC_IL = p_Valeur
        End Set
    End Property
    Public Property LIC_VL() As Byte
        Get
            Return _LIC_VL
        End Get
        Set(ByVal p_Valeur As Byte)
            _LIC_VL = p_Valeur
        End Set
    End Property
    Public Property VLS_Serveur() As Boolean
        Get
            Return _VLS_Serveur
        End Get
        Set(ByVal p_Valeur As Boolean)
            _VLS_Serveur = p_Valeur
        End Set
    End Property
    Public ReadOnly Property CA() As String
        Get
            Return _CA
        End Get
    End Property
    Public ReadOnly Property CAB() As String
        Get
            Return _CAB
        End Get
    End Property
    Public ReadOnly Property ALEA2() As String
        Get
            Return _ALEA2
        End Get
    End Property
    Public Property NU() As Byte
        Get
            Return _NU
        End Get
        Set(ByVal p_Valeur As Byte)
            _NU = p_Valeur
        End Set
    End Property
    Public Property OPT() As String
        Get
            Return _OPT
        End Get
        Set(ByVal p_Valeur As String)
            _OPT = p_Valeur
        End Set
    End Property
    Public ReadOnly Property CRC16() As String
        Get
            Return _CRC16
        End Get
    End Property
    Public ReadOnly Property CPC1() As String
        Get
            Return _CPC1
        End Get
    End Property
    Public ReadOnly Property CPC2() As String
        Get
            Return _CPC2
        End Get
    End Property
    Public ReadOnly Property DL() As String
        Get
            Return _DL
        End Get
    End Property
    Public ReadOnly Property DL_Date() As Date
        Get
            Return _DL_Date
        End Get
    End Property
    Public ReadOnly Property TC() As String
        Get
            Return _TC
        End Get
    End Property
    Public Property Temporaire() As Boolean
        Get
            Return _Temporaire
        End Get
        Set(ByVal p_Valeur As Boolean)
            _Temporaire = p_Valeur
        End Set
    End Property
    Public Property Open() As Boolean
        Get
            Return _Open
        End Get
        Set(ByVal p_Valeur As Boolean)
            _Open = p_Valeur
        End Set
    End Property
    Public Property Partie() As Byte
        Get
            Return _Partie
        End Get
        Set(ByVal p_Valeur As Byte)
            _Partie = p_Valeur
        End Set
    End Property
    Public Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal p_Valeur As String)
            _Description = p_Valeur
        End Set
    End Property
    Public ReadOnly Property Chargee() As Boolean
        Get
            Return _Chargee
        End Get
    End Property
    Public ReadOnly Property Valide() As Boolean
        Get
            Return _Valide
        End Get
    End Property
    Public ReadOnly Property Acceptee() As Boolean
        Get
            Return _Acceptee
        End Get
    End Property
    Public ReadOnly Property Perimee() As Boolean
        Get
            Return _Perimee
        End Get
    End Property
    Public Property Texte_Statut() As String
        Get
            Return _Texte_Statut
        End Get
        Set(ByVal p_Valeur As String)
            _Texte_Statut = p_Valeur
        End Set
    End Property
    Public Property Code_Erreur() As String
        Get
            Return _Code_Erreur
        End Get
        Set(ByVal p_Valeur As String)
            ' Any error code set through this property also clears _Valide, which blocks later
            ' Valider_Partie and Accepter_CA_Licence calls.
            _Code_Erreur = p_Valeur
            _Valide = False
        End Set
    End Property
    Public Property Message_Erreur() As String
        Get
            Return _Message_Erreur
        End Get
        Set(ByVal p_Valeur As String)
            _Message_Erreur = p_Valeur
        End Set
    End Property
#End Region
#Region "Méthodes Publiques"
    Shared Function Grouper_CA(ByVal p_chaine_CA As String) As String
        ' Strings shorter than 2 characters are returned as they are. Otherwise the first
        ' character stands alone and the rest goes to StringTools.Grouper in blocks of 4 joined by
        ' dashes.
        If p_chaine_CA.Length < 2 Then
            Return p_chaine_CA
        Else

            Return p_chaine_CA.Substring(0, 1) & "-" & StringTools.Grouper(p_chaine_CA.Substring(1), 4, "-")
        End If
    End Function

    Public Function Decomposer_CA(ByVal p_CA As String) As Boolean
        Dim ChaineBase32_CA As String

        Dim Chaine_IL_VL_TC As String
        Dim ChaineBase32_CAB_CRC16 As String
        Dim ChaineHexa_CAB_CRC16 As String

        ' Resetting first ensures a failed parse leaves no values from a key decoded earlier.
        f_RAZ_CA()
        _CA = p_CA
        ' A workstation key and a 40-hex LIC_CLV are needed before the key itself is examined.
        If Not f_Controle_Elements_Licence() Then Return False

        ' Spaces around the key and the grouping dashes are removed, so grouped and ungrouped
        ' forms are both accepted. 37 = 3 header characters + 2 ALEA2 + 32 payload.
        ChaineBase32_CA = p_CA.Trim().Replace("-", "")
        If ChaineBase32_CA.Length <> 37 Then
            _Code_Erreur = "E#0306"
            Return False
        End If

        If NumerationTools.IsBase32String(ChaineBase32_CA) = False Then
            _Code_Erreur = "E#0307"
            Return False
        End If

        Chaine_IL_VL_TC = ChaineBase32_CA.Substring(0, 3)
        _ALEA2 = ChaineBase32_CA.Substring(3, 2)
        ChaineBase32_CAB_CRC16 = ChaineBase32_CA.Substring(5)

        _CA_IL = CByte(NumerationTools.Convert_Base32_To_Integer(Chaine_IL_VL_TC.Substring(0, 1)))
        _CA_VL = CByte(NumerationTools.Convert_Base32_To_Integer(Chaine_IL_VL_TC.Substring(1, 1)))
        _TC = Chaine_IL_VL_TC.Substring(2)

        ' TC sets _Temporaire here, which f_Decomposer_CAB later uses to choose between DL and
        ' CPC2, so this call must come before it.
        f_Decomposer_TC()
        Dim ChaineHexaIL_VL_TC As String = NumerationTools.Convert_Base32x3_To_Hexa4(Chaine_IL_VL_TC)
        ' ALEA2 is used as hex in the XOR below, so its two characters must also be hex digits.
        If NumerationTools.IsHexaString(_ALEA2) = False Then
            _Code_Erreur = "E#0308"
            Return False
        End If

        ' 32 base32 characters carry 160 bits, i.e. 40 hex characters, which are split at 36 into
        ' CAB and CRC16.
        ChaineHexa_CAB_CRC16 = NumerationTools.Convert_Base32_To_Hexa(ChaineBase32_CAB_CRC16)

        ' The payload is unmasked with the key's own ALEA2 and then with the licence's CLV. The
        ' CRC check below is what catches a key masked with a different ALEA2 or LIC_CLV.
        ChaineHexa_CAB_CRC16 = NumerationTools.XorHexa(ChaineHexa_CAB_CRC16, _ALEA2)
        ChaineHexa_CAB_CRC16 = NumerationTools.XorHexa(ChaineHexa_CAB_CRC16, Me.LIC_CLV)

        _CAB = ChaineHexa_CAB_CRC16.Substring(0, 36)
        _CRC16 = ChaineHexa_CAB_CRC16.Substring(36)

        ' The CRC covers the 4-hex form of IL, VL and TC, plus ALEA2 and CAB, so a change to any
        ' of them fails with E#0309.
        Dim ComparaisonCRC16 As String = NumerationTools.Calculer_CRC_16(ChaineHexaIL_VL_TC & _ALEA2 & _CAB)
        If _CRC16 <> ComparaisonCRC16 Then
            _Code_Erreur = "E#0309"
            Return False
        End If

        ' _Chargee is set only after the CAB layout has been accepted.
        If Not f_Decomposer_CAB() Then Return False
        _Chargee = True

        Return True
    End Function
    Public Function Valider_CA() As Boolean
        ' Checks run in a fixed order and stop at the first failure: server flag, CPC1, licence
        ' index, licence version, then either expiry for temporary keys or CPC2 for permanent
        ' ones. _Oops, corrected_: _Valide becomes True only when every check passes.
        If _Chargee = False Then Return False
        'Vérification de la correspondance Serveur/Eponyme
        If _VLS_Serveur <> _CA_Serveur Then
            _Code_Erreur = "E#0304"
            Return False
        End If
        'Vérification de l'empreinte CPC-1 du poste
        If _oClePoste.CPC1 <> _CPC1 Then
            _Code_Erreur = "E#0301"
            Return False
        End If

        'Vérifie si l'INDICEDELICENCE de la clé d'activation est identique à celui de la licence
        If _LIC_IL <> _CA_IL Then
            _Valide = False
            _Code_Erreur = "E#0314"
            Return False
        End If

        'Vérifie si la VERSIONDELICENCE de la clé d'activation est identique à celui de la licence
        If _LIC_VL <> _CA_VL Then
            _Valide = False
            _Code_Erreur = "E#0315"
            Return False
        End If

        If _Temporaire = True Then
            ' Compare > 0 only when today is after _DL_Date, so the key still passes on its last
            ' day.
            If System.DateTime.Compare(System.DateTime.Today, _DL_Date) > 0 Then
                _Perimee = True
                _Code_Erreur = "E#0303"
                Return False
            End If
        Else
            'Vérifications de l'empreinte CPC-2 du poste 
            If _oClePoste.CPC2 <> _CPC2 Then
                _Code_Erreur = "E#0302"
                Return False
            End If
        End If
        _Valide = True
        Return True
    End Function
    Function Valider_Partie(ByVal p_Partie As Byte, ByVal p_AvecCRCE As Boolean) As Boolean
        ' Requires a successful Valider_CA. The decoded part must equal p_Partie, and the CRCE
        ' must be present ("0000" counts as absent) exactly when p_AvecCRCE is True.
        If _Valide = False Then Return False

        If _Partie <> p_Partie Then
            _Valide = False
            _Code_Erreur = "E#0310"
            Return False
        End If

        If p_AvecCRCE = True Then
            If _LIC_CRCE = "0000" Then
                _Valide = False
                _Code_Erreur = "E#0316"
                Return False
            End If
        Else
            If _LIC_CRCE <> "0000" Then
                _Valide = False
                _Code_Erreur = "E#0317"
                Return False
            End If
        End If

        Return True
    End Function

    Function Valider_Temporaire() As Boolean
        ' Delegates to ClaTemporaire built around this instance and copies its error code on
        ' refusal.
        Dim oGestionnaireCT As New ClaTemporaire(Me)

        If oGestionnaireCT.Autoriser_Cle_Temporaire() = False Then
            _Code_Erreur = oGestionnaireCT.Code_Erreur
            Return False
        End If

        Return True
    End Function
    ''' <summary>
    ''' Clears _Valide, so a later Accepter_CA_Licence call has no effect.
    ''' </summary>
    Public Sub Declarer_CA_Doublon()
        _Valide = False
        _Code_Erreur = "E#0311"
    End Sub
    Public Sub Accepter_CA_Licence()
        ' Acceptance is silently skipped for a key that is not valid.
        If _Valide = False Then Exit Sub
        _Acceptee = True
    End Sub
    Function Amorcer_CA_Temporaire() As Boolean
        ' Same delegation as Valider_Temporaire; on failure the helper's error code is copied.
        Dim oGestionnaireCT As New ClaTemporaire(Me)
        If oGestionnaireCT.Amorcer_DDUT() = False Then
            _Code_Erreur = oGestionnaireCT.Code_Erreur
            Return False
        Else
            Return True
        End If
    End Function
    Public Sub Nettoyer_DDUT()
        Dim oGestionnaireCT As New ClaTemporaire(Me)
        oGestionnaireCT.Nettoyer_DDUT()
    End Sub
    ''' <summary>
    ''' Reads IL and VL from the first two characters with no licence data and no CRC check. Both
    ''' outputs are 0 whenever the format check fails.
    ''' </summary>
    Public Shared Function Extraire_Produit(ByVal p_CA As String, ByRef p_IL As Byte, ByRef p_VL As Byte) As Boolean
        p_IL = 0
        p_VL = 0

        Dim ChaineBase32_CA As String = p_CA.Trim().Replace("-", "")
        If ChaineBase32_CA.Length <> 37 Then
            Return False
        End If

        If NumerationTools.IsBase32String(ChaineBase32_CA) = False Then
            Return False
        End If

        p_IL = CByte(NumerationTools.Convert_Base32_To_Integer(ChaineBase32_CA.Substring(0, 1)))
        p_VL = CByte(NumerationTools.Convert_Base32_To_Integer(ChaineBase32_CA.Substring(1, 1)))
        Return True
    End Function
#End Region
#Region "Méthodes Privées"
    ''' <summary>
    ''' Fields set from TC and CAB, such as _Partie, _Temporaire, _NU, _Open, _OPT and _LIC_CRCE,
    ''' are not reset here and keep their values until the next decomposition.
    ''' </summary>
    Protected Sub f_RAZ_CA()
        _CA = ""
        _CAB = ""
        _ALEA2 = ""
        _CRC16 = ""
        _CPC1 = ""
        _CPC2 = ""
        _DL = ""
        _DL_Date = Nothing
        _TC = ""

        _CA_Serveur = False
        _CA_IL = 0
        _CA_VL = 0
        _Code_Erreur = ""
        _Message_Erreur = ""
        _Texte_Statut = ""

        _Chargee = False
        _Valide = False
        _Acceptee = False
        _Perimee = False
    End Sub
    Protected Function f_Controle_Elements_Licence() As Boolean
        'Test de l'existance de la clé du poste
        If _oClePoste Is Nothing Then
            _Code_Erreur = "E#0312"
            Return False
        End If

        'Vérification si la clé validée dispose d'une clé valide
        If _LIC_CLV.Length <> 40 OrElse NumerationTools.IsHexaString(_LIC_CLV) = False Then
            _Code_Erreur = "E#0313"
            Return False
        End If
        Return True
    End Function

    Private Function f_Decomposer_CAB() As Boolean
        ' Fixed offsets into the 36-character CAB: 0-3 CRCE, 4-7 CPC1, 8-9 NU, 10-11 DL for
        ' temporary keys or CPC2 for permanent ones, and 12 onward OPT.
        _LIC_CRCE = _CAB.Substring(0, 4)
        _CPC1 = _CAB.Substring(4, 4)
        _NU = CByte(NumerationTools.Convert_Hexa_To_Integer(_CAB.Substring(8, 2)))
        ' NU equal to 255 ("FF") marks the key as open.
        _Open = (_NU = 255)
        If _Temporaire Then
            _DL = _CAB.Substring(10, 2)
            f_Decomposer_DL()
        Else
            _CPC2 = _CAB.Substring(10, 2)
        End If
        _OPT = _CAB.Substring(12)

        If _OPT.Length <> 24 Then
            _Code_Erreur = "E#0305"
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' E.g. DL "0C" (12) adds 13 months to the base date and steps back one day, landing on the
    ''' last day of the twelfth month after the base month.
    ''' </summary>
    Private Sub f_Decomposer_DL()
        ' DL : nombre de mois (2 chiffres hexa) depuis janvier 2000 ; la clé temporaire
        ' vaut jusqu'au dernier jour de ce mois.
        _DL_Date = New Date(2000, 1, 1).AddMonths(NumerationTools.Convert_Hexa_To_Integer(_DL) + 1).AddDays(-1)
    End Sub

    Private Sub f_Decomposer_TC()
        ' TC is one base32 character whose value packs the part number and key kind, four kinds
        ' per part.
        Dim pTC As Integer = NumerationTools.Convert_Base32_To_Integer(_TC)

        ' E.g. pTC = 6 gives part (6 - 1) \ 4 + 1 = 2, and 6 Mod 4 = 2 selects a permanent server
        ' key; pTC = 4 gives part 1 with a temporary server key.
        _Partie = CByte((pTC - 1) \ 4 + 1)

        Select Case pTC Mod 4
            Case 1 : _CA_Serveur = False : _Temporaire = False
            Case 2 : _CA_Serveur = True : _Temporaire = False
            Case 3 : _CA_Serveur = False : _Temporaire = True
            Case 0 : _CA_Serveur = True : _Temporaire = True
        End Select
    End Sub
#End Region
End Class
