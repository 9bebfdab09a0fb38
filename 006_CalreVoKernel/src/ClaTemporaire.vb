Imports Microsoft.Win32
Imports System
Imports System.Management

Partial Public Class ClaTemporaire

    '========================================================================
    ' Cette classe a pour fonction de gérer la licence temporaire :
    ' Durée d'utilisation temporaire (DDUT).
    '========================================================================

#Region " Attributs privés "

    Private _oCA As ClaCleActivation
    Private _RegistryBase As New ClaRegistryBase
    Private _Cle_DDUT As String

    ' DDUT : Date de dernière utilisation temporaisée.
    Private _DDUT As Date

    Private _Cle_Registre_DDUT As String
    Private _Nom_Registre_DDUT As String
    Private _Code_Erreur As String = ""

    ' Les constantes sont privées pour éviter la création de sous classe qui puisse tenter
    ' de les récupérer par ILDASM.
    Private Const CLE_CRYPTO22 As String = "<CRYPTO_KEY>"
    Private Const CLE_VECTEUR_DDUT As String = "<CRYPTO_IV>"

#End Region

    Public Sub New(ByVal p_oCA As ClaCleActivation)

        Me._oCA = p_oCA
        Me._Cle_DDUT = ""
        Me._DDUT = Nothing
        Me._Cle_Registre_DDUT = "SOFTWARE\Northwind Labs\Kernel"
        Me._Nom_Registre_DDUT = "DDUT" & _
                                  ClaLicenceManagerRoot.Construire_Cle_Produit(Me._oCA.LIC_IL, Me._oCA.LIC_VL)
        Me._Code_Erreur = ""

    End Sub

#Region " Propriétés publiques "

    Public ReadOnly Property Code_Erreur() As String
        Get
            Return Me._Code_Erreur
        End Get
    End Property

#End Region

#Region " Méthodes publiques "

    Public Function Amorcer_DDUT() As Boolean
        Return Me.f_Ecrire_DDUT()
    End Function

    Public Function Autoriser_Cle_Temporaire() As Boolean
        ' Cette procédure publique vérifie que la clé de DDUT peut être
        ' autorisée, en comparant la date de la machine virtuelle avec
        ' la date DDUT de cette clé.

        ' Lire la DDUT (cryptée) enregistrée dans la base de registre et la décrypter.
        If Me.f_Lire_DDUT = False Then
            Return False
        End If

        ' Vérifier la date DDUT.
        If Date.Compare(Today, Me._DDUT) < 0 Then
            ' DDUT : une autre date DDUT est déja enregistrée, supérieure à la nouvelle,
            ' ce qui signifie, soit que le client a changé la date de la machine virtuelle,
            ' soit qu'il a utilisé une clé temporaire contenant
            ' une DDUT (cryptée) supérieure venant d'un autre client.
            Me._Code_Erreur = "E#0253"
            Return False
        End If

        ' Si on arrive ici, c'est que la clé temporaire peut être utilisée.

        ' Ecrire la date DDUT cryptée dans la base de registre.
        Return Me.f_Ecrire_DDUT

    End Function

#End Region

#Region " Méthodes privées "

    Private Function f_Lire_DDUT() As Boolean

        If Me.f_Lire_DDUT_Registre = True Then
            If Me.f_Decrypter_DDUT() = False Then
                Me._Code_Erreur = "E#0252"
                Return False
            End If
            Return True
        End If

        ' Si on arrive ici, c'est que la licence est actuellement 
        ' en fonctionnement avec la propriété DDUT vide.
        Return True

    End Function

    Private Function f_Ecrire_DDUT() As Boolean
        If Me.f_Crypter_DDUT() = False Then
            Return True
        End If
        Return Me.f_Ecrire_DDUT_Registre
    End Function

    Private Function f_Crypter_DDUT() As Boolean

        Dim strCheckSum As String
        Dim l_objBasicCryptography As ClaCryptographie

        Dim strCle_CryptoDDUT As String = Me._oCA.LIC_IL & _
                                           CLE_CRYPTO22 & _
                                           Me._oCA.LIC_VL

        l_objBasicCryptography = New ClaCryptographie(strCle_CryptoDDUT, CLE_VECTEUR_DDUT)
        strCheckSum = Me._oCA.ClePoste.CPC2 & Today.ToString("yyyy-MM-dd") & Me._oCA.LIC_CLV & Me._oCA.ClePoste.CPC1

        f_Crypter_DDUT = l_objBasicCryptography.EncrypteChaine(strCheckSum)

        Me._Cle_DDUT = l_objBasicCryptography.ChaineEncryptee

        Return f_Crypter_DDUT

    End Function

    Private Function f_Decrypter_DDUT() As Boolean
        ' Lecture inverse de f_Crypter_DDUT : CPC2 & date "yyyy-MM-dd" & LIC_CLV & CPC1.
        Dim l_Clair As String
        Dim l_CPC1 As String = Me._oCA.ClePoste.CPC1
        Dim l_CPC2 As String = Me._oCA.ClePoste.CPC2
        Dim l_objBasicCryptography As New ClaCryptographie(Me._oCA.LIC_IL & CLE_CRYPTO22 & Me._oCA.LIC_VL, CLE_VECTEUR_DDUT)

        If l_objBasicCryptography.DecrypteChaine(Me._Cle_DDUT) = False Then Return False
        l_Clair = l_objBasicCryptography.ChaineDecryptee

        ' La DDUT d'un autre poste ou d'une autre licence est refusée.
        If l_Clair.Length <> l_CPC2.Length + 10 + Me._oCA.LIC_CLV.Length + l_CPC1.Length _
           OrElse Not l_Clair.StartsWith(l_CPC2) OrElse Not l_Clair.EndsWith(l_CPC1) _
           OrElse l_Clair.Substring(l_CPC2.Length + 10, Me._oCA.LIC_CLV.Length) <> Me._oCA.LIC_CLV Then Return False
        If Not Date.TryParseExact(l_Clair.Substring(l_CPC2.Length, 10), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Me._DDUT) Then Return False

        Return True
    End Function

#Region " DDUT : Sous-fonctions de manipulation de la base de registre "

    Private Function f_Lire_DDUT_Registre() As Boolean
        Me._Cle_DDUT = Me._RegistryBase.ReadValue(Registry.CurrentUser, _
                                                  Me._Cle_Registre_DDUT, _
                                                  Me._Nom_Registre_DDUT, _
                                                  "")
        If String.IsNullOrEmpty(Me._Cle_DDUT) Then
            Return False
        End If
        Return True
    End Function

    Private Function f_Ecrire_DDUT_Registre() As Boolean
        Dim strDDUT As String = Me._Cle_DDUT.Replace("-", "")
        If Me._RegistryBase.WriteValue(Registry.CurrentUser, _
                                        Me._Cle_Registre_DDUT, _
                                        Me._Nom_Registre_DDUT, _
                                        strDDUT) = False Then
            Me._Code_Erreur = "E#0251"
            Return False
        End If
        Return True
    End Function

#End Region

    Public Sub Nettoyer_DDUT()
        ' Effacer la DDUT de la base de registre.
        Me._RegistryBase.DeleteValue(Registry.CurrentUser, Me._Cle_Registre_DDUT, Me._Nom_Registre_DDUT)
    End Sub

#End Region

End Class
