' Runs a query over a claSQLConnection and exposes the SqlDataReader result forward only, with
' typed getters that return a default instead of failing. Callers set CommandText, may add
' parameters and fill their values, and call ExecuteReader. They then walk rows with Read and
' result sets with NextResult. They must call Close before another reader runs on the same
' connection. ExecuteReader joins the connection's open transaction the same way claSQLCommand
' does.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Public Class claSQLReader
    Inherits claDataReader

#Region "Variables"

    ' Datareader objet
    Private _oSQLDataReader As SqlClient.SqlDataReader

    Private _oSQLCommand As SqlClient.SqlCommand

#End Region

    Public Overrides Property CommandText() As String
        Get
            Return _oSQLCommand.CommandText
        End Get
        Set(ByVal Value As String)
            _oSQLCommand.CommandText = Value
        End Set
    End Property

    Public Overrides ReadOnly Property Item(ByVal i As Integer) As Object
        Get
            ' Before ExecuteReader or after Close, an index read yields an empty string rather
            ' than an error.
            If _oSQLDataReader Is Nothing Then Return ""
            Return _oSQLDataReader.Item(i)
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows() As Boolean
        Get
            Return _oSQLDataReader.HasRows
        End Get
    End Property

    Public Sub New(ByVal connection As claSQLConnection)
        _oSQLCommand = New SqlCommand
        _oSQLCommand.Connection = connection.SQLConnection
        ' The timeout counts seconds and is copied onto the command at each ExecuteReader.
        _TimeOut = 900
        _Connection = connection
    End Sub

    Public Overrides Function ExecuteReader() As Boolean
        _ErrorMsg = ""
        ' SqlClient rejects a command on a connection with a pending transaction unless the
        ' command carries it, so the transaction is attached or cleared on every run.
        If _Connection.TransactionStarted = True Then
            _oSQLCommand.Transaction = DirectCast(_Connection, claSQLConnection).SQLTransaction
        Else
            _oSQLCommand.Transaction = Nothing
        End If

        _oSQLCommand.CommandTimeout = _TimeOut

        If _ValParameters.Count > 0 Then
            Dim lvalenum As IDictionaryEnumerator = _ValParameters.GetEnumerator()
            While lvalenum.MoveNext()
                ' Values are matched to parameters by the lowercased name AddParameter stored, and
                ' every registered parameter is sent on each run.
                _oSQLCommand.Parameters.Item(lvalenum.Key).value = lvalenum.Value
            End While
        End If

        Try
            _oSQLDataReader = _oSQLCommand.ExecuteReader()
            Return True

        Catch e As SqlException
            _ErrorMsg = DirectCast(_Connection, claSQLConnection).SetErrorMsg(e)
            Return False
        Catch ex As Exception
            _ErrorMsg = ex.Message
            Return False
        End Try
    End Function

    Public Overrides Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)
        Dim oParam As New SqlClient.SqlParameter
        oParam.ParameterName = Name.Trim.ToLower
        oParam.SqlDbType = claSQLConnection.SQLDataType(Type)
        oParam.SourceColumn = Column.Trim
        oParam.SourceVersion = IIf(Original, DataRowVersion.Original, DataRowVersion.Current)

        _oSQLCommand.Parameters.Add(oParam)
        _ValParameters.Add(oParam.ParameterName, "")
    End Sub

    Public Overrides Function Read() As Boolean
        Return _oSQLDataReader.Read
    End Function

    Public Overrides Function NextResult() As Boolean
        Return _oSQLDataReader.NextResult
    End Function

    Public Overrides Sub Close()

        ' Close acts only when a reader exists, so a second call, or a call after a failed
        ' ExecuteReader, does nothing.
        If Not _oSQLDataReader Is Nothing Then
            _oSQLCommand.Dispose()
            _oSQLDataReader.Close()
            _oSQLDataReader = Nothing
        End If

    End Sub

    Public Overrides Function IsDBNull(ByVal i As Integer) As Boolean
        ' An index past the last column counts as null, so trailing columns that a result may lack
        ' can be probed without an exception.
        If i >= _oSQLDataReader.FieldCount Then Return True
        Return _oSQLDataReader.IsDBNull(i)
    End Function

    ''' <summary>
    ''' Each typed getter returns its type's default for a column index past the end or a null
    ''' value: 0, an empty string, False or Nothing. For example, GetString(9) on a three-column row
    ''' returns an empty string.
    ''' </summary>
    Public Overrides Function GetByte(ByVal i As Integer) As Byte
        If i >= _oSQLDataReader.FieldCount Then Return 0
        If _oSQLDataReader.IsDBNull(i) Then Return 0
        Return _oSQLDataReader.GetByte(i)
    End Function
    Public Overrides Function GetInt16(ByVal i As Integer) As Short
        If i >= _oSQLDataReader.FieldCount Then Return 0
        If _oSQLDataReader.IsDBNull(i) Then Return 0
        Return _oSQLDataReader.GetInt16(i)
    End Function
    Public Overrides Function GetInt32(ByVal i As Integer) As Integer
        If i >= _oSQLDataReader.FieldCount Then Return 0
        If _oSQLDataReader.IsDBNull(i) Then Return 0
        Return _oSQLDataReader.GetInt32(i)
    End Function
    Public Overrides Function GetInt64(ByVal i As Integer) As Long
        If i >= _oSQLDataReader.FieldCount Then Return 0
        If _oSQLDataReader.IsDBNull(i) Then Return 0
        Return _oSQLDataReader.GetInt64(i)
    End Function
    Public Overrides Function GetString(ByVal i As Integer) As String
        If i >= _oSQLDataReader.FieldCount Then Return ""
        If _oSQLDataReader.IsDBNull(i) Then Return ""
        Return _oSQLDataReader.GetString(i)
    End Function
    Public Overrides Function GetBoolean(ByVal i As Integer) As Boolean
        If i >= _oSQLDataReader.FieldCount Then Return False
        If _oSQLDataReader.IsDBNull(i) Then Return False
        Return _oSQLDataReader.GetBoolean(i)
    End Function
    Public Overrides Function GetDecimal(ByVal i As Integer) As Decimal
        If i >= _oSQLDataReader.FieldCount Then Return 0
        If _oSQLDataReader.IsDBNull(i) Then Return 0
        Return _oSQLDataReader.GetDecimal(i)
    End Function
    Public Overrides Function GetDateTime(ByVal i As Integer) As Date
        ' Nothing becomes Date's default value, midnight on 1 January of year 1, so a null or
        ' missing date reads as that value.
        If i >= _oSQLDataReader.FieldCount Then Return Nothing
        If _oSQLDataReader.IsDBNull(i) Then Return Nothing
        Return _oSQLDataReader.GetDateTime(i)
    End Function
    Public Overrides Function GetGuid(ByVal i As Integer) As Guid
        ' Nothing becomes Guid.Empty here, so a null identifier reads as the all-zero Guid.
        If i >= _oSQLDataReader.FieldCount Then Return Nothing
        If _oSQLDataReader.IsDBNull(i) Then Return Nothing
        Return _oSQLDataReader.GetGuid(i)
    End Function

End Class
