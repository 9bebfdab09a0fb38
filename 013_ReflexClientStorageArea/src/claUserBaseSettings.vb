Imports CalreVo.Kernel

''' <summary>
''' Holds one user's settings for one database, stored in a per-base XML file through
''' claXmlIniManager. Load_File_Of_Base must run first because it creates _oXmlManager. Load_User,
''' Save and every Save_ method use that manager with no Nothing check. Load_User fills the
''' preference and window fields from the file, and each Save_ method updates one group of fields
''' and writes the file at once.
''' </summary>
Public Class claUserBaseSettings

	' ======================================================================================
	' Declarations
	'  Variables
	Private _oXmlManager As claXmlIniManager

	' Properties
	Private _User_Id_env As Integer = 1
	Private _User_Login As String = ""
	''' <summary>
	''' Holds the password as plain text in memory. The file only ever receives the encrypted form,
	''' and only when remember-password is chosen in Save_Login.
	''' </summary>
	Private _User_Password As String = ""
	Private _User_Remember_Password As Boolean = False
	Private _User_Remember_Login As Boolean = False
	Private _User_Checkbox_Remember_Password_Visible As Boolean = False
	Private _Pref_Synchronisation_ERP As Boolean = False
	Private _Pref_Synchronisation_CRM_Auto_Start_Disabled As Boolean = False
	Private _Pref_Synchronisation_CRM_Auto_End_Disabled As Boolean = False
	Private _Pref_Synchronisation_CUBE_Auto_Start_Disabled As Boolean = False
	''' <summary>
	''' The initial value and the read default are both 1, but Load_User forces the level to 0 when
	''' CRM access is off.
	''' </summary>
	Private _Pref_Synchronisation_CRM_Level As Short = 1
	Private _Pref_Synchronisation_DOC_Extended_Perm As Boolean = False
	Private _Pref_Synchronisation_DOC_Extended_Next As Boolean = False
	Private _Pref_Echange_Dossier As String = ""
	Private _Pref_Synchro_Dossier As String = ""
	Private _Pref_Synchro_Actif As Boolean = False
	Private _Pref_PJ_Dossier As String = ""
	''' <summary>
	''' Each window has a state integer and a rectangle. f_Ecrire_Config_Fenetre stores the
	''' rectangle only while the state is 0.
	''' </summary>
	Private _frmMain_State As Integer
	Private _frmMain_Location As Drawing.Rectangle
	Private _frmCube_State As Integer
	Private _frmCube_Location As Drawing.Rectangle
	Private _frmListe_State As Integer
	Private _frmListe_Location As Drawing.Rectangle
	Private _frmDropZone_Memo_Open As Boolean

	'Keys
	Private Const SECTION_USER_MEMO As String = "user_memo"
	Private Const SECTION_DOSSIERS As String = "dossiers"
	Private Const SECTION_SYNC_CRM As String = "synchro_crm"
	Private Const SECTION_SYNC_CUBE As String = "synchro_cube"
	Private Const SECTION_FENETRES As String = "fenetres"
	Private Const SECTION_FRMMAIN As String = "frmmain"

	Private Const CFG_USER_LOGIN As String = "user_login"
	Private Const CFG_USER_PASSWORD As String = "user_password"
	Private Const CFG_USER_REMEMBER_PASSWORD As String = "user_rememberpassword"
	Private Const CFG_USER_REMEMBER_LOGIN As String = "user_rememberlogin"
	Private Const CFG_USER_CHECKBOX_REMEMBER_PASSWORD_VISIBLE As String = "user_checkbox_rememberpassword_visible"

	Private Const CFG_PREF_SYNC_ERP As String = "pref_sync_erp"
	Private Const CFG_PREF_SYNC_CRM_AUTO_START_DISABLED As String = "pref_sync_auto_start_disabled"
	Private Const CFG_PREF_SYNC_CRM_AUTO_END_DISABLED As String = "pref_sync_auto_end_disabled"
	Private Const CFG_PREF_SYNC_CUBE_AUTO_START_DISABLED As String = "pref_sync_cube_auto_start_disabled"
	Private Const CFG_PREF_SYNC_CRM_LEVEL As String = "pref_sync_level"
	Private Const CFG_PREF_SYNC_DOC_EXTENDED_PERM As String = "pref_sync_doc_extended_perm"
	Private Const CFG_PREF_SYNC_DOC_EXTENDED_NEXT As String = "pref_sync_doc_extended_next"
	Private Const CFG_PREF_ECHANGE_DOSSIER As String = "pref_echange_dossier"
	Private Const CFG_PREF_SYNCHRO_DOSSIER As String = "pref_synchro_dossier"
	Private Const CFG_PREF_SYNCHRO_ACTIF As String = "pref_synchro_actif"
	Private Const CFG_PREF_PJ_DOSSIER As String = "pref_pj_dossier"

	''' <summary>
	''' These suffixes are appended to a window name passed by Load_User or Save, giving keys such
	''' as "Main_State" or "Liste_Width" in the "fenetres" section.
	''' </summary>
	Private Const CFG_FENETRES_KEY_STATE As String = "_State"
	Private Const CFG_FENETRES_KEY_TOP As String = "_Top"
	Private Const CFG_FENETRES_KEY_LEFT As String = "_Left"
	Private Const CFG_FENETRES_KEY_WIDTH As String = "_Width"
	Private Const CFG_FENETRES_KEY_HEIGHT As String = "_Height"
	''' <summary>
	''' This is a full key rather than a suffix, so it is used without a window name.
	''' </summary>
	Private Const CFG_FENETRES_KEY_DROPZONE_MEMO_OPEN As String = "dropzone_memo_open"

	' Crypto pour password
	Private Const CRYPTO_CLE As String = "CRYPTO_KEY_PLACEHOLDER"
	''' <summary>
	''' Save_Login and f_Lire_Login both build claCryptographie from this pair. A password stored
	''' under one pair can only be read back with the same pair.
	''' </summary>
	Private Const CRYPTO_VECTEUR As String = "CRYPTO_IV_PLACEHOLDER"
	' ======================================================================================

	' ======================================================================================
	' Properties
	Public Property oXmlManager() As claXmlIniManager
		Get
			' oXmlManager and XmlManager share the same field. Assigning either one redirects
			' every later read and save of this instance to that manager.
			Return _oXmlManager
		End Get
		Set(ByVal Value As claXmlIniManager)
			_oXmlManager = Value
		End Set
	End Property

	Public Property Pref_Synchronisation_DOC_Extended_Perm() As Boolean
		Get
			Return _Pref_Synchronisation_DOC_Extended_Perm
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_DOC_Extended_Perm = Value
		End Set
	End Property

	Public Property Pref_Synchronisation_DOC_Extended_Next() As Boolean
		Get
			Return _Pref_Synchronisation_DOC_Extended_Next
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_DOC_Extended_Next = Value
		End Set
	End Property


	Public Property Pref_Synchronisation_CRM_Level() As Short
		Get
			Return _Pref_Synchronisation_CRM_Level

		End Get
		Set(ByVal Value As Short)
			_Pref_Synchronisation_CRM_Level = Value
		End Set
	End Property

	''' <summary>
	''' This is the same field as oXmlManager, exposed under a second name.
	''' </summary>
	Public Property XmlManager() As claXmlIniManager
		Get
			Return _oXmlManager
		End Get
		Set(ByVal Value As claXmlIniManager)
			_oXmlManager = Value
		End Set
	End Property
	''' <summary>
	''' Login, Password and RememberPassword are read-only. Their fields change only through
	''' f_Lire_Login or Save_Login, which also writes them to the file.
	''' </summary>
	Public ReadOnly Property Login() As String
		Get
			Return _User_Login
		End Get
	End Property
	Public ReadOnly Property Password() As String
		Get
			Return _User_Password
		End Get
	End Property
	Public ReadOnly Property RememberPassword() As Boolean
		Get
			Return _User_Remember_Password
		End Get
	End Property
	''' <summary>
	''' The setter changes memory only. The value reaches the file through Save_Preferences.
	''' </summary>
	Public Property RememberLogin() As Boolean
		Get
			Return _User_Remember_Login
		End Get
		Set(ByVal Value As Boolean)
			_User_Remember_Login = Value
		End Set
	End Property
	Public Property Checkbox_RememberPassword_Visible() As Boolean
		Get
			Return _User_Checkbox_Remember_Password_Visible
		End Get
		Set(ByVal Value As Boolean)
			_User_Checkbox_Remember_Password_Visible = Value
		End Set
	End Property
	Public Property Pref_Synchronisation_ERP() As Boolean
		Get
			Return _Pref_Synchronisation_ERP
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_ERP = Value
		End Set
	End Property
	Public Property Pref_Synchronisation_CRM_Auto_Start_Disabled() As Boolean
		Get
			Return _Pref_Synchronisation_CRM_Auto_Start_Disabled
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_CRM_Auto_Start_Disabled = Value
		End Set
	End Property
	Public Property Pref_Synchronisation_CRM_Auto_End_Disabled() As Boolean
		Get
			Return _Pref_Synchronisation_CRM_Auto_End_Disabled
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_CRM_Auto_End_Disabled = Value
		End Set
	End Property
	Public Property Pref_Synchronisation_CUBE_Auto_Start_Disabled() As Boolean
		Get
			Return _Pref_Synchronisation_CUBE_Auto_Start_Disabled
		End Get
		Set(ByVal Value As Boolean)
			_Pref_Synchronisation_CUBE_Auto_Start_Disabled = Value
		End Set
	End Property
	''' <summary>
	''' The folder paths and the sync flag are read-only. Their setters are Save_EchangeDossier,
	''' Save_SynchroDossier and Save_PJ_Dossier, which write the file immediately.
	''' </summary>
	Public ReadOnly Property Pref_Echange_Dossier() As String
		Get
			Return _Pref_Echange_Dossier
		End Get
	End Property
	Public ReadOnly Property Pref_Synchro_Dossier() As String
		Get
			Return _Pref_Synchro_Dossier
		End Get
	End Property
	Public ReadOnly Property Pref_Synchro_Actif() As Boolean
		Get
			Return _Pref_Synchro_Actif
		End Get
	End Property
	Public ReadOnly Property Pref_PJ_Dossier() As String
		Get
			Return _Pref_PJ_Dossier
		End Get
	End Property
	Public Property frmMain_State() As Integer
		Get
			Return _frmMain_State
		End Get
		Set(ByVal Value As Integer)
			_frmMain_State = Value
		End Set
	End Property

	Public Property frmMain_Location() As Drawing.Rectangle
		Get
			Return _frmMain_Location
		End Get
		Set(ByVal Value As Drawing.Rectangle)
			_frmMain_Location = Value
		End Set
	End Property

	Public Property frmCube_State() As Integer
		Get
			Return _frmCube_State
		End Get
		Set(ByVal Value As Integer)
			_frmCube_State = Value
		End Set
	End Property

	Public Property frmCube_Location() As Drawing.Rectangle
		Get
			Return _frmCube_Location
		End Get
		Set(ByVal Value As Drawing.Rectangle)
			_frmCube_Location = Value
		End Set
	End Property

	Public Property frmListe_State() As Integer
		Get
			Return _frmListe_State
		End Get
		Set(ByVal Value As Integer)
			_frmListe_State = Value
		End Set
	End Property

	Public Property frmListe_Location() As Drawing.Rectangle
		Get
			Return _frmListe_Location
		End Get
		Set(ByVal Value As Drawing.Rectangle)
			_frmListe_Location = Value
		End Set
	End Property
	Public Property frmDropZone_Memo_Open() As Boolean
		Get
			Return _frmDropZone_Memo_Open
		End Get
		Set(ByVal Value As Boolean)
			_frmDropZone_Memo_Open = Value
		End Set
	End Property

	' ======================================================================================

	' ======================================================================================
	Public Shared Function Get_FilePath(ByVal p_BaseName As String) As String
		Dim v_FileName As String

		' The first 12 characters of the name are replaced by the prefix plus a dot. For example,
		' "reflexclientABC" becomes "reflexclient.ABC.settings.xml" under
		' claXmlIniManager.Get_UserAppData_Path. A name shorter than "reflexclient" makes
		' Substring throw.
		v_FileName = "reflexclient." & p_BaseName.Substring("reflexclient".Length)
		v_FileName &= ".settings.xml"
		Return IO.Path.Combine(claXmlIniManager.Get_UserAppData_Path, v_FileName)
	End Function

	' ======================================================================================
	Public Sub Load_File_Of_Base(ByVal p_BaseName As String)
		Dim v_FileName As String

		' A name without the prefix returns before anything is touched. The previous manager and
		' login fields stay as they were.
		If Not p_BaseName.StartsWith("reflexclient") Then Return
		' This is the same base part that Get_FilePath builds, without its ".settings.xml" suffix.
		v_FileName = "reflexclient." & p_BaseName.Substring("reflexclient".Length)

		' A fresh manager is created on every call, so values set on the previous base's manager
		' but not saved are no longer reachable from this instance.
		_oXmlManager = New claXmlIniManager
		_oXmlManager.Load_UserFolder(v_FileName)
		' Login data is read right after loading, so Login and Password are available before
		' Load_User is called.
		f_Lire_Login()
	End Sub

	' ======================================================================================
	Public Sub Kill_File_Of_Base(ByVal p_BaseName As String)
		Dim v_FileName As String

		v_FileName = "reflexclient." & p_BaseName.Substring("reflexclient".Length)
		' The manager is created if none exists, so a base's file can be deleted before any base
		' has been loaded.
		If _oXmlManager Is Nothing Then _oXmlManager = New claXmlIniManager
		_oXmlManager.KillFile_UserFolder(v_FileName)
	End Sub

	' ======================================================================================
	Public Sub Load_User(ByVal p_Id_Env As Integer, ByVal p_Option_GRC_Acceder As Boolean)
		Dim v_Cle_Section As String

		' Save_SynchroDossier reuses this environment id to pick the same env-specific keys.
		' Before any Load_User call, the id is 1.
		_User_Id_env = p_Id_Env

		If p_Option_GRC_Acceder Then
			' With CRM access, every CRM flag is read from the file, and a missing flag falls back
			' to False, meaning auto start and end stay enabled.
			_Pref_Synchronisation_CRM_Auto_Start_Disabled = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_START_DISABLED, False))
			_Pref_Synchronisation_CRM_Auto_End_Disabled = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_END_DISABLED, False))
			_Pref_Synchronisation_ERP = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_ERP, False))
			' Val parses the stored text before CShort narrows it. For example, "3" gives 3, and
			' non-numeric text gives 0.
			_Pref_Synchronisation_CRM_Level = CShort(Val(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_LEVEL, CStr(1))))
			_Pref_Synchronisation_DOC_Extended_Perm = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_DOC_EXTENDED_PERM, False))
			_Pref_Synchronisation_DOC_Extended_Next = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_DOC_EXTENDED_NEXT, False))
		Else
			' Without CRM access, auto start and end fall back to True (disabled). ERP, level and
			' extended-doc flags are forced off rather than read, and a later Save_Preferences
			' writes those forced values back to the file.
			_Pref_Synchronisation_CRM_Auto_Start_Disabled = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_START_DISABLED, True))
			_Pref_Synchronisation_CRM_Auto_End_Disabled = CBool(_oXmlManager.GetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_END_DISABLED, True))
			_Pref_Synchronisation_ERP = False
			_Pref_Synchronisation_CRM_Level = 0
			_Pref_Synchronisation_DOC_Extended_Perm = False
			_Pref_Synchronisation_DOC_Extended_Next = False
		End If

		' The cube flag is read whatever the CRM option is, and it falls back to True (auto start
		' disabled).
		_Pref_Synchronisation_CUBE_Auto_Start_Disabled = CBool(_oXmlManager.GetValue(SECTION_SYNC_CUBE, CFG_PREF_SYNC_CUBE_AUTO_START_DISABLED, True))

		_Pref_Echange_Dossier = _oXmlManager.GetValue(SECTION_DOSSIERS, CFG_PREF_ECHANGE_DOSSIER, "")
		' Environment 1 uses the plain key, and other environments append their id. For example,
		' env 3 reads "pref_synchro_dossier_env_3". Save_SynchroDossier applies the same rule, and
		' the two must stay in step.
		If _User_Id_env = 1 Then
			v_Cle_Section = CFG_PREF_SYNCHRO_DOSSIER
		Else
			v_Cle_Section = "pref_synchro_dossier_env_" & _User_Id_env
		End If
		_Pref_Synchro_Dossier = _oXmlManager.GetValue(SECTION_DOSSIERS, v_Cle_Section, "")

		If _User_Id_env = 1 Then
			v_Cle_Section = CFG_PREF_SYNCHRO_ACTIF
		Else
			v_Cle_Section = "pref_synchro_actif_env_" & _User_Id_env
		End If
		_Pref_Synchro_Actif = CBool(_oXmlManager.GetValue(SECTION_DOSSIERS, v_Cle_Section, False))
		_Pref_PJ_Dossier = _oXmlManager.GetValue(SECTION_DOSSIERS, CFG_PREF_PJ_DOSSIER, "")

		_frmDropZone_Memo_Open = CBool(_oXmlManager.GetValue(SECTION_FENETRES, CFG_FENETRES_KEY_DROPZONE_MEMO_OPEN, False))

		' These window names must match the ones in Save, or the keys read here will not be the
		' ones written. The fields are passed ByRef so the helper fills them directly.
		f_Lire_Config_Fenetre("Main", _frmMain_State, _frmMain_Location)
		f_Lire_Config_Fenetre("Cube", _frmCube_State, _frmCube_Location)
		f_Lire_Config_Fenetre("Liste", _frmListe_State, _frmListe_Location)
	End Sub

	' ======================================================================================
	Public Sub Save()
		' Save persists only window layout and the drop-zone flag. Preferences go through
		' Save_Preferences, and folders go through their own Save_ methods.
		f_Ecrire_Config_Fenetre("Main", _frmMain_State, _frmMain_Location)
		f_Ecrire_Config_Fenetre("Cube", _frmCube_State, _frmCube_Location)
		f_Ecrire_Config_Fenetre("Liste", _frmListe_State, _frmListe_Location)

		_oXmlManager.SetValue(SECTION_FENETRES, CFG_FENETRES_KEY_DROPZONE_MEMO_OPEN, CStr(_frmDropZone_Memo_Open))
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_Login(ByVal p_Login As String, ByVal p_Password As String, ByVal p_Remember_Password As Boolean)
		Dim v_oCrypto As claCryptographie

		_User_Login = p_Login
		_User_Password = p_Password
		_User_Remember_Password = p_Remember_Password

		' Only with remember-password is the encrypted text stored. Otherwise the stored value is
		' blanked so no earlier password remains in the file.
		If p_Remember_Password Then
			v_oCrypto = New claCryptographie(CRYPTO_CLE, CRYPTO_VECTEUR)
			v_oCrypto.EncrypteChaine(p_Password)
			_oXmlManager.SetValue(SECTION_USER_MEMO, CFG_USER_PASSWORD, v_oCrypto.ChaineEncryptee)
		Else
			_oXmlManager.SetValue(SECTION_USER_MEMO, CFG_USER_PASSWORD, "")
		End If
		' The login and the remember flag are written whatever the choice, and the file is saved
		' immediately.
		_oXmlManager.SetValue(SECTION_USER_MEMO, CFG_USER_LOGIN, _User_Login)
		_oXmlManager.SetValue(SECTION_USER_MEMO, CFG_USER_REMEMBER_PASSWORD, _User_Remember_Password.ToString)
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_EchangeDossier(ByVal p_Echange_Dossier As String)
		_Pref_Echange_Dossier = p_Echange_Dossier
		_oXmlManager.SetValue(SECTION_DOSSIERS, CFG_PREF_ECHANGE_DOSSIER, p_Echange_Dossier)
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_SynchroDossier(ByVal p_Synchro_Dossier As String, ByVal p_Synchro_Actif As Boolean)
		Dim v_Cle_Section As String
		_Pref_Synchro_Dossier = p_Synchro_Dossier
		_Pref_Synchro_Actif = p_Synchro_Actif

		' The key is chosen from _User_Id_env as it was set by the last Load_User. This matches
		' the keys Load_User reads, so a value saved for env 2 is read back only by env 2.
		If _User_Id_env = 1 Then
			v_Cle_Section = CFG_PREF_SYNCHRO_DOSSIER
		Else
			v_Cle_Section = "pref_synchro_dossier_env_" & _User_Id_env
		End If
		_oXmlManager.SetValue(SECTION_DOSSIERS, v_Cle_Section, p_Synchro_Dossier)

		If _User_Id_env = 1 Then
			v_Cle_Section = CFG_PREF_SYNCHRO_ACTIF
		Else
			v_Cle_Section = "pref_synchro_actif_env_" & _User_Id_env
		End If
		' CStr of a Boolean writes "True" or "False", which Load_User reads back with CBool.
		_oXmlManager.SetValue(SECTION_DOSSIERS, v_Cle_Section, CStr(p_Synchro_Actif))
		_oXmlManager.Save()
	End Sub

	' ======================================================================================
	Public Sub Save_PJ_Dossier(ByVal p_PJ_Dossier As String)
		_Pref_PJ_Dossier = p_PJ_Dossier
		_oXmlManager.SetValue(SECTION_DOSSIERS, CFG_PREF_PJ_DOSSIER, p_PJ_Dossier)
		_oXmlManager.Save()
	End Sub
	' ======================================================================================
	Public Sub Save_SynchroDocEtendueNext(ByVal p_Etendue As Boolean)
		' Extended_Next is written only here. Save_Preferences stores the Perm flag but not this
		' one.
		_Pref_Synchronisation_DOC_Extended_Next = p_Etendue
		_oXmlManager.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_DOC_EXTENDED_NEXT, CStr(_Pref_Synchronisation_DOC_Extended_Next))
		_oXmlManager.Save()
	End Sub
	' ======================================================================================
	Public Sub Save_Preferences()
		' Writes the remember-login and checkbox flags plus the CRM and cube preferences, then
		' saves. Folder paths and Extended_Next are not part of this set.
		With _oXmlManager
			.SetValue(SECTION_USER_MEMO, CFG_USER_REMEMBER_LOGIN, CStr(_User_Remember_Login))
			.SetValue(SECTION_USER_MEMO, CFG_USER_CHECKBOX_REMEMBER_PASSWORD_VISIBLE, CStr(_User_Checkbox_Remember_Password_Visible))
			.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_ERP, CStr(_Pref_Synchronisation_ERP))
			.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_START_DISABLED, CStr(_Pref_Synchronisation_CRM_Auto_Start_Disabled))
			.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_AUTO_END_DISABLED, CStr(_Pref_Synchronisation_CRM_Auto_End_Disabled))
			.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_CRM_LEVEL, CStr(_Pref_Synchronisation_CRM_Level))
			.SetValue(SECTION_SYNC_CRM, CFG_PREF_SYNC_DOC_EXTENDED_PERM, CStr(_Pref_Synchronisation_DOC_Extended_Perm))
			.SetValue(SECTION_SYNC_CUBE, CFG_PREF_SYNC_CUBE_AUTO_START_DISABLED, CStr(_Pref_Synchronisation_CUBE_Auto_Start_Disabled))
			.Save()
		End With
	End Sub

	' ======================================================================================
	'*************************************************************************
	'******************     F_LIRE_LOGIN       *******************************
	'*************************************************************************
	Private Sub f_Lire_Login()
		Dim v_oCrypto As claCryptographie
		Dim v_Password As String

		With _oXmlManager
			_User_Login = .GetValue(SECTION_USER_MEMO, CFG_USER_LOGIN, "")
			' If the keys are missing, remember-password falls back to False, while remember-login
			' and the checkbox visibility fall back to True.
			_User_Remember_Password = CBool(.GetValue(SECTION_USER_MEMO, CFG_USER_REMEMBER_PASSWORD, False))
			_User_Remember_Login = CBool(.GetValue(SECTION_USER_MEMO, CFG_USER_REMEMBER_LOGIN, True))
			_User_Checkbox_Remember_Password_Visible = CBool(.GetValue(SECTION_USER_MEMO, CFG_USER_CHECKBOX_REMEMBER_PASSWORD_VISIBLE, True))

			v_Password = .GetValue(SECTION_USER_MEMO, CFG_USER_PASSWORD, "")

			' The stored value is decrypted whatever the remember flag says. Save_Login blanks it
			' when remember-password is off.
			v_oCrypto = New claCryptographie(CRYPTO_CLE, CRYPTO_VECTEUR)
			v_oCrypto.DecrypteChaine(v_Password)
			_User_Password = v_oCrypto.ChaineDecryptee
		End With
	End Sub

	' ======================================================================================
	'*************************************************************************
	'******************     F_LIRE_CONFIG_FENETRE   *******************
	'*************************************************************************
	Private Sub f_Lire_Config_Fenetre(ByVal p_NomFenetre As String, _
								ByRef p_State As Integer, ByRef p_Location As Drawing.Rectangle)
		With _oXmlManager
			' Missing keys and non-numeric text both give 0 through Val. Left goes into X and Top
			' into Y, so "100" and "50" place the rectangle at (100, 50). With no keys at all,
			' state 0 comes back with an empty rectangle at the origin.
			p_State = CInt(Val(.GetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_STATE, "0")))
			p_Location.X = CInt(Val(.GetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_LEFT, "0")))
			p_Location.Y = CInt(Val(.GetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_TOP, "0")))
			p_Location.Width = CInt(Val(.GetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_WIDTH, "0")))
			p_Location.Height = CInt(Val(.GetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_HEIGHT, "0")))
		End With
	End Sub

	' ======================================================================================
	'*************************************************************************
	'******************     F_ECRIRE_CONFIG_FENETRE   *************
	'*************************************************************************
	Private Sub f_Ecrire_Config_Fenetre(ByVal p_NomFenetre As String, _
											  ByVal p_State As Integer, ByVal p_Location As Drawing.Rectangle)
		With _oXmlManager
			.SetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_STATE, p_State.ToString)
			' Coordinates are written only for state 0. For any other state, only the "_State" key
			' changes, and the stored rectangle stays the one from the last save in state 0.
			If p_State = 0 Then
				.SetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_TOP, p_Location.Top.ToString)
				.SetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_LEFT, p_Location.Left.ToString)
				.SetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_WIDTH, p_Location.Width.ToString)
				.SetValue(SECTION_FENETRES, p_NomFenetre & CFG_FENETRES_KEY_HEIGHT, p_Location.Height.ToString)
			End If
		End With
	End Sub
End Class
