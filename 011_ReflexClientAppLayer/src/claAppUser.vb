Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer

''' <summary>
''' Utilisateurs (crmp_user) : connexion du user (login, mot de passe) qui remplit le profil du
''' bag, fiche et liste des users, mot de passe, et registre de la base pour les préférences.
''' </summary>
Public Class claAppUser

    ''' <summary>
    ''' Shared bag whose UserProfile is overwritten by each successful login read in f_Lecture_User.
    ''' </summary>
    Private _oBag As claBag
    Private _DataUser As claDataUser
    ''' <summary>
    ''' Connection number handed to claDataUser and to every claDataGenerique built by the
    ''' Charge_Liste_* methods; the one-argument constructor uses 1.
    ''' </summary>
    Private _Num_Connexion As Byte

    ''' <summary>
    ''' These three DataSets stay Nothing until the matching Charge_Liste_* method runs, and each
    ''' call replaces the instance instead of refilling it, so a reference taken earlier keeps the
    ''' old list.
    ''' </summary>
    Private _dsCommercial As dsCommercial0
    Private _dsSuiviAffaire As dsSuiviAffaire0
    Private _dsEquipeCom As dsEquipeCom0

    ''' <summary>
    ''' Cleared at the start of the methods that report through it, so no earlier message carries
    ''' into a new call; it can still be empty after a False when a data layer call itself returns
    ''' False without throwing.
    ''' </summary>
    Private _ErrorMsg As String = ""

#Region "Newandinit"
    Public Sub New(ByVal p_oBag As claBag)
        ' Delegates with connection number 1, so both constructors end up building claDataUser the
        ' same way.
        MyClass.New(p_oBag, 1)
    End Sub

    Public Sub New(ByVal p_oBag As claBag, ByVal p_num_connexion As Byte)
        _oBag = p_oBag
        _Num_Connexion = p_num_connexion
        _DataUser = New claDataUser(p_num_connexion)
    End Sub
#End Region

#Region "Propriétés"
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public ReadOnly Property dsCommercial() As dsCommercial0
        Get
            Return _dsCommercial
        End Get
    End Property
    Public ReadOnly Property dsSuiviAffaire() As dsSuiviAffaire0
        Get
            Return _dsSuiviAffaire
        End Get
    End Property
    Public ReadOnly Property dsEquipeCom() As dsEquipeCom0
        Get
            Return _dsEquipeCom
        End Get
    End Property
#End Region

#Region "Connexion du user"
    ''' <summary>
    ''' Le login ne tient pas compte de la casse, le mot de passe si.
    ''' </summary>
    Public Function Lecture_User_ET_Password(ByVal p_Login As String, ByVal p_Password As String) As Boolean
        Return f_Lecture_User(p_Login, True, p_Password)
    End Function

    Public Function Lecture_User_SANS_Password(ByVal p_Login As String) As Boolean
        ' The empty password is never compared, because the flag passed is False.
        Return f_Lecture_User(p_Login, False, "")
    End Function

    ''' <summary>
    ''' Lit le user et remplit le profil du bag, puis ses privilèges. Un user inconnu, inactif ou
    ''' dont le mot de passe diffère est refusé et le profil reste tel quel.
    ''' </summary>
    Private Function f_Lecture_User(ByVal p_Login As String, ByVal p_Controler_Password As Boolean, ByVal p_Password As String) As Boolean
        Dim l_ds As New dsUser0
        Dim l_row As dsUser0.crmp_userRow

        _ErrorMsg = ""
        Try
            ' Result_Id 0 means no user has this login, so it gets the same "unknown user" message
            ' as a failed detail read.
            If Not _DataUser.GetId_ByLogin(p_Login) OrElse _DataUser.Result_Id = 0 Then
                _ErrorMsg = g_Local.GetText("_#0401", "Utilisateur %1 inconnu", p_Login)
                Return False
            End If
            If Not _DataUser.Fill_Detail_User(l_ds, p_Login) OrElse l_ds.crmp_user.Rows.Count = 0 Then
                _ErrorMsg = g_Local.GetText("_#0401", "Utilisateur %1 inconnu", p_Login)
                Return False
            End If
        Catch ex As Exception
            ' Only the two lookups sit in the Try; an exception from the profile filling below
            ' reaches the caller.
            _ErrorMsg = ex.Message
            Return False
        End Try

        ' Only the first row is used, even if the detail read returned several.
        l_row = CType(l_ds.crmp_user.Rows(0), dsUser0.crmp_userRow)

        ' The active check runs before the password check, so a deactivated user gets the
        ' "deactivated" message even with a wrong password.
        If Not l_row.actif Then
            _ErrorMsg = g_Local.GetText("_#0402", "L'utilisateur %1 est désactivé", p_Login)
            Return False
        End If
        ' Skipped entirely when p_Controler_Password is False, which is how
        ' Lecture_User_SANS_Password logs in by login alone.
        If p_Controler_Password AndAlso l_row.password <> p_Password Then
            _ErrorMsg = g_Local.GetText("_#0403", "Mot de passe incorrect")
            Return False
        End If

        With _oBag.UserProfile
            .Id_User = l_row.id_user
            .Nom = l_row.nom
            .Prenom = l_row.prenom
            .Email = l_row.email
            .Id_Profil = l_row.id_profil
            .Id_Env = l_row.id_env
            ' Each *Defini flag is derived from its id, so an id_env of 0 gives False and 3 gives
            ' True; Privilege.Initialiser reads these flags.
            .EnvironnementDefini = (l_row.id_env > 0)
            .Id_Commercial = l_row.id_commercial
            .CommercialDefini = (l_row.id_commercial > 0)
            .Id_Suivi_Affaire = l_row.id_suivi_affaire
            .SuiviAffaireDefini = (l_row.id_suivi_affaire > 0)
            .Id_EquipeComEncadree = l_row.id_equipecom_encad
            .EquipeComEncadreeDefinie = (l_row.id_equipecom_encad > 0)
            ' Reset before the lookup so that the previous user's team label does not remain when
            ' this user has no team or the label lookup fails.
            .Lib_EquipeComEncadree = ""
            If .EquipeComEncadreeDefinie AndAlso _DataUser.GetLib_EquipeCom_ById(l_row.id_equipecom_encad) Then
                .Lib_EquipeComEncadree = _DataUser.Result_String
            End If
            ' A NULL date_maj_password is stored as Nothing, because reading the typed column
            ' while it is null would throw.
            If l_row.Isdate_maj_passwordNull Then
                .Date_Maj_Password = Nothing
            Else
                .Date_Maj_Password = l_row.date_maj_password
            End If
            ' Les droits sont posés avant Initialiser, qui les lit avec les indicateurs ci-dessus.
            .Privilege.Roles = l_row.roles
            .Privilege.Roles_Cube = l_row.roles_cube
            .Privilege.Roles_Confidentiel = l_row.roles_confidentiel
            .Privilege.Initialiser()
        End With

        Return True
    End Function

    Public Function User_Env_1_Existe() As Boolean
        Return _DataUser.User_Env_1_Existe()
    End Function
