''' <summary>
''' Creates the provider-specific connection, reader, command and adapter objects behind the base
''' types claDataConnection, claDataReader, claDataCommand and claDataAdapter, and formats literal
''' values for SQL text. A connection must be stored first, through the constructor, the property or
''' NewDataConnection, because the other factories switch on its DataProvider and the date helpers
''' switch on its DataEngine. Built-in providers are created directly. For the codes ifx, mysql and
''' fb, the class is looked up by name in a library loaded from the application base directory and
''' created by reflection, and that library is cached in the private fields. The two generic adapter
''' methods build select text, and for writing also parameters, from a DataTable's name, columns and
''' primary key.
''' </summary>
Public Class claDataObjectProvider

    ''' <summary>
    ''' Shared by every New* factory and both date helpers, which read its DataProvider or
    ''' DataEngine, so it must be set before any of them is called.
    ''' </summary>
    Protected _DataConnection As claDataConnection
    Private _ProviderAssembly As System.Reflection.Assembly
    ''' <summary>
    ''' Filled together with _ProviderAssembly when a library loads, and scanned by name in
    ''' f_ProviderAssembly_NewObject.
    ''' </summary>
    Private _ProviderAssemblyTypes As System.Type()
    ''' <summary>
    ''' Holds the file name of the cached library; a request for another provider code compares
    ''' against it and triggers a reload.
    ''' </summary>
    Private _ProviderAssemblyName As String = ""

    ''' <summary>
    ''' Leaves the connection empty, so NewDataConnection or the DataConnection property must run
    ''' before any other factory.
    ''' </summary>
    Public Sub New()
        _DataConnection = Nothing
        _ProviderAssembly = Nothing
    End Sub

    ''' <summary>
    ''' Wraps an existing connection; the library cache stays empty until a reflected provider is
    ''' first requested.
    ''' </summary>
    Public Sub New(ByVal p_DataConnection As claDataConnection)
        _DataConnection = p_DataConnection
    End Sub

    Protected Property DataConnection() As claDataConnection
        Get
            Return _DataConnection
        End Get
        Set(ByVal Value As claDataConnection)
            _DataConnection = Value
        End Set
    End Property

    ''' <summary>
    ''' Replaces the stored connection and returns the same object. Only the ODBC and OLEdb classes
    ''' receive the engine. An unlisted provider, or a reflected library that fails to load, leaves
    ''' Nothing stored.
    ''' </summary>
    Public Function NewDataConnection(ByVal p_DataProvider As eDataProvider, ByVal p_DataEngine As eDataEngine) As claDataConnection

        Select Case p_DataProvider
            Case eDataProvider.SqlClient
                _DataConnection = New claSQLConnection
            Case eDataProvider.ODBC
                _DataConnection = New claODBCConnection(p_DataEngine)
            Case eDataProvider.OLEdb
                _DataConnection = New claOLEdbConnection(p_DataEngine)
            Case eDataProvider.OracleClient
                _DataConnection = New claOraConnection
            Case eDataProvider.InformixClient
                ' Passes Nothing as the argument, so the class is built with its parameterless
                ' constructor and the readiness checks for non-connection objects are skipped. For
                ' example, ifx with Connection looks for a type named claifxconnection.
                _DataConnection = DirectCast(f_ProviderAssembly_NewObject("ifx", "Connection", Nothing), claDataConnection)
            Case eDataProvider.MySqlClient
                _DataConnection = DirectCast(f_ProviderAssembly_NewObject("mysql", "Connection", Nothing), claDataConnection)
            Case eDataProvider.Firebird
                _DataConnection = DirectCast(f_ProviderAssembly_NewObject("fb", "Connection", Nothing), claDataConnection)
            Case Else
                _DataConnection = Nothing
        End Select

        Return _DataConnection

    End Function

    ''' <summary>
    ''' Built-in readers cast the stored connection to the concrete class matching its DataProvider,
    ''' so the connection's actual type must agree with that value or DirectCast throws. Providers
    ''' without a case return Nothing.
    ''' </summary>
    Public Function NewDataReader() As claDataReader

        Select Case _DataConnection.DataProvider
            Case eDataProvider.SqlClient
                Return New claSQLReader(DirectCast(_DataConnection, claSQLConnection))
            Case eDataProvider.ODBC
                Return New claODBCReader(DirectCast(_DataConnection, claODBCConnection))
            Case eDataProvider.OracleClient
                Return New claOraReader(DirectCast(_DataConnection, claOraConnection))
            Case eDataProvider.InformixClient
                ' The stored connection is the single constructor argument, and the call returns
                ' Nothing unless that connection reports IsReady.
                Return DirectCast(f_ProviderAssembly_NewObject("ifx", "Reader", _DataConnection), claDataReader)
            Case eDataProvider.MySqlClient
                Return DirectCast(f_ProviderAssembly_NewObject("mysql", "Reader", _DataConnection), claDataReader)
            Case eDataProvider.Firebird
                Return DirectCast(f_ProviderAssembly_NewObject("fb", "Reader", _DataConnection), claDataReader)
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Same dispatch as NewDataReader: a cast to the concrete connection for built-in providers,
    ''' and reflection with the connection as argument for ifx, mysql and fb.
    ''' </summary>
    Public Function NewDataCommand() As claDataCommand

        Select Case _DataConnection.DataProvider
            Case eDataProvider.SqlClient
                Return New claSQLCommand(DirectCast(_DataConnection, claSQLConnection))
            Case eDataProvider.ODBC
                Return New claODBCCommand(DirectCast(_DataConnection, claODBCConnection))
            Case eDataProvider.OLEdb
                Return New claOLEdbCommand(DirectCast(_DataConnection, claOLEdbConnection))
            Case eDataProvider.OracleClient
                Return New claOraCommand(DirectCast(_DataConnection, claOraConnection))
            Case eDataProvider.InformixClient
                Return DirectCast(f_ProviderAssembly_NewObject("ifx", "Command", _DataConnection), claDataCommand)
            Case eDataProvider.MySqlClient
                Return DirectCast(f_ProviderAssembly_NewObject("mysql", "Command", _DataConnection), claDataCommand)
            Case eDataProvider.Firebird
                Return DirectCast(f_ProviderAssembly_NewObject("fb", "Command", _DataConnection), claDataCommand)
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Both generic methods start from this adapter, so a provider that returns Nothing here makes
    ''' them return Nothing too.
    ''' </summary>
    Public Function NewDataAdapter() As claDataAdapter

        Select Case _DataConnection.DataProvider
            Case eDataProvider.SqlClient
                Return New claSQLAdapter(DirectCast(_DataConnection, claSQLConnection))
            Case eDataProvider.ODBC
                Return New claODBCAdapter(DirectCast(_DataConnection, claODBCConnection))
            Case eDataProvider.OLEdb
                Return New claOLEdbAdapter(DirectCast(_DataConnection, claOLEdbConnection))
            Case eDataProvider.OracleClient
                Return New claOraAdapter(DirectCast(_DataConnection, claOraConnection))
            Case eDataProvider.InformixClient
                Return DirectCast(f_ProviderAssembly_NewObject("ifx", "Adapter", _DataConnection), claDataAdapter)
            Case eDataProvider.MySqlClient
                Return DirectCast(f_ProviderAssembly_NewObject("mysql", "Adapter", _DataConnection), claDataAdapter)
            Case eDataProvider.Firebird
                Return DirectCast(f_ProviderAssembly_NewObject("fb", "Adapter", _DataConnection), claDataAdapter)
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' SqlClient gets its dedicated fill class. OracleClient, ifx and mysql reuse their ordinary
    ''' adapter class, and fb asks for a class named clafbfilladapter. Every other provider returns
    ''' Nothing.
    ''' </summary>
    Public Function NewFillAdapter() As claDataAdapter

        Select Case _DataConnection.DataProvider
            Case eDataProvider.SqlClient
                Return New claSQLFillAdapter(DirectCast(_DataConnection, claSQLConnection))
            Case eDataProvider.OracleClient
                Return New claOraAdapter(DirectCast(_DataConnection, claOraConnection))
            Case eDataProvider.InformixClient
                Return DirectCast(f_ProviderAssembly_NewObject("ifx", "Adapter", _DataConnection), claDataAdapter)
            Case eDataProvider.MySqlClient
                Return DirectCast(f_ProviderAssembly_NewObject("mysql", "Adapter", _DataConnection), claDataAdapter)
            Case eDataProvider.Firebird
                Return DirectCast(f_ProviderAssembly_NewObject("fb", "FillAdapter", _DataConnection), claDataAdapter)
            Case Else
                Return Nothing
        End Select

    End Function

    ''' <summary>
    ''' Example: a table Orders with key (Id) and columns Id, Name, SUP_Flag gives the select text
    ''' SELECT * FROM Orders. Id gets insert and where parameters, Name gets a write parameter, and
    ''' SUP_Flag is skipped. Only the first four key columns are recognised; any further key column
    ''' is treated as a write column.
    ''' </summary>
    Public Function NewGenericDataAdapter(ByRef p_Table As System.Data.DataTable) As claDataAdapter

        ' Unused key slots stay as empty strings, so in the Select Case below they can only match
        ' a column whose name is empty.
        Dim primarykeyColumn1 As String = ""
        Dim primarykeyColumn2 As String = ""
        Dim primarykeyColumn3 As String = ""
        Dim primarykeyColumn4 As String = ""
        Dim DA As claDataAdapter
        Dim PK As System.Data.DataColumn() = p_Table.PrimaryKey

        ' Analyse de la clé primaire
        If PK.Length > 0 Then primarykeyColumn1 = PK(0).ColumnName
        If PK.Length > 1 Then primarykeyColumn2 = PK(1).ColumnName
        If PK.Length > 2 Then primarykeyColumn3 = PK(2).ColumnName
        If PK.Length > 3 Then primarykeyColumn4 = PK(3).ColumnName

        DA = Me.NewDataAdapter
        If DA Is Nothing Then Return Nothing
        ' Registers the table name with the adapter before any column is added.
        DA.AddTableMappings(p_Table.TableName)

        Dim DC As System.Data.DataColumn

        With DA
            .SelectText = "SELECT * FROM " & p_Table.TableName

            For Each DC In p_Table.Columns
                ' StartsWith with a single string argument is case-sensitive, so a column named
                ' sup_x still gets a parameter.
                If Not DC.ColumnName.StartsWith("SUP_") Then
                    Select Case DC.ColumnName
                        ' Key columns are given insert and where parameters, while every non-key
                        ' column goes through AddWriteParameter instead.
                        Case primarykeyColumn1, primarykeyColumn2, primarykeyColumn3, primarykeyColumn4
                            .AddInsertParameter(DC, False)
                            .AddWhereParameter(DC, False)
                        Case Else
                            .AddWriteParameter(DC, False)
                    End Select
                End If
            Next

            ' The commands are built only after the loop has added every parameter.
            .BuildWriteCommands()
            .BuildDeleteCommand()
        End With

        Return DA

    End Function

    ''' <summary>
    ''' Uses NewDataAdapter, not NewFillAdapter, and sets only the select text, with no table
    ''' mapping or parameters.
    ''' </summary>
    Public Function NewGenericFillAdapter(ByRef p_Table As System.Data.DataTable) As claDataAdapter

        Dim DA As claDataAdapter

        DA = Me.NewDataAdapter
        If DA Is Nothing Then Return Nothing

        With DA
            .SelectText = "SELECT * FROM " & p_Table.TableName
        End With

        Return DA

    End Function

    ''' <summary>
    ''' Drops the time part. The SQLServer form writes day, month and year and converts them with
    ''' style 103. Firebird gets a year-month-day cast to DATE.
    ''' </summary>
    Public Function SQLvalue_Date(ByVal p_Date As Date) As String

        Select Case _DataConnection.DataEngine
            Case eDataEngine.SQLServer
                Return "CONVERT(datetime,'" & p_Date.ToString("dd/MM/yyyy") & "',103)"
            Case eDataEngine.Firebird
                Return "CAST('" & p_Date.ToString("yyyy-MM-dd") & "' AS DATE)"
            Case Else
                ' Any other engine gets the ODBC date escape sequence.
                Return "{d '" & p_Date.ToString("yyyy-MM-dd") & "'}"
        End Select

    End Function

    ''' <summary>
    ''' Keeps the time to the second in 24-hour form; fractional seconds are dropped. SQLServer
    ''' converts with style 120.
    ''' </summary>
    Public Function SQLvalue_DateTime(ByVal p_Date As Date) As String

        Select Case _DataConnection.DataEngine
            Case eDataEngine.SQLServer
                Return "CONVERT(datetime,'" & p_Date.ToString("yyyy-MM-dd HH:mm:ss") & "',120)"
            Case eDataEngine.Firebird
                Return "CAST('" & p_Date.ToString("yyyy-MM-dd HH:mm:ss") & "' AS TIMESTAMP)"
            Case Else
                ' Any other engine gets the ODBC timestamp escape sequence.
                Return "{ts '" & p_Date.ToString("yyyy-MM-dd HH:mm:ss") & "'}"
        End Select

    End Function

    ''' <summary>
    ''' CInt(True) is -1 in Visual Basic, so negating it gives "1" for True and "0" for False.
    ''' </summary>
    Public Function SQLvalue_Boolean(ByVal p_Boolean As Boolean) As String
        Return (-CInt(p_Boolean)).ToString
    End Function

    ''' <summary>
    ''' Doubles each single quote and wraps the result in quotes, so it's becomes 'it''s'. A Nothing
    ''' argument cannot be formatted.
    ''' </summary>
    Public Function SQLvalue_String(ByVal p_String As String) As String
        Return "'" & p_String.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Compares exact types, so only these twelve CLR types are recognised, and both String and
    ''' Char map to eDataType.String. Any other type shows a message and falls back to String
    ''' instead of throwing.
    ''' </summary>
    Public Shared Function Get_eDataType_DataColumn(ByVal p_col As System.Data.DataColumn) As eDataType

        If p_col.DataType Is GetType(System.String) Then Return eDataType.String
        If p_col.DataType Is GetType(System.Boolean) Then Return eDataType.Boolean
        If p_col.DataType Is GetType(System.Byte) Then Return eDataType.Tinyint
        If p_col.DataType Is GetType(System.Int16) Then Return eDataType.Smallint
        If p_col.DataType Is GetType(System.Int32) Then Return eDataType.Integer
        If p_col.DataType Is GetType(System.Int64) Then Return eDataType.Bigint
        If p_col.DataType Is GetType(System.Decimal) Then Return eDataType.Decimal
        If p_col.DataType Is GetType(System.Double) Then Return eDataType.Double
        If p_col.DataType Is GetType(System.DateTime) Then Return eDataType.Date
        If p_col.DataType Is GetType(System.Char) Then Return eDataType.String
        If p_col.DataType Is GetType(System.Byte()) Then Return eDataType.Binary
        If p_col.DataType Is GetType(System.TimeSpan) Then Return eDataType.Time

        MsgBox("Internal error : Le type de donnée de la DataColumn " & p_col.ColumnName & " n'est pas géré : " & p_col.DataType.ToString, MsgBoxStyle.Critical)
        Return eDataType.String

    End Function

    ''' <summary>
    ''' The library must sit in the application base directory and be named CyteRio plus the
    ''' code plus .dll, e.g. "ifx" gives CyteRioifx.dll. On failure the cached assembly stays
    ''' Nothing.
    ''' </summary>
    Private Function f_Charger_ProviderAssembly(ByVal p_code_Provider As String) As Boolean

        Dim P_Path As String

        ' Clearing the cache first means the next request with the same code sees Nothing and
        ' tries the load again.
        _ProviderAssembly = Nothing
        _ProviderAssemblyName = "CyteRio" & p_code_Provider & ".dll"
        P_Path = System.AppDomain.CurrentDomain.BaseDirectory & _ProviderAssemblyName

        ' Dir returns an empty string when no file matches, so a missing library is reported
        ' before LoadFrom is attempted.
        If Dir(P_Path) = "" Then
            MsgBox("Internal error : " & P_Path & " not found", MsgBoxStyle.Critical)
            Return False
        End If

        Try
            _ProviderAssembly = System.Reflection.Assembly.LoadFrom(P_Path)
            ' GetTypes can throw when some types in the library cannot be loaded; the Catch treats
            ' that the same as a failed load.
            _ProviderAssemblyTypes = _ProviderAssembly.GetTypes
        Catch
            _ProviderAssembly = Nothing
            MsgBox("Internal error : loading " & P_Path & " failed", MsgBoxStyle.Critical)
            Return False
        End Try

        Return True

    End Function

    ''' <summary>
    ''' Builds the lower-case class name "cla" &amp; code &amp; name, so fb with FillAdapter becomes
    ''' clafbfilladapter, and matches it against type names in the provider's library. On any
    ''' failure it shows a message and returns Nothing.
    ''' </summary>
    Private Function f_ProviderAssembly_NewObject(ByVal p_Code_Provider As String, ByVal p_Name As String, ByVal p_Arg As Object) As Object

        Dim L_Class As String = "cla" & p_Code_Provider.ToLower & p_Name.ToLower
        Dim L_Msg As String

        Dim L_Classfound As Boolean = False
        Dim L_Type As System.Type = Nothing

        Dim L_Object As Object

        ' Connection objects skip these checks because creating one is what fills _DataConnection.
        If p_Name.ToLower <> "connection" Then
            If _DataConnection Is Nothing Then
                MsgBox("Internal error : Create instance of class " & L_Class & " failed : DataConnection = nothing", MsgBoxStyle.OkOnly)
                Return Nothing
            End If

            If Not _DataConnection.IsReady Then
                MsgBox("Internal error : Create instance of class " & L_Class & " failed : DataConnection is not ready", MsgBoxStyle.OkOnly)
                Return Nothing
            End If
        End If

        ' The library is loaded once per code. A call with another code loads that code's
        ' library in place of the cached one.
        If _ProviderAssembly Is Nothing OrElse _ProviderAssemblyName <> "CyteRio" & p_Code_Provider & ".dll" Then
            If Not f_Charger_ProviderAssembly(p_Code_Provider) Then Return Nothing
        End If

        ' Matches only the simple type name, ignoring namespace and case, and stops at the first
        ' match.
        For Each L_Type In _ProviderAssemblyTypes
            If L_Type.Name.ToLower = L_Class Then
                L_Classfound = True
                Exit For
            End If
        Next

        If Not L_Classfound Then
            MsgBox("Internal error : Class " & L_Class & " not found in " & _ProviderAssemblyName, MsgBoxStyle.Critical)
            Return Nothing
        End If

        Try
            ' A Nothing argument selects the parameterless constructor. Otherwise Activator looks
            ' for a constructor taking one argument that accepts p_Arg.
            If p_Arg Is Nothing Then
                L_Object = Activator.CreateInstance(L_Type)
            Else
                L_Object = Activator.CreateInstance(L_Type, New Object() {p_Arg})
            End If
        Catch Ex As Exception
            L_Msg = "Internal error : Create instance of class " & L_Class & " failed in " & _ProviderAssemblyName & vbNewLine & Ex.Message
            MsgBox(L_Msg, MsgBoxStyle.Critical)
            Return Nothing
        End Try

        Return L_Object

    End Function

End Class
