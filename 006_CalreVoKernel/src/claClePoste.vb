Imports System.Management
Imports Microsoft.Win32

''' <summary>
''' Classe permettant de gérer une clé de poste.
''' </summary>
Public Class claClePoste

#Region "Variables publics en lecture seule"

    Private _CP As String = ""
    Private _CPC1 As String = ""
    Private _CPC2 As String = ""
    Private _ALEA13 As String = ""
    Private _CPB As String = ""
    Private _CRC16 As String = ""
    Private _SERIAL As String = ""

    Private _XML_Version As Short = 0

    Private _XML_DomainName As String = ""
    Private _XML_MachineName As String = ""
    Private _XML_WindowsProductId As String = ""
    Private _XML_SERIAL As String = ""
    Private _XML_MotherBoardId As String = ""
    Private _XML_Date_Generation As DateTime = Nothing
    Private _XML_CPUId As String = ""
    Private _Table_Xml_Historique As ArrayList

    Public ReadOnly Property CP() As String
        Get
            CP = _CP
        End Get
    End Property
    Public ReadOnly Property CPC1() As String
        Get
            CPC1 = _CPC1
        End Get
    End Property
    Public ReadOnly Property CPC2() As String
        Get
            CPC2 = _CPC2
        End Get
    End Property
    Public ReadOnly Property ALEA13() As String
        Get
            ALEA13 = _ALEA13
        End Get
    End Property
    Public ReadOnly Property CPB() As String
        Get
            CPB = _CPB
        End Get
    End Property
    Public ReadOnly Property CRC16() As String
        Get
            CRC16 = _CRC16
        End Get
    End Property
    Public ReadOnly Property SERIAL() As String
        Get
            SERIAL = _SERIAL
        End Get
    End Property
    Public ReadOnly Property DomainName() As String
        Get
            DomainName = _XML_DomainName
        End Get
    End Property
    Public ReadOnly Property MachineName() As String
        Get
            MachineName = _XML_MachineName
        End Get
    End Property
    Public ReadOnly Property WindowsProductId() As String
        Get
            WindowsProductId = _XML_WindowsProductId
        End Get
    End Property
    Public ReadOnly Property CPUId() As String
        Get
            CPUId = _XML_CPUId
        End Get
    End Property
    Public ReadOnly Property MotherBoardId() As String
        Get
            MotherBoardId = _XML_MotherBoardId
        End Get
    End Property
    Public ReadOnly Property Date_Generation() As DateTime
        Get
            Date_Generation = _XML_Date_Generation
        End Get
    End Property
    Public ReadOnly Property Historique As ArrayList
        Get
            Return _Table_Xml_Historique
        End Get
    End Property

#End Region

#Region "Variables publics en lecture écriture"

    Private _Valide As Boolean
    Private _Code_Erreur As String = ""

    Public ReadOnly Property Valide() As Boolean
        Get
            Valide = _Valide
        End Get
    End Property
    Public ReadOnly Property Code_Erreur() As String
        Get
            Code_Erreur = _Code_Erreur
        End Get
    End Property

#End Region

#Region "Constantes"

    Private Const ct_CLE_CRC16 As String = "7535"
    Private Const ct_FILENAME_XML As String = "zaltator.local-key.xml"

    Private Const SECTION_CP As String = "localkey-encrypted"
    Private Const SECTION_HISTORIQUE As String = "historique-encrypted"
    Private Const KEY_VERSION As String = "version"
    Private Const KEY_CP As String = "localkey"
    Private Const KEY_DOMAIN_NAME As String = "domain-name"
    Private Const KEY_MACHINE_NAME As String = "machine-name"
    Private Const KEY_WINDOWS_PRODUCT_ID As String = "windows-productid"
    Private Const KEY_MACHINE_SERIAL_DD As String = "machine-serialdd"
    Private Const KEY_MACHINE_MOTHERBOARD_ID As String = "machine-motherboardid"
    Private Const KEY_MACHINE_CPU_ID As String = "machine-cpuid"
    Private Const KEY_DATE_GENERATION As String = "date-generation"
    Private Const KEY_ERROR_CODE As String = "errorcode"

#End Region

#Region "Constantes de classe"

    Private Const ct_VERSION_XML_ACTUELLE As Short = 2

#End Region

#Region "Variables privés"

    Private _XmlPath As String
    Private _oXmlCP As New claXmlIniManager
    Private _oCrypto As New ClaCryptographie("CRYPTO_KEY_PLACEHOLDER", "CRYPTO_SALT_PLACEHOLDER")

#End Region

#Region "Constructeur"

    Sub New()
        _XmlPath = IO.Path.Combine(claXmlIniManager.Get_CommonAppData_Company_Path, ct_FILENAME_XML)
        f_RAZ_CP()
    End Sub

    Sub New(ByVal p_CP As String)
        Me.New()
        Decomposer_CP(p_CP)
    End Sub

#End Region

#Region "Méthodes public"

    ''' <summary>
    ''' If the file exists, the stored key is decoded and then checked against the current machine.
    ''' A missing file is the only case where a new key is generated and written, because
    ''' f_Lire_Fichier_XML returns False only when the path does not exist. A file that exists but
    ''' holds a malformed key leaves Valide False and is not regenerated.
    ''' </summary>
    Public Sub Lire_Fichier_CP_Local()
        If f_Lire_Fichier_XML(_XmlPath) Then
            'Lecture du fichier en cours.**************************************
            If f_Decomposer_CP_B32() Then
                _Valide = f_Controle_Fichier_XML()
            End If
        Else
            'Fichier XML absent ou corrompue.**********************************
            If Generer_CP() Then
                f_Ecrire_Fichier_XML()
                _Valide = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads a key file at any path and checks only the key's structure and CRC. Unlike
    ''' Lire_Fichier_CP_Local, it does no comparison with the current machine and never writes.
    ''' </summary>
    Public Sub Lire_Fichier_CP(ByVal p_Path As String)
        If f_Lire_Fichier_XML(p_Path) Then
            _Valide = f_Decomposer_CP_B32()
        End If
    End Sub
    ''' <summary>
    ''' History is taken first because Generer_CP resets every field. The current key and machine
    ''' values must be snapshotted before they are overwritten. On success the file is rewritten
    ''' with the new key and the grown history.
    ''' </summary>
    Public Sub Recalculer_CP()
        f_Historiser_CP()
        If Generer_CP() Then
            f_Ecrire_Fichier_XML()
            _Valide = True
        End If
    End Sub
    Public Function Generer_CP() As Boolean
        Dim l_A As String = ""
        Dim l_B As String = ""
        Dim l_CRC16 As String = ""
        ' f_RAZ_CP replaces the history with an empty list, so the reference is kept here and put
        ' back to carry history entries across a regeneration.
        Dim l_Historique As ArrayList = _Table_Xml_Historique
        f_RAZ_CP()
        If l_Historique IsNot Nothing Then _Table_Xml_Historique = l_Historique

        Dim leMachineInfo As New claMachineInfo2(True)

        _XML_Date_Generation = Now()
        _XML_DomainName = leMachineInfo.DomainName
        _XML_MachineName = leMachineInfo.MachineName
        _XML_WindowsProductId = leMachineInfo.WindowsProductId
        _XML_SERIAL = leMachineInfo.SerialDD
        _XML_MotherBoardId = leMachineInfo.MotherBoardId
        _XML_CPUId = leMachineInfo.CPUId

        ' _ALEA13 and _SERIAL must be set before f_Composer_CPB runs. That method reads characters
        ' 0 to 12 of _ALEA13 and 0 to 7 of _SERIAL, so a SerialDD shorter than 8 characters throws
        ' an out-of-range exception there.
        _ALEA13 = NumerationTools.Generer_Chaine_Hexa_Aleatoire_Guid(13)
        _SERIAL = leMachineInfo.SerialDD
        f_Composer_CPB() : f_Extraire_CPC()
        ' The CRC is computed on the 21-digit block and XORed with ct_CLE_CRC16. It is then
        ' appended, and f_Decomposer_CP_B32 later reads it back as everything after position 21.
        _CRC16 = NumerationTools.Calculer_CRC_16(_CPB)
        l_CRC16 = NumerationTools.XorHexa(_CRC16, ct_CLE_CRC16)
        l_A = _CPB & l_CRC16
        l_B = NumerationTools.Convert_Hexa_To_Base32(l_A)
        ' A 21-digit block plus a 4-digit XORed CRC gives 25 hex digits, or 100 bits, the same as
        ' 20 Base32 characters of 5 bits. Any other length fails with E#0101, and _CP stays empty.
        If l_B.Length <> 20 Then _Code_Erreur = "E#0101" : Return False
        _CP = StringTools.Grouper(l_B, 4, "-")
        Return True
    End Function
    ''' <summary>
    ''' Resets all state, including history, then validates the given key string without touching
    ''' the file. Valide and Code_Erreur report the outcome.
    ''' </summary>
    Public Function Decomposer_CP(ByVal p_CP_B32 As String) As Boolean
        f_RAZ_CP()
        _CP = p_CP_B32
        If f_Decomposer_CP_B32() Then _Valide = True : Return True
        Return False
    End Function

