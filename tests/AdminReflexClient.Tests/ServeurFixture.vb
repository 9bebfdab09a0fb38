Imports System.Diagnostics
Imports System.IO

''' <summary>
''' Une base serveur et une base cliente créées par la couche applicative sur le remplaçant de SQL
''' Server (stubs/SqlServer, lancé ici sur un port libre de 127.0.0.1), comme l'administration les
''' crée ; la base cliente désigne la base serveur par ses lignes srv_host et srv_base. La fenêtre
''' d'administration du serveur s'ouvre depuis ce poste client.
''' </summary>
Public Class ServeurFixture
    Implements IDisposable

    Public ReadOnly Bag As New claBag
    Public ReadOnly AppLayer As ClaAppLayer
    Public ReadOnly Fenetre As AdminReflexClient.frmAdminServeur
    Private ReadOnly _Serveur As Process
    Private ReadOnly _Dossier As String = Path.Combine(Path.GetTempPath(), "adminTests_" & Guid.NewGuid.ToString("N"))

    Public Sub New()
        Dim l_Port As Integer = f_Port_Libre()
        Dim l_Base_Serveur As String
        _Serveur = Process.Start(New ProcessStartInfo("dotnet", """" & f_StandIn() & """ " & l_Port & " """ & _Dossier & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        _Serveur.StandardOutput.ReadLine() ' « listening » : le serveur accepte les connexions
        Try
            ' g_AppLayer du programme, comme claWin2Layer.Initialiser_Application le pose
            AppLayer = New ClaAppLayer(Bag)
            GetType(AdminReflexClient.frmMainAdmin).Assembly.GetType("AdminReflexClient.Global").GetField("g_AppLayer").SetValue(Nothing, AppLayer)

            ' Le login reflexclient de l'application, puis les deux bases
            Assert.True(AppLayer.Connexion_Base_ERP(f_Ligne_Base(l_Port, "master"), True, False), AppLayer.ErrorMsg)
            Assert.True(AppLayer.Create_UserReflexClient, AppLayer.ErrorMsg)
            l_Base_Serveur = f_Creer_Base(l_Port, eConnexion.cnxServeur)
            f_Creer_Base(l_Port, eConnexion.cnxCliente)
            AppLayer.SauvegarderInfoBase("127.0.0.1," & l_Port, l_Base_Serveur, "admin", False, "essais", False)

            Fenetre = New AdminReflexClient.frmAdminServeur
            Assert.True(Fenetre.Formulaire_Configurer(Bag, False))
            Fenetre.Show()
        Catch
            ' xunit ne libère pas un fixture dont la construction échoue
            _Serveur.Kill()
            Throw
        End Try
    End Sub

    Private Function f_Creer_Base(ByVal p_Port As Integer, ByVal p_Connexion As eConnexion) As String
        Assert.True(AppLayer.Connexion_Base_ERP(f_Ligne_Base(p_Port, "master"), True, False), AppLayer.ErrorMsg)
        Assert.True(AppLayer.CreateDataBase(p_Connexion), AppLayer.ErrorMsg)
        Dim l_Nom As String = AppLayer.Nom_BaseCree
        Assert.True(AppLayer.Connexion_Base_ERP(f_Ligne_Base(p_Port, l_Nom), True, False), AppLayer.ErrorMsg)
        AppLayer.CreateDataBaseWriteRegistry()
        Return l_Nom
    End Function

    Private Shared Function f_Ligne_Base(ByVal p_Port As Integer, ByVal p_Base As String) As dsBase0.crmx_baseRow
        Dim l_Row As dsBase0.crmx_baseRow = New dsBase0().crmx_base.Newcrmx_baseRow
        l_Row.type_moteur = "sql"
        l_Row.datasourcename = "127.0.0.1," & p_Port
        l_Row.databasename = p_Base
        l_Row.login = "sa"
        l_Row.password = ""
        Return l_Row
    End Function

    Private Shared Function f_Port_Libre() As Integer
        Dim l_Ecoute As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l_Ecoute.Start()
        Dim l_Port As Integer = CType(l_Ecoute.LocalEndpoint, Net.IPEndPoint).Port
        l_Ecoute.Stop()
        Return l_Port
    End Function

    ''' <summary>SqlServerStandIn.dll construit sous stubs/SqlServer, en remontant depuis les tests.</summary>
    Private Shared Function f_StandIn() As String
        Dim l_Dossier As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(l_Dossier.FullName, "stubs", "SqlServer"))
            l_Dossier = l_Dossier.Parent
        End While
        Return Directory.GetFiles(Path.Combine(l_Dossier.FullName, "stubs", "SqlServer", "bin"), "SqlServerStandIn.dll", SearchOption.AllDirectories)(0)
    End Function

    ''' <summary>Contrôle de la fenêtre par son nom.</summary>
    Public Function Ctl(Of T As Control)(ByVal p_Nom As String) As T
        Return CType(Fenetre.Controls.Find(p_Nom, True).Single(), T)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Serveur.HasExited Then _Serveur.Kill()
        _Serveur.WaitForExit()
        Fenetre.Dispose()
        AppLayer.Terminer()
        Try
            Directory.Delete(_Dossier, True)
        Catch
        End Try
    End Sub

End Class

<CollectionDefinition("Serveur")>
Public Class ServeurCollection
    Implements ICollectionFixture(Of ServeurFixture)
End Class
