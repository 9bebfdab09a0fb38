' Wraps an OracleClient command so callers can write SQL with @name placeholders, register
' parameters by name, and run either a scalar query or a non-query against a claOraConnection.
' AddParameter builds the provider parameter and records its lower-cased name in _ValParameters
' with an empty value. Each execute call then copies those values into the provider parameters,
' attaches the connection's current transaction if one is started, and runs the command. It
' reports success as a Boolean, keeps the outcome in _Result or _RowCount, and puts any error text
' in _ErrorMsg instead of throwing.
Imports System.Data
Imports System.Data.OracleClient

Public Class claOraCommand
    Inherits claDataCommand

    Private _oOracleCommand As OracleCommand

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Init the class object
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New(ByVal Connection As claOraConnection)
        MyBase.New(Connection)

        ' The connection's OracleConnection object is read once here, so the connection must be
        ' opened before the command is built; a later Open creates a new OracleConnection that
        ' this command never sees.
        _oOracleCommand = New OracleCommand()
        _oOracleCommand.Connection = Connection.OracleConnection
        _oOracleCommand.CommandTimeout = 900
        _Connection = Connection
    End Sub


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
            ' Every '@' becomes ':', turning @name placeholders into Oracle bind markers, e.g.
            ' 'WHERE id = @Id' becomes 'WHERE id = :Id'; an '@' inside a string literal is
            ' converted too.
            _oOracleCommand.CommandText = Value.Replace("@", ":")
        End Set
    End Property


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

        ' The provider parameter is named in lower case without '@', while the _ValParameters key
        ' keeps the '@'; the execute methods strip '@' from the key again so both names match,
        ' e.g. ' @Id ' gives parameter 'id' and key '@id'.
        Param.ParameterName = Name.Trim.ToLower.Replace("@", "")
        ' The numeric value of Type indexes the shared OracleDataType table, so the eDataType
        ' order must line up with that table's entries.
        Param.OracleType = claOraConnection.OracleDataType(Type)
        Param.SourceColumn = Column.Trim
        ' Selects whether the Original or the Current DataRowVersion of SourceColumn supplies the
        ' value when the command is fed from a DataRow.
        Param.SourceVersion = CInt(IIf(Original, DataRowVersion.Original, DataRowVersion.Current))

        CType(_Connection, claOraConnection).Set_size_Parameter(Param)
        _oOracleCommand.Parameters.Add(Param)

        ' Every parameter starts with an empty string until a value is stored under this key;
        ' names that differ only by case, such as '@Id' and '@ID', give the same key, which the
        ' dictionary's Add rejects.
        _ValParameters.Add(Name.Trim.ToLower, "")
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Execute in base the scalar from the command
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function ExecuteScalar() As Boolean
        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1

        ' The transaction is looked up on every call, so a command built before BeginTransaction
        ' still joins it, and one run after Commit or Rollback is detached again.
        If _Connection.TransactionStarted Then
            _oOracleCommand.Transaction = CType(_Connection, claOraConnection).OracleTransaction
        Else
            _oOracleCommand.Transaction = Nothing
        End If

        If _ValParameters.Count > 0 Then
            Dim e As IDictionaryEnumerator = _ValParameters.GetEnumerator()

            While e.MoveNext
                _oOracleCommand.Parameters.Item(e.Key.Replace("@", "")).value = e.Value
            End While
        End If

        Try
            ' The first column of the first row is kept in _Result; _RowCount stays -1 because a
            ' scalar has no row count.
            _Result = _oOracleCommand.ExecuteScalar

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
    ''' Execute in base the command
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function ExecuteNonQuery() As Boolean
        Dim sParamName As String
        Dim eDBType As eDataContext

        _ErrorMsg = ""
        _Result = Nothing
        _RowCount = -1

        If _Connection.TransactionStarted Then
            _oOracleCommand.Transaction = CType(_Connection, claOraConnection).OracleTransaction
        Else
            _oOracleCommand.Transaction = Nothing
        End If

        If _ValParameters.Count > 0 Then
            Dim e As IDictionaryEnumerator = _ValParameters.GetEnumerator()

            While e.MoveNext
                sParamName = e.Key.Replace("@", "")

                ' Only non-empty strings pass through unchanged: '' is sent as a single space,
                ' while DBNull, numbers and dates are copied as they are, so a parameter never
                ' given a value goes out as ' ' here.
                If TypeOf e.Value Is String AndAlso Not IsDBNull(e.Value) Then
                    If e.Value.ToString.Length = 0 Then
                        ' Solution si le champ est Vide et qu'on insert dans une col AllowDBNull = False 
                        _oOracleCommand.Parameters.Item(sParamName).value = " "
                    Else
                        _oOracleCommand.Parameters.Item(sParamName).value = e.Value
                    End If
                Else
                    _oOracleCommand.Parameters.Item(sParamName).value = e.Value
                End If

                eDBType = CType(_Connection, claOraConnection).DataContext

                ' Only in the PrileZa context, every "€" in a string value is replaced by
                ' Chr(&HC7). This runs after the empty-string substitution, so a lone space is
                ' left as it is.
                If eDBType = eDataContext.PrileZa AndAlso TypeOf _oOracleCommand.Parameters.Item(sParamName).value Is String AndAlso Not IsDBNull(_oOracleCommand.Parameters.Item(sParamName).value) Then
                    _oOracleCommand.Parameters.Item(sParamName).value = _oOracleCommand.Parameters.Item(sParamName).value.ToString.Replace("€", Chr(&HC7))
                End If
            End While
        End If

        Try
            ' The number of affected rows is kept in _RowCount; on failure it stays at -1.
            _RowCount = _oOracleCommand.ExecuteNonQuery

            Return True
        Catch err As OracleException
            _ErrorMsg = CType(_Connection, claOraConnection).SetErrorMsg(err)

            Return False
        Catch err As Exception
            _ErrorMsg = err.Message

            Return False
        End Try
    End Function
End Class
