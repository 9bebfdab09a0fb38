''' <summary>
''' Administration des utilisateurs comme frmAdminUserSaisie l'enregistre (claAppUser), puis la
''' connexion de ce user comme frmLoginUser la fait, et les droits que son profil en tire.
''' </summary>
<Collection("Synchro")>
Public Class UsersTests

    Private ReadOnly F As SynchroFixture

    Public Sub New(ByVal p_Fixture As SynchroFixture)
        F = p_Fixture
    End Sub

    ''' <summary>Crée le user comme la saisie : rôles posés par SetToRole, puis Add_Detail_User.</summary>
    Private Function f_Creer_User(ByVal p_Login As String, ByVal p_Roles As Long) As Integer
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        l_App.New_Detail_User(ds)
        With ds.crmp_user(0)
            .login = p_Login
            .password = "Secret1"
            .nom = "Martin"
            .prenom = "Julie"
            .id_env = 1
            .roles = p_Roles
        End With
        Assert.True(l_App.Add_Detail_User(ds), l_App.ErrorMsg)
        Return ds.crmp_user(0).id_user
    End Function

    ''' <summary>Le sac d'un poste qui se connecte : son propre profil.</summary>
    Private Function f_Sac() As claBag
        Dim l_Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
        l_Bag.GlobalInfo = F.Bag.GlobalInfo
        l_Bag.UserProfile = New claUserProfile
        Return l_Bag
    End Function

    <Fact>
    Public Sub User_Cree_Se_Connecte_Avec_Son_Mot_De_Passe()
        Dim l_Id As Integer = f_Creer_User("jmartin", claUserPrivilege.SetToRole(0, ePrivilege.Server_Des_Users_Admin, True))
        Dim l_Bag As claBag = f_Sac()
        Dim l_App As New claAppUser(l_Bag)

        Assert.False(l_App.Lecture_User_ET_Password("jmartin", "secret1"))
        Assert.True(l_App.Lecture_User_ET_Password("JMARTIN", "Secret1"), l_App.ErrorMsg)
        Assert.Equal(l_Id, l_Bag.UserProfile.Id_User)
        Assert.Equal("Martin", l_Bag.UserProfile.Nom)
        ' frmMain n'ouvre l'administration des users qu'avec ce droit, celle des paramètres non
        Assert.True(l_Bag.UserProfile.Privilege.Get(ePrivilege.Server_Des_Users_Admin))
        Assert.False(l_Bag.UserProfile.Privilege.Get(ePrivilege.Server_Paramètres_Admin))

        ' Un second user au même login est refusé
        Dim l_App2 As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        l_App2.New_Detail_User(ds)
        ds.crmp_user(0).login = "jmartin"
        Assert.False(l_App2.Add_Detail_User(ds))
    End Sub

    <Fact>
    Public Sub User_Desactive_Est_Refuse()
        f_Creer_User("pdurand", 0)
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        Assert.True(l_App.Fill_Detail_User(ds, "pdurand"), l_App.ErrorMsg)
        ds.crmp_user(0).actif = False
        Assert.True(l_App.Update_Detail_user(ds), l_App.ErrorMsg)

        Assert.False(New claAppUser(f_Sac()).Lecture_User_ET_Password("pdurand", "Secret1"))
    End Sub

    ''' <summary>
    ''' La visibilité « de mon équipe » demande le droit et une équipe encadrée ; « mes » vient du
    ''' commercial seul ; poser un droit déjà posé ne touche pas les autres.
    ''' </summary>
    <Fact>
    Public Sub Droits_Du_Profil()
        Dim l_Roles As Long = claUserPrivilege.SetToRole(0, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True)
        Assert.Equal(l_Roles, claUserPrivilege.SetToRole(l_Roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, True))
        Assert.Equal(0L, claUserPrivilege.SetToRole(l_Roles, ePrivilege.Visibilité_des_sociétés_de_mon_équipe, False))

        Dim l_Profil As New claUserProfile
        l_Profil.Privilege.Roles = l_Roles
        l_Profil.Privilege.Initialiser()
        Assert.False(l_Profil.Privilege.VoirComboSocietesEquipeCom)
        Assert.False(l_Profil.Privilege.VoirComboSocietesMes)

        l_Profil.EquipeComEncadreeDefinie = True
        l_Profil.CommercialDefini = True
        l_Profil.Privilege.Initialiser()
        Assert.True(l_Profil.Privilege.VoirComboSocietesEquipeCom)
        Assert.True(l_Profil.Privilege.VoirComboSocietesMes)
        Assert.False(l_Profil.Privilege.VoirComboSocietesToutes)
    End Sub

End Class
