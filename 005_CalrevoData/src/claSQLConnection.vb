' Manages one SQL Server connection and its single transaction, and answers catalog questions by
' running system procedures through claSQLReader: databases, tables with space usage, database
' size, files and columns. Open must succeed before any other call, because it builds the
' connection that claSQLCommand and claSQLReader take through SQLConnection. BeginTransaction,
' Commit and Rollback keep _TransactionStarted in step, so those classes know whether to attach
' SQLTransaction. Failures give a False return with the text in ErrorMsg, formatted by SetErrorMsg
' for server errors; the catalog methods also show that text in a message box.
Imports System.Data
Imports System.Data.SqlClient
Public Class claSQLConnection
    Inherits claDataConnection

    ''' <summary>
    ''' Indexed by the integer value of an eDataType, so the order of these entries must follow the
    ''' order of that enumeration's members; AddParameter in the command and reader classes relies
    ''' on this lookup.
    ''' </summary>
    Public Shared SQLDataType() As SqlDbType = New System.Data.SqlDbType() {SqlDbType.NVarChar, SqlDbType.DateTime, SqlDbType.Bit, _
                                                                                SqlDbType.TinyInt, SqlDbType.SmallInt, SqlDbType.Int, SqlDbType.BigInt, _
                                                                                SqlDbType.Decimal, SqlDbType.Float, SqlDbType.Text, SqlDbType.VarBinary, _
                                                                                SqlDbType.Time}

#Region "Variables"

    ' declaration de l'objet ADO
    Private _oSQLConnection As SqlClient.SqlConnection
    Private _oSQLTransaction As SqlClient.SqlTransaction

#End Region

    Public ReadOnly Property SQLConnection() As SqlClient.SqlConnection
        Get
            Return _oSQLConnection
        End Get
    End Property

    Public ReadOnly Property SQLTransaction() As SqlClient.SqlTransaction
        Get
            Return _oSQLTransaction
        End Get
    End Property

    Public Sub New()

        _DataProvider = eDataProvider.SqlClient
        _DataEngine = eDataEngine.SQLServer

        _UserId = "sa"
        _UserPassword = ""
        _DataSourceName = ""
        _DataBaseName = ""
    End Sub

    Public Overrides Function Open() As Boolean
        ' Reopening discards the prior connection and resets the transaction flag, so a
        ' transaction begun on the old connection is no longer tracked.
        If Not (_oSQLConnection Is Nothing) Then
            If _oSQLConnection.State <> ConnectionState.Closed Then _oSQLConnection.Close()
        End If
        _oSQLConnection = New SqlClient.SqlConnection
        _TransactionStarted = False

        ' A zero timeout is treated as unset and becomes 15 seconds, used here as the connect
        ' timeout.
        If _TimeOut = 0 Then _TimeOut = 15

        ' Without a file name, the server and database are reached with SQL Server login
        ' credentials; with one, that file is attached to a user instance under Windows
        ' authentication and the user and password fields are not used.
        If String.IsNullOrEmpty(_FileName) Then
            Dim oBuilder As New SqlClient.SqlConnectionStringBuilder
            oBuilder.DataSource = _DataSourceName
            oBuilder.InitialCatalog = _DataBaseName
            oBuilder.UserID = _UserId
            oBuilder.Password = _UserPassword
            oBuilder.ConnectTimeout = CInt(_TimeOut)
            oBuilder.IntegratedSecurity = False
            _oSQLConnection.ConnectionString = oBuilder.ConnectionString
        Else
            _oSQLConnection.ConnectionString = "Data Source=" & _
              _DataSourceName & "; attachdbfilename=" & _FileName & _
              "; Connect Timeout=" & _TimeOut.ToString & _
              "; integrated security=true; user instance=true;"
        End If

        Try

            _oSQLConnection.Open()

            ' The setting lasts for the session, so every command run later on this connection
            ' executes with ANSI_WARNINGS off.
            Dim MyCommand As New SqlClient.SqlCommand("SET ANSI_WARNINGS OFF", _oSQLConnection)
            MyCommand.ExecuteNonQuery()

            Return True

        Catch e As SqlClient.SqlException
            ' Clearing the field after a failed open makes IsReady return False and Close do
            ' nothing.
            _oSQLConnection = Nothing
            _ErrorMsg = SetErrorMsg(e)
            Return False
        Catch exp As Exception
            _oSQLConnection = Nothing
            _ErrorMsg = exp.Message
            Return False
        End Try

    End Function

    Public Overrides Sub Close()
        If _oSQLConnection Is Nothing Then Exit Sub
        _oSQLConnection.Close()
        _oSQLConnection = Nothing
        _TransactionStarted = False
    End Sub

    Public Overrides Function IsReady() As Boolean
        If _oSQLConnection Is Nothing Then Return False
        Return _oSQLConnection.State = ConnectionState.Open
    End Function

    Public Overrides Function BeginTransaction() As Boolean

        ' Only one transaction at a time is allowed; a second call fails without touching the
        ' running one.
        If _TransactionStarted = True Then
            _ErrorMsg = "Internal Error - Try to Start a Transaction Already" & _
                  " Running"
            Return False
        End If

        Try
            _oSQLTransaction = _oSQLConnection.BeginTransaction()
            _TransactionStarted = True

            Return True

        Catch e As SqlClient.SqlException

            _ErrorMsg = SetErrorMsg(e)
            Return False
        Catch exp As Exception

            _ErrorMsg = exp.Message
            Return False

        End Try

    End Function

    Public Overrides Function Commit() As Boolean

        If _TransactionStarted = False Then
            _ErrorMsg = "Internal Error - Try to Commit a Transaction not" & _
            " Running"
            Return False
        End If

        Try
            _oSQLTransaction.Commit()
            _TransactionStarted = False
            Return True

        Catch e As SqlClient.SqlException
            _ErrorMsg = SetErrorMsg(e)
            ' After a failed commit the flag is cleared and a rollback is attempted with its own
            ' errors ignored, so the wrapper no longer treats any transaction as active.
            _TransactionStarted = False
            Try
                _oSQLTransaction.Rollback()
            Catch
            End Try
            Return False
        Catch exp As Exception
            _ErrorMsg = exp.Message
            _TransactionStarted = False
            Try
                _oSQLTransaction.Rollback()
            Catch
            End Try
            Return False
        End Try

    End Function

    Public Overrides Sub Rollback()

        ' Without an active transaction this is a no-op, so cleanup code can call it
        ' unconditionally.
        If _TransactionStarted = False Then Exit Sub

        _oSQLTransaction.Rollback()
        _TransactionStarted = False

    End Sub

    ''' <summary>
    ''' Each server error contributes its message, a newline and a Code line with its number, and
    ''' errors are separated by a newline; two errors therefore give four lines of text.
    ''' </summary>
    Public Function SetErrorMsg(ByVal e As SqlException) As String
        Dim strErreur As String = ""
        Dim iLoop As Integer

        For iLoop = 0 To e.Errors.Count - 1
            If iLoop > 0 Then strErreur += vbCrLf
            strErreur += e.Errors(iLoop).Message & vbCrLf & _
                "Code    : " & e.Errors(iLoop).Number
        Next
        Return strErreur
    End Function

    Public Overrides Function FillBaseList(ByRef al As ArrayList) As Boolean
        Dim oRead As claDataReader = New claSQLReader(Me)

        ' The list is replaced before the query runs, so a False return leaves the caller with an
        ' empty list.
        al = New ArrayList

        With (oRead)
            .CommandText = "EXEC sp_databases"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                While .Read()
                    al.Add(.GetString(0))
                End While
            End If
            .Close()
        End With

        Return True

    End Function

    Public Overrides Function FillTableList(ByRef ds As DataSet) As Boolean
        Dim oRead As claDataReader = New claSQLReader(Me)

        ds.Clear()
        Dim dtrtable As dsDataInfo0.datainfoRow
        With (oRead)
            ' The caller must pass a dsDataInfo0 instance, since every cast below fails on any
            ' other DataSet; column 2 of sp_tables output is the table name.
            .CommandText = "EXEC sp_tables @table_type=" & Chr(34) _
                & "'TABLE','SYSTEM TABLE'" & Chr(34)

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                While .Read()
                    dtrtable = DirectCast(ds, dsDataInfo0).datainfo.NewdatainfoRow
                    dtrtable.name = .GetString(2)
                    DirectCast(ds, dsDataInfo0).datainfo.AdddatainfoRow(dtrtable)
                End While
            End If
            ' The reader is closed before the loop because each space lookup opens another reader
            ' on the same connection, and SqlClient allows only one open reader per connection
            ' unless multiple active result sets are enabled.
            .Close()
        End With

        For Each dtrtable In DirectCast(ds, dsDataInfo0).datainfo.Rows
            ' The loop stops at the first table whose lookup fails, leaving the remaining rows
            ' without figures, and the method still returns True.
            If Not f_Read_TableSpace(dtrtable) Then Exit For
        Next

        Return True

    End Function

    Private Function f_Read_TableSpace(ByRef p_row As dsDataInfo0.datainfoRow) As Boolean
        Dim oRead As claDataReader = New claSQLReader(Me)

        With (oRead)
            ' Doubling single quotes keeps a table name containing an apostrophe inside the string
            ' literal.
            .CommandText = "EXEC sp_spaceused '" & Replace(p_row.name, "'", "''") & "'"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                If .Read() Then
                    ' sp_spaceused reports sizes as text such as "1234 KB"; Val reads the leading
                    ' number and stops at the space, giving 1234, so these figures are kilobytes.
                    p_row.rows = Val(.GetString(1))
                    p_row.reserved = Val(.GetString(2))
                    p_row.size_data = Val(.GetString(3))
                    p_row.size_index = Val(.GetString(4))
                    p_row.unused = Val(.GetString(5))
                End If
            End If
            .Close()
        End With

        Return True

    End Function

    Public Overrides Function FillInfosBase(ByRef ds As DataSet) As Boolean
        Dim oRead0 As claDataReader = New claSQLReader(Me)
        Dim oRead As claDataReader

        ds.Clear()
        Dim dtrInfo As dsDataInfo0.datainfoRow = DirectCast(ds, dsDataInfo0).datainfo.NewdatainfoRow

        dtrInfo.name = DataBaseName
        DirectCast(ds, dsDataInfo0).datainfo.AdddatainfoRow(dtrInfo)

        oRead = New claSQLReader(Me)

        With (oRead)
            ' Without an argument sp_spaceused returns two result sets: database size and
            ' unallocated space first, then reserved, data, index and unused space.
            .CommandText = "EXEC sp_spaceused"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                If .Read() Then
                    ' The first set reports megabytes as text such as "12.50 MB"; Val gives 12.5,
                    ' and multiplying by 1024 gives 12800, so the stored value is kilobytes like
                    ' the second set.
                    dtrInfo.size_base = Val(.GetString(1)) * 1024
                    dtrInfo.unallocated_base = Val(.GetString(2)) * 1024
                End If

                If (.NextResult() AndAlso .Read()) Then
                    dtrInfo.reserved = Val(.GetString(0))
                    dtrInfo.size_data = Val(.GetString(1))
                    dtrInfo.size_index = Val(.GetString(2))
                    dtrInfo.unused = Val(.GetString(3))
                End If
            End If
            .Close()
        End With

        Return True

    End Function

    Public Overrides Function FillFileList(ByRef ds As DataSet) As Boolean
        Dim oRead As claDataReader = New claSQLReader(Me)

        ds.Clear()
        With (oRead)
            .CommandText = "EXEC sp_helpfile"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                Dim dtrInfo As dsDataInfo0.datainfoRow
                While .Read()
                    dtrInfo = DirectCast(ds, dsDataInfo0).datainfo.NewdatainfoRow
                    ' In sp_helpfile output, column 2 is the physical file path, 4 the size, 5 the
                    ' maximum size, 6 the growth and 7 the usage.
                    dtrInfo.name = .GetString(2)
                    dtrInfo.size_base = Val(.GetString(4))
                    ' A parsed maximum size above Integer.MaxValue is stored as 0, and text with
                    ' no leading digits also parses to 0 through Val.
                    If Val(.GetString(5)) <= Integer.MaxValue Then dtrInfo.size_max = Val(.GetString(5)) Else dtrInfo.size_max = 0
                    dtrInfo.increment = .GetString(6)
                    dtrInfo.type = .GetString(7)
                    DirectCast(ds, dsDataInfo0).datainfo.AdddatainfoRow(dtrInfo)
                End While
            End If
            .Close()
        End With

        Return True

    End Function

    Public Overrides Function FillColumnList(ByVal p_TableName As String, ByRef al As ArrayList) As Boolean

        al = New ArrayList

        Dim oRead As claDataReader = New claSQLReader(Me)
        With (oRead)
            ' Filtering on table name alone means tables with the same name in different schemas
            ' contribute all their columns to one list; names are stored in upper case.
            .CommandText = "SELECT column_name FROM INFORMATION_SCHEMA.COLUMNS WHERE table_name = " _
                        & "'" & Replace(p_TableName, "'", "''") & "'"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                While .Read()
                    al.Add(.GetString(0).ToUpper)
                End While
            End If

            .Close()
        End With

        Return True

    End Function

    Public Overrides Function GetDataBaseSizeKo(ByRef p_Size As Long) As Boolean

        ' Set to zero first, so a failed or empty query reports a size of 0.
        p_Size = 0

        Dim oRead As claDataReader = New claSQLReader(Me)

        With (oRead)
            .CommandText = "DBCC SHOWFILESTATS WITH NO_INFOMSGS"

            If Not .ExecuteReader() Then
                MsgBox(.ErrorMsg)
                Return False
            End If

            If .HasRows Then
                If .Read() Then
                    ' Column 2 is the total extent count and an extent is 64 KB, so 100 extents
                    ' give 6400. Only the first returned row is read.
                    p_Size = .GetInt64(2) * 64
                End If
            End If
            .Close()
        End With

        Return True

    End Function

End Class
