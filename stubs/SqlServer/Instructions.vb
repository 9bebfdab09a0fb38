Imports System.Data
Imports System.IO
Imports Microsoft.Data.Sqlite

''' <summary>Exécution d'une instruction T-SQL : ordres de serveur et de base, DDL adaptés à SQLite, le reste réécrit.</summary>
Partial Public Class claSession

    Private Shared Function Mot(ByVal j As List(Of claJeton), ByVal i As Integer) As String
        Return If(i < j.Count AndAlso j(i).Genre = eGenreJeton.Mot, j(i).Valeur.ToUpperInvariant, "")
    End Function

    Private Sub ExecuterInstruction(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        Dim k1 As String = Mot(j, 0), k2 As String = Mot(j, 1)
        Dim l_Fait = Sub() w.Done(p_Jeton, 1, 0, 0)
        If Controle(j, p_Params, w, p_Jeton) Then Return
        Select Case k1
            Case "USE"
                Dim l_Ancienne As String = Base
                OuvrirBase(j(1).Valeur)
                w.EnvChangeTexte(1, Base, l_Ancienne)
                w.Message(False, 5701, 0, "Changed database context to '" & Base & "'.")
                l_Fait() : Return
            Case "SET"
                ' Only NOCOUNT changes state here. Any other SET option, such as XACT_ABORT,
                ' DATEFORMAT or ANSI_NULLS, is accepted and answered with DONE but then ignored.
                ' SQL Server applies these options to the session.
                If k2 = "NOCOUNT" Then _NoCount = (Mot(j, 2) = "ON")
                If j.Count > 1 AndAlso j(1).Genre = eGenreJeton.Variable Then Throw New claErreurSql(137, "Must declare the scalar variable """ & j(1).Valeur & """ (variables are not supported by the stand-in).", 15)
                l_Fait() : Return
            Case "BEGIN", "COMMIT", "ROLLBACK"
                If k1 <> "BEGIN" OrElse k2 = "TRAN" OrElse k2 = "TRANSACTION" Then
                    If k1 = "BEGIN" Then Debuter(w) Else Terminer(w, k1 = "COMMIT")
                    l_Fait() : Return
                End If
            Case "PRINT"
                ' Only the token right after PRINT is sent as the message, so PRINT 'a' + @x
                ' prints just the literal. SQL Server evaluates the whole string expression.
                w.Message(False, 0, 0, j(1).Valeur) : l_Fait() : Return
            Case "EXEC", "EXECUTE"
                ExecuterExec(j, p_Params, w, p_Jeton) : Return
            Case "DBCC"
                Dbcc(j, w, p_Jeton) : Return
            Case "BACKUP", "RESTORE"
                Sauvegarde(j, w) : l_Fait() : Return
            Case "KILL"
                Dim l_Spid As Integer = CInt(Val(j(1).Valeur))
                If l_Spid = Spid Then Throw New claErreurSql(6104, "Cannot use KILL to kill your own process.")
                SyncLock claServeur.Sessions
                    Dim l_Session = claServeur.Sessions.FirstOrDefault(Function(x) x.Spid = l_Spid)
                    If l_Session Is Nothing Then Throw New claErreurSql(6106, "Process ID " & l_Spid & " is not an active process ID.")
                    l_Session.Couper()
                End SyncLock
                l_Fait() : Return
            Case "TRUNCATE"
                j = New List(Of claJeton)(j)
                j.RemoveRange(0, 2)
                ' TRUNCATE TABLE runs here as a plain DELETE FROM on the same table, and nothing
                ' in this code reseeds an identity column. SQL Server's TRUNCATE TABLE does reseed
                ' it.
                j.InsertRange(0, claTSql.Decouper("DELETE FROM"))
        End Select
        If k2 = "DATABASE" Then
            Dim l_Nom As String = j(2).Valeur
            Select Case k1
                Case "CREATE"
                    If claServeur.Fichier(l_Nom) IsNot Nothing Then Throw New claErreurSql(1801, "Database '" & l_Nom & "' already exists. Choose a different database name.")
                    claServeur.CreerBase(l_Nom)
                Case "DROP"
                    For Each l_Partie In claTSql.Scinder(j.GetRange(2, j.Count - 2))
                        l_Nom = l_Partie(0).Valeur
                        Dim l_Fichier As String = claServeur.Fichier(l_Nom)
                        If l_Fichier Is Nothing Then Throw New claErreurSql(3701, "Cannot drop the database '" & l_Nom & "', because it does not exist or you do not have permission.")
                        SyncLock claServeur.Sessions
                            If claServeur.Sessions.Any(Function(s) String.Equals(s.Base, l_Nom, StringComparison.OrdinalIgnoreCase)) Then Throw New claErreurSql(3702, "Cannot drop database """ & l_Nom & """ because it is currently in use.")
                        End SyncLock
                        For Each l_Suffixe In {"", "-wal", "-shm"} : File.Delete(l_Fichier & l_Suffixe) : Next
                    Next
            End Select
            ' ALTER DATABASE : seul SINGLE_USER WITH ROLLBACK IMMEDIATE agit (les autres sessions de la
            ' base sont coupées) ; les options de fichiers et de statistiques sont sans objet pour SQLite.
            If k1 = "ALTER" AndAlso j.Any(Function(x) x.Est("SINGLE_USER")) AndAlso j.Any(Function(x) x.Est("IMMEDIATE")) Then
                ' Other sessions on the database are only disconnected, and no single-user state
                ' is recorded here, so new connections are still accepted afterwards. SQL Server
                ' keeps the database single-user until it is set back to MULTI_USER.
                SyncLock claServeur.Sessions
                    For Each s In claServeur.Sessions.Where(Function(x) x IsNot Me AndAlso String.Equals(x.Base, l_Nom, StringComparison.OrdinalIgnoreCase)).ToList
                        s.Couper()
                    Next
                End SyncLock
            End If
            l_Fait() : Return
        End If

        If k1 = "ALTER" AndAlso k2 = "INDEX" Then ReconstruireIndex(j) : l_Fait() : Return
        Dim l_Bases As New List(Of String)
        Dim t As List(Of claJeton) = claTSql.Traduire(TablesVariables(j), l_Bases)
        If k1 = "CREATE" AndAlso (k2 = "TABLE") Then
            Dim o As Integer = t.FindIndex(Function(x) x.Est("("))
            Dim f As Integer = claTSql.Fermante(t, o)
            Dim l_Defs = claTSql.Scinder(t.GetRange(o + 1, f - o - 1)).Select(Function(d) If(d.Count > 0 AndAlso d(0).Est("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK"), d, claTSql.DefinitionColonne(d)))
            t = t.GetRange(0, o + 1)
            t.Add(New claJeton(eGenreJeton.Mot, String.Join(", ", l_Defs.Select(Function(d) claTSql.Joindre(d))) & " )", ""))
        ElseIf k1 = "CREATE" AndAlso (k2 = "INDEX" OrElse Mot(j, 2) = "INDEX") Then
            Dim o As Integer = t.FindIndex(Function(x) x.Est("("))
            ' Everything after the column list's closing parenthesis is dropped, so INCLUDE
            ' columns, a filtered WHERE and WITH options are silently ignored. SQL Server honors
            ' all of them.
            t = t.GetRange(0, claTSql.Fermante(t, o) + 1)
        ElseIf k1 = "DROP" AndAlso k2 = "INDEX" Then
            Dim l_Nom As String = If(t.Count > 3 AndAlso t(3).Est("."), t(4).Valeur, t(2).Valeur)
            t = New List(Of claJeton) From {New claJeton(eGenreJeton.Mot, "DROP INDEX", ""), claJeton.Nom(l_Nom)}
        ElseIf k1 = "ALTER" AndAlso k2 = "TABLE" Then
            ModifierTable(t) : l_Fait() : Return
        End If
        ExecuterSqlite(claTSql.Joindre(t), p_Params, l_Bases, w, p_Jeton, k1)
    End Sub

#Region "SQLite"
    Private Function Commande(ByVal p_Sql As String) As SqliteCommand
        Dim c As SqliteCommand = _Cnx.CreateCommand
        c.CommandText = p_Sql
        c.CommandTimeout = 60
        Return c
    End Function

    Private Sub ExecuterSqlite(ByVal p_Sql As String, ByVal p_Params As List(Of SqliteParameter), ByVal p_Bases As List(Of String), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte, ByVal p_Verbe As String)
        PreparerBases(p_Bases)
        If claServeur.Trace Then Console.Error.WriteLine("[" & Spid & "] " & p_Sql)
        Using c = Commande(p_Sql)
            For Each p In p_Params
                If p_Sql.IndexOf(p.ParameterName, StringComparison.OrdinalIgnoreCase) >= 0 Then c.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
            Using r As SqliteDataReader = c.ExecuteReader
                If r.FieldCount > 0 Then
                    EcrireResultat(r, w, p_Jeton)
                Else
                    While r.Read : End While
                    r.Close()
                    Dim l_Commande As Integer = Array.IndexOf({"", "INSERT", "DELETE", "UPDATE"}, p_Verbe)
                    If l_Commande > 0 AndAlso Not _NoCount Then
                        w.Done(p_Jeton, &H11, CUShort(&HC2 + l_Commande), Math.Max(0, r.RecordsAffected))
                    Else
                        w.Done(p_Jeton, 1, 0, 0)
                    End If
                End If
            End Using
        End Using
    End Sub

    Private Sub PreparerBases(ByVal p_Bases As List(Of String))
        For Each b In p_Bases
            If b.StartsWith("sys_") OrElse b.StartsWith("information_schema_") Then RemplirCatalogue(b) : Continue For
            If Not _Attachees.Contains(b) AndAlso Not String.Equals(b, Base, StringComparison.OrdinalIgnoreCase) AndAlso claServeur.Fichier(b) IsNot Nothing Then
                Using c = Commande("ATTACH DATABASE @f AS """ & b.Replace("""", """""") & """")
                    c.Parameters.AddWithValue("@f", claServeur.Fichier(b))
                    c.ExecuteNonQuery()
                End Using
                _Attachees.Add(b)
            End If
        Next
    End Sub

    ''' <summary>Lit toutes les lignes, type chaque colonne (type déclaré, sinon d'après les valeurs) et les écrit.</summary>
    Private Sub EcrireResultat(ByVal r As SqliteDataReader, ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        Dim n As Integer = r.FieldCount
        Dim l_Lignes As New List(Of Object())
        Dim l_Declares(n - 1) As String
        ' Type déclaré de chaque colonne qui vient directement d'une table (PRAGMA table_info).
        Dim l_Schema As DataTable = r.GetSchemaTable
        For i As Integer = 0 To n - 1
            Dim l_Ligne As DataRow = l_Schema.Rows(i)
            If l_Ligne.IsNull("BaseTableName") OrElse l_Ligne.IsNull("BaseColumnName") Then Continue For
            Dim l_Base As String = If(l_Ligne.IsNull("BaseSchemaName"), "main", CStr(l_Ligne("BaseSchemaName")))
            For Each l_Info In Requete(_Cnx, "SELECT type FROM pragma_table_info(@p0, @p1) WHERE name = @p2", CStr(l_Ligne("BaseTableName")), l_Base, CStr(l_Ligne("BaseColumnName")))
                l_Declares(i) = CStr(l_Info(0))
            Next
        Next
        While r.Read
            Dim v(n - 1) As Object
            r.GetValues(v)
            l_Lignes.Add(v)
        End While
        Dim l_Colonnes As New List(Of claColonne)
        For i As Integer = 0 To n - 1
            Dim l_Nom As String = r.GetName(i)
            If l_Nom.IndexOfAny("('".ToCharArray) >= 0 OrElse (l_Nom <> "" AndAlso Char.IsDigit(l_Nom(0))) Then l_Nom = ""
            Dim l_Col As claColonne = ColonneDeclaree(l_Nom, l_Declares(i))
            Dim k As Integer = i
            If l_Col Is Nothing Then l_Col = ColonneDeduite(l_Nom, l_Lignes.Select(Function(x) x(k)))
            l_Colonnes.Add(l_Col)
            If claServeur.Trace Then Console.Error.WriteLine("   " & l_Nom & " : " & l_Declares(i) & " -> " & l_Col.TypeSql & "(" & l_Col.Longueur & ")")
        Next
        Ecrire(w, l_Colonnes, l_Lignes, p_Jeton)
    End Sub

    Public Sub Ecrire(ByVal w As claTdsEcrivain, ByVal p_Colonnes As List(Of claColonne), ByVal p_Lignes As List(Of Object()), ByVal p_Jeton As Byte)
        w.ColMetadata(p_Colonnes)
        For Each l In p_Lignes : w.Ligne(p_Colonnes, l) : Next
        w.Done(p_Jeton, CUShort(If(_NoCount, 1, &H11)), &HC1, p_Lignes.Count)
    End Sub

    Private Shared Function ColonneDeclaree(ByVal p_Nom As String, ByVal p_Decl As String) As claColonne
        If String.IsNullOrEmpty(p_Decl) Then Return Nothing
        Dim d As String = p_Decl.ToLowerInvariant.Replace(" ", "")
        Dim l_Base As String = New String(d.TakeWhile(Function(c) Char.IsLetterOrDigit(c)).ToArray)
        Dim l_Args As String() = If(d.Contains("("), d.Substring(d.IndexOf("("c) + 1).TrimEnd(")"c).Split(","c), New String() {})
        Dim l_N As Integer = 0
        If l_Args.Length > 0 Then l_N = If(l_Args(0) = "max", -1, CInt(Val(l_Args(0))))
        Select Case l_Base
            Case "bit", "tinyint", "smallint", "int", "bigint", "real", "float", "datetime", "smalldatetime", "uniqueidentifier", "text", "ntext", "image"
                Return New claColonne(p_Nom, l_Base)
            Case "integer" : Return New claColonne(p_Nom, "int")
            Case "double" : Return New claColonne(p_Nom, "float")
            ' date and datetime2 come back as datetime; below, money and smallmoney come back as
            ' decimal with scale 4, and time as nvarchar(16). SQL Server describes these columns
            ' with their own types.
            Case "date", "datetime2" : Return New claColonne(p_Nom, "datetime")
            Case "decimal", "numeric"
                Return New claColonne(p_Nom, l_Base, 0, CByte(If(l_N > 0, l_N, 18)), CByte(If(l_Args.Length > 1, Val(l_Args(1)), 0)))
            Case "money" : Return New claColonne(p_Nom, "decimal", 0, 19, 4)
            Case "smallmoney" : Return New claColonne(p_Nom, "decimal", 0, 10, 4)
            Case "char", "varchar", "nchar", "nvarchar", "binary", "varbinary"
                Return New claColonne(p_Nom, l_Base, If(l_N = 0, 1, l_N))
            Case "sysname" : Return New claColonne(p_Nom, "nvarchar", 128)
            Case "time" : Return New claColonne(p_Nom, "nvarchar", 16)
            Case "timestamp", "rowversion" : Return New claColonne(p_Nom, "binary", 8)
        End Select
        Return Nothing
    End Function

    Private Shared Function ColonneDeduite(ByVal p_Nom As String, ByVal p_Valeurs As IEnumerable(Of Object)) As claColonne
        Dim l_Valeurs = p_Valeurs.Where(Function(v) Not claConversion.EstNul(v)).ToList
        ' Sans valeur, un texte : une colonne que le client ajoute à son DataSet garde ainsi les textes
        ' comme les nombres des lectures suivantes (SQL Server type une expression même sans ligne).
        If l_Valeurs.Count = 0 Then Return New claColonne(p_Nom, "nvarchar", 1)
        If l_Valeurs.Any(Function(v) TypeOf v Is String) Then
            If l_Valeurs.All(Function(v) claConversion.EstTexteDate(v)) Then Return New claColonne(p_Nom, "datetime")
            Return New claColonne(p_Nom, "nvarchar", Math.Max(1, l_Valeurs.Max(Function(v) claConversion.VersTexte(v).Length)))
        End If
        If l_Valeurs.Any(Function(v) TypeOf v Is Byte()) Then Return New claColonne(p_Nom, "varbinary", Math.Max(1, l_Valeurs.Max(Function(v) claConversion.VersOctets(v).Length)))
        ' Aucune colonne float dans les bases du projet : un réel calculé vient d'un decimal.
        If l_Valeurs.Any(Function(v) TypeOf v Is Double) Then Return New claColonne(p_Nom, "decimal", 0, 38, 6)
        If l_Valeurs.All(Function(v) CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue) Then Return New claColonne(p_Nom, "int")
        Return New claColonne(p_Nom, "bigint")
    End Function
#End Region

#Region "Lots : IF, BEGIN ... END, DECLARE, SET @variable, fonctions"
    ''' <summary>Les variables d'un lot sont des paramètres SQLite de p_Params.</summary>
    Private Function Evaluer(ByVal p_Expression As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter)) As Object
        Dim l_Bases As New List(Of String)
        Dim l_Sql As String = "SELECT " & claTSql.Joindre(claTSql.Traduire(p_Expression, l_Bases))
        PreparerBases(l_Bases)
        Using c = Commande(l_Sql)
            For Each p In p_Params
                If l_Sql.IndexOf(p.ParameterName, StringComparison.OrdinalIgnoreCase) >= 0 Then c.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
            Dim v As Object = c.ExecuteScalar
            Return If(v, DBNull.Value)
        End Using
    End Function

    Private Sub Affecter(ByVal p_Params As List(Of SqliteParameter), ByVal p_Nom As String, ByVal p_Valeur As Object)
        p_Params.RemoveAll(Function(x) String.Equals(x.ParameterName, p_Nom, StringComparison.OrdinalIgnoreCase))
        p_Params.Add(New SqliteParameter(p_Nom.ToLowerInvariant, p_Valeur))
    End Sub

    ''' <summary>Traite les instructions de contrôle ; False si l'instruction n'en est pas une.</summary>
    Private Function Controle(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte) As Boolean
        Dim k1 As String = Mot(j, 0), k2 As String = Mot(j, 1)
        Select Case k1
            Case "IF"
                Dim l_Condition As List(Of claJeton) = Nothing, l_Alors As List(Of claJeton) = Nothing, l_Sinon As List(Of claJeton) = Nothing
                claTSql.DecouperSi(j, l_Condition, l_Alors, l_Sinon)
                Dim l_Test As New List(Of claJeton)(claTSql.Decouper("CASE WHEN"))
                l_Test.AddRange(l_Condition)
                l_Test.AddRange(claTSql.Decouper("THEN 1 ELSE 0 END"))
                Dim l_Corps As List(Of claJeton) = If(CLng(Evaluer(l_Test, p_Params)) = 1, l_Alors, l_Sinon)
                If l_Corps.Count = 0 Then w.Done(p_Jeton, 1, 0, 0)
                If Not ExecuterJetons(l_Corps, p_Params, w, p_Jeton) Then Throw New claErreurRendue
                Return True
            Case "BEGIN"
                If k2 = "TRAN" OrElse k2 = "TRANSACTION" Then Return False
                If Not ExecuterJetons(j.GetRange(1, Math.Max(0, claTSql.FinBloc(j, 0) - 1)), p_Params, w, p_Jeton) Then Throw New claErreurRendue
                Return True
            Case "DECLARE"
                If DeclarerTableOuCurseur(j, p_Params) Then Exit Select
                For Each l_Decl In claTSql.Scinder(j.Skip(1).ToList)
                    Dim k As Integer = l_Decl.FindIndex(Function(x) x.Est("="))
                    Affecter(p_Params, l_Decl(0).Texte, If(k > 0, Evaluer(l_Decl.Skip(k + 1).ToList, p_Params), DBNull.Value))
                Next
            Case "SET"
                If j.Count < 3 OrElse j(1).Genre <> eGenreJeton.Variable Then Return False
                Affecter(p_Params, j(1).Texte, Evaluer(j.Skip(3).ToList, p_Params))
            Case "RETURN"
            Case "CREATE"
                If k2 <> "FUNCTION" Then Return False
                CreerFonction(j)
            Case "DROP"
                If k2 <> "FUNCTION" Then Return False
                Dim l_Nom As String = j(j.Count - 1).Valeur
                If Requete(_Cnx, "SELECT name FROM sqlite_master WHERE name = 'stand_fonctions'").Count = 0 OrElse Requete(_Cnx, "SELECT name FROM stand_fonctions WHERE name = @p0", l_Nom).Count = 0 Then Throw New claErreurSql(3701, "Cannot drop the function '" & l_Nom & "', because it does not exist or you do not have permission.")
                Requete(_Cnx, "DELETE FROM stand_fonctions WHERE name = @p0", l_Nom)
            Case "SELECT"
                Return SelectionnerDansVariables(j, p_Params, w, p_Jeton)
            Case Else
                Return Boucle(j, p_Params, w, p_Jeton)
        End Select
        w.Done(p_Jeton, 1, 0, 0)
        Return True
    End Function

    ''' <summary>
    ''' CREATE FUNCTION scalaire dont le corps est RETURN expression : rangée dans stand_fonctions de
    ''' la base et enregistrée sur chaque connexion à cette base.
    ''' </summary>
    Private Sub CreerFonction(ByVal j As List(Of claJeton))
        Dim k As Integer = 2
        If k + 1 < j.Count AndAlso j(k + 1).Est(".") Then k += 2
        Dim l_Nom As String = j(k).Valeur
        Dim o As Integer = j.FindIndex(k, Function(x) x.Est("("))
        Dim f As Integer = claTSql.Fermante(j, o)
        Dim l_Params As String = String.Join(",", claTSql.Scinder(j.GetRange(o + 1, f - o - 1)).Where(Function(p) p.Count > 0).Select(Function(p) p(0).Texte))
        Dim l_Retour As Integer = j.FindIndex(f, Function(x) x.Est("RETURN"))
        Dim l_Fin As Integer = j.FindLastIndex(Function(x) x.Est("END"))
        If l_Retour < 0 Then Throw New claErreurSql(156, "Only scalar functions whose body is RETURN expression are supported by the stand-in.", 15)
        If l_Fin < l_Retour Then l_Fin = j.Count
        Dim l_Bases As New List(Of String)
        Dim l_Expression As String = claTSql.Joindre(claTSql.Traduire(j.GetRange(l_Retour + 1, l_Fin - l_Retour - 1), l_Bases))
        Dim l_NulSiNul As Boolean = claTSql.Joindre(j.GetRange(f, l_Retour - f)).ToUpperInvariant.Contains("RETURNS NULL ON NULL INPUT")
        ExecuterDdl("CREATE TABLE IF NOT EXISTS stand_fonctions (name nvarchar(128) COLLATE NOCASE PRIMARY KEY, params nvarchar(4000), expr ntext, nul_si_nul bit)")
        If Requete(_Cnx, "SELECT name FROM stand_fonctions WHERE name = @p0", l_Nom).Count > 0 Then Throw New claErreurSql(2714, "There is already an object named '" & l_Nom & "' in the database.")
        Requete(_Cnx, "INSERT INTO stand_fonctions VALUES (@p0, @p1, @p2, @p3)", l_Nom, l_Params, l_Expression, If(l_NulSiNul, 1L, 0L))
        EnregistrerFonctions()
    End Sub

    Private Sub EnregistrerFonctions()
        If Requete(_Cnx, "SELECT name FROM sqlite_master WHERE name = 'stand_fonctions'").Count = 0 Then Return
        Dim l_Cnx As SqliteConnection = _Cnx
        For Each l In Requete(_Cnx, "SELECT name, params, expr, nul_si_nul FROM stand_fonctions")
            Dim l_Params As String() = CStr(l(1)).Split(","c).Where(Function(p) p <> "").ToArray
            Dim l_Sql As String = "SELECT " & CStr(l(2))
            Dim l_NulSiNul As Boolean = CLng(l(3)) = 1
            l_Cnx.CreateFunction(Of Object)(CStr(l(0)), New Func(Of Object(), Object)(
                Function(a)
                    If l_NulSiNul AndAlso a.Any(Function(x) claConversion.EstNul(x)) Then Return Nothing
                    Using c = l_Cnx.CreateCommand
                        c.CommandText = l_Sql
                        For i As Integer = 0 To Math.Min(a.Length, l_Params.Length) - 1 : c.Parameters.AddWithValue(l_Params(i), a(i)) : Next
                        Return c.ExecuteScalar
                    End Using
                End Function), False)
        Next
    End Sub
#End Region

#Region "Catalogue"
    ''' <summary>
    ''' Ids are a hash of the lower-cased name without brackets or a dbo. prefix, so a dropped and
    ''' recreated table keeps the same id here. SQL Server assigns a new id when the object is
    ''' created again.
    ''' </summary>
    Public Shared Function IdObjet(ByVal p_Nom As String) As Long
        Dim l_Nom As String = p_Nom.Replace("[", "").Replace("]", "").ToLowerInvariant
        If l_Nom.StartsWith("dbo.") Then l_Nom = l_Nom.Substring(4)
        Dim h As Long = 17
        For Each c As Char In l_Nom : h = (h * 31 + AscW(c)) Mod 2000000000L : Next
        Return h
    End Function

    ''' <summary>Vues du catalogue de SQL Server (sys.*, INFORMATION_SCHEMA.*) tirées des fichiers et de sqlite_master.</summary>
    Private Sub RemplirCatalogue(ByVal p_Vue As String)
        Dim l_Def As String, l_Remplir As String
        Select Case p_Vue
            Case "sys_databases"
                l_Def = "name nvarchar(128), database_id int, create_date datetime, compatibility_level tinyint, state_desc nvarchar(60), collation_name nvarchar(128)"
                l_Remplir = Nothing
            Case "sys_objects", "sys_tables"
                l_Def = "name nvarchar(128), object_id int, schema_id int, type char(2), type_desc nvarchar(60)"
                l_Remplir = "SELECT name, object_id(name), 1, CASE type WHEN 'view' THEN 'V' ELSE 'U' END, CASE type WHEN 'view' THEN 'VIEW' ELSE 'USER_TABLE' END FROM main.sqlite_master WHERE type IN ('table'" & If(p_Vue = "sys_objects", ",'view'", "") & ") AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'stand\_%' ESCAPE '\'"
            Case "sys_indexes", "sys_partitions", "sys_dm_db_index_physical_stats"
                ' Index créés par CREATE INDEX, une partition chacun. SQLite ne mesure pas la
                ' fragmentation d'un index : chacun est donné à reconstruire (REINDEX).
                l_Def = "name nvarchar(128), object_id int, index_id int, type tinyint, partition_number int, rows bigint, avg_fragmentation_in_percent float"
                ' Every index is reported with rows 0, type 2 (nonclustered) and an index_id
                ' hashed from its name. SQL Server reports the partition's real row count,
                ' clustered indexes as type 1, and small per-table index ids.
                l_Remplir = "SELECT name, object_id(tbl_name), object_id(name), 2, 1, 0, 100.0 FROM main.sqlite_master WHERE type = 'index' AND sql IS NOT NULL"
            Case "sys_schemas"
                l_Def = "name nvarchar(128), schema_id int"
                ' Only dbo is listed. SQL Server's sys.schemas also holds sys, guest,
                ' INFORMATION_SCHEMA and the fixed database-role schemas.
                l_Remplir = "SELECT 'dbo', 1"
            Case "information_schema_tables"
                l_Def = "TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), TABLE_TYPE varchar(10)"
                l_Remplir = "SELECT db_name(), 'dbo', name, CASE type WHEN 'view' THEN 'VIEW' ELSE 'BASE TABLE' END FROM main.sqlite_master WHERE type IN ('table','view') AND name NOT LIKE 'sqlite%' AND name NOT LIKE 'stand\_%' ESCAPE '\'"
            Case "information_schema_columns"
                ' Only eight of the columns of SQL Server's INFORMATION_SCHEMA.COLUMNS exist here;
                ' CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, COLLATION_NAME and the others are
                ' absent. DATA_TYPE is the SQLite declared type cut before its parenthesis.
                l_Def = "TABLE_CATALOG nvarchar(128), TABLE_SCHEMA nvarchar(128), TABLE_NAME nvarchar(128), COLUMN_NAME nvarchar(128), ORDINAL_POSITION int, COLUMN_DEFAULT nvarchar(4000), IS_NULLABLE varchar(3), DATA_TYPE nvarchar(128)"
                l_Remplir = "SELECT db_name(), 'dbo', m.name, p.name, p.cid + 1, p.dflt_value, CASE p.""notnull"" WHEN 1 THEN 'NO' ELSE 'YES' END, trim(substr(p.type, 1, instr(p.type || '(', '(') - 1)) FROM main.sqlite_master m, pragma_table_info(m.name) p WHERE m.type = 'table' AND m.name NOT LIKE 'sqlite%' AND m.name NOT LIKE 'stand\_%' ESCAPE '\'"
            Case Else
                Throw New claErreurSql(208, "Invalid object name '" & p_Vue.Replace("_", ".") & "'.")
        End Select
        Dim l_Table As String = "temp.""" & p_Vue & """"
        ExecuterDdl("CREATE TEMP TABLE IF NOT EXISTS """ & p_Vue & """ (" & l_Def & ")")
        ExecuterDdl("DELETE FROM " & l_Table)
        If p_Vue = "sys_objects" AndAlso Requete(_Cnx, "SELECT name FROM sqlite_master WHERE name = 'stand_fonctions'").Count > 0 Then
            l_Remplir &= " UNION ALL SELECT name, object_id(name), 1, 'FN', 'SQL_SCALAR_FUNCTION' FROM main.stand_fonctions"
        End If
        If l_Remplir IsNot Nothing Then
            ExecuterDdl("INSERT INTO " & l_Table & " " & l_Remplir)
        Else
            For Each b In claServeur.Bases
                ' Each database row gets compatibility level 100, state ONLINE and collation
                ' French_CI_AS as fixed values. Its database_id is the name hash modulo 32000, and
                ' its create_date is the file's last write time. SQL Server reports each
                ' database's real settings and creation date.
                Requete(_Cnx, "INSERT INTO temp.sys_databases VALUES (@p0, @p1, @p2, 100, 'ONLINE', 'French_CI_AS')", b, IdObjet(b) Mod 32000, claConversion.TexteDate(File.GetLastWriteTime(claServeur.Fichier(b))))
            Next
        End If
    End Sub
#End Region

#Region "ALTER TABLE"
    Private Sub ModifierTable(ByVal t As List(Of claJeton))
        Dim l_Table As String = t(2).Valeur
        Dim p As Integer = 3
        If Mot(t, p) = "WITH" Then p += 2
        Dim l_Verbe As String = Mot(t, p)
        Dim l_Reste As List(Of claJeton) = t.GetRange(p + 1, t.Count - p - 1)
        Select Case l_Verbe
            Case "ADD"
                For Each l_Item In claTSql.Scinder(l_Reste)
                    Dim l_Nom As String = "CK_" & l_Table & "_" & Guid.NewGuid.ToString("N").Substring(0, 8)
                    Dim l_Def As List(Of claJeton) = l_Item
                    If Mot(l_Item, 0) = "CONSTRAINT" Then l_Nom = l_Item(1).Valeur : l_Def = l_Item.GetRange(2, l_Item.Count - 2)
                    Select Case Mot(l_Def, 0)
                        Case "PRIMARY", "UNIQUE"
                            Dim o As Integer = l_Def.FindIndex(Function(x) x.Est("("))
                            ExecuterDdl("CREATE UNIQUE INDEX " & claJeton.Nom(l_Nom).Texte & " ON " & claJeton.Nom(l_Table).Texte & " " & claTSql.Joindre(l_Def.GetRange(o, claTSql.Fermante(l_Def, o) - o + 1)))
                        Case "DEFAULT"
                            Dim l_For As Integer = l_Def.FindIndex(Function(x) x.Est("FOR"))
                            Dim l_Colonne As String = l_Def(l_For + 1).Valeur
                            Dim l_Ajout As String = "CONSTRAINT " & claJeton.Nom(l_Nom).Texte & " " & claTSql.Joindre(l_Def.GetRange(0, l_For))
                            Reconstruire(l_Table, Sub(defs) ModifierColonne(defs, l_Colonne, Function(d) claTSql.Decouper(claTSql.Joindre(d) & " " & l_Ajout)))
                        Case "FOREIGN", "CHECK"
                            Dim l_Ajout As List(Of claJeton) = claTSql.Decouper("CONSTRAINT " & claJeton.Nom(l_Nom).Texte & " " & claTSql.Joindre(l_Def))
                            Reconstruire(l_Table, Sub(defs) defs.Add(l_Ajout))
                        Case Else
                            ExecuterDdl("ALTER TABLE " & claJeton.Nom(l_Table).Texte & " ADD COLUMN " & claTSql.Joindre(claTSql.DefinitionColonne(l_Item)))
                    End Select
                Next
            Case "ALTER"
                Dim l_NouvelleDef As List(Of claJeton) = claTSql.DefinitionColonne(l_Reste.Skip(1).ToList)
                Reconstruire(l_Table, Sub(defs) ModifierColonne(defs, l_NouvelleDef(0).Valeur,
                    Function(d)
                        ' la contrainte de valeur par défaut de l'ancienne définition reste
                        Dim k As Integer = d.FindIndex(Function(x) x.Est("DEFAULT"))
                        If k > 0 AndAlso d(k - 2).Est("CONSTRAINT") Then k -= 2
                        Dim l_Def As New List(Of claJeton)(l_NouvelleDef)
                        If k > 0 Then l_Def.AddRange(d.Skip(k).TakeWhile(Function(x, i) i < 4 OrElse Not x.Est("CONSTRAINT", "NOT", "NULL")))
                        Return l_Def
                    End Function))
            Case "DROP"
                If Mot(l_Reste, 0) = "COLUMN" Then
                    ExecuterDdl("ALTER TABLE " & claJeton.Nom(l_Table).Texte & " DROP COLUMN " & l_Reste(1).Texte)
                    Return
                End If
                Dim l_Nom As String = If(Mot(l_Reste, 0) = "CONSTRAINT", l_Reste(1), l_Reste(0)).Valeur
                Using c = Commande("SELECT count(*) FROM sqlite_master WHERE type = 'index' AND name = @n COLLATE NOCASE")
                    c.Parameters.AddWithValue("@n", l_Nom)
                    If CLng(c.ExecuteScalar) > 0 Then ExecuterDdl("DROP INDEX " & claJeton.Nom(l_Nom).Texte) : Return
                End Using
                Dim l_Trouve As Boolean = False
                Reconstruire(l_Table, Sub(defs)
                                          For k As Integer = defs.Count - 1 To 0 Step -1
                                              Dim d = defs(k)
                                              Dim c As Integer = d.FindIndex(Function(x) x.Genre <> eGenreJeton.Chaine AndAlso String.Equals(x.Valeur, l_Nom, StringComparison.OrdinalIgnoreCase))
                                              If c < 1 OrElse Not d(c - 1).Est("CONSTRAINT") Then Continue For
                                              l_Trouve = True
                                              If c = 1 Then defs.RemoveAt(k) : Continue For
                                              Dim l_Fin As Integer = c + 1
                                              If l_Fin < d.Count AndAlso d(l_Fin).Est("DEFAULT") Then l_Fin = If(d(l_Fin + 1).Est("("), claTSql.Fermante(d, l_Fin + 1) + 1, l_Fin + 2)
                                              d.RemoveRange(c - 1, l_Fin - c + 1)
                                          Next
                                      End Sub)
                If Not l_Trouve Then Throw New claErreurSql(3728, "'" & l_Nom & "' is not a constraint.")
            Case "NOCHECK", "CHECK"
                ' les clés étrangères ne sont pas vérifiées par le stand-in
            Case Else
                Throw New claErreurSql(102, "Incorrect syntax near '" & l_Verbe & "'.", 15)
        End Select
    End Sub

    Private Shared Sub ModifierColonne(ByVal p_Defs As List(Of List(Of claJeton)), ByVal p_Colonne As String, ByVal p_Modif As Func(Of List(Of claJeton), List(Of claJeton)))
        Dim k As Integer = p_Defs.FindIndex(Function(d) d.Count > 0 AndAlso String.Equals(d(0).Valeur, p_Colonne, StringComparison.OrdinalIgnoreCase))
        If k < 0 Then Throw New claErreurSql(4924, "ALTER TABLE ALTER COLUMN failed because column '" & p_Colonne & "' does not exist.")
        p_Defs(k) = p_Modif(p_Defs(k))
    End Sub

    Private Sub ExecuterDdl(ByVal p_Sql As String)
        Using c = Commande(p_Sql)
            c.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' SQLite ne modifie pas les colonnes ni les contraintes d'une table : elle est recréée avec ses
    ''' définitions modifiées, ses données recopiées et ses index remis.
    ''' </summary>
    Private Sub Reconstruire(ByVal p_Table As String, ByVal p_Modif As Action(Of List(Of List(Of claJeton))))
        Dim l_Sql As String
        Dim l_Index As New List(Of String)
        Using c = Commande("SELECT sql, name FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE")
            c.Parameters.AddWithValue("@n", p_Table)
            Using r = c.ExecuteReader
                If Not r.Read Then Throw New claErreurSql(4902, "Cannot find the object """ & p_Table & """ because it does not exist or you do not have permissions.")
                l_Sql = r.GetString(0) : p_Table = r.GetString(1)
            End Using
        End Using
        Using c = Commande("SELECT sql FROM sqlite_master WHERE type = 'index' AND tbl_name = @n AND sql IS NOT NULL")
            c.Parameters.AddWithValue("@n", p_Table)
            Using r = c.ExecuteReader
                While r.Read : l_Index.Add(r.GetString(0)) : End While
            End Using
        End Using
        Dim t = claTSql.Decouper(l_Sql)
        Dim o As Integer = t.FindIndex(Function(x) x.Est("("))
        Dim l_Defs = claTSql.Scinder(t.GetRange(o + 1, claTSql.Fermante(t, o) - o - 1))
        Dim l_Anciennes = l_Defs.Where(Function(d) Not d(0).Est("CONSTRAINT", "PRIMARY", "UNIQUE", "FOREIGN", "CHECK")).Select(Function(d) d(0).Valeur).ToList
        p_Modif(l_Defs)
        Dim l_Colonnes = String.Join(", ", l_Defs.Where(Function(d) l_Anciennes.Contains(d(0).Valeur)).Select(Function(d) claJeton.Nom(d(0).Valeur).Texte))
        Dim l_Nom As String = claJeton.Nom(p_Table).Texte
        ' Les clés étrangères des autres tables suivent la table recréée : pas de contrôle pendant la copie.
        ExecuterDdl(If(_EnTransaction, "PRAGMA defer_foreign_keys = ON", "PRAGMA foreign_keys = OFF"))
        ExecuterDdl("SAVEPOINT stand_reconstruire")
        Try
            ExecuterDdl("CREATE TABLE ""stand_nouvelle"" ( " & String.Join(", ", l_Defs.Select(Function(d) claTSql.Joindre(d))) & " )")
            ExecuterDdl("INSERT INTO ""stand_nouvelle"" (" & l_Colonnes & ") SELECT " & l_Colonnes & " FROM " & l_Nom)
            ExecuterDdl("DROP TABLE " & l_Nom)
            ExecuterDdl("ALTER TABLE ""stand_nouvelle"" RENAME TO " & l_Nom)
            For Each i In l_Index : ExecuterDdl(i) : Next
            ExecuterDdl("RELEASE stand_reconstruire")
        Catch
            ExecuterDdl("ROLLBACK TO stand_reconstruire")
            ExecuterDdl("RELEASE stand_reconstruire")
            Throw
        Finally
            If Not _EnTransaction Then ExecuterDdl("PRAGMA foreign_keys = ON")
        End Try
    End Sub
#End Region

End Class
