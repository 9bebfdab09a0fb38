' =====================================================================================================
' STAND-IN FOR MICROSOFT SQL SERVER (test and development use only; not SQL Server, not a database).
' A small TDS 7.4 listener that answers what Mono's System.Data.SqlClient sends (PRELOGIN
' without encryption, LOGIN7 with a SQL login, SQL batches, RPC with sp_executesql and procedure calls,
' transaction manager requests, attention) and hands the work to SQLite through Microsoft.Data.Sqlite:
' one SQLite file per database (<name>.sqlite) in the data folder, master and msdb among them. T-SQL is
' rewritten for SQLite (TSql.vb), T-SQL functions are registered on each connection (Fonctions.vb), and
' the system procedures the project calls answer from the SQLite files (Procedures.vb).
' Also handled: IF/ELSE, BEGIN...END, DECLARE and SET of variables, EXEC sp_executesql, scalar CREATE
' FUNCTION (RETURN expression), KILL, sys.databases/objects, INFORMATION_SCHEMA.TABLES/COLUMNS, and for
' the index reorganisation batch (Boucles.vb) table variables, static cursors, WHILE/BREAK, SELECT @v =.
' Not handled (the client gets a SQL Server error): #temp tables.
' Logins: sa is open; a login added by sp_addlogin must give its password. STANDIN_TRACE=1 traces SQL.
' Listens on 127.0.0.1 and on the addresses the machine's name resolves to. Given an instance name, it
' answers the SQL Server Browser's instance lookup for MACHINE\INSTANCE (Navigateur.vb).
' Usage: dotnet SqlServerStandIn.dll PORT DATA_FOLDER [INSTANCE]
' =====================================================================================================
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.Data.Sqlite

Public Class claServeur

    Public Shared Dossier As String
    Public Shared ReadOnly Sessions As New List(Of claSession)
    Public Const ctExtension As String = ".sqlite"
    ''' <summary>STANDIN_TRACE=1 : chaque instruction SQLite et le type de chaque colonne sur la sortie d'erreur.</summary>
    Public Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("STANDIN_TRACE") = "1"

    Public Shared Function Main(ByVal p_Args As String()) As Integer
        If p_Args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServerStandIn PORT DATA_FOLDER [INSTANCE]")
            Return 1
        End If
        Dossier = Path.GetFullPath(p_Args(1))
        Directory.CreateDirectory(Dossier)
        For Each l_Base In {"master", "msdb"}
            If Fichier(l_Base) Is Nothing Then CreerBase(l_Base)
        Next
        Using c As SqliteConnection = Connexion(Fichier("master"), Nothing)
            Using cmd = c.CreateCommand
                cmd.CommandText = "CREATE TABLE IF NOT EXISTS stand_logins (name nvarchar(128) COLLATE NOCASE PRIMARY KEY, password nvarchar(128), roles nvarchar(400) DEFAULT '')"
                cmd.ExecuteNonQuery()
            End Using
        End Using
        ' 127.0.0.1, et là où le nom de la machine se résout, comme une installation
        Dim l_Port As Integer = Integer.Parse(p_Args(0))
        Dim l_Adresses As New List(Of IPAddress) From {IPAddress.Loopback}
        l_Adresses.AddRange(Dns.GetHostAddresses(Dns.GetHostName).Where(Function(a) a.AddressFamily = AddressFamily.InterNetwork))
        Dim l_Ecoutes As List(Of TcpListener) = l_Adresses.Distinct.Select(Function(a) New TcpListener(a, l_Port)).ToList
        l_Ecoutes.ForEach(Sub(e) e.Start())
        If p_Args.Length > 2 Then claNavigateur.Demarrer(p_Args(2), l_Port)
        Console.WriteLine("SQL Server stand-in listening on " & String.Join(" ", l_Ecoutes.Select(Function(e) e.LocalEndpoint.ToString)) & If(p_Args.Length > 2, ", instance " & Environment.MachineName & "\" & p_Args(2), "") & ", data in " & Dossier)
        For Each l_Ecoute In l_Ecoutes.Skip(1)
            Dim l_Fil As New Threading.Thread(Sub() Accepter(l_Ecoute))
            l_Fil.IsBackground = True
            l_Fil.Start()
        Next
        Accepter(l_Ecoutes(0))
        Return 0
    End Function

    Private Shared Sub Accepter(ByVal p_Ecoute As TcpListener)
        Do
            Dim l_Client As TcpClient = p_Ecoute.AcceptTcpClient()
            l_Client.NoDelay = True
            Dim l_Session As New claSession(l_Client)
            Dim l_Fil As New Threading.Thread(AddressOf l_Session.Executer)
            l_Fil.IsBackground = True
            l_Fil.Start()
        Loop
    End Sub

    ''' <summary>Fichier SQLite d'une base (nom sans tenir compte de la casse), Nothing si elle n'existe pas.</summary>
    Public Shared Function Fichier(ByVal p_Base As String) As String
        For Each f In Directory.GetFiles(Dossier, "*" & ctExtension)
            If String.Equals(Path.GetFileNameWithoutExtension(f), p_Base, StringComparison.OrdinalIgnoreCase) Then Return f
        Next
        Return Nothing
    End Function

    Public Shared Function Bases() As List(Of String)
        Return Directory.GetFiles(Dossier, "*" & ctExtension).Select(Function(f) Path.GetFileNameWithoutExtension(f)).OrderBy(Function(n) n, StringComparer.OrdinalIgnoreCase).ToList
    End Function

    Public Shared Function CreerBase(ByVal p_Base As String) As String
        Dim l_Fichier As String = Path.Combine(Dossier, p_Base & ctExtension)
        ' WAL : les lecteurs des autres sessions ne bloquent pas l'écriture, ni l'inverse.
        Using c As SqliteConnection = Connexion(l_Fichier, Nothing), cmd = c.CreateCommand
            cmd.CommandText = "PRAGMA journal_mode = WAL"
            cmd.ExecuteNonQuery()
        End Using
        Return l_Fichier
    End Function

    Public Shared Function Connexion(ByVal p_Fichier As String, ByVal p_Session As claSession) As SqliteConnection
        Dim c As New SqliteConnection("Data Source=" & p_Fichier & ";Pooling=False;Default Timeout=30")
        c.Open()
        If p_Session IsNot Nothing Then claFonctions.Enregistrer(c, p_Session)
        Return c
    End Function

    ''' <summary>Un login enregistré par sp_addlogin doit donner son mot de passe ; sa est toujours ouvert.</summary>
    Public Shared Function VerifierLogin(ByVal p_Nom As String, ByVal p_MotDePasse As String) As Boolean
        Using c As SqliteConnection = Connexion(Fichier("master"), Nothing)
            Using cmd = c.CreateCommand
                cmd.CommandText = "SELECT password FROM stand_logins WHERE name = @n"
                cmd.Parameters.AddWithValue("@n", p_Nom)
                Dim l_Res As Object = cmd.ExecuteScalar
                If l_Res Is Nothing Then Return String.Equals(p_Nom, "sa", StringComparison.OrdinalIgnoreCase)
                Return CStr(l_Res) = p_MotDePasse
            End Using
        End Using
    End Function

    ''' <summary>Message SQLite traduit en erreur SQL Server de même sens.</summary>
    Public Shared Function ErreurSqlite(ByVal ex As SqliteException) As claErreurSql
        Dim m As String = ex.Message
        Dim l_Detail As String = If(m.Contains("'"), m.Substring(m.IndexOf("'"c)), m)
        Dim l_Apres As Func(Of String, String) = Function(p) If(m.Contains(p), m.Substring(m.IndexOf(p) + p.Length).Trim.TrimEnd("."c, "'"c), "")
        If m.Contains("UNIQUE constraint failed") Then Return New claErreurSql(2627, "Violation of PRIMARY KEY constraint. Cannot insert duplicate key (" & l_Apres("UNIQUE constraint failed:") & ").", 14)
        If m.Contains("NOT NULL constraint failed") Then Return New claErreurSql(515, "Cannot insert the value NULL into column '" & l_Apres("NOT NULL constraint failed:") & "'; column does not allow nulls. INSERT fails.")
        If m.Contains("FOREIGN KEY constraint failed") Then Return New claErreurSql(547, "The statement conflicted with a FOREIGN KEY constraint.")
        If m.Contains("no such table") Then Return New claErreurSql(208, "Invalid object name '" & l_Apres("no such table:") & "'.")
        If m.Contains("no such column") Then Return New claErreurSql(207, "Invalid column name '" & l_Apres("no such column:") & "'.")
        If m.Contains("duplicate column name") Then Return New claErreurSql(2705, "Column names in each table must be unique. Column name '" & l_Apres("duplicate column name:") & "' is specified more than once.")
        If m.Contains("already exists") Then Return New claErreurSql(2714, "There is already an object named " & l_Detail.Replace(" already exists", "") & " in the database.")
        If m.Contains("syntax error") Then Return New claErreurSql(102, "Incorrect syntax near " & l_Apres("near").Replace(": syntax error", "") & ".", 15)
        If m.Contains("no such function") Then Return New claErreurSql(195, "'" & l_Apres("no such function:") & "' is not a recognized built-in function name.", 15)
        If m.Contains("database is locked") Then Return New claErreurSql(1222, "Lock request time out period exceeded.")
        Return New claErreurSql(50000, m.Replace("SQLite Error", "Error"))
    End Function

End Class
