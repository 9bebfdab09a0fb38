''' <summary>
''' La fenêtre d'administration du serveur ouverte sur la base serveur du ServeurFixture : les
''' boutons et filtres qui agissent sans boîte de dialogue.
''' </summary>
<Collection("Serveur")>
Public Class frmAdminServeurTests

    Private ReadOnly F As ServeurFixture

    Public Sub New(ByVal p_Fixture As ServeurFixture)
        F = p_Fixture
    End Sub

    <Fact>
    Public Sub Bascule_De_Maintenance_Ecrite_Sur_Le_Serveur()
        Dim btn As Button = F.Ctl(Of Button)("btn_BasculerMaintenance")
        Dim l_Serveur As New claAppServeur(F.Bag)
        Try
            btn.PerformClick()
            Assert.True(l_Serveur.Initialize_Depuis_ClientDistant(True))
            Assert.Equal("0", l_Serveur.LireRegistre("srv_enabled", "1"))
            Assert.Equal("Serveur en maintenance", F.Ctl(Of Label)("lbl_Maintenance").Text)
        Finally
            btn.PerformClick()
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
            chk.Checked = False
            dv = CType(F.Ctl(Of DataGrid)("gri_ListeTables").DataSource, DataView)
            Assert.True(dv.Count > 0)
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) CStr(r("name")).StartsWith("crmd"))
            ' Tables système (hors crm) masquées par défaut
            Assert.DoesNotContain(dv.Cast(Of DataRowView), Function(r) Not CStr(r("name")).StartsWith("crm"))
        Finally
            chk.Checked = True
        End Try
    End Sub

End Class
