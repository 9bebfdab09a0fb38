''' <summary>
''' L'administration des bases sur le remplaçant de SQL Server : la liste des bases de la fenêtre
''' principale, et la fenêtre d'administration du serveur ouverte depuis la base cliente.
''' </summary>
<Collection("Serveur")>
Public Class frmAdminServeurTests

    Private ReadOnly F As ServeurFixture

    Public Sub New(ByVal p_Fixture As ServeurFixture)
        F = p_Fixture
    End Sub

    ''' <summary>
    ''' frmMainAdmin lit les deux listes, puis se connecte à la base choisie avant d'en afficher le
    ''' serveur : les listes restent celles lues.
    ''' </summary>
    <Fact>
    Public Sub Listes_Des_Bases_Clientes_Et_Serveur()
        Assert.Empty(ServeurFixture.Boites(Sub()
                                               Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base("master"), True, False))
                                               Assert.True(F.AppLayer.Fill_Liste_SQLServer_Bases, F.AppLayer.ErrorMsg)
                                               Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base(F.Base_Cliente), False, False), F.AppLayer.ErrorMsg)
                                           End Sub))
        Assert.Equal({F.Base_Cliente}, F.AppLayer.ListeBases.Cast(Of String))
        Assert.Equal({F.Base_Serveur}, F.AppLayer.ListeBasesServeur.Cast(Of String))
    End Sub

    ''' <summary>La fenêtre ne s'ouvre pas sur une base serveur absente, et dit pourquoi.</summary>
    <Fact>
    Public Sub Fenetre_Refusee_Sans_Base_Serveur()
        Dim l_Fenetre As New AdminReflexClient.frmAdminServeur
        Dim l_Boites As List(Of String) = Nothing
        Assert.True(F.AppLayer.Connexion_Base_ERP(F.Ligne_Base(F.Base_Cliente), False, False), F.AppLayer.ErrorMsg)
        F.AppLayer.SauvegarderInfoBase("127.0.0.1," & F.Port, "srv_reflexclient_absente", "admin", False, "essais", False)
        Try
            l_Boites = ServeurFixture.Boites(Sub() Assert.False(l_Fenetre.Formulaire_Configurer(F.Bag, False)))
        Finally
            F.AppLayer.SauvegarderInfoBase("127.0.0.1," & F.Port, F.Base_Serveur, "admin", False, "essais", False)
            l_Fenetre.Dispose()
        End Try
        Assert.Contains(l_Boites, Function(b) b.Contains("La connexion avec la base serveur n'a pas pu être réalisée"))
    End Sub

    <Fact>
    Public Sub Bascule_De_Maintenance_Ecrite_Sur_Le_Serveur()
        Dim btn As Button = F.Ctl(Of Button)("btn_BasculerMaintenance")
        Dim l_Serveur As New claAppServeur(F.Bag)
        Try
            Assert.Empty(ServeurFixture.Boites(Sub() btn.PerformClick()))
            Assert.True(l_Serveur.Initialize_Depuis_ClientDistant(True))
            Assert.Equal("0", l_Serveur.LireRegistre("srv_enabled", "1"))
            Assert.Equal("Serveur en maintenance", F.Ctl(Of Label)("lbl_Maintenance").Text)
        Finally
            ServeurFixture.Boites(Sub() btn.PerformClick())
            l_Serveur.Terminate()
        End Try
        Assert.Equal("Serveur en service", F.Ctl(Of Label)("lbl_Maintenance").Text)
    End Sub

    <Fact>
    Public Sub Filtres_Des_Tables_Par_Famille()
        Dim chk As CheckBox = F.Ctl(Of CheckBox)("chk_FiltreTableData")
        Dim dv As DataView = CType(F.Ctl(Of DataGrid)("gri_ListeTables").DataSource, DataView)
        Assert.Contains(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
        Try
            Assert.Empty(ServeurFixture.Boites(Sub() chk.Checked = False))
            dv = CType(F.Ctl(Of DataGrid)("gri_ListeTables").DataSource, DataView)
            Assert.True(dv.Count > 0)
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
            ' Tables système (hors crm) masquées par défaut
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) Not CStr(r("name")).StartsWith("crm"))
        Finally
            ServeurFixture.Boites(Sub() chk.Checked = True)
        End Try
    End Sub

End Class
