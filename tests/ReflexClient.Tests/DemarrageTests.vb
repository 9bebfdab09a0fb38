Imports System.Reflection

''' <summary>
''' Le démarrage de ReflexClient après le contrôle de licence, par ClaWin1Layer comme
''' Initialiser_Application l'enchaîne : choix de la base sur le serveur que le réglage du poste
''' nomme, puis connexion de l'utilisateur par frmLoginUser. Les boîtes modales sont fermées par
''' une minuterie : aucun test n'attend de clic.
''' </summary>
<Collection("Base")>
Public Class DemarrageTests

    Private ReadOnly F As BaseFixture
    Private ReadOnly _Win As New ReflexClient.ClaWin1Layer
    Private Const Prive As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Public Sub New(ByVal p_Fixture As BaseFixture)
        F = p_Fixture
        GetType(ReflexClient.ClaWin1Layer).GetField("_oBag", Prive).SetValue(_Win, F.Bag)
        f_Global("g_WinLayer", _Win)
    End Sub

    Private Shared Sub f_Global(ByVal p_Nom As String, ByVal p_Valeur As Object)
        GetType(ReflexClient.ClaWin1Layer).Assembly.GetType("ReflexClient.Global").GetField(p_Nom).SetValue(Nothing, p_Valeur)
    End Sub

    Private Function f_Etape(ByVal p_Nom As String) As Boolean
        Return CBool(GetType(ReflexClient.ClaWin1Layer).GetMethod(p_Nom, Prive).Invoke(_Win, Nothing))
    End Function

    ''' <summary>
    ''' Fait p_Action ; une minuterie remplit frmLoginUser avec le mot de passe suivant de
    ''' p_Saisies et ferme toute autre boîte modale, dont elle rend le texte.
    ''' </summary>
    Private Shared Function Boites(ByVal p_Action As Action, ParamArray p_Saisies As String()) As List(Of String)
        Dim l_Boites As New List(Of String)
        Dim l_Saisie As Integer = 0
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                                 If TypeOf l_Form Is ReflexClient.frmLoginUser AndAlso l_Saisie < p_Saisies.Length Then
                                                     Dim l_Login As Object = l_Form.Controls.Find("txt_Login", True)(0)
                                                     Dim l_Password As Object = l_Form.Controls.Find("txt_Password", True)(0)
                                                     l_Login.BoxText = "dupont"
                                                     l_Password.BoxText = p_Saisies(l_Saisie)
                                                     l_Saisie += 1
                                                     CType(l_Form.Controls.Find("btn_Ok", True)(0), Button).PerformClick()
                                                 Else
                                                     Dim l_Texte As FieldInfo = l_Form.GetType.GetField("msgbox_text", Prive)
                                                     l_Boites.Add(l_Form.Text & " : " & If(l_Texte Is Nothing, "", CStr(l_Texte.GetValue(l_Form))))
                                                     l_Form.Close()
                                                 End If
                                             Next
                                         End Sub
            l_Minuterie.Start()
            p_Action()
        End Using
        Return l_Boites
    End Function

    ''' <summary>
    ''' L'administration a créé le login du programme et écrit databases.cfg ; le programme y
    ''' choisit la base et l'ouvre sur l'instance SQL Server du poste. Sous Mono, SqlClient ne
    ''' résout pas une instance nommée (pas de SQL Browser) : l'adresse du remplaçant est posée là
    ''' où ClaAppLayer range l'instance que le registre nomme.
    ''' </summary>
    Private Function f_Choisir_Base() As List(Of String)
        Dim l_Instance As String = "127.0.0.1," & F.Serveur.Port
        Dim l_App As New ClaAppLayer(F.Bag)
        GetType(ClaAppLayer).GetField("_SQLServer_Instance", Prive).SetValue(l_App, l_Instance)
        If Not _Login_Cree Then
            _Login_Cree = True
            ' La base cliente nomme sa base serveur, comme l'administration le règle
            Assert.True(l_App.Connexion_User_ReflexClient(F.AppLayer.Nom_BaseClient), l_App.ErrorMsg)
            l_App.SauvegarderInfoBase(l_Instance, "srv_reflexclient1", "", False, "essais", False)
            ' L'utilisateur que la connexion saisit
            Dim l_User As New claAppUser(F.Bag)
            Dim ds As New dsUser0
            l_User.New_Detail_User(ds)
            With ds.crmp_user(0)
                .login = "dupont"
                .password = "Secret1"
                .nom = "Dupont"
                .prenom = "Marie"
                .id_env = 1
            End With
            Assert.True(l_User.Add_Detail_User(ds), l_User.ErrorMsg)
            l_App.CreerFichierListeBases()
        End If

        ' Initialiser_Application : la couche applicative, puis (licence passée) la base
        l_App = New ClaAppLayer(F.Bag)
        GetType(ClaAppLayer).GetField("_SQLServer_Instance", Prive).SetValue(l_App, l_Instance)
        f_Global("g_AppLayer", l_App)
        Dim l_Ok As Boolean
        Dim l_Boites As List(Of String) = Boites(Sub() l_Ok = f_Etape("f_Initialiser_couche_applicative_Interactive"))
        Assert.True(l_Ok, String.Join(vbLf, l_Boites))
        Return l_Boites
    End Function
    Private Shared _Login_Cree As Boolean

    <Fact>
    Public Sub Choix_Base_Ouvre_La_Base_Cliente_Du_Serveur_Regle()
        ' Seule boîte : la clé masquée du chiffrement des réglages de l'utilisateur
        Assert.All(f_Choisir_Base(), Sub(b) Assert.Contains("Longueur clé", b))
        Dim l_App As ClaAppLayer = CType(GetType(ReflexClient.ClaWin1Layer).Assembly.GetType("ReflexClient.Global").GetField("g_AppLayer").GetValue(Nothing), ClaAppLayer)
        Assert.StartsWith("reflexclient", l_App.Nom_BaseClient)
        Assert.Equal(1, l_App.Registry_Id_base)
        Assert.Equal("srv_reflexclient1", l_App.Registry_Srv_Base)
    End Sub

    <Fact>
    Public Sub Login_Refuse_Un_Mauvais_Mot_De_Passe_Puis_Accepte_Le_Bon()
        f_Choisir_Base()

        ' f_Initialiser_Application_Interactive : Win_User puis la saisie du login
        f_Global("g_WinUser", New ReflexClient.claWinUser(F.Bag))
        Dim l_Ok As Boolean
        Dim l_Boites As List(Of String) = Boites(Sub() l_Ok = f_Etape("f_Saisie_LoginPassword"), "secret1", "Secret1")
        Assert.True(l_Ok, String.Join(vbLf, l_Boites))
        Assert.Contains(l_Boites, Function(b) b.Contains("Mot de passe incorrect"))
        Assert.Equal("Dupont", F.Bag.UserProfile.Nom)
    End Sub

    ''' <summary>
    ''' frmMain derrière la licence (sans son constructeur, dont le sac lit la clé du poste), puis
    ''' Load la configure pour la base ouverte. La page d'accueil (Formulaire_Init_User) ouvre
    ''' ensuite frmChargementAppli, dont la ressource manque encore.
    ''' </summary>
    <Fact>
    Public Sub Fenetre_Principale_Se_Configure_Pour_La_Base_Ouverte()
        f_Choisir_Base()
        Dim l_Frm As ReflexClient.frmMain = Nothing
        Dim l_Boites As List(Of String) = Boites(Sub()
                                                     l_Frm = claFenetrePrincipaleTest.Construire(F.Bag)
                                                     GetType(ReflexClient.frmMain).GetMethod("Formulaire_Configurer", Prive).Invoke(l_Frm, Nothing)
                                                 End Sub)
        Try
            Assert.Empty(l_Boites)
            Assert.Same(l_Frm, ReflexClient.frmMain.DefInstance)
            Assert.EndsWith(" - essais", l_Frm.Text)
        Finally
            l_Frm.Dispose()
        End Try
    End Sub

    ' Plusieurs bases : le choix montre la dernière base ouverte, que OK ouvre sans clic sur sa ligne.
    <Fact>
    Public Sub Choix_Base_Ouvre_La_Derniere_Base_Sans_Clic()
        Dim dt As New DataTable
        dt.Columns.Add("num_base_client", GetType(Integer))
        For Each l_Colonne As String In {"organisation", "desc", "serveur"}
            dt.Columns.Add(l_Colonne, GetType(String))
        Next
        For l_Num As Integer = 1 To 3
            dt.Rows.Add(l_Num, "Base " & l_Num, "", "srv_reflexclient1")
        Next
        Using l_Frm As New ReflexClient.frmLoginBase, l_Minuterie As New Timer With {.Interval = 300}
            l_Frm.dt_Base = dt
            l_Frm._Nom_base = "reflexclient2"
            l_Frm.Formulaire_Configurer()
            AddHandler l_Minuterie.Tick, Sub()
                                             l_Minuterie.Stop()
                                             CType(l_Frm.Controls.Find("btn_Ok", True)(0), Button).PerformClick()
                                         End Sub
            l_Minuterie.Start()
            Assert.Equal(DialogResult.OK, l_Frm.ShowDialog())
            Assert.Equal("reflexclient2", l_Frm._Nom_base)
        End Using
    End Sub

End Class
