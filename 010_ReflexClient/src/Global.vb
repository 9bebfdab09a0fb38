' Holds state and fixed codes shared across the client: the localisation object, the layer, user,
' cache and profile objects, a GRC flag, screen and record-sheet identifiers, and display
' constants. The object fields start as Nothing and must be assigned before anything reads them.
Imports CalreVo.Kernel
Imports ReflexClient.AppLayer

Module [Global]

    ''' <summary>
    ''' NOM_PRODUIT_ETENDU is a compile-time constant, so using it before its declaration line is
    ''' valid.
    ''' </summary>
    Public g_Local As New CalreVo.Kernel.ClaLocalisation(NOM_PRODUIT_ETENDU)
    Public Const NOM_PRODUIT_ETENDU As String = "ReflexClient"

    ' Signature de la DLL
    Public Const VERSION_BETA As Short = 0

    ' provisoire : signature de la licence
    Public Const LICENCE_IL As Byte = 1
    Public Const LICENCE_VL As Byte = 0
    Public Const LICENCE_NB_PARTIES As Byte = 1
    Public Const LICENCE_AVECCRCE As Boolean = False
    Public Const LICENCE_CLV As String = "E220722B26ED69AEAFC87EE47F8F2138199B948F"
    Public Const LICENCE_CEV As String = "Knuq"
    Public Const LICENCE_COPYRIGHT As String = "2005-2010"

    Public g_WinLayer As ClaWin1Layer
    Public g_WinUser As claWinUser
    Public g_AppLayer As ClaAppLayer
    Public g_AppCache As claAppCache
    Public g_AppProfil As claAppProfil

    ''' <summary>
    ''' The GRC option stays disabled until some code sets it to True.
    ''' </summary>
    Public g_Option_GRC As Boolean = False

    ''' <summary>
    ''' Screen codes run from -1 (no screen) and 0 (change) up to 17, and each value must stay
    ''' unique.
    ''' </summary>
    Public Const ECRAN_AUCUN As Short = -1
    Public Const ECRAN_CHANGEMENT As Short = 0
    Public Const ECRAN_ACCUEIL As Short = 1
    Public Const ECRAN_GENERAL As Short = 2
    Public Const ECRAN_CONTACTS As Short = 3
    Public Const ECRAN_SOCIETES As Short = 4
    Public Const ECRAN_GROUPES As Short = 5
    Public Const ECRAN_ETABLISSEMENTS As Short = 6
    Public Const ECRAN_FILIALES As Short = 7
    Public Const ECRAN_PARTENAIRES As Short = 8
    Public Const ECRAN_CONCURRENTS As Short = 9
    Public Const ECRAN_FOURNISSEURS As Short = 10
    Public Const ECRAN_APROXIMITE As Short = 11
    Public Const ECRAN_OPPORTUNITES As Short = 12
    Public Const ECRAN_ACTIONS As Short = 13
    Public Const ECRAN_CREATION As Short = 14
    Public Const ECRAN_ADMIN As Short = 15
    Public Const ECRAN_CUBES As Short = 16
    Public Const ECRAN_NOTES As Short = 17

    ''' <summary>
    ''' Record-sheet codes are a separate 0 to 6 sequence whose values overlap the screen codes, so
    ''' the two sets must not be mixed.
    ''' </summary>
    Public Const FICHE_CONTACTS As Short = 0
    Public Const FICHE_SOCIETES As Short = 1
    Public Const FICHE_GROUPES As Short = 2
    Public Const FICHE_OPPORTUNITES As Short = 3
    Public Const FICHE_ACTIONS As Short = 4
    Public Const FICHE_PARTENAIRES As Short = 5
    Public Const FICHE_CONCURRENTS As Short = 6

    ''' <summary>
    ''' The bound 2 declares three elements, indices 0 to 2.
    ''' </summary>
    Public g_Texte_Statut(2) As String

    Public Const COULEUR_SEUIL_LUMINOSITE As Single = 0.4

    ''' <summary>
    ''' Day 5, month 3, year 2010 gives "05/03/10" followed by the current culture's abbreviated day
    ''' name.
    ''' </summary>
    Public Const ctFormatDateDataGrid As String = "dd/MM/yy ddd"

    ''' <summary>
    ''' Relative path with a Windows backslash separator.
    ''' </summary>
    Public Const ctXML_Phone As String = "xml\phone.xml"

End Module