#End Region

#Region "Fiche user"
    Public Sub New_Detail_User(ByVal ds As dsUser0)
        Dim l_row As dsUser0.crmp_userRow

        ' Clearing first makes the new row the only row, at index 0, which is where
        ' Add_Detail_User reads it.
        ds.Clear()
        l_row = ds.crmp_user.Newcrmp_userRow
        _DataUser.Init_Row_User(l_row)
        ds.crmp_user.Addcrmp_userRow(l_row)
    End Sub

    Public Function Fill_Detail_User(ByVal ds As dsUser0, ByVal p_login As String) As Boolean
        _ErrorMsg = ""
        ds.Clear()
        Try
            Return _DataUser.Fill_Detail_User(ds, p_login)
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Refuse un login vide ou déjà pris, puis donne au user le code suivant de crmp_user.
    ''' </summary>
    Public Function Add_Detail_User(ByVal ds As dsUser0) As Boolean
        ' Expects the user row at index 0, as New_Detail_User leaves it.
        Dim l_row As dsUser0.crmp_userRow = CType(ds.crmp_user.Rows(0), dsUser0.crmp_userRow)

        _ErrorMsg = ""
        ' Trim makes a login of only spaces count as empty.
        If l_row.login.Trim.Length = 0 Then
            _ErrorMsg = g_Local.GetText("_#0404", "Le login est obligatoire")
            Return False
        End If
        Try
            ' The duplicate check runs before any transaction; if the lookup itself fails, the
            ' method returns False without setting a message.
            If Not _DataUser.GetId_ByLogin(l_row.login) Then Return False
            If _DataUser.Result_Id <> 0 Then
                _ErrorMsg = g_Local.GetText("_#0405", "Le login %1 existe déjà", l_row.login)
                Return False
            End If
            g_DataLayer.BeginTransaction()
            ' The id is taken after BeginTransaction, so it and the row write happen between
            ' BeginTransaction and the Commit or Rollback below.
            l_row.id_user = CInt(g_DataLayer.GetNextId(eSchemaTable.crmp_user))
            If Not _DataUser.Update_Detail_User(ds) Then
                g_DataLayer.Rollback()
                Return False
            End If
            ' The outcome of Commit is the method's result, so a failed commit is reported as
            ' False.
            Return g_DataLayer.Commit()
        Catch ex As Exception
            g_DataLayer.Rollback()
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    Public Function Update_Detail_user(ByVal ds As dsUser0) As Boolean
        _ErrorMsg = ""
        Try
            g_DataLayer.BeginTransaction()
            ' Unlike Add_Detail_User, nothing is validated here: login emptiness and uniqueness
            ' are not checked before the write.
            If Not _DataUser.Update_Detail_User(ds) Then
                g_DataLayer.Rollback()
                Return False
            End If
            Return g_DataLayer.Commit()
        Catch ex As Exception
            g_DataLayer.Rollback()
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    Public Function Get_Password_User(ByVal p_Id_User As Integer) As String
        ' A failed lookup returns "" and sets no message.
        If Not _DataUser.GetPassword_ById(p_Id_User) Then Return ""
        Return _DataUser.Result_String
    End Function

    Public Function Update_Password(ByVal p_Id_User As Integer, ByVal p_Password As String) As Boolean
        _ErrorMsg = ""
        Try
            ' Written directly through claDataUser, without the BeginTransaction and Commit pair
            ' the detail updates use.
            Return _DataUser.Update_Password(p_Id_User, p_Password)
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function
#End Region

#Region "Listes"
    Public Function Fill_Liste_User(ByVal ds As dsUser1) As Boolean
        _ErrorMsg = ""
        ds.Clear()
        Try
            Return _DataUser.Fill_Liste_User(ds)
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Users actifs d'un environnement, pour les listes déroulantes.
    ''' </summary>
    Public Function Fill_Liste_User_Combo(ByVal ds As dsUser1, ByVal p_Id_env As Integer) As Boolean
        ds.Clear()
        ' There is no Try and ErrorMsg is not cleared, so exceptions from the data layer reach the
        ' caller.
        Return _DataUser.Fill_Liste_User_ByIdEnv(ds, p_Id_env)
    End Function

    ''' <summary>
    ''' Cherche le user dans une liste déjà remplie ; "" s'il n'y est pas.
    ''' </summary>
    Public Function Get_Nom_Prenom_User(ByVal ds As dsUser1, ByVal p_Id_User As Integer) As String
        Dim l_row As dsUser1.crmp_userRow = f_Trouver_User(ds, p_Id_User)
        ' A missing user or a NULL nom_prenom_user both give "".
        If l_row Is Nothing OrElse l_row.Isnom_prenom_userNull Then Return ""
        Return l_row.nom_prenom_user
    End Function

    Public Function Get_Email_User(ByVal ds As dsUser1, ByVal p_Id_User As Integer) As String
        Dim l_row As dsUser1.crmp_userRow = f_Trouver_User(ds, p_Id_User)
        If l_row Is Nothing OrElse l_row.IsemailNull Then Return ""
        Return l_row.email
    End Function

    Private Function f_Trouver_User(ByVal ds As dsUser1, ByVal p_Id_User As Integer) As dsUser1.crmp_userRow
        ' Linear scan of the rows already loaded; no database call is made, and with duplicate ids
        ' the first match wins.
        For Each l_row As dsUser1.crmp_userRow In ds.crmp_user.Rows
            If l_row.id_user = p_Id_User Then Return l_row
        Next
        Return Nothing
    End Function

    Public Sub Charge_Liste_Commercial(ByVal p_Id_env As Integer)
        _dsCommercial = New dsCommercial0
        ' The claDataGenerique is built with p_Id_env, so the quick list is read for that
        ' environment, keyed on id_commercial.
        Call New claDataGenerique(p_Id_env, _Num_Connexion).Fill_Liste_Rapide_avec_Env(_dsCommercial, "crmp_commercial", "id_commercial")
    End Sub

    Public Sub Charge_Liste_Suivi_Affaire(ByVal p_Id_env As Integer)
        _dsSuiviAffaire = New dsSuiviAffaire0
        Call New claDataGenerique(p_Id_env, _Num_Connexion).Fill_Liste_Rapide_avec_Env(_dsSuiviAffaire, "crmp_suivi_affaire", "id_suivi_affaire")
    End Sub

    Public Sub Charge_Liste_EquipeCom(ByVal p_Id_env As Integer)
        _dsEquipeCom = New dsEquipeCom0
        ' crmp_equipecom has no num_ordre for the quick lists to sort on: read by its list adapter, by name, as frmAdminEquipeCom reads it.
        Dim l_Data As New claDataGenerique(p_Id_env, _Num_Connexion)
        l_Data.Initialiser_Adapter_Liste(_dsEquipeCom, "crmp_equipecom")
        ' The ORDER BY is added to the adapter that Initialiser_Adapter_Liste set up, so these
        ' three calls must keep this order before Fill_Liste runs.
        l_Data.Ajouter_Orderby_Adapter_Liste(_dsEquipeCom, "lib_equipecom")
        l_Data.Fill_Liste(_dsEquipeCom)
    End Sub
#End Region

#Region "Registre de la base"
    Public Function LireRegistre(ByVal p_cle As String, ByVal p_valeur_par_defaut As String) As String
        ' p_valeur_par_defaut is passed straight to ReadRegistry along with the key.
        Return g_DataLayer.ReadRegistry(p_cle, p_valeur_par_defaut)
    End Function

    Public Sub EcrireRegistre(ByVal p_cle As String, ByVal p_valeur As String)
        g_DataLayer.WriteRegistry(p_cle, p_valeur)
    End Sub

    ''' <summary>
    ''' Les couleurs personnalisées (16) tiennent dans une valeur texte, séparées par ";".
    ''' </summary>
    Public Sub MemoriseCustomColor(ByVal p_cle As String, ByVal p_Couleurs() As Integer)
        ' The array is sized to the input, so {255, 65280} is written as "255;65280", and an empty
        ' array writes an empty text.
        Dim l_Valeurs(p_Couleurs.Length - 1) As String
        For i As Integer = 0 To p_Couleurs.Length - 1
            l_Valeurs(i) = p_Couleurs(i).ToString
        Next
        g_DataLayer.WriteRegistryText(p_cle, String.Join(";", l_Valeurs))
    End Sub

    Public Function LireCustomColor(ByVal p_cle As String) As Integer()
        Dim l_Couleurs(15) As Integer
        ' A missing key reads as "", and Split then gives one empty element, which Val turns into
        ' 0.
        Dim l_Valeurs() As String = g_DataLayer.ReadRegistryText(p_cle, "").Split(";"c)
        ' Math.Min caps the loop at 16, so extra values are ignored and missing ones stay 0; for
        ' example, "10;20" gives 10, 20 and fourteen zeros.
        For i As Integer = 0 To Math.Min(l_Valeurs.Length, 16) - 1
            ' Val reads the leading number of the text and gives 0 for text that is not a number;
            ' CInt then rounds the Double it returns.
            l_Couleurs(i) = CInt(Val(l_Valeurs(i)))
        Next
        Return l_Couleurs
    End Function
#End Region

End Class
