' Wraps an OdbcCommand in two classes: claODBCReader runs a query and returns its rows through
' typed getters, and claODBCCommand runs scalar and non-query statements. Both take their
' OdbcConnection and any pending transaction from a claODBCConnection. Both declare named
' parameters through AddParameter. On the first execution they pass the SQL and the declared
' parameters to the connection's ExtractParameters, which rewrites each @name as an ODBC ?
' placeholder and builds the parameter list. Later executions skip that parsing and only copy the
' current values in _ValParameters onto the matching parameters. A failure returns False and puts
' the text in _ErrorMsg instead of throwing.
Option Explicit On

Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Collections

Public Class claODBCReader
    Inherits claDataReader

    ''' <summary>
    ''' Set only by a successful ExecuteReader; Item, HasRows, Read, NextResult and the typed
    ''' getters all use it, so they need that call to have succeeded first.
    ''' </summary>
    Private _oODBCDataReader As OdbcDataReader
    Private _oODBCCommand As OdbcCommand
    Private _ParametersOK As Boolean = False

    'Expose la requete SQL 
    Public Overrides Property CommandText() As String
        Get
            CommandText = _oODBCCommand.CommandText
        End Get
        Set(ByVal Value As String)
            ' Must be set, with its @names, before the first ExecuteReader, which replaces it with
            ' the placeholder form.
            _oODBCCommand.CommandText = Value
        End Set
    End Property

    ''' <summary>
    ''' The index goes straight to the underlying reader with no range or null check, unlike the
    ''' typed getters below.
    ''' </summary>
    Public Overrides ReadOnly Property Item(ByVal i As Integer) As Object
        Get
            Return _oODBCDataReader.Item(i)
        End Get
    End Property

    Public Overrides ReadOnly Property HasRows() As Boolean
        Get
            Return _oODBCDataReader.HasRows
        End Get
    End Property

    Public Sub New(ByVal connection As claODBCConnection)
        MyBase.New()
        _oODBCCommand = New OdbcCommand
        ' The command keeps a reference to the OdbcConnection object the wrapper holds right now;
        ' a later Open on the wrapper creates a new object, which this command does not follow.
        _oODBCCommand.Connection = connection.ODBCConnection
        _Connection = connection

    End Sub

    Public Overrides Function ExecuteReader() As Boolean

        _ErrorMsg = ""

        ' In ADO.NET a command run on a connection with a pending local transaction must carry
        ' that transaction, so it is attached on every call; otherwise it is cleared so a finished
        ' transaction is not reused.
        If _Connection.TransactionStarted Then
            _oODBCCommand.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
        Else
            _oODBCCommand.Transaction = Nothing
        End If

        ' Example: with text "SELECT a FROM t WHERE id=@Id" and an earlier AddParameter("@Id",
        ' ...), extraction rewrites the text to "SELECT a FROM t WHERE id=?" and adds one
        ' parameter named "@id". If a declared parameter does not appear in the text, extraction
        ' fails and the flag stays False.
        If Not _ParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oODBCCommand, _oODBCCommand.CommandText, _BagParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres ODBCReader : " & _oODBCCommand.CommandText
                Return False
            End If
            _ParametersOK = True
        End If

        ' Keys here are the lowercased names stored by AddParameter, and extracted parameters use
        ' the same lowercased form with the @, so they compare equal. A name used twice in the SQL
        ' yields two parameters, and both get the value.
        If _ValParameters.Count > 0 Then
            Dim en As IDictionaryEnumerator
            en = _ValParameters.GetEnumerator
            Do While en.MoveNext
                For Each oParameter As OdbcParameter In _oODBCCommand.Parameters
                    If oParameter.ParameterName = CStr(en.Key) Then oParameter.Value = en.Value
                Next
            Loop
        End If

        ' An OdbcException goes through SetErrorMsg, which gathers every driver error with its
        ' SQLSTATE; any other exception gives only its message.
        Try
            _oODBCDataReader = _oODBCCommand.ExecuteReader
            Return True
        Catch e As OdbcException
            _ErrorMsg = CType(_Connection, claODBCConnection).SetErrorMsg(e)
            Return False
        Catch e As Exception
            _ErrorMsg = e.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Name is trimmed and lowercased so lookups in ExtractParameters ignore case in the SQL. It
    ''' must include the leading @, because the keys looked up there start with it. Adding the same
    ''' name twice makes Hashtable.Add throw, and each value starts as an empty string.
    ''' </summary>
    Public Overrides Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim oBagParameter As New claBagParameter

        oBagParameter.Name = Name.Trim.ToLower
        oBagParameter.type = Type
        oBagParameter.Column = Column.Trim
        oBagParameter.Original = Original

        _BagParameters.Add(oBagParameter.Name, oBagParameter)
        _ValParameters.Add(oBagParameter.Name, "")

    End Sub
    Public Overrides Function Read() As Boolean
        '------------------------------------------------------------------------------
        'Lecture de la ligne suivante
        '------------------------------------------------------------------------------

        Return _oODBCDataReader.Read

    End Function
    Public Overrides Function NextResult() As Boolean
        '------------------------------------------------------------------------------
        'Retourne vrai s'il reste des résultats
        '------------------------------------------------------------------------------

        Return _oODBCDataReader.NextResult

    End Function
    Public Overrides Sub Close()
        '------------------------------------------------------------------------------
        'Fermeture du curseur
        '------------------------------------------------------------------------------

        If Not (_oODBCDataReader Is Nothing) Then
            _oODBCDataReader.Close()
        End If

    End Sub
    ''' <summary>
    ''' An index at or past FieldCount reports True instead of throwing, so callers can ask about
    ''' absent trailing columns; a negative index still goes to the reader.
    ''' </summary>
    Public Overrides Function IsDBNull(ByVal i As Integer) As Boolean
        '------------------------------------------------------------------------------
        'retourne vrai si le champ i est null
        '------------------------------------------------------------------------------

        If i >= _oODBCDataReader.FieldCount Then
            Return True
        End If

        Return _oODBCDataReader.IsDBNull(i)

    End Function

    ''' <summary>
    ''' Each typed getter below follows the same rule: an index past the last column, or a DBNull
    ''' field, returns the type's default (0 here) instead of raising an exception.
    ''' </summary>
    Public Overrides Function GetByte(ByVal i As Integer) As Byte
        '------------------------------------------------------------------------------
        'retourne une valeur type byte
        '------------------------------------------------------------------------------

        If i >= _oODBCDataReader.FieldCount Then
            Return CByte(0)
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return CByte(0)
        End If

        Return _oODBCDataReader.GetByte(i)

    End Function
    Public Overrides Function GetInt16(ByVal i As Integer) As Short
        '------------------------------------------------------------------------------
        'retourne une valeur type Int16
        '------------------------------------------------------------------------------

        If i >= _oODBCDataReader.FieldCount Then
            Return 0
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return 0
        End If

        Return _oODBCDataReader.GetInt16(i)

    End Function

    ''' <summary>
    ''' Reads through GetValue and CInt, so a column the driver returns as another numeric type, or
    ''' as numeric text, is converted instead of rejected; fractions round to even, for example 2.5
    ''' gives 2 and 3.5 gives 4.
    ''' </summary>
    Public Overrides Function GetInt32(ByVal i As Integer) As Integer
        '------------------------------------------------------------------------------
        'retourne une valeur type Int32
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return 0
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return 0
        End If

        Dim oVal As Object = _oODBCDataReader.GetValue(i)
        If TypeOf oVal Is System.Int32 Then
            Return CInt(oVal)
        Else
            Return CInt(oVal)
        End If

    End Function
    Public Overrides Function GetInt64(ByVal i As Integer) As Long
        '------------------------------------------------------------------------------
        'retourne une valeur type Int64
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return 0
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return 0
        End If

        Return _oODBCDataReader.GetInt64(i)

    End Function
    ''' <summary>
    ''' A NULL column and a missing column both come back as an empty string, which callers cannot
    ''' tell apart from a stored empty value.
    ''' </summary>
    Public Overrides Function GetString(ByVal i As Integer) As String
        '------------------------------------------------------------------------------
        'retourne une valeur type String
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return ""
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return ""
        End If

        Return _oODBCDataReader.GetString(i)

    End Function
    Public Overrides Function GetBoolean(ByVal i As Integer) As Boolean
        '------------------------------------------------------------------------------
        'retourne une valeur type Boolean
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return CBool(0)
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return CBool(0)
        End If

        Return _oODBCDataReader.GetBoolean(i)

    End Function
    Public Overrides Function GetDecimal(ByVal i As Integer) As Decimal
        '------------------------------------------------------------------------------
        'retourne une valeur type Decimal
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return 0
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return 0
        End If

        Return _oODBCDataReader.GetDecimal(i)

    End Function
    ''' <summary>
    ''' Nothing for a Date is its default value, DateTime.MinValue, which is what callers get for a
    ''' missing or NULL column.
    ''' </summary>
    Public Overrides Function GetDateTime(ByVal i As Integer) As Date
        '------------------------------------------------------------------------------
        'retourne une valeur type Date
        '------------------------------------------------------------------------------
        If i >= _oODBCDataReader.FieldCount Then
            Return Nothing
        End If
        If _oODBCDataReader.IsDBNull(i) Then
            Return Nothing
        End If

        Return _oODBCDataReader.GetDateTime(i)

    End Function
