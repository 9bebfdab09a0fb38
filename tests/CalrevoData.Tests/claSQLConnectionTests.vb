Imports System.Data
Imports Calrevo.Data
Imports Xunit

''' <summary>
''' The SqlClient classes of CalrevoData, reached through claDataObjectProvider as the data layer
''' does, against the SQL Server stand-in.
''' </summary>
Public Class claSQLConnectionTests
    Implements IClassFixture(Of claServeurSqlFixture)

    ''' <summary>
    ''' Shared by every test of the class, so each test that creates a database gives it its own
    ''' name (crm_transaction, crm_taille).
    ''' </summary>
    Private ReadOnly _Serveur As claServeurSqlFixture

    Public Sub New(ByVal p_Serveur As claServeurSqlFixture)
        _Serveur = p_Serveur
    End Sub

    ''' <summary>
    ''' Opens the provider's connection to master as the administrator; a failed Open ends the test
    ''' with the connection's error message.
    ''' </summary>
    Private Function Connecter(ByVal p_Provider As claDataObjectProvider) As claDataConnection
        Dim l_Cnx As claDataConnection = p_Provider.NewDataConnection(eDataProvider.SqlClient, eDataEngine.SQLServer)
        l_Cnx.DataSourceName = "127.0.0.1," & _Serveur.Port
        l_Cnx.DataBaseName = "master"
        Assert.True(l_Cnx.Open(), l_Cnx.ErrorMsg)
        Return l_Cnx
    End Function

    ''' <summary>
    ''' Commands built by the same provider carry no connection of their own here, so they run on
    ''' the one Connecter opened.
    ''' </summary>
    Private Sub Executer(ByVal p_Provider As claDataObjectProvider, ByVal p_Sql As String)
        Dim l_Cmd As claDataCommand = p_Provider.NewDataCommand
        l_Cmd.CommandText = p_Sql
        Assert.True(l_Cmd.ExecuteNonQuery(), p_Sql & vbCrLf & l_Cmd.ErrorMsg)
    End Sub

    ''' <summary>
    ''' Result holds the first column of the first row only after ExecuteScalar returns True.
    ''' </summary>
    Private Function Scalaire(ByVal p_Provider As claDataObjectProvider, ByVal p_Sql As String) As Object
        Dim l_Cmd As claDataCommand = p_Provider.NewDataCommand
        l_Cmd.CommandText = p_Sql
        Assert.True(l_Cmd.ExecuteScalar(), l_Cmd.ErrorMsg)
        Return l_Cmd.Result
    End Function

    <Fact>
    Public Sub CreerBase_Ecrire_Lire_Modifier_Supprimer()
        Dim l_Provider As New claDataObjectProvider
        Dim l_Cnx As claDataConnection = Connecter(l_Provider)
        Dim l_Scripts As New claDataBaseScripts
        ' Each script is executed in list order, so tables exist before the constraints that refer
        ' to them.
        l_Scripts.LoadScript_CreateTables("crm_test", _Serveur.Dossier & "/")
        For Each l_Script As String In l_Scripts.al_Script
            Executer(l_Provider, l_Script)
        Next

        ' crmp_env takes annule and num_ordre from the DEFAULT constraints that the scripts add.
        Dim l_Cmd As claDataCommand = l_Provider.NewDataCommand
        l_Cmd.CommandText = "INSERT INTO crmp_env (id_env, lib_env) VALUES (@id_env, @lib_env)"
        l_Cmd.AddParameter("@id_env", "id_env", eDataType.Tinyint)
        l_Cmd.AddParameter("@lib_env", "lib_env", eDataType.String)
        ' A Byte matches the Tinyint parameter declared above.
        l_Cmd("@id_env") = CByte(3)
        l_Cmd("@lib_env") = "Société"
        Assert.True(l_Cmd.ExecuteNonQuery(), l_Cmd.ErrorMsg)
        Assert.Equal(1, l_Cmd.RowCount)
        l_Cmd = l_Provider.NewDataCommand
        ' id_env 3 matches the row just inserted, so the join below finds it.
        l_Cmd.CommandText = "INSERT INTO crmk_commande_2 (id_env, num_commande, lig_commande, num_bloc_data, annule, date_maj_record, mesure_erp_001) VALUES (3, 'C1', 1, 'B1', 0, @date, @mesure)"
        l_Cmd.AddParameter("@date", "date_maj_record", eDataType.Date)
        l_Cmd.AddParameter("@mesure", "mesure_erp_001", eDataType.Decimal)
        l_Cmd("@date") = New Date(2024, 3, 5, 14, 30, 0)
        l_Cmd("@mesure") = 12.345D
        Assert.True(l_Cmd.ExecuteNonQuery(), l_Cmd.ErrorMsg)

        Dim l_Lect As claDataReader = l_Provider.NewDataReader
        l_Lect.CommandText = "SELECT TOP 1 e.id_env, e.annule, e.num_ordre, e.lib_env, c.date_maj_record, c.mesure_erp_001, 'n° ' + CONVERT(varchar(10), c.date_maj_record, 103) " &
                             "FROM [dbo].[crmp_env] e INNER JOIN crmk_commande_2 c ON c.id_env = e.id_env WHERE UPPER(e.lib_env) = 'SOCIÉTÉ'"
        Assert.True(l_Lect.ExecuteReader(), l_Lect.ErrorMsg)
        Assert.True(l_Lect.Read())
        Assert.Equal(CByte(3), l_Lect.GetByte(0))
        ' False and 1 are the values the DEFAULT constraints supplied for annule and num_ordre.
        Assert.False(l_Lect.GetBoolean(1))
        Assert.Equal(1, l_Lect.GetInt32(2))
        Assert.Equal("Société", l_Lect.GetString(3))
        Assert.Equal(New Date(2024, 3, 5, 14, 30, 0), l_Lect.GetDateTime(4))
        Assert.Equal(12.345D, l_Lect.GetDecimal(5))
        ' CONVERT style 103 gives dd/mm/yyyy, so 5 March 2024 reads "05/03/2024".
        Assert.Equal("n° 05/03/2024", l_Lect.GetString(6))
        l_Lect.Close()

        ' The generic adapter of the data layer: fill, update and delete through the table's key.
        Dim l_Ds As New DataSet
        Dim l_Remplir As claDataAdapter = l_Provider.NewFillAdapter
        l_Remplir.SelectText = "SELECT * FROM crmp_env"
        ' The mapping names the filled table crmp_env, so Tables("crmp_env") finds it.
        l_Remplir.AddTableMappings("crmp_env")
        Assert.True(l_Remplir.Fill(l_Ds), l_Remplir.ErrorMsg)
        Dim l_Table As DataTable = l_Ds.Tables("crmp_env")
        ' tinyint comes back as Byte and bit as Boolean.
        Assert.Equal(GetType(Byte), l_Table.Columns("id_env").DataType)
        Assert.Equal(GetType(Boolean), l_Table.Columns("annule").DataType)
        ' The key is set before the generic adapter is built from the table, since its update and
        ' delete go through it.
        l_Table.PrimaryKey = New DataColumn() {l_Table.Columns("id_env")}
        Dim l_Adapt As claDataAdapter = l_Provider.NewGenericDataAdapter(l_Table)
        l_Table.Rows(0)("lib_env") = "Agence"
        Assert.True(l_Adapt.Update(l_Ds), l_Adapt.ErrorMsg)
        Assert.Equal("Agence", Scalaire(l_Provider, "SELECT lib_env FROM crmp_env WHERE id_env = 3"))
        l_Table.Rows(0).Delete()
        Assert.True(l_Adapt.Update(l_Ds), l_Adapt.ErrorMsg)
        ' crmp_env held only id_env 3, so a count of 0 shows the delete reached the server.
        Assert.Equal(0, CInt(Scalaire(l_Provider, "SELECT COUNT(*) FROM crmp_env")))

        l_Cmd = l_Provider.NewDataCommand
        l_Cmd.CommandText = "SELECT montant FROM crmd_table_absente"
        ' A failing command returns False with its message instead of throwing.
        Assert.False(l_Cmd.ExecuteScalar())
        Assert.Contains("Code    : 208", l_Cmd.ErrorMsg)
        l_Cnx.Close()
    End Sub

    <Fact>
    Public Sub Rollback_AnnuleEtCommit_Garde()
        Dim l_Provider As New claDataObjectProvider
        Dim l_Cnx As claDataConnection = Connecter(l_Provider)
        Executer(l_Provider, "CREATE DATABASE crm_transaction")
        ' USE switches the shared connection, so the later commands work in crm_transaction.
        Executer(l_Provider, "USE crm_transaction")
        Executer(l_Provider, "CREATE TABLE crmd_essai (id int NOT NULL)")
        Assert.True(l_Cnx.BeginTransaction(), l_Cnx.ErrorMsg)
        Executer(l_Provider, "INSERT INTO crmd_essai VALUES (1)")
        l_Cnx.Rollback()
        ' The rolled-back insert of 1 leaves the table empty.
        Assert.Equal(0, CInt(Scalaire(l_Provider, "SELECT COUNT(*) FROM crmd_essai")))
        Assert.True(l_Cnx.BeginTransaction(), l_Cnx.ErrorMsg)
        Executer(l_Provider, "INSERT INTO crmd_essai VALUES (2)")
        Assert.True(l_Cnx.Commit(), l_Cnx.ErrorMsg)
        ' Only the committed row 2 remains, so the sum is 2.
        Assert.Equal(2, CInt(Scalaire(l_Provider, "SELECT SUM(id) FROM crmd_essai")))
        l_Cnx.Close()
    End Sub

    <Fact>
    Public Sub Taille_De_La_Base_Gardee_Apres_Suppression_Des_Lignes()
        Dim l_Provider As New claDataObjectProvider
        Dim l_Cnx As claDataConnection = Connecter(l_Provider)
        Executer(l_Provider, "CREATE DATABASE crm_taille")
        Executer(l_Provider, "USE crm_taille")
        Executer(l_Provider, "CREATE TABLE crmd_doc (texte nvarchar(4000) NULL)")
        For i As Integer = 1 To 200
            ' 200 rows of 4000 nvarchar characters at two bytes each come to 1,600,000 bytes, well
            ' above the 800 Ko checked next.
            Executer(l_Provider, "INSERT INTO crmd_doc VALUES ('" & New String("x"c, 4000) & "')")
        Next
        Dim l_Avant As Long
        Assert.True(l_Cnx.GetDataBaseSizeKo(l_Avant), l_Cnx.ErrorMsg)
        Assert.True(l_Avant >= 800, CStr(l_Avant))

        ' The deleted rows free pages inside the file, which keeps its size.
        Executer(l_Provider, "DELETE FROM crmd_doc")
        Dim l_Apres As Long
        Assert.True(l_Cnx.GetDataBaseSizeKo(l_Apres), l_Cnx.ErrorMsg)
        ' Same value in Ko before and after the delete.
        Assert.Equal(l_Avant, l_Apres)
        l_Cnx.Close()
    End Sub

    <Fact>
    Public Sub Ouvre_Avec_Un_Mot_De_Passe_Contenant_Un_Guillemet()
        Dim l_Provider As New claDataObjectProvider
        Dim l_Sa As claDataConnection = Connecter(l_Provider)
        ' The doubled quote in the VB literal gives the password mot"passe, which needs no
        ' escaping inside the SQL single quotes.
        Executer(l_Provider, "EXEC sp_addlogin 'commercial', 'mot""passe'")
        ' The administrator's connection is closed before the new login opens its own.
        l_Sa.Close()

        ' A fresh provider, so this connection shares nothing with the administrator's.
        Dim l_Cnx As claDataConnection = New claDataObjectProvider().NewDataConnection(eDataProvider.SqlClient, eDataEngine.SQLServer)
        l_Cnx.DataSourceName = "127.0.0.1," & _Serveur.Port
        l_Cnx.DataBaseName = "master"
        l_Cnx.UserId = "commercial"
        ' The quote in the password must survive the building of the connection string for Open to
        ' succeed.
        l_Cnx.UserPassword = "mot""passe"
        Assert.True(l_Cnx.Open(), l_Cnx.ErrorMsg)
        l_Cnx.Close()
    End Sub

End Class
