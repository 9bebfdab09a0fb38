''' <summary>
''' Starts the SQL Server stand-in of stubs/SqlServer on a free port of 127.0.0.1, with an empty
''' data folder, for the tests that use it; building it first if it has not been built.
''' </summary>
Public Class StandInSqlServer
    Implements IDisposable

    Private _Process As Process
    Private _Dossier As String
    Public ReadOnly Port As Integer

    Public Sub New()
        Dim l_Racine As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until IO.Directory.Exists(IO.Path.Combine(l_Racine.FullName, "stubs", "SqlServer"))
            l_Racine = l_Racine.Parent
        Loop
        Dim l_Projet As String = IO.Path.Combine(l_Racine.FullName, "stubs", "SqlServer")
        Dim l_Dll As String = IO.Path.Combine(l_Projet, "bin", "Debug", "net10.0", "SqlServerStandIn.dll")
        If Not IO.File.Exists(l_Dll) Then
            Process.Start(New ProcessStartInfo("dotnet", "build -nologo -v q """ & l_Projet & """") With {.UseShellExecute = False}).WaitForExit()
        End If

        Dim l_Ecoute As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l_Ecoute.Start()
        Port = CType(l_Ecoute.LocalEndpoint, Net.IPEndPoint).Port
        l_Ecoute.Stop()

        _Dossier = IO.Path.Combine(IO.Path.GetTempPath(), "standin_" & Guid.NewGuid.ToString("N"))
        _Process = Process.Start(New ProcessStartInfo("dotnet", """" & l_Dll & """ " & Port & " """ & _Dossier & """") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' The stand-in writes one line once it listens.
        _Process.StandardOutput.ReadLine()
    End Sub

    Private _NomBaseClient As String

    ''' <summary>
    ''' A client base made once, as AdminReflexClient makes one from the master base: the next
    ''' free name, then the creation scripts.
    ''' </summary>
    Public Function NomBaseClient() As String
        If _NomBaseClient Is Nothing Then
            Dim l_Admin As New ClaDataLayer
            Assert.True(l_Admin.InitializeAdmin(RowBase("master")), l_Admin.ErrorMsg)
            Assert.True(l_Admin.DetermineNomBase(eConnexion.cnxCliente) AndAlso l_Admin.CreateDataBase(), l_Admin.ErrorMsg)
            l_Admin.Terminate()
            _NomBaseClient = l_Admin.NomBaseCree
            Dim dl As New ClaDataLayer
            Assert.True(dl.Initialize(RowBase(_NomBaseClient)), dl.ErrorMsg)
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

    Public Function RowBase(ByVal p_NomBase As String) As dsBase0.crmx_baseRow
        Dim row As dsBase0.crmx_baseRow = New dsBase0().crmx_base.Newcrmx_baseRow
        row.type_moteur = "sql"
        row.datasourcename = "127.0.0.1," & Port
        row.databasename = p_NomBase
        row.login = "sa"
        row.password = ""
        Return row
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not _Process.HasExited Then _Process.Kill()
        _Process.WaitForExit()
        Try
            IO.Directory.Delete(_Dossier, True)
        Catch
        End Try
    End Sub

End Class
