' Keeps the session state of the logged-in user in the Windows client. It shows the login form, or
' reloads the user without a password either interactively or in batch. It then loads privileges,
' reads stored preferences and works out which licensed options and cubes the user gets. Each load
' path creates a new claAppUser, reads the user, creates claAppPrivilege on success, then calls
' f_Lire_Registre and Definir_Options in that order. Profile properties read straight through the
' shared bag, while preference setters write through _AppUser, so a load method must run before
' any setter. The CRM option and cube list then drive the alerts and the token string.
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class claWinUser
    'Cette Bag pointe sur une Bag avec usage ref vers le Profile de l'Utilisateur courant
    Private _oBag As claBag
    ''' <summary>
    ''' Recreated by each of the three load methods; every preference setter and f_Lire_Registre
    ''' call through it, so using them before any load throws a NullReferenceException.
    ''' </summary>
    Private _AppUser As claAppUser
    Private _App_Privilege As claAppPrivilege

    'Propriétés Saisie de Login, mémorisées au lieu d'être re-saisies
    Private _SaisieLogin_Login As String = ""
    Private _SaisieLogin_Password As String = ""
    Private _SaisieLogin_RememberPassword As Boolean = False
    Private _SaisieLogin_Synchronisation_Auto_Start_Disabled As Boolean = False

    ''' <summary>
    ''' Reset to False at the start of every load method and set to True only when the user record
    ''' was read successfully; Ouvir_Fenetre_Login can return True while this stays False.
    ''' </summary>
    Private _LoginPasswordValide As Boolean

    ' Applications - Notes
    Private _App_Notes_CustomColors() As Integer = New Integer(15) {}
    Private _App_Notes_SplitPosition As Integer

    'Préférences de l'utilisateur
    Private _Pref_Action_NbJoursListe As Integer
    Private _Pref_Detail_ImpNotes As Boolean
    Private _Pref_Impression_Paysage As Boolean
    Private _Pref_Impression_Ajustement As ePrintAdjustment

    'Options de la licence dont l'utilisateur peut disposer
    Private _Option_CubesAdministrer As Boolean
    Private _Option_CRM_Acceder As Boolean
    ''' <summary>
    ''' Replaced by a new list in Definir_Options, so a reference obtained through Liste_Cube_User
    ''' before a reload no longer reflects the current cubes.
    ''' </summary>
    Private _Liste_Cube_User As List(Of eTypeCube) = New List(Of eTypeCube)

    ''' <summary>
    ''' Only read from stored settings in f_Lire_Registre; nothing in this class writes it back.
    ''' </summary>
    Private _User_Date_derniere_synchro As Date

    Public Property Privilege() As claAppPrivilege
        Get
            Return _App_Privilege
        End Get
        Set(ByVal value As claAppPrivilege)
            _App_Privilege = value
        End Set
    End Property

    Public ReadOnly Property Liste_Cube_User() As List(Of eTypeCube)
        Get
            Return Me._Liste_Cube_User
        End Get
    End Property

    ''' <summary>
    ''' These profile properties read _oBag.UserProfile on every call, so they reflect whatever
    ''' profile the bag holds at that moment, with no copy kept here.
    ''' </summary>
    Public ReadOnly Property ID_User() As Integer
        Get
            Return _oBag.UserProfile.Id_User
        End Get
    End Property

    Public ReadOnly Property LoginPasswordValide() As Boolean
        Get
            Return _LoginPasswordValide
        End Get
    End Property

    Public ReadOnly Property Nom() As String
        Get
            Return _oBag.UserProfile.Nom
        End Get
    End Property

    Public ReadOnly Property Prenom() As String
        Get
            Return _oBag.UserProfile.Prenom
        End Get
    End Property

    Public ReadOnly Property ID_Env() As Integer
        Get
            Return _oBag.UserProfile.Id_Env
        End Get
    End Property

    Public ReadOnly Property Lib_env() As String
        Get
            Return _oBag.UserProfile.Lib_Env
        End Get
    End Property

    Public ReadOnly Property EnvironnementDefini() As Boolean
        Get
            Return _oBag.UserProfile.EnvironnementDefini
        End Get
    End Property

    Public ReadOnly Property ID_Commercial() As Integer
        Get
            Return _oBag.UserProfile.Id_Commercial
        End Get
    End Property

    Public ReadOnly Property CommercialDefini() As Boolean
        Get
            Return _oBag.UserProfile.CommercialDefini
        End Get
    End Property

    Public ReadOnly Property ID_SuiviAffaire() As Integer
        Get
            Return _oBag.UserProfile.Id_Suivi_Affaire
        End Get
    End Property

    Public ReadOnly Property SuiviAffaireDefini() As Boolean
        Get
            Return _oBag.UserProfile.SuiviAffaireDefini
        End Get
    End Property

    Public ReadOnly Property ID_EquipeComEncadree() As Integer
        Get
            Return _oBag.UserProfile.Id_EquipeComEncadree
        End Get
    End Property

    Public ReadOnly Property Lib_EquipeComEncadree() As String
        Get
            Return _oBag.UserProfile.Lib_EquipeComEncadree
        End Get
    End Property

    Public ReadOnly Property EquipeComEncadreeDefinie() As Boolean
        Get
            Return _oBag.UserProfile.EquipeComEncadreeDefinie
        End Get
    End Property

    Public ReadOnly Property Email() As String
        Get
            Return _oBag.UserProfile.Email
        End Get
    End Property

    Public ReadOnly Property Id_Profil() As String
        Get
            ' The profile id is converted with CStr, so callers get its text form rather than the
            ' number.
            Return CStr(_oBag.UserProfile.Id_Profil)
        End Get
    End Property

    Public Property App_Notes_CustomColors() As Integer()
        Get
            Return Me._App_Notes_CustomColors
        End Get
        Set(ByVal value As Integer())
            ' The incoming array must have at least 16 elements or indexing throws. At the first
            ' differing entry the whole array is saved and stored, and the loop stops, so an
            ' identical array causes no write.
            For i As Integer = 0 To 15 'Test si modif
                If value(i) <> Me._App_Notes_CustomColors(i) Then
                    _AppUser.MemoriseCustomColor("app_notes_customcolor", value)
                    Me._App_Notes_CustomColors = value
                    Exit For
                End If
            Next
        End Set
    End Property

    Public Property App_Notes_SplitPosition() As Integer
        Get
            Return Me._App_Notes_SplitPosition
        End Get
        Set(ByVal value As Integer)
            ' Writes to stored settings only when the value actually changes, as the two setters
            ' that follow also do.
            If value <> Me._App_Notes_SplitPosition Then
                Me._App_Notes_SplitPosition = value
                _AppUser.EcrireRegistre("app_notes_splitposition", value.ToString)
            End If
        End Set
    End Property

    Public Property Pref_Action_NbJoursListe() As Integer
        Get
            Return Me._Pref_Action_NbJoursListe
        End Get
        Set(ByVal value As Integer)
            If value <> Me._Pref_Action_NbJoursListe Then
                Me._Pref_Action_NbJoursListe = value
                _AppUser.EcrireRegistre("pref_action_nbjoursliste", value.ToString)
            End If
        End Set
    End Property

    Public Property Pref_Detail_ImpNotes() As Boolean
        Get
            Return Me._Pref_Detail_ImpNotes
        End Get
        Set(ByVal value As Boolean)
            If value <> Me._Pref_Detail_ImpNotes Then
                Me._Pref_Detail_ImpNotes = value
                ' Stored as "1" or "0"; f_Lire_Registre reads it back with CBool, which turns "1"
                ' into True and "0" into False.
                _AppUser.EcrireRegistre("pref_detail_impnotes", CStr(IIf(value, 1, 0)))
            End If
        End Set
    End Property

    Public ReadOnly Property Date_derniere_synchro() As Date
        Get
            Return _User_Date_derniere_synchro
        End Get
    End Property

    Public Property Pref_Impression_Paysage() As Boolean
        Get
            Return Me._Pref_Impression_Paysage
        End Get
        Set(ByVal value As Boolean)
            ' Unlike the setters above, this one and Pref_Impression_Ajustement write to stored
            ' settings on every assignment, even when the value is unchanged.
            Me._Pref_Impression_Paysage = value
            _AppUser.EcrireRegistre("pref_impression_paysage", CStr(IIf(value, 1, 0)))
        End Set
    End Property

    Public Property Pref_Impression_Ajustement() As ePrintAdjustment
        Get
            Return _Pref_Impression_Ajustement
        End Get
        Set(ByVal value As ePrintAdjustment)
            Me._Pref_Impression_Ajustement = value
            ' ToString stores the enum member name; f_Lire_Registre reads it with Enum.Parse,
            ' which accepts either that name or a numeric string such as the default "1".
            _AppUser.EcrireRegistre("pref_impression_ajustement", value.ToString)
        End Set
    End Property

    Public ReadOnly Property Option_CubesAdministrer() As Boolean
        Get
            Return Me._Option_CubesAdministrer
        End Get
    End Property

    Public ReadOnly Property Option_CRM_Acceder() As Boolean
        Get
            Return Me._Option_CRM_Acceder
        End Get
    End Property

    Public ReadOnly Property SaisieLogin_Synchronisation_Auto_Start_Disabled() As Boolean
        Get
            Return _SaisieLogin_Synchronisation_Auto_Start_Disabled
        End Get
    End Property

    '------------------------------------------------------------------------------
    'Nom :              New
    'Objet  :           Constructeur du UserLayer
    '------------------------------------------------------------------------------
    Public Sub New(ByVal p_Bag As claBag)
        ' Only stores the bag; nothing is loaded until one of Ouvir_Fenetre_Login,
        ' RechargerUser_Interactif or ChargerUser_Batch runs.
        _oBag = p_Bag
    End Sub

    Private Sub f_Lire_Registre()
        Me._App_Notes_CustomColors = _AppUser.LireCustomColor("app_notes_customcolor")
        ' Val reads leading digits and gives 0 for text with none, so "250" gives 250 and an
        ' unreadable value gives 0 rather than an error.
        Me._App_Notes_SplitPosition = CInt(Val(_AppUser.LireRegistre("app_notes_splitposition", "250")))

        Me._Pref_Action_NbJoursListe = CInt(Val(_AppUser.LireRegistre("pref_action_nbjoursliste", "30")))
        Me._Pref_Detail_ImpNotes = CBool(_AppUser.LireRegistre("pref_detail_impnotes", "1"))

        Me._User_Date_derniere_synchro = CDate(_AppUser.LireRegistre("user_date_derniere_synchro", DateTimeTools.DateTimeToISO(Date.MinValue)))

        Me._Pref_Impression_Paysage = CBool(_AppUser.LireRegistre("pref_impression_paysage", "0"))

        ' Enum.Parse throws ArgumentException for a stored text that is neither a member name nor
        ' a number, and the exception is not caught here.
        Me._Pref_Impression_Ajustement = CType([Enum].Parse(GetType(ePrintAdjustment), _AppUser.LireRegistre("pref_impression_ajustement", "1")), ePrintAdjustment)
    End Sub

    Private Sub f_Definir_Options_Cube()

        Dim v_Cube As eTypeCube

        ' Appends, in server-list order, each cube the server offers that the profile privilege
        ' allows to see; it relies on Definir_Options having just reset the list, otherwise
        ' entries would repeat.
        For Each v_Cube In g_AppLayer.Liste_Cube_Serveur
            If _oBag.UserProfile.Privilege.VoirCube(v_Cube) Then
                Me._Liste_Cube_User.Add(v_Cube)
            End If
        Next

    End Sub

    Private Sub f_Autoriser_Toutes_Options_Cube()

        ' Lets the cube provider open every cube for the bag, then copies the whole licence cube
        ' list into the user list without any privilege filter.
        claAppCubeProvider.Autoriser_Toutes_Options_Cube(_oBag)

        Dim v_Cube As eTypeCube
        For Each v_Cube In claAppCubeProvider.Liste_Cube_Licence
            Me._Liste_Cube_User.Add(v_Cube)
        Next
    End Sub

    Private Sub f_Alerte_changement_password()

        Dim v_Msg As String = ""
        Dim v_Password_Risque_Securite As Boolean = False
        ' A warning period of 0 turns the password check off entirely.
        If g_AppLayer.Pref_Nb_Jours_Warning_Password = 0 Then
            Exit Sub
        End If

        ' An unset date (Nothing, i.e. Date.MinValue) counts as a password never changed and
        ' always triggers the alert.
        If _oBag.UserProfile.Date_Maj_Password = Nothing Then
            v_Password_Risque_Securite = True
            v_Msg = g_Local.GetText("_#1330", "Vous n’avez pas encore modifié votre mot de passe utilisateur.", CStr(Today.Subtract(_oBag.UserProfile.Date_Maj_Password.Date).Days))
        Else
            ' Example: with a 90-day period and a password changed 100 days ago, the change date
            ' plus 90 falls 10 days before today, so the alert fires; changed 90 days ago, it does
            ' not.
            If _oBag.UserProfile.Date_Maj_Password.AddDays(g_AppLayer.Pref_Nb_Jours_Warning_Password) < Today Then
                v_Password_Risque_Securite = True
                v_Msg = g_Local.GetText("_#1331", "Il y a maintenant plus de %1 jours que vous n’avez pas modifié votre mot de passe utilisateur.", CStr(g_AppLayer.Pref_Nb_Jours_Warning_Password))
            End If
        End If

        If v_Password_Risque_Securite Then
            Dim vl_Titre As String = "ReflexClient - " & g_Local.GetText("_#0456", "Mot de passe") '"ReflexClient - Mot de passe"
            v_Msg = v_Msg & ControlChars.CrLf & g_Local.GetText("_#1332", "Si vous êtes connecté au réseau d’entreprise vous devriez le faire dès maintenant.")

            v_Msg = v_Msg & ControlChars.CrLf & ControlChars.CrLf & g_Local.GetText("_#1333", "Voulez-vous modifier votre mot de passe maintenant ?") '"Voulez-vous modifier votre mot de passe maintenant ?"

            If MsgBox(v_Msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question, vl_Titre) = MsgBoxResult.Yes Then

                Dim v_Dialog As New frmDialogPassword

                With v_Dialog
                    .StartPosition = FormStartPosition.CenterScreen
                    ' The dialog is shown only if it could be configured for the bag, but it is
                    ' disposed in both cases.
                    If .Formulaire_Configurer(_oBag) Then
                        .ShowDialog()
                    End If

                    .Dispose()
                End With
            End If
        End If
    End Sub

    Private Sub f_Alerte_derniere_synchro()

        ' The sync reminder concerns CRM users only, so it depends on Definir_Options having
        ' already set this flag.
        If Not Me._Option_CRM_Acceder Then Exit Sub

        Dim v_Msg As String

        Dim v_Nb_Jour As Integer = CInt(Val(_AppUser.LireRegistre("autosync_pref_nb_jours_warning_synchro", "30")))

        ' The date defaults to Date.MinValue when no sync was ever stored, and then no reminder is
        ' shown.
        If _User_Date_derniere_synchro > Nothing Then
            ' Example: with the default 30 days and a last sync 40 days ago, the sync date plus 30
            ' is 10 days before today, so the message reports 40 days.
            If _User_Date_derniere_synchro.Date.AddDays(v_Nb_Jour) < Today Then
                Dim vl_Titre As String = "ReflexClient - " & g_Local.GetText("_#1334", "Synchronisation") '"ReflexClient - Synchronisation"
                Dim v_Nb_Jour_Derniere_Synchro As TimeSpan = Today.Subtract(_User_Date_derniere_synchro.Date)
                v_Msg = g_Local.GetText("_#0283", "%1 jours se sont écoulés depuis votre dernière synchronisation.", CStr(v_Nb_Jour_Derniere_Synchro.Days))
                v_Msg = v_Msg & ControlChars.CrLf & g_Local.GetText("_#0284", "Merci de vous synchroniser avec la base serveur dès que possible.")
                MsgBox(v_Msg, MsgBoxStyle.Information, vl_Titre)

            End If
        End If
    End Sub


    '------------------------------------------------------------------------------
    'Nom :              Ouvrir_Fenetre_Login
    'Objet  :           Affichage de la fenêtre Login avant ouverture de ReflexClient
    '------------------------------------------------------------------------------
    Public Function Ouvir_Fenetre_Login() As Boolean

        Dim v_Form As New frmLoginUser
        ' The return value only tells whether the user confirmed the form with OK; whether the
        ' credentials were accepted is given by LoginPasswordValide.
        Ouvir_Fenetre_Login = False

        _AppUser = New claAppUser(_oBag)

        _LoginPasswordValide = False
        With v_Form
            'Affiche la fenêtre avec le même que le dernier Login saisi
            If Me._SaisieLogin_Login.Length = 0 AndAlso g_AppLayer.UserBaseSettings.RememberLogin Then
                Me._SaisieLogin_Login = g_AppLayer.UserBaseSettings.Login
                If g_AppLayer.UserBaseSettings.Checkbox_RememberPassword_Visible Then
                    Me._SaisieLogin_Password = g_AppLayer.UserBaseSettings.Password
                    Me._SaisieLogin_RememberPassword = g_AppLayer.UserBaseSettings.RememberPassword
                End If
            End If

            .Login = Me._SaisieLogin_Login
            .Password = Me._SaisieLogin_Password
            ' The form takes the flag as text, "True" or "False", and CBool converts it back when
            ' the form closes.
            .RememberPassword = CStr(Me._SaisieLogin_RememberPassword)
            .Checkbox_RememberPassword_Visible = g_AppLayer.UserBaseSettings.RememberLogin And g_AppLayer.UserBaseSettings.Checkbox_RememberPassword_Visible

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Ouvir_Fenetre_Login = True
                Me._SaisieLogin_Login = .Login
                Me._SaisieLogin_Password = .Password
                Me._SaisieLogin_RememberPassword = CBool(.RememberPassword)
                Me._SaisieLogin_Synchronisation_Auto_Start_Disabled = .Synchronisation_Auto_Start_Disabled

                ' On failure the error is shown and none of privileges, stored preferences,
                ' options or alerts are loaded, unlike the two reload methods, which always load
                ' preferences and options.
                If _AppUser.Lecture_User_ET_Password(v_Form.Login, v_Form.Password) = False Then

                    MsgBox(_AppUser.ErrorMsg, CInt(MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation), _
                           g_Local.GetText("_#0982", "Erreur"))

                    Me._LoginPasswordValide = False
                Else
                    ' When logins are not to be remembered, the stored credentials are overwritten
                    ' with empty values instead of being left in place.
                    If g_AppLayer.UserBaseSettings.RememberLogin Then
                        g_AppLayer.UserBaseSettings.Save_Login(v_Form.Login, v_Form.Password, CBool(v_Form.RememberPassword))
                    Else
                        g_AppLayer.UserBaseSettings.Save_Login("", "", False)
                    End If

                    Me._LoginPasswordValide = True

                    Me._App_Privilege = New claAppPrivilege(_oBag)
                    Me._App_Privilege.Charger_Listes_Commerciaux_Profile()

                    Me.f_Lire_Registre()

                    Me.Definir_Options()

                    ' The alerts run after f_Lire_Registre and Definir_Options, because the sync
                    ' warning uses the date and the CRM option they load.
                    f_Alerte_changement_password()
                    f_Alerte_derniere_synchro()

                End If
            End If

            ' The form is disposed on every path, and DoEvents lets pending window messages run
            ' once it has closed.
            .Dispose()
            System.Windows.Forms.Application.DoEvents()
        End With

    End Function

    ''' <summary>
    ''' Reloads the user from the login remembered by the last form entry, without asking for the
    ''' password; errors appear in a message box.
    ''' </summary>
    Public Function RechargerUser_Interactif() As Boolean

        _LoginPasswordValide = False

        _AppUser = New claAppUser(_oBag)

        If Not _AppUser.Lecture_User_SANS_Password(_SaisieLogin_Login) Then
            _LoginPasswordValide = False
            MsgBox(_AppUser.ErrorMsg, CInt(MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation), g_Local.GetText("_#0982", "Erreur"))
        Else
            _LoginPasswordValide = True

            Me._App_Privilege = New claAppPrivilege(_oBag)
            Me._App_Privilege.Charger_Listes_Commerciaux_Profile()
        End If

        ' Preferences and options are loaded even when the user could not be read, so they follow
        ' whatever profile the bag then holds.
        Me.f_Lire_Registre()

        Me.Definir_Options()

        Return _LoginPasswordValide

    End Function

    ''' <summary>
    ''' Same sequence as RechargerUser_Interactif, but it takes the login from the batch settings
    ''' and writes failure and success to the batch journal instead of showing message boxes.
    ''' </summary>
    Public Function ChargerUser_Batch() As Boolean

        _LoginPasswordValide = False

        _AppUser = New claAppUser(_oBag)

        If Not _AppUser.Lecture_User_SANS_Password(_oBag.Batch.Login) Then
            _LoginPasswordValide = False
            _oBag.Batch.Journal.AjouterWarning(_AppUser.ErrorMsg)
        Else
            _LoginPasswordValide = True

            Me._App_Privilege = New claAppPrivilege(_oBag)
            Me._App_Privilege.Charger_Listes_Commerciaux_Profile()

            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1056", "Login %1 réussi", _oBag.Batch.Login)) 'Login réussi
        End If

        Me.f_Lire_Registre()

        Me.Definir_Options()

        Return _LoginPasswordValide

    End Function

    Public Sub Definir_Options()

        'Modification des options au niveau du user par rapport de celles de la licence, à savoir les droits SAV par la suite
        'Charge la liste des cubes dans _Liste_Cube_User

        Me._Liste_Cube_User = New List(Of eTypeCube)

        ' With an environment defined, CRM access requires the account not to be disabled, and
        ' outside the demo database also requires both the global option and the server option.
        ' Cubes come either from the full licence (demo cube database) or from the privilege
        ' filter.
        If _oBag.UserProfile.EnvironnementDefini Then
            If g_AppLayer.Base_DEMO_GRC Then
                'Base de la Démo GRC
                Me._Option_CRM_Acceder = Not _oBag.UserProfile.Privilege.Get(ePrivilege.Accès_Désactivé)
            Else
                Me._Option_CRM_Acceder = g_Option_GRC AndAlso g_AppLayer.Registry_Srv_Option_GRC AndAlso Not _oBag.UserProfile.Privilege.Get(ePrivilege.Accès_Désactivé)
            End If

            If g_AppLayer.Base_DEMO_CUBE Then
                Me.f_Autoriser_Toutes_Options_Cube()
            Else
                Me.f_Definir_Options_Cube()
            End If

        Else
            ' Without an environment no cube is added, so the list stays empty. CRM access is then
            ' granted in the demo database, or otherwise only to a super user or a server settings
            ' administrator when both options are on.
            If g_AppLayer.Base_DEMO_GRC Then
                'Base de la Démo GRC, mode Assistant
                Me._Option_CRM_Acceder = True
            Else
                Me._Option_CRM_Acceder = g_Option_GRC AndAlso g_AppLayer.Registry_Srv_Option_GRC AndAlso (_oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser) OrElse _oBag.UserProfile.Privilege.Get(ePrivilege.Server_Paramètres_Admin))
            End If
        End If

        ' Cube administration needs at least one visible cube plus the Cubes_Admin privilege, so
        ' it is always False when no environment is defined.
        Me._Option_CubesAdministrer = Me._Liste_Cube_User.Count > 0 AndAlso _oBag.UserProfile.Privilege.Get(ePrivilege.Cubes_Admin)

    End Sub

    ''' <summary>
    ''' Builds one string of two-character hex tokens from the options worked out by
    ''' Definir_Options: the CRM token first if CRM access is on, then one token per user cube in
    ''' list order. With no CRM and no cubes, the string is empty.
    ''' </summary>
    Public Function Construire_Chaine_Jetons() As String
        Dim v_Result As String = ""
        Dim i_TypeCube As Integer
        Dim v_TypeCube As eTypeCube

        'GRC
        If Me._Option_CRM_Acceder Then
            v_Result &= NumerationTools.Convert_Integer_To_Hexa(3UI, 2)
        End If

        'CUBES
        For Each v_TypeCube In Me._Liste_Cube_User
            ' The cube value itself is not written; the provider maps each cube type to its token
            ' number, which is then converted with a width of 2.
            i_TypeCube = claAppCubeProvider.Convertir_TypeCube_NumJeton(v_TypeCube)
            v_Result &= NumerationTools.Convert_Integer_To_Hexa(CUInt(i_TypeCube), 2)
        Next

        Return v_Result
    End Function

End Class
