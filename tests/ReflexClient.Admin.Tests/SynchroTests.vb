''' <summary>
''' L'administration des users que frmAdminUser mène sur le serveur (session, saisie locale, envoi
''' au serveur), puis la synchronisation du poste que frmMain lance et son choix des lignes.
''' </summary>
<Collection("Synchro")>
Public Class SynchroTests

    Private ReadOnly F As SynchroFixture

    Public Sub New(ByVal p_Fixture As SynchroFixture)
        F = p_Fixture
    End Sub

    ''' <summary>
    ''' La fenêtre des users ouvre la session sur le serveur ; le user saisi (comme
    ''' frmAdminUserSaisie) paraît dans sa liste et part au serveur quand elle se ferme. Une boîte
    ''' modale est fermée au bout d'une seconde : le test échoue au lieu d'attendre.
    ''' </summary>
    <Fact>
    Public Sub User_Cree_Dans_La_Fenetre_Va_Au_Serveur_Et_Revient_Par_La_Synchro()
        Dim l_Global As Type = GetType(ReflexClient.frmAdminUser).Assembly.GetType("ReflexClient.Global")
        l_Global.GetField("g_AppLayer").SetValue(Nothing, F.AppLayer)
        l_Global.GetField("g_WinUser").SetValue(Nothing, New ReflexClient.claWinUser(F.Bag))
        Dim l_App As New claAppUser(F.Bag)
        Dim ds As New dsUser0
        Using l_Minuterie As New Windows.Forms.Timer With {.Interval = 1000}, l_Fenetre As New ReflexClient.frmAdminUser
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Windows.Forms.Form In Windows.Forms.Application.OpenForms.Cast(Of Windows.Forms.Form).ToList
                                                 If l_Form.Modal Then l_Form.Close()
                                             Next
                                         End Sub
            l_Minuterie.Start()
            Assert.True(l_Fenetre.Formulaire_Configurer(F.Bag))
            l_Fenetre.Show()
            l_App.New_Detail_User(ds)
            ds.crmp_user(0).login = "lbernard"
            ds.crmp_user(0).id_env = 1
            ds.crmp_user(0).nom = "Bernard"
            Assert.True(l_App.Add_Detail_User(ds), l_App.ErrorMsg)
            Assert.True(l_Fenetre.User_ChargerListe())
            Assert.Contains("lbernard", l_Fenetre.dv_ListeUser.Cast(Of DataRowView).Select(Function(r) CStr(r("login"))))
            l_Fenetre.Close()
        End Using

        ' Hors administration, le poste n'est pas la référence : la synchronisation lui rend le
        ' user du serveur
        Assert.True(l_App.Fill_Detail_User(ds, "lbernard"))
        ds.crmp_user(0).nom = "Modifié sur le poste"
        Assert.True(l_App.Update_Detail_user(ds), l_App.ErrorMsg)
        F.Synchroniser()
        Assert.True(l_App.Fill_Detail_User(ds, "lbernard"))
        Assert.Equal("Bernard", ds.crmp_user(0).nom)
    End Sub

    ''' <summary>
    ''' Un profil créé dans l'administration des profils (claAppProfil, comme frmAdminProfilSaisie)
    ''' part au serveur à la fin de la session ; la synchronisation le rend au poste.
    ''' </summary>
    <Fact>
    Public Sub Profil_Cree_Va_Au_Serveur()
        Dim l_Synchro As New claAppSynchro(F.Bag, True)
        Assert.True(l_Synchro.Debute_Administration_Profils(), l_Synchro.CompteRendu_Session)
        Dim l_App As New claAppProfil
        Dim ds As New dsProfil1
        l_App.New_Profil(ds)
        ds.crmp_profil(0).lib_profil = "Commerciaux terrain"
        Assert.True(l_App.Add_Detail_Profil(ds), l_App.ErrorMsg)
        l_Synchro.Termine_Administration_Profils()

        Dim l_Id As Integer = ds.crmp_profil(0).id_profil
        Assert.True(l_App.Fill_Detail_Profil(ds, l_Id))
        ds.crmp_profil(0).lib_profil = "Renommé sur le poste"
        Assert.True(l_App.Update_Detail_Profil(ds), l_App.ErrorMsg)
        F.Synchroniser()
        Assert.True(l_App.Fill_Detail_Profil(ds, l_Id))
        Assert.Equal("Commerciaux terrain", ds.crmp_profil(0).lib_profil)
    End Sub

    ''' <summary>
    ''' Une société créée sur le poste part au serveur à la synchronisation suivante, une seule
    ''' fois : ses lignes crms_modif sont consommées.
    ''' </summary>
    <Fact>
    Public Sub Societe_Creee_Part_Une_Seule_Fois()
        Dim l_App As New claAppSociete(F.Bag)
        Dim ds As New dsSociete0, dsMeta As New dsMetaData0
        l_App.New_Detail_Societe(ds, dsMeta)
        ds.crmd_societe(0).lib_societe = "Scierie Roux"
        Assert.True(l_App.Add_Detail_Societe(ds, dsMeta), l_App.ErrorMsg)

        Assert.Equal(1, F.Synchroniser())
        Assert.Equal(0, F.Synchroniser())
    End Sub

End Class
