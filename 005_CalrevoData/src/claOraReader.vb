' Runs an Oracle SELECT through a claOraConnection and exposes the rows through typed getters that
' tolerate nulls and missing columns. The call order is: construct with an opened connection, set
' CommandText, call AddParameter for each placeholder, place values in _ValParameters, call
' ExecuteReader, then use Read or NextResult with the getters, and finally Close. ExecuteReader
' mirrors claOraCommand: it attaches the current transaction, copies the _ValParameters values
' into the provider parameters, and keeps the OracleDataReader for the other members. Each getter
' returns a type default (0, "", False or Nothing) when the index is past the last column or the
' field is DBNull.
Imports System.Data
Imports System.Data.OracleClient

Public Class claOraReader
    Inherits claDataReader

    ''' <summary>
    ''' Set only by a successful ExecuteReader; Read, NextResult, HasRows, Item and the getters all
    ''' use it, so calling them before that fails with a NullReferenceException.
    ''' </summary>
    Private _oOracleDataReader As OracleDataReader
    Private _oOracleCommand As OracleCommand

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Returns or Set Command Text
    ''' </summary>
    ''' <value>The command text</value>
    ''' -----------------------------------------------------------------------------
    Public Overrides Property CommandText() As String
        Get
            Return _oOracleCommand.CommandText
        End Get
        Set(ByVal Value As String)
            ' As in claOraCommand, every '@' becomes ':', so '@Id' in the SQL binds as ':Id',
            ' including any '@' inside string literals.
            _oOracleCommand.CommandText = Value.Replace("@", ":")
        End Set
    End Property

    Public Overrides ReadOnly Property Item(ByVal i As Integer) As Object
        Get
            ' Unlike the typed getters, Item checks neither the index nor DBNull, so it can return
            ' DBNull.Value or throw for an index past the last column.
            Return _oOracleDataReader.Item(i)
        End Get
    End Property

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Recupere si le datareader contient au moins un enregistrement
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides ReadOnly Property HasRows() As Boolean
        Get
            ' True when the result has at least one row, without moving the reader.
            Return _oOracleDataReader.HasRows
        End Get
    End Property


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Init the class object
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal connection As claOraConnection)
        _oOracleCommand = New OracleCommand()
        ' The OracleConnection object is read once here, so the connection must already be open;
        ' the timeout of 900 is in seconds.
        _oOracleCommand.Connection = connection.OracleConnection
        _oOracleCommand.CommandTimeout = 900
        _Connection = connection
    End Sub


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Execute the Select 
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function ExecuteReader() As Boolean
        _ErrorMsg = ""

        ' The transaction is looked up on each call, so a reader built before BeginTransaction
        ' still runs inside that transaction.
        If _Connection.TransactionStarted Then
            _oOracleCommand.Transaction = CType(_Connection, claOraConnection).OracleTransaction
        Else
            _oOracleCommand.Transaction = Nothing
        End If

        ' Each stored value replaces the provider parameter's value; unlike ExecuteNonQuery, an
        ' empty string is sent as it is, with no space substitution.
        If _ValParameters.Count > 0 Then
            Dim e As IDictionaryEnumerator = _ValParameters.GetEnumerator()

            While e.MoveNext
                _oOracleCommand.Parameters.Item(e.Key.Replace("@", "")).value = e.Value
            End While
        End If

        Try
            ' The reader stays open for Read and the getters until Close; only _ErrorMsg is reset
            ' by this method.
            _oOracleDataReader = _oOracleCommand.ExecuteReader()

            Return True
        Catch err As OracleException
            _ErrorMsg = CType(_Connection, claOraConnection).SetErrorMsg(err)

            Return False
        Catch err As Exception
            _ErrorMsg = err.Message

            Return False
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Add  parameter in the List. parms use to fill the command
    ''' </summary>
    ''' <param name="Name">Name off the parameter</param>
    ''' <param name="Column">Column to build parameters</param>
    ''' <param name="Type">Type of the parameters</param>
    ''' <param name="Original">Use the original version of the row</param>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub AddParameter(ByVal Name As String, _
                                      ByVal Column As String, _
                                      ByVal Type As eDataType, _
                                      Optional ByVal Original As Boolean = False)
        Dim Param As New OracleParameter

        ' Named like the command parameters: trimmed, lower case and without '@', while the
        ' _ValParameters key keeps the '@'.
        Param.ParameterName = Name.Trim.ToLower.Replace("@", "")
        Param.OracleType = claOraConnection.OracleDataType(Type)
        Param.SourceColumn = Column.Trim
        Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))

        ' No size is set here, whereas claOraCommand.AddParameter calls Set_size_Parameter.
        _oOracleCommand.Parameters.Add(Param)

        ' The parameter starts with an empty string, and a name that repeats after lower-casing is
        ' rejected by the dictionary's Add.
        _ValParameters.Add(Name.Trim.ToLower, "")
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Read the row
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function Read() As Boolean
        ' The reader starts before the first row, so Read must return True before any getter is
        ' used; it returns False once the rows run out.
        Return _oOracleDataReader.Read
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Next Results
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function NextResult() As Boolean
        ' Moves to the next result set when the command returns more than one, positioned before
        ' its first row.
        Return _oOracleDataReader.NextResult
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Close the data reader
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub Close()
        ' Does nothing if ExecuteReader never succeeded; the connection itself is not closed here.
        If Not _oOracleDataReader Is Nothing Then _oOracleDataReader.Close()
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' IsDBNull
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function IsDBNull(ByVal i As Integer) As Boolean
        ' An index at or past FieldCount counts as null, so callers can probe optional trailing
        ' columns; a negative index still goes to the provider reader.
        If i >= _oOracleDataReader.FieldCount Then Return True

        Return _oOracleDataReader.IsDBNull(i)
    End Function


    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the byte value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetByte(ByVal i As Integer) As Byte
        ' Example: with three columns, GetByte(3) returns 0 without touching the provider, and a
        ' DBNull in column 1 also gives 0, so a stored zero and a missing value look the same.
        If i >= _oOracleDataReader.FieldCount Then Return 0
        If _oOracleDataReader.IsDBNull(i) Then Return 0

        Return _oOracleDataReader.GetByte(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Retrun the short value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetInt16(ByVal i As Integer) As Short
        If i >= _oOracleDataReader.FieldCount Then Return 0
        If _oOracleDataReader.IsDBNull(i) Then Return 0

        Return _oOracleDataReader.GetInt16(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the integer value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetInt32(ByVal i As Integer) As Integer
        If i >= _oOracleDataReader.FieldCount Then Return 0
        If _oOracleDataReader.IsDBNull(i) Then Return 0

        Return _oOracleDataReader.GetInt32(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the long value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetInt64(ByVal i As Integer) As Long
        If i >= _oOracleDataReader.FieldCount Then Return 0
        If _oOracleDataReader.IsDBNull(i) Then Return 0

        Return _oOracleDataReader.GetInt64(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the string value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetString(ByVal i As Integer) As String
        ' A null or missing column comes back as an empty string, so callers need no null check
        ' before string operations.
        If i >= _oOracleDataReader.FieldCount Then Return ""
        If _oOracleDataReader.IsDBNull(i) Then Return ""

        Return _oOracleDataReader.GetString(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the boolean value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetBoolean(ByVal i As Integer) As Boolean
        If i >= _oOracleDataReader.FieldCount Then Return False
        If _oOracleDataReader.IsDBNull(i) Then Return False

        ' CBool converts whatever the column holds, so a Number 0 gives False and any other number
        ' gives True.
        Return CBool(_oOracleDataReader.GetValue(i))
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the Decimal value
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetDecimal(ByVal i As Integer) As Decimal
        If i >= _oOracleDataReader.FieldCount Then Return 0
        If _oOracleDataReader.IsDBNull(i) Then Return 0

        Return _oOracleDataReader.GetDecimal(i)
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Return the DateTime Value 
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function GetDateTime(ByVal i As Integer) As Date
        ' Nothing for a Date is the default DateTime, midnight on 1 January of year 1, which
        ' callers can test for instead of null.
        If i >= _oOracleDataReader.FieldCount Then Return Nothing
        If _oOracleDataReader.IsDBNull(i) Then Return Nothing

        Return _oOracleDataReader.GetDateTime(i)
    End Function


End Class