#End Region

#Region "Méthodes private"

    ''' <summary>
    ''' Snapshots the key, the machine values, the version, the date and the last error code into
    ''' one dictionary appended to the history. Version and date are placed into a String
    ''' dictionary, so they are stored in converted form.
    ''' </summary>
    Private Sub f_Historiser_CP()
        Dim l_Dico As New Dictionary(Of String, String)
        l_Dico.Add(KEY_CP, _CP)
        l_Dico.Add(KEY_DOMAIN_NAME, _XML_DomainName)
        l_Dico.Add(KEY_MACHINE_NAME, _XML_MachineName)
        l_Dico.Add(KEY_WINDOWS_PRODUCT_ID, _XML_WindowsProductId)
        l_Dico.Add(KEY_MACHINE_SERIAL_DD, _XML_SERIAL)
        l_Dico.Add(KEY_MACHINE_MOTHERBOARD_ID, _XML_MotherBoardId)
        l_Dico.Add(KEY_MACHINE_CPU_ID, _XML_CPUId)
        l_Dico.Add(KEY_VERSION, _XML_Version)
        l_Dico.Add(KEY_DATE_GENERATION, _XML_Date_Generation)
        l_Dico.Add(KEY_ERROR_CODE, _Code_Erreur)
        _Table_Xml_Historique.Add(l_Dico)
    End Sub

    '- Raz de  la Classe.
    Private Sub f_RAZ_CP()
        ' Every field returns to empty or zero, and Valide to False. The history becomes a new
        ' empty list, which is why Generer_CP saves its reference beforehand.
        _CP = "" : _CPC1 = "" : _CPC2 = ""
        _CPB = "" : _ALEA13 = "" : _CRC16 = "" : _SERIAL = ""
        _XML_Version = 0
        _XML_DomainName = ""
        _XML_MachineName = "" : _XML_WindowsProductId = "" : _XML_SERIAL = ""
        _XML_CPUId = "" : _XML_MotherBoardId = "" : _XML_Date_Generation = Nothing
        _Table_Xml_Historique = New ArrayList
        _Valide = False : _Code_Erreur = ""
    End Sub

    ''' <summary>
    ''' Clears state before loading, so a failed read never leaves values from an earlier read.
    ''' Returns False only when the file is missing; any existing file is decrypted and read.
    ''' </summary>
    Private Function f_Lire_Fichier_XML(p_Path As String) As Boolean
        f_RAZ_CP()
        With _oXmlCP
            .Load_ThisPath(p_Path)
            If My.Computer.FileSystem.FileExists(p_Path) = False Then Return False
            .DecrypteDoc(_oCrypto.TDES_SP)
            _CP = .GetValue(SECTION_CP, KEY_CP, "")
            _XML_DomainName = .GetValue(SECTION_CP, KEY_DOMAIN_NAME, "")
            _XML_MachineName = .GetValue(SECTION_CP, KEY_MACHINE_NAME, "")
            _XML_WindowsProductId = .GetValue(SECTION_CP, KEY_WINDOWS_PRODUCT_ID, "")
            _XML_SERIAL = .GetValue(SECTION_CP, KEY_MACHINE_SERIAL_DD, "")
            _XML_MotherBoardId = .GetValue(SECTION_CP, KEY_MACHINE_MOTHERBOARD_ID, "")
            ' A file without a version key defaults to 1, which sends it through the version 1
            ' machine check.
            _XML_Version = CShort(Val(.GetValue(SECTION_CP, KEY_VERSION, "1")))
            _XML_Date_Generation = CDate(.GetValue(SECTION_CP, KEY_DATE_GENERATION, DateTimeTools.DateTimeToISO(Nothing)))
            _XML_CPUId = .GetValue(SECTION_CP, KEY_MACHINE_CPU_ID, "")
            ' The history list is replaced by the decrypted section's contents, one entry per
            ' earlier regeneration.
            _Table_Xml_Historique = .GetDataInSection(SECTION_HISTORIQUE)
        End With
        Return True
    End Function
    Private Sub f_Ecrire_Fichier_XML()
        ' A fresh manager is created for each write, so the document built here holds only the
        ' values set below.
        _oXmlCP = New claXmlIniManager
        With _oXmlCP
            .Init_ThisPath(_XmlPath)
            .SetValue(SECTION_CP, KEY_CP, _CP)
            .SetValue(SECTION_CP, KEY_DOMAIN_NAME, _XML_DomainName)
            .SetValue(SECTION_CP, KEY_MACHINE_NAME, _XML_MachineName)
            .SetValue(SECTION_CP, KEY_WINDOWS_PRODUCT_ID, _XML_WindowsProductId)
            .SetValue(SECTION_CP, KEY_MACHINE_SERIAL_DD, _XML_SERIAL)
            .SetValue(SECTION_CP, KEY_MACHINE_MOTHERBOARD_ID, _XML_MotherBoardId)
            .SetValue(SECTION_CP, KEY_MACHINE_CPU_ID, _XML_CPUId)
            ' Always writes ct_VERSION_XML_ACTUELLE, whatever version was read. A regenerated file
            ' is therefore checked by the version 2 rules on its next load.
            .SetValue(SECTION_CP, KEY_VERSION, CStr(ct_VERSION_XML_ACTUELLE))
            .SetValue(SECTION_CP, KEY_DATE_GENERATION, DateTimeTools.DateTimeToISO(_XML_Date_Generation))
            .SetDataInSection(SECTION_HISTORIQUE, _Table_Xml_Historique)
            ' Both sections are encrypted only after all values are set, and Save comes last so
            ' the file on disk holds the encrypted form.
            .EncrypteSection(SECTION_CP, _oCrypto.TDES_SP)
            .EncrypteSection(SECTION_HISTORIQUE, _oCrypto.TDES_SP)
            .Save()
        End With
    End Sub

    ''' <summary>
    ''' Reverses Generer_CP. It strips dashes, requires 20 Base32 characters (E#0102, E#0103),
    ''' converts them to hex and splits the result into the 21-digit block and the trailing check
    ''' value. The CRC is recomputed and compared (E#0104). Only then are _SERIAL, _ALEA13, _CPC1
    ''' and _CPC2 rebuilt from the block.
    ''' </summary>
    Private Function f_Decomposer_CP_B32() As Boolean
        Dim l_A As String = "", l_B As String = "", l_C As String = ""
        l_A = _CP.Replace("-", "").Trim
        If l_A.Length <> 20 Then _Code_Erreur = "E#0102" : Return False
        If NumerationTools.IsBase32String(l_A) = False Then _Code_Erreur = "E#0103" : Return False
        l_B = NumerationTools.Convert_Base32_To_Hexa(l_A)
        _CPB = l_B.Substring(0, 21)
        l_C = l_B.Substring(21)
        _CRC16 = NumerationTools.Calculer_CRC_16(_CPB)
        ' The stored check value is the XORed CRC, so the recomputed CRC must go through the same
        ' XOR with ct_CLE_CRC16 before the comparison.
        If NumerationTools.XorHexa(_CRC16, ct_CLE_CRC16) <> l_C Then _Code_Erreur = "E#0104" : Return False
        Call f_Decomposer_CPB() : Call f_Extraire_CPC()
        Return True
    End Function
    Private Sub f_Composer_CPB()
        ' Interleaves 13 random characters with the first 8 of _SERIAL into 21 characters. It
        ' starts with three random characters, alternates two serial and two random, and ends with
        ' four random. For example, ALEA13 "0123456789ABC" and SERIAL "abcdefgh" give
        ' "012ab34cd56ef78gh9ABC".
        Dim t(20) As Char
        t(0) = _ALEA13.Chars(0)
        t(1) = _ALEA13.Chars(1)
        t(2) = _ALEA13.Chars(2)
        t(3) = _SERIAL.Chars(0)
        t(4) = _SERIAL.Chars(1)
        t(5) = _ALEA13.Chars(3)
        t(6) = _ALEA13.Chars(4)
        t(7) = _SERIAL.Chars(2)
        t(8) = _SERIAL.Chars(3)
        t(9) = _ALEA13.Chars(5)
        t(10) = _ALEA13.Chars(6)
        t(11) = _SERIAL.Chars(4)
        t(12) = _SERIAL.Chars(5)
        t(13) = _ALEA13.Chars(7)
        t(14) = _ALEA13.Chars(8)
        t(15) = _SERIAL.Chars(6)
        t(16) = _SERIAL.Chars(7)
        t(17) = _ALEA13.Chars(9)
        t(18) = _ALEA13.Chars(10)
        t(19) = _ALEA13.Chars(11)
        t(20) = _ALEA13.Chars(12)
        _CPB = "" & New String(t)
    End Sub
    Private Sub f_Decomposer_CPB()
        ' Exact inverse of f_Composer_CPB. Any position changed there must change here, or decoded
        ' keys yield wrong serial and random values. For "012ab34cd56ef78gh9ABC", this gives
        ' SERIAL "abcdefgh" and ALEA13 "0123456789ABC".
        Dim ta(12) As Char, ts(7) As Char
        ta(0) = _CPB.Chars(0)
        ta(1) = _CPB.Chars(1)
        ta(2) = _CPB.Chars(2)
        ts(0) = _CPB.Chars(3)
        ts(1) = _CPB.Chars(4)
        ta(3) = _CPB.Chars(5)
        ta(4) = _CPB.Chars(6)
        ts(2) = _CPB.Chars(7)
        ts(3) = _CPB.Chars(8)
        ta(5) = _CPB.Chars(9)
        ta(6) = _CPB.Chars(10)
        ts(4) = _CPB.Chars(11)
        ts(5) = _CPB.Chars(12)
        ta(7) = _CPB.Chars(13)
        ta(8) = _CPB.Chars(14)
        ts(6) = _CPB.Chars(15)
        ts(7) = _CPB.Chars(16)
        ta(9) = _CPB.Chars(17)
        ta(10) = _CPB.Chars(18)
        ta(11) = _CPB.Chars(19)
        ta(12) = _CPB.Chars(20)
        _SERIAL = "" & New String(ts)
        _ALEA13 = "" & New String(ta)
    End Sub
    Private Sub f_Extraire_CPC()
        ' Both codes are taken from _ALEA13 only. For ALEA13 "0123456789ABC", CPC1 is characters
        ' 3, 5, 7 and 9, giving "3579", and CPC2 is the first two, "01".
        Dim t(3) As Char
        t(0) = _ALEA13.Chars(3)
        t(1) = _ALEA13.Chars(5)
        t(2) = _ALEA13.Chars(7)
        t(3) = _ALEA13.Chars(9)
        _CPC1 = "" & New String(t)
        _CPC2 = _ALEA13.Substring(0, 2)
    End Sub

    Private Function f_Controle_Fichier_XML() As Boolean
        ' Only version 2 uses the version 2 rules; any other value, including the default 1, falls
        ' back to the version 1 rules.
        Select Case _XML_Version
            Case 2 : Return f_Controle_Fichier_XML_version_2()
            Case Else : Return f_Controle_Fichier_XML_version_1()
        End Select
    End Function
    '- Controle de la version 1 des CP.
    Private Function f_Controle_Fichier_XML_version_1() As Boolean
        ' First checks that the serial stored in the file equals the serial decoded from the key.
        ' It then compares the stored serial, CPU, motherboard and machine name against
        ' claMachineInfo1, stopping at the first mismatch with its own error code.
        Dim l_MachineInfo As New claMachineInfo1()
        If _XML_SERIAL <> _SERIAL Then _Code_Erreur = "E#0105" : Return False
        If _XML_SERIAL <> l_MachineInfo.SerialDD Then _Code_Erreur = "E#0106" : Return False
        If _XML_CPUId <> l_MachineInfo.CPUId Then _Code_Erreur = "E#0107" : Return False
        If _XML_MotherBoardId <> l_MachineInfo.MotherBoardId Then _Code_Erreur = "E#0108" : Return False
        If _XML_MachineName <> l_MachineInfo.MachineName Then _Code_Erreur = "E#0109" : Return False
        Return True
    End Function
    '- Controle de la version 2 des CP.
    Private Function f_Controle_Fichier_XML_version_2() As Boolean
        ' Compares only the machine name, domain and Windows product id with claMachineInfo2. The
        ' stored serial, CPU and motherboard values are not checked in this version.
        Dim l_MachineInfo As New claMachineInfo2(False)
        If _XML_MachineName <> l_MachineInfo.MachineName Then _Code_Erreur = "E#0109" : Return False
        If _XML_DomainName <> l_MachineInfo.DomainName Then _Code_Erreur = "E#0110" : Return False
        If _XML_WindowsProductId <> l_MachineInfo.WindowsProductId Then _Code_Erreur = "E#0111" : Return False
        Return True
    End Function

#End Region

End Class
