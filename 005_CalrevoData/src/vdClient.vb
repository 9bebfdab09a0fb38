' Wraps the ADO.NET ODBC and OLE DB classes behind the project's provider-neutral connection,
' command and adapter base classes. Callers declare each parameter by name, column and eDataType,
' and names are trimmed and lowercased. OLE DB declarations become provider parameters at once,
' while ODBC declarations are kept in parameter bags that BuildWriteCommands and the connection's
' ExtractParameters later turn into OdbcParameters. Parameter values sit in a name-keyed table and
' are copied onto the provider parameters just before each execution. Every execution method
' catches exceptions, stores a message in _ErrorMsg and returns False instead of throwing, so
' callers test the Boolean and then read the message.
Imports System.Text
Imports System.Data.Odbc
Imports System.Data.OleDb

#Region "acces via ODBC"

#Region "claODBCAdapter"
''' <summary>
''' ODBC adapter with one select, insert, update and delete command, all bound to the wrapped
''' connection and wired into a single OdbcDataAdapter.
''' </summary>
Public Class claODBCAdapter
    Inherits claDataAdapter

    Private _oODBCAdapter As OdbcDataAdapter
    Private _oODBCSelect As OdbcCommand
    Private _oODBCInsert As OdbcCommand
    Private _oODBCUpdate As OdbcCommand
    Private _oODBCDelete As OdbcCommand
    ''' <summary>
    ''' These flags record that parameter extraction has already succeeded for a command group, so
    ''' the extraction runs at most once per adapter.
    ''' </summary>
    Private _FillParametersOK As Boolean = False
    Private _WriteParametersOK As Boolean = False
    Private _DeleteParametersOK As Boolean = False

    ''' <summary>
    ''' The commands take Connection.ODBCConnection as it is at construction time.
    ''' </summary>
    Public Sub New(ByVal Connection As claODBCConnection)
        MyBase.New(Connection)
        _oODBCAdapter = New OdbcDataAdapter
        _oODBCSelect = New OdbcCommand
        _oODBCUpdate = New OdbcCommand
        _oODBCInsert = New OdbcCommand
        _oODBCDelete = New OdbcCommand
        _oODBCSelect.Connection = Connection.ODBCConnection
        _oODBCUpdate.Connection = Connection.ODBCConnection
        _oODBCInsert.Connection = Connection.ODBCConnection
        _oODBCDelete.Connection = Connection.ODBCConnection
        _oODBCAdapter.SelectCommand = _oODBCSelect
        _oODBCAdapter.UpdateCommand = _oODBCUpdate
        _oODBCAdapter.InsertCommand = _oODBCInsert
        _oODBCAdapter.DeleteCommand = _oODBCDelete
        _Connection = Connection
    End Sub

    ''' <summary>
    ''' Fills the DataSet through the select command and returns False with _ErrorMsg set on any
    ''' failure.
    ''' </summary>
    Public Overrides Function Fill(ByVal p_Dataset As DataSet) As Boolean
        _ErrorMsg = ""

        ' The command joins the connection's open transaction when there is one. Otherwise it is
        ' explicitly cleared, so a transaction left on the command from an earlier call is not
        ' reused.
        If _Connection.TransactionStarted Then
            _oODBCSelect.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
        Else
            _oODBCSelect.Transaction = DirectCast(Nothing, OdbcTransaction)
        End If

        ' Extraction of the select parameters is delegated to the connection. On failure the
        ' method returns before touching the database and leaves the flag False, so the next call
        ' tries again.
        If Not _FillParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oODBCSelect, _SelectText, _BagSelectParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres ODBCSelect : " & _SelectText
                Return False
            Else
                _FillParametersOK = True
            End If
        End If

        ' Each stored value is matched to a parameter by name. Both sides come from lowercased
        ' names, so a key such as "id" finds the parameter named "id". Slots the caller never set
        ' still hold the empty string placed there by AddSelectParameter.
        If _ValSelectParameters.Count > 0 Then
            Dim s As IDictionaryEnumerator = _ValSelectParameters.GetEnumerator
            Do While s.MoveNext
                For Each oParameter As OdbcParameter In _oODBCSelect.Parameters
                    If oParameter.ParameterName = CStr(s.Key) Then oParameter.Value = s.Value
                Next
            Loop
        End If

        Try
            _oODBCAdapter.Fill(p_Dataset)
            Return True
        Catch e As OdbcException
            ' OdbcException details are formatted by the connection. Any other exception keeps
            ' only its message.
            _ErrorMsg = CType(_Connection, claODBCConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the DataSet's pending changes through the insert, update and delete commands, using
    ''' the same error and transaction handling as Fill.
    ''' </summary>
    Public Overrides Function Update(ByVal p_Dataset As DataSet) As Boolean
        _ErrorMsg = ""

        ' All three write commands must share the connection's transaction, because the adapter
        ' may use any of them for a single Update call.
        If _Connection.TransactionStarted Then
            _oODBCUpdate.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
            _oODBCInsert.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
            _oODBCDelete.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
        Else
            _oODBCUpdate.Transaction = DirectCast(Nothing, OdbcTransaction)
            _oODBCInsert.Transaction = DirectCast(Nothing, OdbcTransaction)
            _oODBCDelete.Transaction = DirectCast(Nothing, OdbcTransaction)
        End If

        ' Update and insert parameters are extracted together under one flag. If the insert
        ' extraction fails after the update extraction has succeeded, the flag stays False and
        ' both run again on the next call.
        If Not _WriteParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oODBCUpdate, _UpdateText, _BagUpdateParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres IfxUpdate : " & _UpdateText
                Return False
            End If

            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oODBCInsert, _InsertText, _BagInsertParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres IfxInsert : " & _InsertText
                Return False
            End If

            _WriteParametersOK = True
        End If

        ' Delete parameters have their own flag because BuildWriteCommands produces no delete
        ' statement and does not set this flag.
        If Not _DeleteParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oODBCDelete, _DeleteText, _BagDeleteParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres IfxDelete : " & _DeleteText
                Return False
            Else
                _DeleteParametersOK = True
            End If
        End If

        Try
            _oODBCAdapter.Update(p_Dataset)
            Return True
        Catch e As OdbcException
            _ErrorMsg = CType(_Connection, claODBCConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Maps the adapter's generated source table names to DataSet tables. The counter is
    ''' incremented before the test, so the plain name "Table" comes out only when the counter was
    ''' -1. A counter moving from 0 to 1 gives "Table1".
    ''' </summary>
    Public Overrides Sub AddTableMappings(ByVal DatasetTable As String)
        _IdxTableMappings += 1
        Dim TableName As String = CStr(IIf(_IdxTableMappings = 0, "Table", "Table" & _IdxTableMappings.ToString))
        _oODBCAdapter.TableMappings.Add(TableName, DatasetTable)
    End Sub


    ''' <summary>
    ''' Records a select parameter in the bag for later extraction and opens an empty value slot
    ''' under the same lowercased name, which Fill copies onto the command.
    ''' </summary>
    Public Overrides Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New claBagParameter
        _param.Name = Name.Trim.ToLower
        _param.type = Type
        _param.Column = Column.Trim
        _param.Original = Original
        ' Both tables are keyed by the lowercased name, so declaring the same name twice fails on
        ' the duplicate key.
        _BagSelectParameters.Add(_param.Name, _param)
        _ValSelectParameters.Add(_param.Name, "")
    End Sub

    ''' <summary>
    ''' Update, insert and delete parameters are only recorded here. They become OdbcParameters
    ''' later in BuildWriteCommands or during extraction.
    ''' </summary>
    Public Overrides Sub AddUpdateParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New claBagParameter
        _param.Name = Name.Trim.ToLower
        _param.type = Type
        _param.Column = Column.Trim
        _param.Original = Original
        _BagUpdateParameters.Add(_param.Name, _param)
    End Sub

    Public Overrides Sub AddInsertParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New claBagParameter
        _param.Name = Name.Trim.ToLower
        _param.type = Type
        _param.Column = Column.Trim
        _param.Original = Original
        _BagInsertParameters.Add(_param.Name, _param)
    End Sub

    Public Overrides Sub AddDeleteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New claBagParameter
        _param.Name = Name.Trim.ToLower
        _param.type = Type
        _param.Column = Column.Trim
        _param.Original = Original
        _BagDeleteParameters.Add(_param.Name, _param)
    End Sub

    ''' <summary>
    ''' The same column is declared for both insert and update, giving the value the same source
    ''' column and row version in both statements.
    ''' </summary>
    Public Overrides Sub AddWriteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        AddInsertParameter(Name, Column, Type, Original)
        AddUpdateParameter(Name, Column, Type, Original)
    End Sub

    ''' <summary>
    ''' Where parameters go into a list rather than a keyed table, so their declaration order is the
    ''' order of the WHERE terms and of their placeholders.
    ''' </summary>
    Public Overrides Sub AddWhereParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New claBagParameter
        _param.Name = Name.Trim.ToLower
        _param.type = Type
        _param.Column = Column.Trim
        _param.Original = Original
        _BagWhereParameters.Add(_param)
    End Sub

    ''' <summary>
    ''' Generates the INSERT and UPDATE SQL from the declared bags and attaches the matching
    ''' OdbcParameters. The statements use positional "?" markers, so parameter order and column
    ''' order must agree.
    ''' </summary>
    Public Overrides Sub BuildWriteCommands()
        ' With no table mapping there is no target table name, so nothing is built.
        If _oODBCAdapter.TableMappings.Count = 0 Then
            Exit Sub
        End If

        Dim i As Integer
        Dim _param As claBagParameter
        Dim keyset As StringBuilder
        ' Insert parameters follow the bag's enumeration order. The column list below is read back
        ' from the same parameter collection, so columns and markers stay aligned.
        Dim s As IDictionaryEnumerator = _BagInsertParameters.GetEnumerator
        Dim enume As IEnumerator
        Dim _odbcparam As OdbcParameter

        While s.MoveNext
            _param = CType(s.Value, claBagParameter)
            _odbcparam = New OdbcParameter
            _odbcparam.ParameterName = _param.Name
            _odbcparam.OdbcType = claODBCConnection.ODBCDataType(_param.type)
            _odbcparam.SourceColumn = _param.Column
            ' Original binds the value from the row's original version, which suits key columns
            ' that may have been edited. Otherwise the current value is used.
            _odbcparam.SourceVersion = CType(IIf(_param.Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
            _oODBCInsert.Parameters.Add(_odbcparam)
        End While

        s = _BagUpdateParameters.GetEnumerator
        While s.MoveNext
            _param = CType(s.Value, claBagParameter)
            _odbcparam = New OdbcParameter
            _odbcparam.ParameterName = _param.Name
            _odbcparam.OdbcType = claODBCConnection.ODBCDataType(_param.type)
            _odbcparam.SourceColumn = _param.Column
            _odbcparam.SourceVersion = CType(IIf(_param.Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
            _oODBCUpdate.Parameters.Add(_odbcparam)
        End While

        ' Holds the WHERE clause of the UPDATE; it stays empty when no where parameters exist.
        Dim whereset As StringBuilder

        ' Example: insert parameters for columns code and label on mapped table T give "INSERT
        ' INTO T (code,label) VALUES (?,?)".
        If _oODBCInsert.Parameters.Count > 0 Then
            keyset = New StringBuilder("INSERT INTO ")
            ' The target table is the DataSet table of the first mapping, whatever other mappings
            ' exist.
            keyset.Append(_oODBCAdapter.TableMappings(0).DataSetTable)
            With _oODBCInsert
                keyset.Append(" (")
                keyset.Append(.Parameters(0).SourceColumn)
                For i = 1 To .Parameters.Count - 1
                    keyset.Append(",")
                    keyset.Append(.Parameters(i).SourceColumn)
                Next
                keyset.Append(") VALUES (?")
                For i = 1 To .Parameters.Count - 1
                    keyset.Append(",?")
                Next
                keyset.Append(")")
            End With
            _InsertText = keyset.ToString
        End If

        ' The SET list is built from the update parameters first. The where parameters are then
        ' appended to the same collection, so their markers come after all SET markers.
        If _oODBCUpdate.Parameters.Count > 0 Then
            keyset = New StringBuilder
            whereset = New StringBuilder
            For i = 0 To _oODBCUpdate.Parameters.Count - 1
                If keyset.Length = 0 Then
                    keyset.Append(" SET ")
                    keyset.Append(_oODBCUpdate.Parameters(i).SourceColumn)
                    keyset.Append("=?")
                Else
                    keyset.Append(",")
                    keyset.Append(_oODBCUpdate.Parameters(i).SourceColumn)
                    keyset.Append("=?")
                End If

            Next
            ' Example: update columns name and qty with where column id give "UPDATE T SET
            ' name=?,qty=? WHERE id=?", with parameters in the order name, qty, id.
            If _BagWhereParameters.Count > 0 Then
                enume = _BagWhereParameters.GetEnumerator
                While enume.MoveNext
                    _param = CType(enume.Current, claBagParameter)

                    If whereset.Length = 0 Then
                        whereset.Append(" WHERE ")
                        whereset.Append(_param.Column)
                        whereset.Append("=?")
                    Else
                        whereset.Append(" AND ")
                        whereset.Append(_param.Column)
                        whereset.Append("=?")
                    End If

                    _odbcparam = New OdbcParameter
                    _odbcparam.ParameterName = _param.Name
                    _odbcparam.OdbcType = claODBCConnection.ODBCDataType(_param.type)
                    _odbcparam.SourceColumn = _param.Column
                    _odbcparam.SourceVersion = CType(IIf(_param.Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
                    _oODBCUpdate.Parameters.Add(_odbcparam)
                End While
            End If

            _UpdateText = "UPDATE " _
              & _oODBCAdapter.TableMappings(0).DataSetTable _
              & keyset.ToString _
              & whereset.ToString
        End If

        ' The command texts are assigned even when a branch was skipped, in which case that
        ' command keeps whatever text the field already held.
        _oODBCUpdate.CommandText = _UpdateText
        _oODBCInsert.CommandText = _InsertText
        ' Setting this flag makes Update skip the ExtractParameters calls for update and insert,
        ' so the commands keep the parameters built here.
        _WriteParametersOK = True
    End Sub

End Class
#End Region

#End Region

#Region "acces Microsoft OLEDB.4.0"

''' <summary>
''' OLE DB connection wrapper whose defaults target the Jet 4.0 provider with the Admin user.
''' </summary>
Public Class claOLEdbConnection
    Inherits claDataConnection

    Private _oOleDbConnection As OleDbConnection
    ''' <summary>
    ''' The array is indexed by the numeric value of eDataType, so its entry order must follow the
    ''' enum declaration. A value beyond its twelve entries throws IndexOutOfRange when a parameter
    ''' is added.
    ''' </summary>
    Public Shared OleDBDatatype() As OleDb.OleDbType = _
                    New OleDb.OleDbType() {OleDbType.VarWChar, OleDbType.DBTimeStamp, OleDbType.Boolean, OleDbType.UnsignedTinyInt, OleDbType.SmallInt, OleDbType.Integer, _
                                            OleDbType.BigInt, OleDbType.Numeric, OleDbType.Double, OleDbType.LongVarWChar, OleDbType.LongVarBinary, OleDbType.DBTime}

    Public ReadOnly Property OleDbConnection() As OleDbConnection
        Get
            Return _oOleDbConnection
        End Get
    End Property

    ''' <summary>
    ''' Only the settings are stored here. No provider connection exists until Open is called.
    ''' </summary>
    Public Sub New(ByVal p_DataEngine As eDataEngine)
        _DataProvider = eDataProvider.OLEdb
        _DataEngine = p_DataEngine
        _Provider = "Microsoft.Jet.OLEDB.4.0"
        _UserId = "Admin"
        _UserPassword = ""
        _DataBasePassword = ""
        _DataSourceName = ""
    End Sub

    ''' <summary>
    ''' Closes any live connection, then opens a new one built from the stored settings. Returns
    ''' False with _ErrorMsg set on failure.
    ''' </summary>
    Public Overrides Function Open() As Boolean
        If Not _oOleDbConnection Is Nothing Then
            If _oOleDbConnection.State <> ConnectionState.Closed Then
                _oOleDbConnection.Close()
            End If
        End If

        ' A new object replaces the old reference. Commands and adapters created earlier keep the
        ' previous connection object rather than this one.
        _oOleDbConnection = New OleDbConnection

        ' A fresh connection cannot carry the old transaction, so the flag is reset before the
        ' attempt.
        _TransactionStarted = False

        ' The builder quotes and escapes each value. The Jet database-password key carries the
        ' password of the database file, which is separate from the user password.
        Dim oBuilder As New OleDbConnectionStringBuilder
        oBuilder.Provider = _Provider
        oBuilder.DataSource = _DataSourceName
        oBuilder("User ID") = _UserId
        oBuilder("Password") = _UserPassword
        oBuilder("Jet OLEDB:Database Password") = _DataBasePassword
        _oOleDbConnection.ConnectionString = oBuilder.ConnectionString

        Try
            _oOleDbConnection.Open()
            Return True
        Catch ex As OleDbException
            ' The reference is dropped on failure, so IsReady then returns False instead of
            ' reporting a half-made connection.
            _oOleDbConnection = Nothing
            _ErrorMsg = SetErrorMsg(ex)
            Return False
        Catch ex As Exception
            _oOleDbConnection = Nothing
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The transaction flag is reset only when a connection object exists. Closing the connection
    ''' rolls back any pending transaction on the provider side.
    ''' </summary>
    Public Overrides Sub Close()
        If Not _oOleDbConnection Is Nothing Then
            _oOleDbConnection.Close()
            _TransactionStarted = False
        End If
    End Sub

    ''' <summary>
    ''' Ready means a connection exists and its state is exactly Open. Closed, broken and connecting
    ''' states all return False.
    ''' </summary>
    Public Overrides Function IsReady() As Boolean
        If _oOleDbConnection Is Nothing Then
            Return False
        End If

        Return (_oOleDbConnection.State = ConnectionState.Open)
    End Function

    ''' <summary>
    ''' Joins every provider error into one text. Two errors give "m1", CrLf, "Code    : s1", CrLf,
    ''' "m2", CrLf, "Code    : s2". An exception carrying no errors yields the empty string.
    ''' </summary>
    Public Function SetErrorMsg(ByVal e As OleDbException) As String
        Dim _msg As String = ""

        Dim i As Integer
        For i = 0 To e.Errors.Count - 1
            If i > 0 Then
                _msg &= vbCrLf
            End If
            _msg &= e.Errors(i).Message & vbCrLf & "Code    : " & e.Errors(i).SQLState
        Next
        Return _msg
    End Function

