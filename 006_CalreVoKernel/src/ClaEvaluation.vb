' Enforces a fixed-length evaluation period per machine by storing one encrypted deadline in three
' places (a ClassesRoot value, a LocalMachine value and a file under common application data),
' plus an encrypted last-use date under CurrentUser. Autoriser_Cle_Evaluation drives the flow: it
' builds the paths, reads and cross-checks the three deadlines, then either writes them on a first
' run or checks the last-use date, and finally records today as the last use. Each stored string
' embeds the machine values CPC1 and CPC2 and LIC_CLV, and is encrypted with a key built from
' LIC_IL, LIC_VL and a constant, so it only decrypts as valid for the same machine and licence.
' Failures set a code in Code_Erreur and return False instead of throwing. Nettoyer_DL_Evaluation
' removes these traces when this instance never requested an evaluation.
Imports System.Management
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.Security.Cryptography

Public Class ClaEvaluation

    Private _oLicenceManager As claLicenceManager
    ''' <summary>
    ''' Supplies CPC1 and CPC2, which are embedded in and checked against every stored value.
    ''' </summary>
    Private _oClePoste As claClePoste
    ' Dates limites provenant des 3 clés de licence Evaluation
    Private _DL_1 As Date
    Private _DL_2 As Date
    Private _DL_3 As Date
    ' Date de dernière utilisation (pour détecter les retours en arrière)
    Private _DDU As Date

    ' Clés licence evaluation _1, _2 ou _3
    Private _Cle_DL_1 As String
    Private _Cle_DL_2 As String
    Private _Cle_DL_3 As String
    ' Clé DDU
    Private _Cle_DDU As String
    ' Clés de registre par numéro de clé _1 ou _2
    Private _Cle_Registre_1 As String
    Private _Cle_Registre_2 As String
    ' Clé de registre DDU
    Private _Cle_Registre_DDU As String

    ' Noms de registre par numéro de clé _1 ou _2
    Private _Nom_Registre_1 As String
    Private _Nom_Registre_2 As String
    ' Nom de registre DDU
    Private _Nom_Registre_DDU As String
    ' Chemin de la clé _3
    Private _Path_Fichier_3 As String

    ''' <summary>
    ''' Registry helper used for every registry read, write and key deletion.
    ''' </summary>
    Private _RegistryBase As New ClaRegistryBase

    ''' <summary>
    ''' Set by Autoriser_Cle_Evaluation; Nettoyer_DL_Evaluation does nothing once it is True.
    ''' </summary>
    Private _Demandee As Boolean
    Private _Activee As Boolean
    ''' <summary>
    ''' True only when none of the three deadline locations holds a value; it then makes
    ''' Autoriser_Cle_Evaluation write the deadlines instead of checking the last-use date.
    ''' </summary>
    Private _Nouvelle_Installation As Boolean
    ''' <summary>
    ''' Derived from the stored deadline, not stored itself; f_Lire_DDU compares the last-use date
    ''' against it.
    ''' </summary>
    Private _Date_Installation As Date
    ''' <summary>
    ''' Counts today as a usable day, so 1 means today is the final day and below 1 means expired.
    ''' </summary>
    Private _Nb_Jours_Restant As Integer
    Private _Nb_Jours_Eval As Integer
    Private _Code_Erreur As String = ""
    ' Clés cryptographiques de construction vecteurs d'initialisation pour clés de registre et fichier
    Private Const CLE_CRYPTO22 As String = "7iynl5d3g1s576i2e2r4d="
    Private Const CLE_VECTEUR_1 As String = "17tkx18="        ' Pour registre 1 (ClassesRoot)
    Private Const CLE_VECTEUR_2 As String = "823dpm1="        ' Pour registre 2 (LocalMachine)
    Private Const CLE_VECTEUR_3 As String = "922zmlq="        ' Pour fichier
    Private Const CLE_VECTEUR_DDU As String = "47e21ff="      ' Pour registre DDU (CurrentUser)

    Public Sub New(ByVal p_LicenceManager As claLicenceManager)
        Me._oLicenceManager = p_LicenceManager
        Me._oClePoste = p_LicenceManager.ClePoste
        Me._DL_1 = Date.MinValue
        Me._DL_2 = Date.MinValue
        Me._DL_3 = Date.MinValue
        Me._DDU = Date.MinValue
        Me._Cle_DL_1 = ""
        Me._Cle_DL_2 = ""
        Me._Cle_DL_3 = ""
        Me._Cle_DDU = ""
        Me._Demandee = False
        Me._Activee = False
        Me._Nouvelle_Installation = False
        Me._Date_Installation = Date.MinValue
        Me._Nb_Jours_Restant = 0
        ' The stored deadline is fixed, but the installation date is recomputed from this length,
        ' so changing it shifts the derived installation date of existing installs.
        Me._Nb_Jours_Eval = 30
        _Code_Erreur = ""
    End Sub

    ' ================================================================================
    ' Getters/Setters
    ' ================================================================================
    Public ReadOnly Property Activee() As Boolean
        Get
            Return _Activee
        End Get
    End Property
    Public ReadOnly Property Code_Erreur() As String
        Get
            Return _Code_Erreur
        End Get
    End Property
    Public ReadOnly Property Nb_jours_restant() As Integer
        Get
            Return _Nb_Jours_Restant
        End Get
    End Property
    Public ReadOnly Property Nb_jours_eval() As Integer
        Get
            Return _Nb_Jours_Eval
        End Get
    End Property

    ' ================================================================================
    Public Function Autoriser_Cle_Evaluation() As Boolean
        ' ================================================================================

        _Demandee = True

        ' Must run first: every read, write and delete routine uses the paths and names it fills
        ' in.
        f_Construire_Chemins()

        If Not f_Lire_DL() Then
            Return False
        End If

        ' On a first run the deadlines are created; otherwise the last-use date is checked for a
        ' clock moved backward.
        If _Nouvelle_Installation Then
            If Not f_Ecrire_DL() Then
                Return False
            End If
        Else
            If Not f_Lire_DDU() Then
                Return False
            End If
        End If

        ' Example: deadline 10 March, today 11 March gives DateDiff −1, plus 1 is 0, so expired.
        ' Today is still recorded as last use (its result is ignored) before returning E#0207.
        If _Nb_Jours_Restant < 1 Then
            f_Ecrire_DDU()
            _Code_Erreur = "E#0207"
            Return False
        End If

        If Not f_Ecrire_DDU() Then
            Return False
        End If

        ' Activee is set only when every step succeeded, including writing the last-use date.
        _Activee = True

        Return True

    End Function

    ' ================================================================================
    Private Function f_Lire_DL() As Boolean
        ' ================================================================================

        _Nouvelle_Installation = False
        _Date_Installation = Date.MinValue
        _Nb_Jours_Restant = 0
        _Code_Erreur = ""

        ' LIC_CEV forms the ClassesRoot key and the file name, and must be exactly 4 characters.
        If Me._oLicenceManager.LIC_CEV.Length <> 4 Then
            _Code_Erreur = "E#0208"
            Return False
        End If

        ' Lecture des clés de registre ou fichier
        f_Lire_DL_Fichier()
        ' Both readers leave an empty string when a value or the file is missing, which the checks
        ' below rely on.
        f_Lire_DL_Registre()

        ' Empty in all three places means a first run, and the full evaluation length is granted.
        If String.IsNullOrEmpty(_Cle_DL_1) And String.IsNullOrEmpty(_Cle_DL_2) And String.IsNullOrEmpty(_Cle_DL_3) Then
            ' Pas d'entrée dans le registre: il s'agit d'une nouvelle installation
            _Nouvelle_Installation = True
            _Nb_Jours_Restant = _Nb_Jours_Eval
            Return True
        End If

        ' Bit mask of the locations that are empty: 1 for ClassesRoot, 2 for LocalMachine, 4 for
        ' the file.
        Dim l_Code_Erreur2 As Integer = 0

        If String.IsNullOrEmpty(_Cle_DL_1) Then
            l_Code_Erreur2 += 1
        End If
        If String.IsNullOrEmpty(_Cle_DL_2) Then
            l_Code_Erreur2 += 2
        End If
        If String.IsNullOrEmpty(_Cle_DL_3) Then
            l_Code_Erreur2 += 4
        End If
        If l_Code_Erreur2 > 0 Then
            ' Example: only the file missing gives 4, 200 + 4 = 204, padded to "0204", so E#0204.
            ' A value of 7 cannot occur because that case returned above.
            _Code_Erreur = "E#" & (200 + l_Code_Erreur2).ToString.PadLeft(4, "0"c)
            Return False
        End If

        ' Décryptage des clés et vérification des clés
        If Not f_Decrypter_DL(_Cle_DL_1, _DL_1, CLE_VECTEUR_1) Then
            _Code_Erreur = "E#0209"
            Return False
        End If
        If Not f_Decrypter_DL(_Cle_DL_2, _DL_2, CLE_VECTEUR_2) Then
            _Code_Erreur = "E#0210"
            Return False
        End If
        If Not f_Decrypter_DL(_Cle_DL_3, _DL_3, CLE_VECTEUR_3) Then
            _Code_Erreur = "E#0211"
            Return False
        End If
        ' All three deadlines must be identical, so editing or restoring only one location is
        ' reported as E#0212.
        If Date.Compare(_DL_1, _DL_2) <> 0 Or Date.Compare(_DL_1, _DL_3) <> 0 Or Date.Compare(_DL_2, _DL_3) <> 0 Then
            _Code_Erreur = "E#0212"
            Return False
        End If
        ' Example with 30 days: deadline 30 January gives an installation date of 1 January.
        _Date_Installation = _DL_1.AddDays(-_Nb_Jours_Eval + 1)
        ' A current date earlier than the installation date means the system clock was moved
        ' backward.
        If Date.Compare(Today, _Date_Installation) < 0 Then
            _Code_Erreur = "E#0213"
            Return False
        End If
        ' Inclusive count: with today equal to the deadline, DateDiff is 0 and 1 day remains.
        _Nb_Jours_Restant = CInt(DateDiff(DateInterval.Day, Today, _DL_1) + 1)
        Return True

    End Function

    ' ================================================================================
    Private Function f_Ecrire_DL() As Boolean
        ' ================================================================================

        ' Date limite = j + Nb_Jours_Eval
        _DL_1 = Today.AddDays(_Nb_Jours_Eval - 1)
        _DL_2 = _DL_1
        _DL_3 = _DL_1

        ' Cryptage des trois clés
        If Not f_Crypter_DL(_Cle_DL_1, _DL_1, CLE_VECTEUR_1) Then
            _Code_Erreur = "E#0214"
            Return False
        End If
        If Not f_Crypter_DL(_Cle_DL_2, _DL_2, CLE_VECTEUR_2) Then
            _Code_Erreur = "E#0215"
            Return False
        End If
        If Not f_Crypter_DL(_Cle_DL_3, _DL_3, CLE_VECTEUR_3) Then
            _Code_Erreur = "E#0216"
            Return False
        End If

        ' Ecriture dans les 3 supports
        If Not f_Ecrire_DL_Registre() Then Return False
        If Not f_Ecrire_DL_Fichier() Then Return False

        Return True

    End Function

    ' ================================================================================
    Private Function f_Lire_DDU() As Boolean
        ' ================================================================================

        If Not f_Lire_DDU_Registre() Then
            Return True
            ' Ne remonte pas d'erreur car la DDU est un moyen de détection facile, par rapport aux attaques usuelles,
            ' on ne peut donc pas partir du principe qu'elle doit exister obligatoirement
        End If

        ' Decrypts with the same routine as the deadlines, using the CurrentUser vector.
        If Not f_Decrypter_DL(_Cle_DDU, _DDU, CLE_VECTEUR_DDU) Then
            _Code_Erreur = "E#0217"
            Return False
        End If

        ' _Date_Installation comes from f_Lire_DL, so this check is meaningful only after it has
        ' run.
        If Date.Compare(_DDU, _Date_Installation) < 0 Then
            _Code_Erreur = "E#0218"
            Return False
        End If

        ' A last use later than today means the clock was moved backward since the previous run.
        If Date.Compare(Today, _DDU) < 0 Then
            _Code_Erreur = "E#0219"
            Return False
        End If
        Return True

    End Function

    ' ================================================================================
    Private Function f_Ecrire_DDU() As Boolean
        ' ================================================================================

        _DDU = Today

        ' Cryptage de la DDU
        If Not f_Crypter_DL(_Cle_DDU, _DDU, CLE_VECTEUR_DDU) Then
            ' Fails only if encryption fails; the registry write follows.
            _Code_Erreur = "E#0220"
            Return False
        End If

        ' Ecriture dans le registre
        If Not f_Ecrire_DDU_Registre() Then Return False

        Return True

    End Function

    ' ================================================================================
    Private Function f_Crypter_DL(ByRef p_cle_DL As String _
                                  , ByVal p_DL As Date _
                                  , ByVal p_vecteur_crypto As String) As Boolean
        ' ================================================================================

        Dim l_Chaine As String
        ' The same key is built in f_Decrypter_DL; only the vector differs by location.
        Dim l_Cle_Cryptographique As String = _oLicenceManager.LIC_IL & _oLicenceManager.LIC_VL & CLE_CRYPTO22
        Dim l_Cryptage As New ClaCryptographie(l_Cle_Cryptographique, p_vecteur_crypto)
        Dim l_Retour As Boolean

        ' Plaintext layout: CPC1, CPC2, the date as yyyy-MM-dd (10 characters), then LIC_CLV.
        ' f_Decrypter_DL splits it at fixed offsets 9, 18 and 28, so CPC1 and CPC2 must each be 9
        ' characters.
        l_Chaine = _oClePoste.CPC1 & _oClePoste.CPC2 & p_DL.ToString("yyyy-MM-dd") & _oLicenceManager.LIC_CLV
        l_Retour = l_Cryptage.EncrypteChaine(l_Chaine)
        ' The ByRef output is assigned whatever EncrypteChaine returned, and the caller decides on
        ' the result flag.
        p_cle_DL = l_Cryptage.ChaineEncryptee
        Return l_Retour

    End Function

    ' ================================================================================
    Private Sub f_Construire_Chemins()
        ' ================================================================================

        Me._Cle_Registre_1 = "System." & _oLicenceManager.LIC_CEV & "\" & _oLicenceManager.LIC_CEV
        ' Placed under the product name and LIC_VL, so each product and version has its own
        ' LocalMachine key.
        Me._Cle_Registre_2 = "SOFTWARE\Bluefield Apps\" & _oLicenceManager.Nom_Produit & "\" & _oLicenceManager.LIC_VL
        Me._Cle_Registre_DDU = "SOFTWARE\Bluefield Apps\Kernel"
        ' The file name is LIC_CEV in lower case with a .sys extension, in the folder shared by
        ' all users.
        Me._Path_Fichier_3 = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\" & _oLicenceManager.LIC_CEV.ToLower & ".sys"
        Me._Nom_Registre_1 = "Index"
        Me._Nom_Registre_2 = "ProductId"
        ' The value name includes the product key, so several products keep separate last-use
        ' values under the same CurrentUser key.
        Me._Nom_Registre_DDU = "DDU" & ClaLicenceManagerRoot.Construire_Cle_Produit(_oLicenceManager.LIC_IL, _oLicenceManager.LIC_VL)

    End Sub

    ' ================================================================================
    Private Function f_Decrypter_DL(ByVal l_Cle_DL As String _
                                  , ByRef l_DL As Date _
                                  , ByVal l_Vecteur As String) As Boolean
        ' ================================================================================

        Dim l_Clair As String
        Dim l_Cle_Cryptographique As String = Me._oLicenceManager.LIC_IL & Me._oLicenceManager.LIC_VL & CLE_CRYPTO22
        Dim l_Cryptage As New ClaCryptographie(l_Cle_Cryptographique, l_Vecteur)
        Dim l_Date_String As String
        Dim l_cpc1 As String, l_cpc2 As String, l_CLV As String
        Dim l_Retour As Boolean

        ' The decrypted text is split and checked before the decryption result is returned at the
        ' end.
        l_Retour = l_Cryptage.DecrypteChaine(l_Cle_DL)
        l_Clair = l_Cryptage.ChaineDecryptee
        ' The offsets mirror the layout built in f_Crypter_DL.
        l_cpc1 = l_Clair.Substring(0, 9)
        l_cpc2 = l_Clair.Substring(9, 9)
        l_Date_String = l_Clair.Substring(18, 10)
        l_CLV = l_Clair.Substring(28)

        ' Any mismatch of the machine or licence values resets the date to MinValue and rejects
        ' the string.
        If Me._oClePoste.CPC1 = l_cpc1 Then
            ' OK
        Else
            l_DL = Date.MinValue
            Return False
        End If

        If Me._oClePoste.CPC2 = l_cpc2 Then
            ' OK
        Else
            l_DL = Date.MinValue
            Return False
        End If

        If Me._oLicenceManager.LIC_CLV = l_CLV Then
            ' OK
        Else
            l_DL = Date.MinValue
            Return False
        End If

        ' Parses the yyyy-MM-dd part; it is reached only after all three embedded values match.
        l_DL = CDate(l_Date_String)
        Return l_Retour

    End Function

    ' ================================================================================
    Private Sub f_Lire_DL_Registre()
        ' ================================================================================

        Me._Cle_DL_1 = _RegistryBase.ReadValue(Registry.ClassesRoot, Me._Cle_Registre_1, Me._Nom_Registre_1, "")
        Me._Cle_DL_2 = _RegistryBase.ReadValue(Registry.LocalMachine, Me._Cle_Registre_2, Me._Nom_Registre_2, "")

    End Sub

    ' ================================================================================
    Private Function f_Ecrire_DL_Registre() As Boolean
        ' ================================================================================

        If Not _RegistryBase.CanWrite Then
            _Code_Erreur = "E#0221"
            Return False
        End If

        If Not _RegistryBase.WriteValue(Registry.ClassesRoot, Me._Cle_Registre_1, Me._Nom_Registre_1, Me._Cle_DL_1) Then
            _Code_Erreur = "E#0222"
            Return False
        End If

        If Not _RegistryBase.WriteValue(Registry.LocalMachine, Me._Cle_Registre_2, Me._Nom_Registre_2, Me._Cle_DL_2) Then
            _Code_Erreur = "E#0223"
            Return False
        End If

        Return True

    End Function

    ' ================================================================================
    Private Sub f_Lire_DL_Fichier()
        ' ================================================================================

        Dim l_Id_File As Short

        ' A missing or unreadable file is treated like an absent value rather than an error.
        Try

            l_Id_File = FreeFile()
            FileOpen(l_Id_File, Me._Path_Fichier_3, OpenMode.Input)
            ' Reads back the single quoted field written by WriteLine in f_Ecrire_DL_Fichier.
            Input(l_Id_File, Me._Cle_DL_3)
            FileClose(l_Id_File)

        Catch

            Me._Cle_DL_3 = ""

        End Try

    End Sub

    ' ================================================================================
    Private Function f_Ecrire_DL_Fichier() As Boolean
        ' ================================================================================

        Dim l_Id_File As Short

        Try

            l_Id_File = FreeFile()
            ' Output mode replaces any existing file content.
            FileOpen(l_Id_File, Me._Path_Fichier_3, OpenMode.Output)
            WriteLine(l_Id_File, Me._Cle_DL_3)
            FileClose(l_Id_File)

            Return True

        Catch

            _Code_Erreur = "E#0224"
            Return False

        End Try

    End Function

    ' ================================================================================
    Private Function f_Lire_DDU_Registre() As Boolean
        ' ================================================================================

        Me._Cle_DDU = _RegistryBase.ReadValue(Registry.CurrentUser, Me._Cle_Registre_DDU, Me._Nom_Registre_DDU, "")
        ' An absent last-use value makes f_Lire_DDU skip its checks without reporting an error.
        If String.IsNullOrEmpty(Me._Cle_DDU) Then
            Return False
        End If

        Return True

    End Function

    ' ================================================================================
    Private Function f_Ecrire_DDU_Registre() As Boolean
        ' ================================================================================

        If Not _RegistryBase.WriteValue(Registry.CurrentUser, Me._Cle_Registre_DDU, Me._Nom_Registre_DDU, Me._Cle_DDU) Then
            _Code_Erreur = "E#0225"
            Return False
        End If

        Return True

    End Function

    ' ================================================================================
    Public Sub Nettoyer_DL_Evaluation()
        ' ================================================================================

        Dim l_Existe As Object

        ' A value of True means Autoriser_Cle_Evaluation was called on this instance, so the
        ' evaluation traces are kept.
        If Me._Demandee Then
            ' Une clef évaluation valide a été trouvée par ailleurs
            Exit Sub
        End If

        ' Construction des chemins
        Me.f_Construire_Chemins()

        ' Lecture des clés de registre ou fichier
        ' Uniquement sur clé 2 sinon confusion avec produit précédent quand plusieurs produits concernés
        l_Existe = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\" & Me._Cle_Registre_2, Me._Nom_Registre_2, Nothing)

        ' Cleanup happens only when the LocalMachine value for this product and version exists.
        If l_Existe IsNot Nothing Then

            ' The other three locations are removed only when deleting the LocalMachine key
            ' succeeds.
            If _RegistryBase.DeleteKey(Registry.LocalMachine, Me._Cle_Registre_2) Then
                _RegistryBase.DeleteKey(Registry.ClassesRoot, Me._Cle_Registre_1)
                _RegistryBase.DeleteKey(Registry.CurrentUser, Me._Cle_Registre_DDU)
                Try
                    ' Errors while deleting the file are ignored, since the registry keys are
                    ' already gone.
                    My.Computer.FileSystem.DeleteFile(Me._Path_Fichier_3)
                Catch
                End Try

            End If

        End If

    End Sub

End Class
