' Holds the administration client's shared constants and global state: product names, licence
' parameters, a localisation object created for "AdminReflexClient", option flags and the layer
' and user objects.
Option Explicit On

Imports CalreVo.Kernel
Imports ReflexClient.AppLayer

Friend Module [Global]

	' Gestion des produits etendus
	Public Const NOM_PRODUIT_ETENDU As String = "ReflexClient-Administration"
	Public Const NOM_APPLI_PRINCIPALE As String = "ReflexClient"

	Public Const LICENCE_IL As Byte = 1
	Public Const LICENCE_VL As Byte = 0
	Public Const LICENCE_NB_PARTIES As Byte = 1
	Public Const LICENCE_AVECCRCE As Boolean = False

	Public g_Local As New ClaLocalisation("AdminReflexClient")

	''' <summary>
	''' These option flags start as False and are not set anywhere in this module.
	''' </summary>
	Public g_AdminServeur As Boolean = False
	Public g_ArgCde_BaseDemo As Boolean = False
	Public g_Option_GRC As Boolean = False
	Public g_Option_AdminCreationServeur As Boolean = False

	''' <summary>
	''' These are declared without New, so they stay Nothing until something assigns them.
	''' </summary>
	Public g_WinLayer As claWin2Layer
	Public g_AppLayer As ClaAppLayer
	Public g_AppUser As claAppUser

	Public Const LICENCE_CLV As String = "LICENCE_KEY_PLACEHOLDER"
	Public Const LICENCE_CEV As String = "Knuq"
	Public Const LICENCE_COPYRIGHT As String = "2005-2009"

End Module