End Class

''' <summary>
''' Single OLE DB command whose parameter values are held by name and pushed onto the provider
''' parameters at each execution.
''' </summary>
Public Class claOLEdbCommand
    Inherits claDataCommand

    Private _oOleDbCommand As OleDbCommand

    Public Overrides Property CommandText() As String
        Get
            Return _oOleDbCommand.CommandText
        End Get
        Set(ByVal Value As String)
            _oOleDbCommand.CommandText = Value
        End Set
    End Property

    ''' <summary>
    ''' The provider connection is read at construction, so the wrapped connection should already be
    ''' open.
    ''' </summary>
    Public Sub New(ByVal Connection As claOLEdbConnection)
        MyBase.New(Connection)
        _oOleDbCommand = New OleDbCommand
        _oOleDbCommand.Connection = Connection.OleDbConnection
        ' CommandTimeout is in seconds, allowing 300 seconds (five minutes) per statement.
        _oOleDbCommand.CommandTimeout = 300
        _Connection = Connection
    End Sub

    ''' <summary>
    ''' OLE DB binds "?" markers by position, so parameters must be added in the order their markers
    ''' appear in CommandText. The name is used only to look up values.
    ''' </summary>
    Public Overrides Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New OleDbParameter
        _param.ParameterName = Name.Trim.ToLower
        _param.OleDbType = claOLEdbConnection.OleDBDatatype(Type)
        _param.SourceColumn = Column.Trim
        _param.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOleDbCommand.Parameters.Add(_param)
        ' The empty-string slot is what gets sent for this parameter unless the caller stores a
        ' value under the same lowercased name.
        _ValParameters.Add(_param.ParameterName, "")
    End Sub

    ''' <summary>
    ''' Runs the command and stores the first column of the first row in _Result. _RowCount stays -1
    ''' because no row count is returned.
    ''' </summary>
    Public Overrides Function ExecuteScalar() As Boolean
        _ErrorMsg = ""
        _Result = Nothing
        ' Results are reset first, so a failed call leaves Nothing and -1 rather than the previous
        ' values.
        _RowCount = -1

        ' Each value is looked up by parameter name. A key with no matching parameter makes the
        ' collection throw, and because this happens outside the Try, that exception reaches the
        ' caller.
        If _ValParameters.Count > 0 Then
            Dim s As IDictionaryEnumerator = _ValParameters.GetEnumerator
            Do While s.MoveNext
                _oOleDbCommand.Parameters.Item(s.Key).value = s.Value
            Loop
        End If

        Try
            _Result = _oOleDbCommand.ExecuteScalar
            Return True
        Catch e As OleDbException
            _ErrorMsg = CType(_Connection, claOLEdbConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Function ExecuteNonQuery() As Boolean
        Dim s As IDictionaryEnumerator = _ValParameters.GetEnumerator
        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1

        ' Same copying as in ExecuteScalar, and likewise outside the Try.
        Do While s.MoveNext
            _oOleDbCommand.Parameters.Item(s.Key).value = s.Value
        Loop

        Try
            ' Holds the affected row count reported by the provider. It remains -1 if execution
            ' throws.
            _RowCount = _oOleDbCommand.ExecuteNonQuery
            Return True
        Catch e As OleDbException
            _ErrorMsg = CType(_Connection, claOLEdbConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

End Class

''' <summary>
''' OLE DB adapter whose parameters are built at declaration time. Its SQL texts are copied from the
''' base-class fields at each Fill or Update, so text assigned after parameter setup still takes
''' effect.
''' </summary>
Public Class claOLEdbAdapter
    Inherits claDataAdapter

    Private _oOleDbAdapter As OleDb.OleDbDataAdapter
    Private _oOleDbSelect As OleDb.OleDbCommand
    Private _oOleDbInsert As OleDb.OleDbCommand
    Private _oOleDbUpdate As OleDb.OleDbCommand
    Private _oOleDbDelete As OleDb.OleDbCommand

    ''' <summary>
    ''' All four commands share the provider connection captured here, so the wrapped connection
    ''' should already be open.
    ''' </summary>
    Public Sub New(ByVal Connection As claOLEdbConnection)
        MyBase.New(Connection)

        _oOleDbAdapter = New OleDbDataAdapter
        _oOleDbSelect = New OleDbCommand
        _oOleDbUpdate = New OleDbCommand
        _oOleDbInsert = New OleDbCommand
        _oOleDbDelete = New OleDbCommand
        _oOleDbSelect.Connection = Connection.OleDbConnection
        _oOleDbUpdate.Connection = Connection.OleDbConnection
        _oOleDbInsert.Connection = Connection.OleDbConnection
        _oOleDbDelete.Connection = Connection.OleDbConnection
        _oOleDbAdapter.SelectCommand = _oOleDbSelect
        _oOleDbAdapter.UpdateCommand = _oOleDbUpdate
        _oOleDbAdapter.InsertCommand = _oOleDbInsert
        _oOleDbAdapter.DeleteCommand = _oOleDbDelete
        _Connection = Connection
    End Sub

    ''' <summary>
    ''' Fills the DataSet using the current select text and stored parameter values, and returns
    ''' False with _ErrorMsg set on failure.
    ''' </summary>
    Public Overrides Function Fill(ByVal p_Dataset As DataSet) As Boolean
        _ErrorMsg = ""
        ' Reassigned on every call, so changing _SelectText between fills changes the query.
        _oOleDbSelect.CommandText = _SelectText

        If _ValSelectParameters.Count > 0 Then
            Dim s As IDictionaryEnumerator = _ValSelectParameters.GetEnumerator
            Do While s.MoveNext
                ' Values are copied by name onto the parameters created in AddSelectParameter. The
                ' lookup runs outside the Try, so an unknown name throws to the caller.
                _oOleDbSelect.Parameters.Item(s.Key).value = s.Value
            Loop
        End If

        Try
            _oOleDbAdapter.Fill(p_Dataset)
            Return True
        Catch e As OleDbException
            _ErrorMsg = CType(_Connection, claOLEdbConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes pending DataSet changes. The adapter picks the insert, update or delete command for
    ''' each row from that row's state.
    ''' </summary>
    Public Overrides Function Update(ByVal p_Dataset As DataSet) As Boolean
        _ErrorMsg = ""
        ' All three texts are refreshed on each call, so texts set after construction are the ones
        ' used.
        _oOleDbUpdate.CommandText = _UpdateText
        _oOleDbInsert.CommandText = _InsertText
        _oOleDbDelete.CommandText = _DeleteText

        Try
            _oOleDbAdapter.Update(p_Dataset)
            Return True
        Catch e As OleDbException
            _ErrorMsg = CType(_Connection, claOLEdbConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Creates the provider parameter immediately and opens a value slot under the same lowercased
    ''' name for Fill to copy.
    ''' </summary>
    Public Overrides Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal IsOriginal As Boolean = False)
        Dim _param As New OleDbParameter
        _param.ParameterName = Name.Trim.ToLower
        _param.OleDbType = claOLEdbConnection.OleDBDatatype(Type)
        _param.SourceColumn = Column.Trim
        _param.SourceVersion = CType(IIf(IsOriginal, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOleDbSelect.Parameters.Add(_param)
        _ValSelectParameters.Add(_param.ParameterName, "")
    End Sub

    ''' <summary>
    ''' Update, insert and delete parameters take their values from the DataSet rows through
    ''' SourceColumn and SourceVersion, so they get no value slot.
    ''' </summary>
    Public Overrides Sub AddUpdateParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New OleDbParameter
        _param.ParameterName = Name.Trim.ToLower
        _param.OleDbType = claOLEdbConnection.OleDBDatatype(Type)
        _param.SourceColumn = Column.Trim
        _param.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOleDbUpdate.Parameters.Add(_param)
    End Sub

    Public Overrides Sub AddInsertParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New OleDbParameter
        _param.ParameterName = Name.Trim.ToLower
        _param.OleDbType = claOLEdbConnection.OleDBDatatype(Type)
        _param.SourceColumn = Column.Trim
        _param.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOleDbInsert.Parameters.Add(_param)
    End Sub

    Public Overrides Sub AddDeleteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim _param As New OleDbParameter
        _param.ParameterName = Name.Trim.ToLower
        _param.OleDbType = claOLEdbConnection.OleDBDatatype(Type)
        _param.SourceColumn = Column.Trim
        _param.SourceVersion = CType(IIf(Original, DataRowVersion.Original, DataRowVersion.Current), DataRowVersion)
        _oOleDbDelete.Parameters.Add(_param)
    End Sub

    ''' <summary>
    ''' Adds one parameter to each of the insert and update commands, so its position must match the
    ''' marker order in both statements.
    ''' </summary>
    Public Overrides Sub AddWriteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        AddInsertParameter(Name, Column, Type, Original)
        AddUpdateParameter(Name, Column, Type, Original)
    End Sub

    ''' <summary>
    ''' Same mapping rule as in the ODBC adapter: "Table" only when the incremented counter is 0,
    ''' otherwise "Table" followed by the counter.
    ''' </summary>
    Public Overrides Sub AddTableMappings(ByVal DatasetTable As String)
        _IdxTableMappings += 1
        Dim TableName As String = CStr(IIf(_IdxTableMappings = 0, "Table", "Table" & _IdxTableMappings.ToString))
        _oOleDbAdapter.TableMappings.Add(TableName, DatasetTable)
    End Sub

End Class

#End Region
