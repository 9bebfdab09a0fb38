''' <summary>
''' ClaDataLayer.Initialize picks the connection class from the engine code of a crmx_base row.
''' No server answers here: each connection is made for its engine and fails to open.
''' </summary>
Public Class EngineSwitchTests

    Private Shared Function RowBase(ByVal p_type_moteur As String, Optional ByVal p_datasource As String = "127.0.0.1,1") As dsBase0.crmx_baseRow
        Dim ds As New dsBase0
        Dim row As dsBase0.crmx_baseRow = ds.crmx_base.Newcrmx_baseRow
        row.type_moteur = p_type_moteur
        row.datasourcename = p_datasource
        row.databasename = "reflexclient_test"
        row.login = "sa"
        row.password = ""
        Return row
    End Function

    <Fact>
    Public Sub Sql_Row_Gets_A_SqlServer_Connection()
        ' A port that accepts and drops every connection makes SqlClient fail at once, where a
        ' closed port would have it retry for the whole connect timeout.
        Dim l_Listener As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l_Listener.Start()
        Dim l_Thread As New System.Threading.Thread( _
            Sub()
                Try
                    Do
                        l_Listener.AcceptTcpClient().Close()
                    Loop
                Catch
                End Try
            End Sub)
        l_Thread.IsBackground = True
        l_Thread.Start()
        Try
            Dim dl As New ClaDataLayer
            Assert.False(dl.Initialize(RowBase("sql", "127.0.0.1," & CType(l_Listener.LocalEndpoint, System.Net.IPEndPoint).Port)))
            ' Statistics are offered only on a SQL Server connection.
            Assert.True(dl.DetermineStatsDispo())
        Finally
            l_Listener.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Ora_Row_Gets_An_Oracle_Connection()
        Dim dl As New ClaDataLayer
        Assert.False(dl.Initialize(RowBase("ora")))
        Assert.False(dl.DetermineStatsDispo())
    End Sub

    <Fact>
    Public Sub Unknown_Engine_Code_Raises()
        Dim dl As New ClaDataLayer
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() dl.Initialize(RowBase("db2")))
        Assert.Contains("Unknown database type : db2", ex.Message)
    End Sub

End Class
