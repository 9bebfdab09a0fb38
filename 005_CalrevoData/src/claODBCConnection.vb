' Manages one ODBC connection and its local transaction, and provides the helpers that the ODBC
' command and reader classes call before they run. Open builds the connection string either from a
' DSN or from a driver name plus host, server, service and protocol keys, and replaces any earlier
' OdbcConnection. BeginTransaction, Commit and Rollback keep _TransactionStarted in step with the
' OdbcTransaction that commands attach. ExtractParameters turns @name markers into ? placeholders
' and creates typed OdbcParameter objects. Errors come back as False, with the text in _ErrorMsg.
Option Explicit On 

Imports System
Imports System.Data
Imports System.Data.Odbc
Imports System.Collections

Public Class claODBCConnection
    Inherits claDataConnection

    Private _oODBCConnection As OdbcConnection
    ''' <summary>
    ''' Valid only while _TransactionStarted is True; commands read it through ODBCTransaction each
    ''' time they run.
    ''' </summary>
    Private _oODBCTransaction As OdbcTransaction

    '---------------------------------------------------------------------------------------
    ' Table de convertion du type ODBC en type base de données interne
    '---------------------------------------------------------------------------------------
    Public Shared ODBCDataType() As OdbcType = { _
        OdbcType.NVarChar _
        , OdbcType.DateTime _
        , OdbcType.SmallInt _
        , OdbcType.SmallInt _
        , OdbcType.SmallInt _
        , OdbcType.Int _
        , OdbcType.Decimal _
        , OdbcType.Decimal _
        , OdbcType.Decimal _
        , OdbcType.Text _
        , OdbcType.Binary _
        , OdbcType.Time}

    'Expose de façon publique L'objet Connexion et la Transaction
    Public ReadOnly Property ODBCConnection() As System.Data.Odbc.OdbcConnection
        Get
            ODBCConnection = _oODBCConnection
        End Get
    End Property
    Public ReadOnly Property ODBCTransaction() As System.Data.Odbc.OdbcTransaction
        Get
            ODBCTransaction = _oODBCTransaction
        End Get
    End Property

    ''' <summary>
    ''' Clears the DSN, database name and credentials, so Open takes the driver branch unless a DSN
    ''' is set later; the driver, host, server, service and protocol fields are not touched here.
    ''' </summary>
    Public Sub New(ByVal p_DataEngine As eDataEngine)
        MyBase.New()
        _DataProvider = eDataProvider.ODBC
        _DataEngine = p_DataEngine
        _UserId = ""
        _UserPassword = ""
        _DataSourceName = ""
        _DataBaseName = ""
    End Sub

    ''' <summary>
    ''' Always drops any existing OdbcConnection, creates a new one and resets _TransactionStarted.
    ''' Command and reader objects built before this still refer to the old object.
    ''' </summary>
    Public Overrides Function Open() As Boolean
        '------------------------------------------------------------------------------
        'Ouverture de la connexion au serveur de base de données
        '------------------------------------------------------------------------------
        If Not (_oODBCConnection Is Nothing) Then
            If Not (_oODBCConnection.State = ConnectionState.Closed) Then
                _oODBCConnection.Close()
            End If
        End If

        _oODBCConnection = New OdbcConnection()
        _TransactionStarted = False

        ' A non-empty DSN takes priority: the driver, host, server, service and protocol fields
        ' are then not used.
        If _DataSourceName.Length > 0 Then

            '-----------------------------------------------------------------------
            'requête avec un DSN creer dans ODBC de window (panneau de config)
            'on n'a pas besoin de specifier le driver
            '-----------------------------------------------------------------------
            Dim oBuilder As New OdbcConnectionStringBuilder
            oBuilder.Dsn = _DataSourceName
            oBuilder("DB") = _DataBaseName
            oBuilder("UID") = _UserId
            oBuilder("PWD") = _UserPassword
            _oODBCConnection.ConnectionString = oBuilder.ConnectionString

        Else
            '-----------------------------------------------------------------------
            'ici on fait several choses :
            '     - on utilise le driver selon son nom que l'on trouve dans OdbcInst.ini
            '     - on passe très certainement en mode serveur car peut d'application
            '       utilise l'acces direct a un fichier. on est presque sur d'avoir un
            '       serveur quelquepart
            '-----------------------------------------------------------------------
            Dim oBuilder As New OdbcConnectionStringBuilder
            ' The builder places the driver name in braces, and the trim keeps stray spaces out of
            ' the name the driver manager looks up.
            oBuilder.Driver = Me._DriverName.Trim
            oBuilder("DB") = _DataBaseName
            oBuilder("HOST") = _HostName
            oBuilder("SRVR") = _ServerName
            oBuilder("SERV") = _ServiceName
            oBuilder("PRO") = _ProtocolName
            oBuilder("UID") = _UserId
            oBuilder("PWD") = _UserPassword
            _oODBCConnection.ConnectionString = oBuilder.ConnectionString

        End If

        Try
            _oODBCConnection.Open()
            Return True
        Catch e As OdbcException
            ' Clearing the field on failure makes IsReady return False and Close do nothing until
            ' the next Open.
            _oODBCConnection = Nothing
            _ErrorMsg = SetErrorMsg(e)
            Return False
        Catch e As Exception
            _oODBCConnection = Nothing
            _ErrorMsg = e.Message
            Return False
        End Try

    End Function
    Public Overrides Sub Close()
        '------------------------------------------------------------------------------
        'Fermeture de la connexion au serveur de base de données
        '------------------------------------------------------------------------------
        If Not (_oODBCConnection Is Nothing) Then
            _oODBCConnection.Close()
            ' ADO.NET rolls back a pending local transaction when its connection closes, so the
            ' flag is cleared to match.
            _TransactionStarted = False
        End If

    End Sub
    Public Overrides Function IsReady() As Boolean
        '------------------------------------------------------------------------------
        'Retourne l'Etat de la Connexion au Serveur 
        '------------------------------------------------------------------------------
        If _oODBCConnection Is Nothing Then Return False
        Return (_oODBCConnection.State = ConnectionState.Open)

    End Function
    Public Overrides Function BeginTransaction() As Boolean
        '------------------------------------------------------------------------------
        'Demarre une transaction
        '------------------------------------------------------------------------------
        If _TransactionStarted Then
            ' Only one transaction per connection: a second BeginTransaction fails and leaves the
            ' running one alone. If Open never succeeded, the null connection raises an exception,
            ' which the generic handler turns into False.
            _ErrorMsg = "Internal Error - Try to Start a Transaction Already Running"
            Return False
        End If

        Try
            _oODBCTransaction = _oODBCConnection.BeginTransaction()
            _TransactionStarted = True
            Return True
        Catch e As OdbcException
            _ErrorMsg = SetErrorMsg(e)
            Return False
        Catch e As Exception
            _ErrorMsg = e.Message
            Return False
        End Try

    End Function

    Public Overrides Function Commit() As Boolean
        '------------------------------------------------------------------------------
        ' Commit la transaction 
        '------------------------------------------------------------------------------
        If Not _TransactionStarted Then
            _ErrorMsg = "Internal Error - Try to Commit a Transaction not Running"
            Return False
        End If

        Try
            ' On failure the flag is cleared and a rollback is tried, with its own errors
            ' swallowed, so the flag is False after every Commit call and _ErrorMsg keeps the
            ' commit error.
            _oODBCTransaction.Commit()
            _TransactionStarted = False
            Return True
        Catch e As OdbcException
            _ErrorMsg = SetErrorMsg(e)
            _TransactionStarted = False
            Try
                _oODBCTransaction.Rollback()
            Catch
            End Try
            Return False
        Catch e As Exception
            _ErrorMsg = e.Message
            _TransactionStarted = False
            Try
                _oODBCTransaction.Rollback()
            Catch
            End Try
            Return False
        End Try

    End Function
    Public Overrides Sub Rollback()
        '------------------------------------------------------------------------------
        'Rollback la transaction
        '------------------------------------------------------------------------------
        If _TransactionStarted Then
            ' Unlike Commit, an exception from Rollback reaches the caller, and the flag then
            ' stays True.
            _oODBCTransaction.Rollback()
            _TransactionStarted = False
        End If
    End Sub
    Public Function SetErrorMsg(ByVal e As OdbcException) As String
    '------------------------------------------------------------------------------
    'Genere le message d'erreurs à la suite d'une requête SQL
    '------------------------------------------------------------------------------
    Dim i As Integer
    Dim EMsg As String

        EMsg = ""
        ' Each error adds its message, a line break, "Code    : " and its SQLSTATE, with one more
        ' line break between errors; an exception with no errors gives an empty string.
        For i = 0 To e.Errors.Count - 1
            If i > 0 Then
                EMsg = EMsg & vbCrLf
            End If
            EMsg = EMsg & e.Errors(i).Message & vbCrLf & "Code    : " & e.Errors(i).SQLState
        Next
        Return EMsg

    End Function

    Public Function ExtractParameters(ByRef p_Command As OdbcCommand _
        , ByVal p_SQLText As String _
        , ByVal p_BagParameters As Hashtable) As Boolean

        Dim oBagParameter As claBagParameter
        Dim sKey As String
        Dim sPattern As String
        Dim oParameter As OdbcParameter
        Dim oFound As New Hashtable

        Dim SQLText As String
        Dim ix, iEnd As Integer

        Dim delimiter(15) As Char
        delimiter(0) = " "
        delimiter(1) = ","
        delimiter(2) = ")"
        delimiter(3) = "+"
        delimiter(4) = "-"
        delimiter(5) = "*"
        delimiter(6) = "/"
        delimiter(7) = "%"
        delimiter(8) = "="
        delimiter(9) = "<"
        delimiter(10) = ">"
        delimiter(11) = "!"
        delimiter(12) = ControlChars.Cr
        delimiter(13) = ControlChars.Lf
        delimiter(14) = ControlChars.Tab
        delimiter(15) = ";"c

        SQLText = p_SQLText
        ix = p_SQLText.IndexOf("@")
        Do While ix > -1
            ' With no delimiter after the @, the name runs to the end of the text.
            iEnd = p_SQLText.IndexOfAny(delimiter, ix + 1)
            If iEnd = -1 Then iEnd = p_SQLText.Length

            sPattern = p_SQLText.Substring(ix, iEnd - ix)
            sKey = sPattern.ToLower

            ' An @ token that matches no declared parameter is still replaced by ?, but no
            ' parameter is added for it.
            If p_BagParameters.ContainsKey(sKey) Then
                oBagParameter = CType(p_BagParameters.Item(sKey), claBagParameter)
                oParameter = New OdbcParameter
                oParameter.ParameterName = sKey
                ' The table is indexed by the integer value of eDataType, so its entries must stay
                ' in that enumeration's order.
                oParameter.OdbcType = claODBCConnection.ODBCDataType(CType(oBagParameter.type, Integer))
                oParameter.SourceColumn = oBagParameter.Column
                ' Original chooses the row's original version for source-column mapping, otherwise
                ' the current one; this affects only values taken from a DataRow through
                ' SourceColumn.
                oParameter.SourceVersion = CInt(IIf(oBagParameter.Original, DataRowVersion.Original, DataRowVersion.Current))
                ' on n'ajoute le parametre que si il a ete passer par l'utilisateur
                ' sinon c'est une erreur de prog.
                p_Command.Parameters.Add(oParameter)
                ' oFound records each name once, so a name used twice adds two parameters but
                ' counts once in the check below.
                oFound(sKey) = True
            End If

            ' Changes the first occurrence still left in SQLText, while scan positions come from
            ' the unchanged p_SQLText, so the shorter ? does not shift the indexes.
            SQLText = Replace(SQLText, sPattern, "?", 1, 1)

            ix = p_SQLText.IndexOf("@", ix + 1)
        Loop

        '------------------------------------------------------------------------------------
        'Vérification du nombre de parametres et de paramètres remplacés
        '------------------------------------------------------------------------------------
        If p_BagParameters.Count <> oFound.Count Then
            Return False
        End If

        'Ajout de la requete SQL modifiée
        p_Command.CommandText = SQLText

        Return True

    End Function
End Class
