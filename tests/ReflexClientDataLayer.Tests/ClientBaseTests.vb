<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A client base opened from its crmx_base row on the SQL Server stand-in. The layer keeps its
''' connection in one shared global, so the tests of this assembly run one at a time.
''' </summary>
Public Class ClientBaseTests
    Implements IClassFixture(Of StandInSqlServer)

    Private ReadOnly _Serveur As StandInSqlServer

    Public Sub New(ByVal p_Serveur As StandInSqlServer)
        _Serveur = p_Serveur
    End Sub

    Private Function Ouvrir() As ClaDataLayer
        Dim dl As New ClaDataLayer
        Assert.True(dl.Initialize(_Serveur.Ligne_Base(_Serveur.NomBaseClient())), dl.ErrorMsg)
        Return dl
    End Function

    <Fact>
    Public Sub Company_And_Contact_Are_Saved_And_Read_Back()
        Dim dl As ClaDataLayer = Ouvrir()

        Dim l_DataSociete As New claDataSociete(0)
        Dim ds As New dsSociete0
        Dim l_Societe As dsSociete0.crmd_societeRow = ds.crmd_societe.Newcrmd_societeRow
        l_DataSociete.Init_Row_Societe(l_Societe)
        l_Societe.id_societe = CInt(dl.GetNextId(eSchemaTable.crmd_societe))
        l_Societe.lib_societe = "Dupont & Fils"
        l_Societe.ville = "Lyon"
        ds.crmd_societe.Addcrmd_societeRow(l_Societe)
        Assert.True(l_DataSociete.Update_Detail_Societe(ds))

        Dim l_DataContact As New claDataContact(0)
        Dim dsc As New dsContact0
        Dim l_Contact As dsContact0.crmd_contactRow = dsc.crmd_contact.Newcrmd_contactRow
        l_DataContact.Init_Row_Contact(l_Contact)
        l_Contact.id_contact = CInt(dl.GetNextId(eSchemaTable.crmd_contact))
        l_Contact.id_societe = l_Societe.id_societe
        l_Contact.nom = "Martin"
        dsc.crmd_contact.Addcrmd_contactRow(l_Contact)
        Assert.True(l_DataContact.Update_Detail_Contact(dsc))

        Dim ds2 As New dsSociete0
        Assert.True(l_DataSociete.Fill_Detail_Societe(ds2, l_Societe.id_societe))
        Assert.Equal("Dupont & Fils", ds2.crmd_societe(0).lib_societe)
        Assert.Equal("Lyon", ds2.crmd_societe(0).ville)

        Dim dsc2 As New dsContact0
        Assert.True(l_DataContact.Fill_Detail_Contact(dsc2, l_Contact.id_contact))
        Assert.Equal("Martin", dsc2.crmd_contact(0).nom)
        Assert.Equal(l_Societe.id_societe, dsc2.crmd_contact(0).id_societe)
        dl.Terminate()
    End Sub

    <Fact>
    Public Sub Generic_Save_Inserts_Then_Updates_By_Key_And_Skips_SUP_Columns()
        Dim dl As ClaDataLayer = Ouvrir()

        ' The generic adapter is built from the table: the key column for inserts and WHERE,
        ' the others written, SUP_ columns left out of the command.
        Dim ds As New DataSet
        Dim t As DataTable = ds.Tables.Add("crms_registre")
        t.Columns.Add("cle", GetType(String))
        t.Columns.Add("valeur", GetType(String))
        t.Columns.Add("SUP_affiche", GetType(String))
        t.PrimaryKey = New DataColumn() {t.Columns("cle")}
        t.Rows.Add("test_generique", "1", "x")
        dl.Update_Dataset_Generique(ds)
        Assert.Equal("1", dl.ReadRegistry("test_generique", ""))

        ds.AcceptChanges()
        t.Rows(0)("valeur") = "2"
        dl.Update_Dataset_Generique(ds)
        Assert.Equal("2", dl.ReadRegistry("test_generique", ""))
        dl.Terminate()
    End Sub

End Class
