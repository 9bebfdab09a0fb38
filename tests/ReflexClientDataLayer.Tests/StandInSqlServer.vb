''' <summary>
''' The SQL Server stand-in (tests/Commun/claServeurSqlTest.vb) for the tests that use it, with a
''' client base made on it once.
''' </summary>
Public Class StandInSqlServer
    Inherits claServeurSqlTest

    Private _NomBaseClient As String

    ''' <summary>
    ''' A client base made once, as AdminReflexClient makes one from the master base: the next
    ''' free name, then the creation scripts.
    ''' </summary>
    Public Function NomBaseClient() As String
        If _NomBaseClient Is Nothing Then
            Dim l_Admin As New ClaDataLayer
            Assert.True(l_Admin.InitializeAdmin(Ligne_Base("master")), l_Admin.ErrorMsg)
            Assert.True(l_Admin.DetermineNomBase(eConnexion.cnxCliente) AndAlso l_Admin.CreateDataBase(), l_Admin.ErrorMsg)
            l_Admin.Terminate()
            _NomBaseClient = l_Admin.NomBaseCree
            Dim dl As New ClaDataLayer
            Assert.True(dl.Initialize(Ligne_Base(_NomBaseClient)), dl.ErrorMsg)
            CreerLignesZero(dl, _NomBaseClient)
            dl.Terminate()
        End If
        Return _NomBaseClient
    End Function

    ''' <summary>
    ''' A new base holds no lookup rows until it is modelled, and a company or contact points at
    ''' row 0 of each of them. These rows are saved through the layer's generic adapter, built
    ''' from the columns the table has in the base, with empty values and the keys that
    ''' Init_Row_Societe and Init_Row_Contact set.
    ''' </summary>
    Private Sub CreerLignesZero(ByVal dl As ClaDataLayer, ByVal p_NomBase As String)
        Dim cnx As New claSQLConnection
        cnx.DataSourceName = "127.0.0.1," & Port
        cnx.DataBaseName = p_NomBase
        cnx.UserId = "sa"
        Assert.True(cnx.Open, cnx.ErrorMsg)
        For Each l_Table As String In New String() {"crmp_env", "crmp_region_fr", "crmp_departem_fr", "crmp_pays", "crmp_naf_division", "crmp_naf", _
            "crmp_nationalite", "crmp_equipecom", "crmp_service", "crmp_titre", "crmp_civilite", "crmp_ambiance", "crmp_categorie", "crmp_commercial", _
            "crmp_dern_etat", "crmp_forme_juridi", "crmp_origine", "crmp_score", "crmp_sect_activite", "crmp_sect_geo", "crmp_suivi_affaire", _
            "crmp_mode_reglem", "crmp_echeance", "crmp_validite", "crmp_type_etablis", "crmd_groupe", "crmd_societe", "crmd_etablissement"}
            Dim ds As New DataSet
            Dim da As claDataAdapter = New claDataObjectProvider(cnx).NewDataAdapter
            da.SelectText = "SELECT * FROM " & l_Table & " WHERE 1 = 0"
            da.AddTableMappings(l_Table)
            Assert.True(da.Fill(ds), da.ErrorMsg)
            Dim t As DataTable = ds.Tables(0)
            Dim r As DataRow = t.NewRow
            For Each c As DataColumn In t.Columns
                If c.DataType Is GetType(String) Then
                    r(c) = If(c.ColumnName.StartsWith("cod_pays"), "FR", If(c.ColumnName.StartsWith("code_") OrElse c.ColumnName.StartsWith("cod_naf"), "0", ""))
                ElseIf c.DataType Is GetType(Boolean) Then
                    r(c) = False
                ElseIf c.DataType Is GetType(Date) Then
                    r(c) = Today
                ElseIf c.DataType Is GetType(Byte()) Then
                    r(c) = New Byte() {}
                Else
                    r(c) = 0
                End If
            Next
            t.Rows.Add(r)
            t.PrimaryKey = New DataColumn() {t.Columns(0)}
            dl.Update_Dataset_Generique(ds)
        Next
        cnx.Close()
    End Sub

End Class