End Class

'---------------------------------------------------------------------------------------------
Public Class claODBCCommand
    Inherits claDataCommand

    ''' <summary>
    ''' Same lifecycle as the reader's command: it is bound to the wrapper's connection at
    ''' construction, and its text is rewritten in place on the first execution.
    ''' </summary>
    Private _oodbcCommand As OdbcCommand
    Private _ParametersOK As Boolean = False

    Public Sub New(ByVal Connection As claODBCConnection)
        MyBase.New(Connection)
        _oodbcCommand = New OdbcCommand
        _oodbcCommand.Connection = Connection.ODBCConnection
        ' CommandTimeout is in seconds, so this gives 300 seconds; the reader class keeps the
        ' provider default.
        _oodbcCommand.CommandTimeout = 5 * 60 ' 5 minutes
        _Connection = Connection

    End Sub

    'Expose la requete SQL 
    Public Overrides Property CommandText() As String
        Get
            CommandText = _oodbcCommand.CommandText
        End Get
        Set(ByVal Value As String)
            _oodbcCommand.CommandText = Value
        End Set
    End Property
    ''' <summary>
    ''' Same rules as the reader's AddParameter: keys are trimmed and lowercased and must carry the
    ''' @ prefix, and each value starts as an empty string.
    ''' </summary>
    Public Overrides Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

        Dim oBagParameter As New claBagParameter

        oBagParameter.Name = Name.Trim.ToLower
        oBagParameter.type = Type
        oBagParameter.Column = Column.Trim
        oBagParameter.Original = Original

        _BagParameters.Add(oBagParameter.Name, oBagParameter)
        _ValParameters.Add(oBagParameter.Name, "")

    End Sub

    Public Overrides Function ExecuteScalar() As Boolean
        '------------------------------------------------------------------------------
        'Execute une requete "scalar"
        '------------------------------------------------------------------------------

        _ErrorMsg = ""
        ' _Result and _RowCount are reset first so a failed call leaves no value from an earlier
        ' run; _RowCount stays -1 for a scalar query.
        _Result = Nothing
        _RowCount = -1
        If _Connection.TransactionStarted Then
            _oodbcCommand.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
        Else
            _oodbcCommand.Transaction = Nothing
        End If

        If Not _ParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oodbcCommand, _oodbcCommand.CommandText, _BagParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres ODBCCommand : " & _oodbcCommand.CommandText
                Return False
            End If
            _ParametersOK = True
        End If

        If _ValParameters.Count > 0 Then
            Dim en As IDictionaryEnumerator
            en = _ValParameters.GetEnumerator
            Do While en.MoveNext
                For Each oParameter As OdbcParameter In _oodbcCommand.Parameters
                    If oParameter.ParameterName = CStr(en.Key) Then oParameter.Value = en.Value
                Next
            Loop
        End If

        Try
            ' ExecuteScalar returns the first column of the first row, Nothing when no row comes
            ' back, and DBNull.Value for a NULL cell; callers read it from _Result.
            _Result = _oodbcCommand.ExecuteScalar()
            Return True
        Catch e As OdbcException
            _ErrorMsg = CType(_Connection, claODBCConnection).SetErrorMsg(e)
            Return False
        Catch e As Exception
            _ErrorMsg = e.Message
            Return False
        End Try

    End Function
    Public Overrides Function ExecuteNonQuery() As Boolean
        '------------------------------------------------------------------------------
        'Execute une requete "nonquery"
        '------------------------------------------------------------------------------

        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1
        If _Connection.TransactionStarted Then
            _oodbcCommand.Transaction = CType(_Connection, claODBCConnection).ODBCTransaction
        Else
            _oodbcCommand.Transaction = Nothing
        End If

        ' Parsing happens once per instance: if CommandText is set again after this, the flag
        ' stays True and the new text runs without @name rewriting.
        If Not _ParametersOK Then
            If Not CType(_Connection, claODBCConnection).ExtractParameters(_oodbcCommand, _oodbcCommand.CommandText, _BagParameters) Then
                _ErrorMsg = "[Internal Error] extraction des parametres ODBCCommand : " & _oodbcCommand.CommandText
                Return False
            End If
            _ParametersOK = True
        End If

        If _ValParameters.Count > 0 Then
            Dim en As IDictionaryEnumerator
            en = _ValParameters.GetEnumerator
            Do While en.MoveNext
                For Each oParameter As OdbcParameter In _oodbcCommand.Parameters
                    If oParameter.ParameterName = CStr(en.Key) Then oParameter.Value = en.Value
                Next
            Loop
        End If

        Try
            ' _RowCount gets the count of affected rows reported by the provider.
            _RowCount = _oodbcCommand.ExecuteNonQuery()
            Return True
        Catch e As OdbcException
            _ErrorMsg = CType(_Connection, claODBCConnection).SetErrorMsg(e)
            Return False
        Catch e As Exception
            _ErrorMsg = e.Message
            Return False
        End Try

    End Function
End Class
