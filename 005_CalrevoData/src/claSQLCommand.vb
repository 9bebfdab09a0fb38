' Wraps a SqlCommand bound to a claSQLConnection so callers register named parameters once, fill
' their values through the inherited value table, and run the statement as a scalar query or a
' non-query. Both run methods follow one sequence. They clear the previous error and result, join
' the connection's open transaction if there is one, and apply the timeout. They then copy every
' stored value into its parameter and execute. Any exception becomes ErrorMsg and a False return
' instead of propagating.
Imports System.Data
Imports System.Data.SqlClient
Public Class claSQLCommand
    Inherits claDataCommand

    Private _oSQLCommand As SqlClient.SqlCommand

    Public Sub New(ByVal Connection As claSQLConnection)
        MyBase.New(Connection)
        _oSQLCommand = New SqlCommand
        _oSQLCommand.Connection = Connection.SQLConnection
        ' CommandTimeout counts seconds, so statements may run up to 900 seconds; the value is
        ' copied onto the command at each execution, so a later change to _TimeOut takes effect on
        ' the next run.
        _TimeOut = 900
        _Connection = Connection
    End Sub

    Public Overrides Property CommandText() As String
        Get
            Return _oSQLCommand.CommandText
        End Get
        Set(ByVal Value As String)
            _oSQLCommand.CommandText = Value
        End Set
    End Property

    Public Overrides Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim oParam As New SqlClient.SqlParameter
        ' The trimmed, lowercased name is also the key in _ValParameters, and the loops before
        ' execution look the parameter up by that key, so both must stay identical.
        oParam.ParameterName = Name.Trim.ToLower
        oParam.SqlDbType = claSQLConnection.SQLDataType(Type)
        oParam.SourceColumn = Column.Trim
        oParam.SourceVersion = IIf(Original, DataRowVersion.Original, DataRowVersion.Current)

        _oSQLCommand.Parameters.Add(oParam)
        _ValParameters.Add(oParam.ParameterName, "")
    End Sub

    Public Overrides Function ExecuteScalar() As Boolean
        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1

        ' SqlClient refuses to run a command on a connection with a pending transaction unless the
        ' command carries it, so the transaction is attached or cleared on every call.
        If _Connection.TransactionStarted = True Then
            _oSQLCommand.Transaction = DirectCast(_Connection, claSQLConnection).SQLTransaction
        Else
            _oSQLCommand.Transaction = Nothing
        End If

        _oSQLCommand.CommandTimeout = _TimeOut

        If _ValParameters.Count > 0 Then
            Dim oind As IDictionaryEnumerator = _ValParameters.GetEnumerator()
            While oind.MoveNext
                _oSQLCommand.Parameters.Item(oind.Key).value = oind.Value
            End While
        End If

        Try
            ' The first column of the first row, or Nothing when there are no rows, is kept in
            ' _Result; _RowCount stays -1 for scalar calls.
            _Result = _oSQLCommand.ExecuteScalar()
            Return True

        Catch e As SqlException
            _ErrorMsg = DirectCast(_Connection, claSQLConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

    End Function

    Public Overrides Function ExecuteNonQuery() As Boolean

        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1

        If _Connection.TransactionStarted = True Then
            _oSQLCommand.Transaction = DirectCast(_Connection, claSQLConnection).SQLTransaction
        Else
            _oSQLCommand.Transaction = Nothing
        End If

        _oSQLCommand.CommandTimeout = _TimeOut

        If _ValParameters.Count > 0 Then
            Dim oind As IDictionaryEnumerator = _ValParameters.GetEnumerator()
            While oind.MoveNext
                _oSQLCommand.Parameters.Item(oind.Key).value = oind.Value
            End While
        End If

        Try
            ' The affected row count goes to _RowCount; after a failure it stays -1 and _Result
            ' stays Nothing, so no value from an earlier run survives.
            _RowCount = _oSQLCommand.ExecuteNonQuery()
            Return True

        Catch e As SqlException
            _ErrorMsg = DirectCast(_Connection, claSQLConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try

    End Function

End Class
