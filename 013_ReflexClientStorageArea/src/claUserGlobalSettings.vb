Imports CalreVo.Kernel

''' <summary>
''' Keeps settings shared by all bases in the user's global file. The constructor loads the file and
''' reads everything at once, property setters change memory only, and the Save_ methods write
''' values back.
''' </summary>
Public Class claUserGlobalSettings

	' ======================================================================================
	' Declarations
	'  Variables
	Private _oXmlManager As claXmlIniManager

	'  Propriétés
	Private _User_Lastbase As String

	''' <summary>
	''' Stored as number text and converted back into the enum in the constructor through Val and
	''' CType. A missing key falls back to "0".
	''' </summary>
	Private _Tableur_Logiciel As eLogiciel

	' Keys
	Private Const SECTION_PREFERENCE As String = "Preferences"
	Private Const SECTION_TABLEUR As String = "Tableur"
	Private Const SECTION_BASE_MEMO As String = "Base_Memo"
	Private Const SECTION_COMMUTATEURS As String = "Commutateurs"

	Private Const CFG_LANGUAGE As String = "Language"
	Private Const CFG_USER_KEY_LASTBASE As String = "user_lastbase"
	Private Const CFG_TABLEUR_KEY_LOGICIEL As String = "tableur_logiciel"
	Private Const CFG_COMMUTATEURS_MODE_TRACE As String = "mode_trace"

	' Crypto pour password
	Private Const CRYPTO_CLE As String = "CRYPTO_KEY_PLACEHOLDER"
	Private Const CRYPTO_VECTEUR As String = "CRYPTO_IV_PLACEHOLDER"

	' ======================================================================================
	Public Sub New(ByVal p_oGlobalInfo As claGlobalInfo)
		' All reading happens at construction, so p_oGlobalInfo.ModeTrace is set as soon as the
		' object exists. This class reads the trace switch but never writes it.
		_oXmlManager = New claXmlIniManager
		_oXmlManager.Load_UserFolderGlobal()

		' Lecture du logiciel tableur par défaut
		_Tableur_Logiciel = CType(Val(_oXmlManager.GetValue(SECTION_TABLEUR, CFG_TABLEUR_KEY_LOGICIEL, CStr(0))), eLogiciel)

		' Lecture du commutateur pour la gestion des traces
		p_oGlobalInfo.ModeTrace = CBool(_oXmlManager.GetValue(SECTION_COMMUTATEURS, CFG_COMMUTATEURS_MODE_TRACE, False))

		' Lecture de la dernière base
		_User_Lastbase = _oXmlManager.GetValue(SECTION_BASE_MEMO, CFG_USER_KEY_LASTBASE, "")
		' supprimer section obsolete
		_oXmlManager.DeleteSection("fenetres")
	End Sub

	' ======================================================================================
	'  Propriétés publiques
	Public Property Tableur() As eLogiciel
		Get
			Return _Tableur_Logiciel
		End Get
		Set(ByVal Value As eLogiciel)
			_Tableur_Logiciel = Value
		End Set
	End Property

	' ======================================================================================
	Public ReadOnly Property NomTableur() As String
		Get
			' Any enum value other than Excel or OpenOfficeCalc gets the generic name "Tableur".
			Select Case _Tableur_Logiciel
				Case eLogiciel.Excel
					Return "Excel"
				Case eLogiciel.OpenOfficeCalc
					Return "OpenOffice"
				Case Else
					Return "Tableur"
			End Select
		End Get
	End Property

	' ======================================================================================
	Public Property Lastbase() As String
		Get
			Return _User_Lastbase
		End Get
		Set(ByVal Value As String)
			' The setter changes memory only. Save_LastBase is what writes the value to the file.
			_User_Lastbase = Value
		End Set
	End Property

	' ======================================================================================
	Public Sub Save()
		' Save calls no SetValue first, so Tableur and Lastbase changed through their setters are
		' not stored by this call.
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_Preferences()
		' CStr of an enum gives its numeric text, which the constructor reads back with Val.
		_oXmlManager.SetValue(SECTION_TABLEUR, CFG_TABLEUR_KEY_LOGICIEL, CStr(_Tableur_Logiciel))
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_LastBase(ByVal p_Lastbase As String)
		_User_Lastbase = p_Lastbase
		_oXmlManager.SetValue(SECTION_BASE_MEMO, CFG_USER_KEY_LASTBASE, _User_Lastbase)
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Set_Language(ByVal p_Language As String)
		' No Save follows here, so the language is written only by a later Save or Save_ call.
		_oXmlManager.SetValue(SECTION_PREFERENCE, CFG_LANGUAGE, p_Language)
	End Sub
End Class
