''' <summary>
''' Une base serveur et une base cliente créées par la couche applicative sur le remplaçant de SQL
''' Server (tests/Commun/claServeurSqlTest.vb), comme l'administration les
''' crée ; la base cliente désigne la base serveur par ses lignes srv_host et srv_base.
''' </summary>
Public Class ServeurFixture
    Implements IDisposable

    ''' <summary>
    ''' Sac construit sans son constructeur : celui-ci crée le gestionnaire de licence, dont les
    ''' clés masquées font afficher un message. Les tests commencent derrière la licence.
    ''' </summary>
    Public ReadOnly Bag As claBag = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(claBag)), claBag)
    Public AppLayer As ClaAppLayer
    Public ReadOnly Port As Integer
    Public Base_Serveur, Base_Cliente As String
    Private _Fenetre As AdminReflexClient.frmAdminServeur
    Public ReadOnly Serveur As New claServeurSqlTest

    Public Sub New()
        Port = Serveur.Port
        Try
            Assert.Empty(Boites(AddressOf f_Creer_Bases))
        Catch
            ' xunit ne libère pas un fixture dont la construction échoue
            Dispose()
            Throw
        End Try
    End Sub

    Private Sub f_Creer_Bases()
        Bag.GlobalInfo = New claGlobalInfo
        Bag.UserProfile = New claUserProfile
        ' g_AppLayer du programme, comme claWin2Layer.Initialiser_Application le pose
        AppLayer = New ClaAppLayer(Bag)
        GetType(AdminReflexClient.frmMainAdmin).Assembly.GetType("AdminReflexClient.Global").GetField("g_AppLayer").SetValue(Nothing, AppLayer)

        ' Le login reflexclient de l'application, puis les deux bases
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.Create_UserReflexClient, AppLayer.ErrorMsg)
        Base_Serveur = f_Creer_Base(eConnexion.cnxServeur)
        Base_Cliente = f_Creer_Base(eConnexion.cnxCliente)
        AppLayer.SauvegarderInfoBase("127.0.0.1," & Port, Base_Serveur, "admin", False, "essais", False)
    End Sub

    Private Function f_Creer_Base(ByVal p_Connexion As eConnexion) As String
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base("master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(p_Connexion), AppLayer.ErrorMsg)
        Dim l_Nom As String = AppLayer.Nom_BaseCree
        Assert.True(AppLayer.Connexion_Base_ERP(Ligne_Base(l_Nom), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        Return l_Nom
    End Function

    ''' <summary>La fenêtre d'administration du serveur, ouverte une fois depuis la base cliente.</summary>
    Public Function Fenetre() As AdminReflexClient.frmAdminServeur
        If _Fenetre Is Nothing Then
            Dim l_Fenetre As New AdminReflexClient.frmAdminServeur
            Assert.Empty(Boites(Sub() Assert.True(l_Fenetre.Formulaire_Configurer(Bag, False))))
            l_Fenetre.Show()
            _Fenetre = l_Fenetre
        End If
        Return _Fenetre
    End Function

    ''' <summary>Contrôle de la fenêtre par son nom.</summary>
    Public Function Ctl(Of T As Control)(ByVal p_Nom As String) As T
        Return CType(Fenetre.Controls.Find(p_Nom, True).Single(), T)
    End Function

    ''' <summary>
    ''' Fait p_Action en fermant toute boîte modale qu'elle ouvre, par une minuterie du fil courant
    ''' que la boucle de la boîte fait tourner : rien n'attend de clic. Rend le texte des boîtes
    ''' (une boîte qui reste ouverte est comptée à chaque tour).
    ''' </summary>
    Public Shared Function Boites(ByVal p_Action As Action) As List(Of String)
        Dim l_Boites As New List(Of String)
        Dim l_Fermees As New List(Of Form)
        Using l_Minuterie As New Timer With {.Interval = 300}
            AddHandler l_Minuterie.Tick, Sub()
                                             For Each l_Form As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList
                                                 Dim l_Texte As Reflection.FieldInfo = l_Form.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                 l_Boites.Add(l_Form.Text & " : " & If(l_Texte Is Nothing, "", CStr(l_Texte.GetValue(l_Form))))
                                                 ' Une boîte qui refuse de se fermer (FormClosing) est détruite au tour suivant
                                                 If l_Fermees.Contains(l_Form) Then l_Form.Dispose() Else l_Fermees.Add(l_Form) : l_Form.Close()
                                             Next
                                         End Sub
            l_Minuterie.Start()
            Try
                p_Action()
            Catch ex As Exception When l_Boites.Count > 0
                Throw New Exception(String.Join(vbLf, l_Boites), ex)
            End Try
        End Using
        Return l_Boites
    End Function

    ''' <summary>La ligne de base par laquelle l'administrateur (sa) ouvre une base.</summary>
    Public Function Ligne_Base(ByVal p_Base As String) As dsBase0.crmx_baseRow
        Return Serveur.Ligne_Base(p_Base)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If _Fenetre IsNot Nothing Then _Fenetre.Dispose()
        If AppLayer IsNot Nothing Then AppLayer.Terminer()
        Serveur.Dispose()
    End Sub

End Class

<CollectionDefinition("Serveur")>
Public Class ServeurCollection
    Implements ICollectionFixture(Of ServeurFixture)
End Class
