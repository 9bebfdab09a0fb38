' Holds one Oracle connection and at most one transaction for the data layer, exposing the
' provider objects so claOraCommand and claOraReader can bind to them. Open builds the connection
' string from the stored data source and credentials and replaces any previous connection.
' BeginTransaction, Commit and Rollback keep _TransactionStarted in step with _oOracleTransaction,
' and the command classes read that flag on every execution to decide whether to enlist. Failures
' return False with the text in _ErrorMsg, formatted by SetErrorMsg for Oracle errors. The shared
' type table and Set_size_Parameter supply the type and size rules used when parameters are built.
Imports System.Data
Imports System.Data.OracleClient

Public Class claOraConnection
    Inherits claDataConnection

    Private _oOracleConnection As OracleConnection
    Private _oOracleTransaction As OracleTransaction

    ''' <summary>
    ''' Indexed by the numeric eDataType value: 0 is NVarChar, 1 DateTime, 2 to 8 Number, 9 NClob,
    ''' 10 Blob and 11 IntervalDayToSecond, so a value of 12 or more throws IndexOutOfRangeException
    ''' in AddParameter.
    ''' </summary>
    Public Shared OracleDataType() As OracleType = New OracleType() {System.Data.OracleClient.OracleType.NVarChar, _
                                                                     System.Data.OracleClient.OracleType.DateTime, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.Number, _
                                                                     System.Data.OracleClient.OracleType.NClob, _
                                                                     System.Data.OracleClient.OracleType.Blob, _
                                                                     System.Data.OracleClient.OracleType.IntervalDayToSecond}
    Public ReadOnly Property OracleConnection() As OracleConnection
        Get
            Return _oOracleConnection
        End Get
    End Property

    Public ReadOnly Property OracleTransaction() As OracleTransaction
        Get
            Return _oOracleTransaction
        End Get
    End Property
    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Init the class object
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub New()
        _DataProvider = eDataProvider.OracleClient
        _DataEngine = eDataEngine.Oracle
        ' With this default user name, Open takes the credential branch unless the caller clears
        ' _UserId.
        _UserId = "sa"
        _UserPassword = ""

        _DataSourceName = ""
        _DataBaseName = ""
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Open a Data connection
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function Open() As Boolean
        ' Any connection not yet closed is closed before a new object replaces it, so commands
        ' created from the old OracleConnection keep a reference to a closed connection.
        If Not _oOracleConnection Is Nothing AndAlso _oOracleConnection.State <> ConnectionState.Closed Then
            'Connection already opens
            _oOracleConnection.Close()
        End If

        'create Oracle connection
        _oOracleConnection = New OracleConnection()
        ' A new connection cannot carry the old transaction, so the flag is reset.
        _TransactionStarted = False

        ' A non-empty user name selects name and password login; an empty one writes a connection
        ' string with Integrated Security=yes and no credentials.
        If _UserId.Length > 0 Then
            ' The builder quotes values that contain separators, so a password holding ';' cannot
            ' split the string.
            Dim oBuilder As New Common.DbConnectionStringBuilder
            oBuilder("Data Source") = _DataSourceName
            oBuilder("User ID") = _UserId
            oBuilder("Password") = _UserPassword
            oBuilder("Integrated Security") = "no"
            _oOracleConnection.ConnectionString = oBuilder.ConnectionString
        Else
            _oOracleConnection.ConnectionString = "Data Source=" & _DataSourceName & ";Integrated Security=yes;"
        End If

        Try
            _oOracleConnection.Open()

            Return True
        Catch err As OracleException
            ' The connection is dropped on failure, so IsReady returns False and a later Open
            ' starts fresh.
            _oOracleConnection = Nothing
            _ErrorMsg = SetErrorMsg(err)
            Return False
        Catch err As Exception
            _oOracleConnection = Nothing
            _ErrorMsg = err.Message
            Return False
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Close a Data connection
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub Close()
        If Not _oOracleConnection Is Nothing Then
            ' The object is kept after closing, so IsReady reports False through its State, and a
            ' later Open skips closing it and simply creates a new one.
            _oOracleConnection.Close()
            _TransactionStarted = False
        End If
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' return if the connection is Opened
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function IsReady() As Boolean
        If _oOracleConnection Is Nothing Then Return False

        Return _oOracleConnection.State = ConnectionState.Open
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Begin a new transaction
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function BeginTransaction() As Boolean
        ' Only one transaction at a time is tracked; a second call is refused with an error
        ' instead of nesting.
        If _TransactionStarted Then
            _ErrorMsg = "Internal Error - Try to Start a Transaction Already Running"

            Return False
        End If


        Try
            ' The flag is set only after BeginTransaction succeeds, so a failure leaves no
            ' transaction marked as running; with no open connection, the resulting
            ' NullReferenceException lands in the general handler.
            _oOracleTransaction = _oOracleConnection.BeginTransaction
            _TransactionStarted = True

            Return True
        Catch err As OracleException
            _ErrorMsg = SetErrorMsg(err)

            Return False
        Catch err As Exception
            _ErrorMsg = err.Message

            Return False
        End Try

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Commit the transaction
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Function Commit() As Boolean
        If Not _TransactionStarted Then
            _ErrorMsg = "Internal Error - Try to Commit a Transaction not Running"

            Return False
        End If

        Try

            _oOracleTransaction.Commit()
            ' The flag is cleared only once Commit has succeeded.
            _TransactionStarted = False
            Return True

        Catch err As OracleException
            _ErrorMsg = SetErrorMsg(err)
            ' If the commit fails, a rollback is tried and the flag is cleared so BeginTransaction
            ' can run again. _ErrorMsg keeps the commit error.
            _TransactionStarted = False
            Try
                _oOracleTransaction.Rollback()
            Catch
            End Try
            Return False
        Catch err As Exception
            _ErrorMsg = err.Message
            _TransactionStarted = False
            Try
                _oOracleTransaction.Rollback()
            Catch
            End Try
            Return False
        End Try
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Rollback the transaction
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Overrides Sub Rollback()
        If Not _TransactionStarted Then
            Exit Sub
        End If

        ' An exception from Rollback is not caught here, and because the flag is cleared
        ' afterwards, _TransactionStarted then stays True.
        _oOracleTransaction.Rollback()
        _TransactionStarted = False
    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Get the formated message from the SO
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Function SetErrorMsg(ByVal e As OracleException) As String
        ' Joins the provider message, a CRLF, and a 'Code    : ' line carrying the Oracle error
        ' number.
        Dim sErrorMsg As String = e.Message & ControlChars.CrLf & "Code    : " & e.Code

        Return sErrorMsg
    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Set the sze according to the type
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Public Sub Set_size_Parameter(ByRef p_OracleParam As OracleParameter)
        ' NClob parameters get a size of 4000 and NVarChar parameters 256; every other type is
        ' left as it was.
        Select Case p_OracleParam.OracleType
            Case OracleType.NClob
                p_OracleParam.Size = 4000
            Case OracleType.NVarChar
                p_OracleParam.Size = 256
        End Select
    End Sub
End Class
