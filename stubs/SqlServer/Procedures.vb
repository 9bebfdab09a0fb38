Imports System.IO
Imports Microsoft.Data.Sqlite

''' <summary>Procédures système, DBCC, BACKUP et RESTORE, répondus à partir des fichiers SQLite.</summary>
Partial Public Class claSession

    Private Sub ExecuterExec(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        If j.Count > 1 AndAlso j(1).Est("(") Then
            Dim l_Interieur = j.GetRange(2, claTSql.Fermante(j, 1) - 2)
            ' EXEC ('texte') ou EXEC (@commande) : le texte, ou la valeur de l'expression
            Dim l_Texte As String = If(l_Interieur.Count = 1 AndAlso l_Interieur(0).Genre = eGenreJeton.Chaine, l_Interieur(0).Valeur, claConversion.VersTexte(Evaluer(l_Interieur, p_Params)))
            If Not ExecuterLot(l_Texte, p_Params, w, p_Jeton) Then Throw New claErreurRendue
            Return
        End If
        ' nom éventuellement qualifié : master.dbo.sp_x
        Dim i As Integer = 1
        While i + 1 < j.Count AndAlso j(i + 1).Est(".") : i += 2 : End While
        If i + 1 < j.Count AndAlso j(i).Est(".") Then i += 1
        Dim l_Nom As String = j(i).Valeur
        Dim l_Args As New List(Of KeyValuePair(Of String, Object))
        If i + 1 < j.Count Then
            For Each a In claTSql.Scinder(j.GetRange(i + 1, j.Count - i - 1))
                Dim l_Cle As String = Nothing
                If a.Count > 2 AndAlso a(0).Genre = eGenreJeton.Variable AndAlso a(1).Est("=") Then l_Cle = a(0).Valeur : a = a.Skip(2).ToList
                Dim v As Object
                If a.Count = 2 AndAlso a(0).Est("-") Then
                    v = -CLng(Val(a(1).Valeur))
                ElseIf a(0).Genre = eGenreJeton.Nombre Then
                    v = If(a(0).Valeur.Contains("."), CObj(Val(a(0).Valeur)), CObj(CLng(a(0).Valeur)))
                ElseIf a(0).Genre = eGenreJeton.Variable Then
                    ' A trailing OUTPUT keyword is ignored: only the variable's current value is
                    ' passed in, and nothing is written back to it, unlike SQL Server.
                    Dim p = p_Params.FirstOrDefault(Function(x) String.Equals(x.ParameterName, a(0).Valeur, StringComparison.OrdinalIgnoreCase))
                    v = If(p Is Nothing, Nothing, p.Value)
                ElseIf a(0).Est("NULL") Then
                    v = Nothing
                Else
                    v = a(0).Valeur
                End If
                l_Args.Add(New KeyValuePair(Of String, Object)(l_Cle, v))
            Next
        End If
        ExecuterProcedure(l_Nom, l_Args, w, p_Jeton)
    End Sub

    ''' <summary>Argument d'une procédure, par nom (@nom) ou à défaut par position.</summary>
    Private Shared Function Arg(ByVal p_Args As List(Of KeyValuePair(Of String, Object)), ByVal p_Nom As String, ByVal p_Position As Integer) As String
        For Each a In p_Args
            If String.Equals(a.Key, p_Nom, StringComparison.OrdinalIgnoreCase) Then Return If(claConversion.EstNul(a.Value), Nothing, claConversion.VersTexte(a.Value))
        Next
        If p_Position < p_Args.Count AndAlso p_Args(p_Position).Key Is Nothing AndAlso Not claConversion.EstNul(p_Args(p_Position).Value) Then Return claConversion.VersTexte(p_Args(p_Position).Value)
        Return Nothing
    End Function

    Private Function Requete(ByVal p_Cnx As SqliteConnection, ByVal p_Sql As String, ParamArray p_Valeurs As Object()) As List(Of Object())
        Using c = p_Cnx.CreateCommand
            c.CommandText = p_Sql
            For i As Integer = 0 To p_Valeurs.Length - 1 : c.Parameters.AddWithValue("@p" & i, If(p_Valeurs(i), DBNull.Value)) : Next
            Return Lire_Lignes(c)
        End Using
    End Function

    ''' <summary>Toutes les lignes que rend la commande.</summary>
    Private Shared Function Lire_Lignes(ByVal c As SqliteCommand) As List(Of Object())
        Dim l_Res As New List(Of Object())
        Using r = c.ExecuteReader
            While r.Read
                Dim v(r.FieldCount - 1) As Object
                r.GetValues(v)
                l_Res.Add(v)
            End While
        End Using
        Return l_Res
    End Function

    Private Function TailleKo(ByVal p_Cnx As SqliteConnection) As Long
        Return CLng(Requete(p_Cnx, "PRAGMA page_count")(0)(0)) * CLng(Requete(p_Cnx, "PRAGMA page_size")(0)(0)) \ 1024
    End Function

    ''' <summary>Octets des pages de chaque table et index (table virtuelle dbstat), nom en minuscules.</summary>
    Private Function Pages(ByVal p_Cnx As SqliteConnection) As Dictionary(Of String, Long)
        Dim d As New Dictionary(Of String, Long)(StringComparer.OrdinalIgnoreCase)
        Try
            For Each l In Requete(p_Cnx, "SELECT name, sum(pgsize) FROM dbstat GROUP BY name")
                d(CStr(l(0))) = CLng(l(1))
            Next
        Catch ex As SqliteException
        End Try
        Return d
    End Function

    Private Sub Maitre(ByVal p_Base As String, ByVal p_Action As Action(Of SqliteConnection))
        Using c = claServeur.Connexion(claServeur.Fichier(p_Base), Me)
            p_Action(c)
        End Using
    End Sub

    Private Sub ExecuterProcedure(ByVal p_Nom As String, ByVal p_Args As List(Of KeyValuePair(Of String, Object)), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        Dim l_Lignes As New List(Of Object())
        Dim l_Colonnes As List(Of claColonne) = Nothing
        Select Case p_Nom.ToLowerInvariant
            Case "sp_executesql"
                Dim l_Params As New List(Of SqliteParameter)
                ' The second argument, the @params declaration, is skipped, so each parameter
                ' keeps the type of its value, whereas SQL Server applies the declared types.
                For i As Integer = 2 To p_Args.Count - 1 : l_Params.Add(New SqliteParameter(p_Args(i).Key, If(p_Args(i).Value, DBNull.Value))) : Next
                If Not ExecuterLot(CStr(p_Args(0).Value), l_Params, w, p_Jeton) Then Throw New claErreurRendue
                Return
            Case "sp_databases"
                l_Colonnes = New List(Of claColonne) From {New claColonne("DATABASE_NAME", "nvarchar", 128), New claColonne("DATABASE_SIZE", "int"), New claColonne("REMARKS", "varchar", 254)}
                For Each b In claServeur.Bases
                    l_Lignes.Add({b, New FileInfo(claServeur.Fichier(b)).Length \ 1024, Nothing})
                Next
            Case "sp_tables"
                l_Colonnes = New List(Of claColonne) From {New claColonne("TABLE_QUALIFIER", "nvarchar", 128), New claColonne("TABLE_OWNER", "nvarchar", 128), New claColonne("TABLE_NAME", "nvarchar", 128), New claColonne("TABLE_TYPE", "varchar", 32), New claColonne("REMARKS", "varchar", 254)}
                Dim l_Types As String = If(Arg(p_Args, "@table_type", 3), "'TABLE','SYSTEM TABLE','VIEW'").ToUpperInvariant
                Dim l_Filtre As String = If(Arg(p_Args, "@table_name", 0), "%")
                ' TABLE_OWNER is always dbo and TABLE_QUALIFIER the current base, @table_owner and
                ' @table_qualifier are never read, and tables whose names start with stand_ are
                ' hidden, unlike SQL Server.
                For Each l In Requete(_Cnx, "SELECT name, CASE WHEN name LIKE 'sqlite%' THEN 'SYSTEM TABLE' WHEN type = 'view' THEN 'VIEW' ELSE 'TABLE' END FROM sqlite_master WHERE type IN ('table','view') AND name LIKE @p0 AND name NOT LIKE 'stand\_%' ESCAPE '\' ORDER BY 2, 1", l_Filtre)
                    If l_Types.Contains("'" & CStr(l(1)) & "'") Then l_Lignes.Add({Base, "dbo", l(0), l(1), Nothing})
                Next
            Case "sp_spaceused"
                Dim l_Objet As String = Arg(p_Args, "@objname", 0)
                Dim l_Pages = Pages(_Cnx)
                If l_Objet IsNot Nothing Then
                    Dim l_Table As List(Of Object()) = Requete(_Cnx, "SELECT name FROM sqlite_master WHERE type = 'table' AND name = @p0 COLLATE NOCASE", l_Objet)
                    If l_Table.Count = 0 Then Throw New claErreurSql(15009, "The object '" & l_Objet & "' does not exist in database '" & Base & "' or is invalid for this operation.")
                    l_Objet = CStr(l_Table(0)(0))
                    Dim l_Nombre As Long = CLng(Requete(_Cnx, "SELECT count(*) FROM " & claJeton.Nom(l_Objet).Texte)(0)(0))
                    Dim l_Donnees As Long = If(l_Pages.ContainsKey(l_Objet), l_Pages(l_Objet), 0) \ 1024
                    Dim l_Index As Long = Requete(_Cnx, "SELECT name FROM sqlite_master WHERE type = 'index' AND tbl_name = @p0", l_Objet).Sum(Function(x) If(l_Pages.ContainsKey(CStr(x(0))), l_Pages(CStr(x(0))), 0L)) \ 1024
                    l_Colonnes = New List(Of claColonne) From {New claColonne("name", "nvarchar", 128), New claColonne("rows", "char", 20), New claColonne("reserved", "varchar", 18), New claColonne("data", "varchar", 18), New claColonne("index_size", "varchar", 18), New claColonne("unused", "varchar", 18)}
                    ' unused is always 0 KB for a single table. data and index are 0 when dbstat
                    ' is unavailable, because Pages then returns an empty dictionary. SQL Server
                    ' reports the real allocation.
                    l_Lignes.Add({l_Objet, l_Nombre.ToString, (l_Donnees + l_Index) & " KB", l_Donnees & " KB", l_Index & " KB", "0 KB"})
                Else
                    Dim l_Taille As Long = TailleKo(_Cnx)
                    Dim l_Libre As Long = CLng(Requete(_Cnx, "PRAGMA freelist_count")(0)(0)) * CLng(Requete(_Cnx, "PRAGMA page_size")(0)(0)) \ 1024
                    Dim l_IndexNoms As New HashSet(Of String)(Requete(_Cnx, "SELECT name FROM sqlite_master WHERE type = 'index'").Select(Function(x) CStr(x(0))), StringComparer.OrdinalIgnoreCase)
                    Dim l_Index As Long = l_Pages.Where(Function(x) l_IndexNoms.Contains(x.Key)).Sum(Function(x) x.Value) \ 1024
                    Dim l_Donnees As Long = l_Pages.Where(Function(x) Not l_IndexNoms.Contains(x.Key)).Sum(Function(x) x.Value) \ 1024
                    Ecrire(w, New List(Of claColonne) From {New claColonne("database_name", "nvarchar", 128), New claColonne("database_size", "varchar", 18), New claColonne("unallocated space", "varchar", 18)},
                           New List(Of Object()) From {New Object() {Base, (l_Taille / 1024).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " MB", (l_Libre / 1024).ToString("0.00", Globalization.CultureInfo.InvariantCulture) & " MB"}}, p_Jeton)
                    l_Colonnes = New List(Of claColonne) From {New claColonne("reserved", "varchar", 18), New claColonne("data", "varchar", 18), New claColonne("index_size", "varchar", 18), New claColonne("unused", "varchar", 18)}
                    l_Lignes.Add({(l_Taille - l_Libre) & " KB", l_Donnees & " KB", l_Index & " KB", Math.Max(0, l_Taille - l_Libre - l_Donnees - l_Index) & " KB"})
                End If
            Case "sp_helpfile"
                l_Colonnes = New List(Of claColonne) From {New claColonne("name", "nvarchar", 128), New claColonne("fileid", "smallint"), New claColonne("filename", "nchar", 260), New claColonne("filegroup", "nvarchar", 128), New claColonne("size", "nvarchar", 18), New claColonne("maxsize", "nvarchar", 18), New claColonne("growth", "nvarchar", 18), New claColonne("usage", "varchar", 9)}
                ' Le nom est rendu sous la forme Windows qu'a SQL Server : le client en tire le dossier des bases.
                Dim l_Fichier As String = "C:" & claServeur.Fichier(Base).Replace("/", "\")
                ' size is the SQLite file size, while maxsize and growth are fixed texts rather
                ' than the file's own settings as in SQL Server.
                l_Lignes.Add({Base & "_Data", 1L, l_Fichier, "PRIMARY", TailleKo(_Cnx) & " KB", "Unlimited", "10%", "data only"})
                ' filename is sent as nvarchar(260), not nchar(260) as in SQL Server, so the path
                ' is not padded with spaces.
                l_Colonnes(2) = New claColonne("filename", "nvarchar", 260)
            Case "sp_who"
                l_Colonnes = New List(Of claColonne) From {New claColonne("spid", "smallint"), New claColonne("ecid", "smallint"), New claColonne("status", "nchar", 30), New claColonne("loginame", "nchar", 128), New claColonne("hostname", "nchar", 128), New claColonne("blk", "char", 5), New claColonne("dbname", "nchar", 128), New claColonne("cmd", "nchar", 16), New claColonne("request_id", "int")}
                SyncLock claServeur.Sessions
                    For Each s In claServeur.Sessions.OrderBy(Function(x) x.Spid)
                        ' blk is always 0, so blocking is never reported. This session's cmd is
                        ' always SELECT, whatever it is running.
                        l_Lignes.Add({CLng(s.Spid), 0L, If(s Is Me, "runnable", "sleeping"), s.Utilisateur, s.Machine, "0", s.Base, If(s Is Me, "SELECT", s.Activite), 0L})
                    Next
                End SyncLock
                ' As with sp_helpfile, the nchar columns are sent as nvarchar, so values are not
                ' space-padded as they are in SQL Server's sp_who.
                For Each c In l_Colonnes : If c.TypeSql = "nchar" Then c.TypeSql = "nvarchar"
                Next
            Case "sp_addlogin", "sp_droplogin", "sp_password", "sp_addsrvrolemember", "sp_dropsrvrolemember"
                Logins(p_Nom.ToLowerInvariant, p_Args)
            Case "sp_rename"
                ' Unlike SQL Server, no caution message about breaking scripts and procedures is
                ' sent after a rename.
                Renommer(Arg(p_Args, "@objname", 0), Arg(p_Args, "@newname", 1), If(Arg(p_Args, "@objtype", 2), "").ToUpperInvariant)
            Case "sp_updatestats"
                Using c = Commande("ANALYZE") : c.ExecuteNonQuery() : End Using
                w.Message(False, 15651, 0, "Statistics for all tables have been updated.")
            Case "sp_add_job", "sp_add_jobschedule", "sp_add_jobstep", "sp_add_jobserver", "sp_delete_job", "sp_help_job"
                Travaux(p_Nom.ToLowerInvariant, p_Args, w, p_Jeton)
                Return
            Case Else
                Throw New claErreurSql(2812, "Could not find stored procedure '" & p_Nom & "'.")
        End Select
        If l_Colonnes IsNot Nothing Then Ecrire(w, l_Colonnes, l_Lignes, p_Jeton) Else w.Done(p_Jeton, 1, 0, 0)
    End Sub

    Private Sub Logins(ByVal p_Nom As String, ByVal p_Args As List(Of KeyValuePair(Of String, Object)))
        Maitre("master", Sub(c)
                             Dim l_Login As String = If(p_Nom = "sp_password", Arg(p_Args, "@loginame", 2), Arg(p_Args, "@loginame", 0))
                             If l_Login Is Nothing Then l_Login = Utilisateur
                             Dim l_Existe As Boolean = Requete(c, "SELECT name FROM stand_logins WHERE name = @p0", l_Login).Count > 0 OrElse String.Equals(l_Login, "sa", StringComparison.OrdinalIgnoreCase)
                             Select Case p_Nom
                                 Case "sp_addlogin"
                                     If l_Existe Then Throw New claErreurSql(15025, "The server principal '" & l_Login & "' already exists.")
                                     Requete(c, "INSERT INTO stand_logins (name, password) VALUES (@p0, @p1)", l_Login, If(Arg(p_Args, "@passwd", 1), ""))
                                     Return
                             End Select
                             If Not l_Existe Then Throw New claErreurSql(15007, "'" & l_Login & "' is not a valid login or you do not have permission.")
                             Select Case p_Nom
                                 Case "sp_droplogin" : Requete(c, "DELETE FROM stand_logins WHERE name = @p0", l_Login)
                                 Case "sp_password" : Requete(c, "INSERT OR REPLACE INTO stand_logins (name, password, roles) VALUES (@p0, @p1, (SELECT roles FROM stand_logins WHERE name = @p0))", l_Login, If(Arg(p_Args, "@new", 1), ""))
                                 ' Any role name is appended, even one already listed, whereas SQL
                                 ' Server accepts only its fixed server roles.
                                 Case "sp_addsrvrolemember" : Requete(c, "UPDATE stand_logins SET roles = trim(ifnull(roles,'') || ' ' || @p1) WHERE name = @p0", l_Login, Arg(p_Args, "@rolename", 1))
                                 Case "sp_dropsrvrolemember" : Requete(c, "UPDATE stand_logins SET roles = trim(replace(' ' || roles || ' ', ' ' || @p1 || ' ', ' ')) WHERE name = @p0", l_Login, Arg(p_Args, "@rolename", 1))
                             End Select
                         End Sub)
    End Sub

    ''' <summary>sp_rename 'table', 'table.colonne' (COLUMN) ou 'table.index' (INDEX).</summary>
    Private Sub Renommer(ByVal p_Objet As String, ByVal p_Nouveau As String, ByVal p_Type As String)
        Dim l_Parties As String() = p_Objet.Replace("[", "").Replace("]", "").Split("."c)
        Dim l_Table As String = claJeton.Nom(l_Parties(0)).Texte
        If l_Parties.Length > 2 Then l_Parties = l_Parties.Skip(l_Parties.Length - 2).ToArray
        If p_Type = "COLUMN" Then
            ExecuterDdl("ALTER TABLE " & l_Table & " RENAME COLUMN " & claJeton.Nom(l_Parties(1)).Texte & " TO " & claJeton.Nom(p_Nouveau).Texte)
        ElseIf p_Type = "INDEX" OrElse l_Parties.Length > 1 Then
            Dim l_Sql = Requete(_Cnx, "SELECT sql FROM sqlite_master WHERE type = 'index' AND name = @p0 COLLATE NOCASE", l_Parties(l_Parties.Length - 1))
            If l_Sql.Count = 0 Then Throw New claErreurSql(15248, "Either the parameter @objname is ambiguous or the claimed @objtype (" & p_Type & ") is wrong.")
            Dim t = claTSql.Decouper(CStr(l_Sql(0)(0)))
            Dim k As Integer = t.FindIndex(Function(x) x.Est("INDEX"))
            t(k + 1) = claJeton.Nom(p_Nouveau)
            ExecuterDdl("SAVEPOINT stand_renommer")
            ExecuterDdl("DROP INDEX " & claJeton.Nom(l_Parties(l_Parties.Length - 1)).Texte)
            ExecuterDdl(claTSql.Joindre(t))
            ExecuterDdl("RELEASE stand_renommer")
        Else
            ExecuterDdl("ALTER TABLE " & l_Table & " RENAME TO " & claJeton.Nom(p_Nouveau).Texte)
        End If
    End Sub

    ''' <summary>Travaux de SQL Agent rangés dans msdb (ils ne sont pas lancés : le stand-in n'a pas d'agent).</summary>
    Private Sub Travaux(ByVal p_Nom As String, ByVal p_Args As List(Of KeyValuePair(Of String, Object)), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        Maitre("msdb", Sub(c)
                           Requete(c, "CREATE TABLE IF NOT EXISTS stand_jobs (job_id nvarchar(36), name nvarchar(128) COLLATE NOCASE PRIMARY KEY, description nvarchar(512), date_created datetime, server nvarchar(128), schedule nvarchar(128), freq_type int, freq_interval int, freq_recurrence_factor int, active_start_time int, step_name nvarchar(128), command ntext, output_file_name nvarchar(200))")
                           Dim l_Job As String = Arg(p_Args, "@job_name", 0)
                           Dim l_Existe As Boolean = l_Job IsNot Nothing AndAlso Requete(c, "SELECT name FROM stand_jobs WHERE name = @p0", l_Job).Count > 0
                           If p_Nom <> "sp_add_job" AndAlso l_Job IsNot Nothing AndAlso Not l_Existe Then Throw New claErreurSql(14262, "The specified @job_name ('" & l_Job & "') does not exist.")
                           Select Case p_Nom
                               Case "sp_add_job"
                                   If l_Existe Then Throw New claErreurSql(14261, "The specified @job_name ('" & l_Job & "') already exists.")
                                   Requete(c, "INSERT INTO stand_jobs (job_id, name, description, date_created) VALUES (@p0, @p1, @p2, @p3)", Guid.NewGuid.ToString.ToUpperInvariant, l_Job, Arg(p_Args, "@description", 99), claConversion.TexteDate(DateTime.Now))
                               Case "sp_add_jobschedule"
                                   ' A job keeps one schedule and one step. Each further
                                   ' sp_add_jobschedule or sp_add_jobstep call overwrites the
                                   ' previous values, whereas SQL Server adds another.
                                   Requete(c, "UPDATE stand_jobs SET schedule = @p1, freq_type = @p2, freq_interval = @p3, freq_recurrence_factor = @p4, active_start_time = @p5 WHERE name = @p0", l_Job, Arg(p_Args, "@name", 99), Arg(p_Args, "@freq_type", 99), Arg(p_Args, "@freq_interval", 99), Arg(p_Args, "@freq_recurrence_factor", 99), Arg(p_Args, "@active_start_time", 99))
                               Case "sp_add_jobstep"
                                   Requete(c, "UPDATE stand_jobs SET step_name = @p1, command = @p2, output_file_name = @p3 WHERE name = @p0", l_Job, Arg(p_Args, "@step_name", 99), Arg(p_Args, "@command", 99), Arg(p_Args, "@output_file_name", 99))
                               Case "sp_add_jobserver"
                                   Requete(c, "UPDATE stand_jobs SET server = @p1 WHERE name = @p0", l_Job, Arg(p_Args, "@server_name", 99))
                               Case "sp_delete_job"
                                   Requete(c, "DELETE FROM stand_jobs WHERE name = @p0", l_Job)
                               Case "sp_help_job"
                                   ' disposition des colonnes de SQL Server ; un travail n'a jamais tourné (pas d'agent)
                                   Dim l_Colonnes As New List(Of claColonne)
                                   For Each l_Def In ("job_id:uniqueidentifier originating_server:nvarchar name:nvarchar enabled:tinyint description:nvarchar start_step_id:int category:nvarchar owner:nvarchar " &
                                                      "notify_level_eventlog:int notify_level_email:int notify_level_netsend:int notify_level_page:int notify_email_operator:nvarchar notify_netsend_operator:nvarchar notify_page_operator:nvarchar " &
                                                      "delete_level:int date_created:datetime date_modified:datetime version_number:int last_run_date:int last_run_time:int last_run_outcome:int next_run_date:int next_run_time:int " &
                                                      "next_run_schedule_id:int current_execution_status:int current_execution_step:nvarchar current_retry_attempt:int has_step:int has_schedule:int has_target:int type:int").Split(" "c)
                                       l_Colonnes.Add(New claColonne(l_Def.Split(":"c)(0), l_Def.Split(":"c)(1), If(l_Def.EndsWith("nvarchar"), 512, 0)))
                                   Next
                                   Dim l_Lignes As New List(Of Object())
                                   For Each l In Requete(c, "SELECT job_id, ifnull(server, ''), name, ifnull(description, ''), date_created, step_name IS NOT NULL, schedule IS NOT NULL, server IS NOT NULL, ifnull(freq_type, 0), ifnull(freq_interval, 0), ifnull(active_start_time, 0) FROM stand_jobs WHERE @p0 IS NULL OR name = @p0 ORDER BY name", l_Job)
                                       ' prochaine exécution d'un planning hebdomadaire : jour du masque (dimanche = 1) à active_start_time
                                       Dim l_Prochaine As DateTime = DateTime.MinValue
                                       ' A next run is only worked out for weekly schedules
                                       ' (freq_type 8). Other schedule types get next_run_date 0,
                                       ' and freq_recurrence_factor is not applied, unlike SQL
                                       ' Server Agent.
                                       If CLng(l(8)) = 8 Then
                                           Dim l_Heure As Long = CLng(l(10))
                                           For d As Integer = 0 To 7
                                               Dim l_Jour As DateTime = DateTime.Today.AddDays(d).AddHours(l_Heure \ 10000).AddMinutes(l_Heure \ 100 Mod 100).AddSeconds(l_Heure Mod 100)
                                               If (CLng(l(9)) And (1L << CInt(l_Jour.DayOfWeek))) <> 0 AndAlso l_Jour > DateTime.Now Then l_Prochaine = l_Jour : Exit For
                                           Next
                                       End If
                                       Dim l_Date As Long = If(l_Prochaine = DateTime.MinValue, 0, CLng(l_Prochaine.ToString("yyyyMMdd")))
                                       Dim l_Temps As Long = If(l_Prochaine = DateTime.MinValue, 0, CLng(l_Prochaine.ToString("HHmmss")))
                                       ' enabled is always 1 and owner is always sa, whatever
                                       ' sp_add_job was given.
                                       l_Lignes.Add({l(0), l(1), l(2), 1L, l(3), 1L, "[Uncategorized (Local)]", "sa", 0L, 0L, 0L, 0L, "", "", "", 0L, l(4), l(4), 1L, 0L, 0L, 5L, l_Date, l_Temps, If(l_Date = 0, 0L, 1L), 4L, "0 (unknown)", 0L, l(5), l(6), l(7), 1L})
                                   Next
                                   Ecrire(w, l_Colonnes, l_Lignes, p_Jeton)
                                   Return
                           End Select
                           w.Done(p_Jeton, 1, 0, 0)
                       End Sub)
    End Sub

    Private Sub Dbcc(ByVal j As List(Of claJeton), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte)
        Select Case Mot(j, 1)
            Case "SHRINKDATABASE", "SHRINKFILE"
                If _EnTransaction Then Throw New claErreurSql(3023, "Backup, file manipulation operations and encryption changes on a database must be serialized.")
                ' Any target size or percentage is ignored: VACUUM rebuilds the whole file. No
                ' result set of file sizes is returned, unlike SQL Server.
                ExecuterDdl("VACUUM")
                w.Done(p_Jeton, 1, 0, 0)
            Case "SHOWFILESTATS"
                Dim l_Total As Long = TailleKo(_Cnx)
                Dim l_Libre As Long = CLng(Requete(_Cnx, "PRAGMA freelist_count")(0)(0)) * CLng(Requete(_Cnx, "PRAGMA page_size")(0)(0)) \ 1024
                Ecrire(w, New List(Of claColonne) From {New claColonne("Fileid", "int"), New claColonne("FileGroup", "int"), New claColonne("TotalExtents", "bigint"), New claColonne("UsedExtents", "bigint"), New claColonne("Name", "nvarchar", 128), New claColonne("FileName", "nvarchar", 260)},
                       New List(Of Object()) From {New Object() {1L, 1L, CLng(Math.Ceiling(l_Total / 64)), CLng(Math.Ceiling((l_Total - l_Libre) / 64)), Base & "_Data", claServeur.Fichier(Base)}}, p_Jeton)
            Case "CHECKDB"
                Dim l_Res = Requete(_Cnx, "PRAGMA integrity_check")
                ' Only the current connection's file is checked, whatever database is named. On
                ' success, only the done token is sent, without the informational messages SQL
                ' Server prints.
                If CStr(l_Res(0)(0)) <> "ok" Then Throw New claErreurSql(8939, String.Join(" ", l_Res.Select(Function(x) CStr(x(0)))))
                w.Done(p_Jeton, 1, 0, 0)
            Case Else
                Throw New claErreurSql(2526, "Incorrect DBCC statement. Check the documentation for the correct DBCC syntax and options.")
        End Select
    End Sub

    ''' <summary>Chemin du disque donné dans BACKUP/RESTORE : les chemins Windows sont pris sur ce poste (C:\a\b devient /a/b).</summary>
    Private Shared Function Disque(ByVal j As List(Of claJeton)) As String
        Dim k As Integer = j.FindIndex(Function(x) x.Est("DISK"))
        If k < 0 Then Throw New claErreurSql(3201, "Only BACKUP/RESTORE TO/FROM DISK is supported.")
        Dim s As String = j(k + 2).Valeur
        If s.Length > 1 AndAlso s(1) = ":"c Then s = s.Substring(2)
        Return s.Replace("\", "/")
    End Function

    Private Sub Sauvegarde(ByVal j As List(Of claJeton), ByVal w As claTdsEcrivain)
        Dim l_Disque As String = Disque(j)
        If Mot(j, 1) = "VERIFYONLY" Then
            If Not File.Exists(l_Disque) Then Throw New claErreurSql(3201, "Cannot open backup device '" & l_Disque & "'. Operating system error 2(The system cannot find the file specified.).")
            Using c = claServeur.Connexion(l_Disque, Nothing)
                Try
                    If CStr(Requete(c, "PRAGMA integrity_check")(0)(0)) <> "ok" Then Throw New claErreurSql(3241, "The media family on device '" & l_Disque & "' is incorrectly formed.")
                Catch ex As SqliteException
                    Throw New claErreurSql(3241, "The media family on device '" & l_Disque & "' is incorrectly formed. " & ex.Message)
                End Try
            End Using
            w.Message(False, 3262, 0, "The backup set on file 1 is valid.")
            Return
        End If
        Dim l_Base As String = j(2).Valeur
        Dim l_Fichier As String = claServeur.Fichier(l_Base)
        If Mot(j, 0) = "BACKUP" Then
            If l_Fichier Is Nothing Then Throw New claErreurSql(911, "Database '" & l_Base & "' does not exist. Make sure that the name is entered correctly.")
            ' Any existing backup file is replaced, whereas SQL Server by default appends a new
            ' backup set to it unless WITH INIT is given.
            If File.Exists(l_Disque) Then File.Delete(l_Disque)
            Using c = claServeur.Connexion(l_Fichier, Nothing)
                Requete(c, "VACUUM INTO @p0", l_Disque)
            End Using
            w.Message(False, 3014, 0, "BACKUP DATABASE successfully processed " & (New FileInfo(l_Disque).Length \ 8192) & " pages.")
        Else
            If Not File.Exists(l_Disque) Then Throw New claErreurSql(3201, "Cannot open backup device '" & l_Disque & "'. Operating system error 2(The system cannot find the file specified.).")
            If l_Fichier IsNot Nothing AndAlso Not j.Any(Function(x) x.Est("REPLACE")) Then Throw New claErreurSql(3159, "The tail of the log for the database """ & l_Base & """ has not been backed up. Use WITH REPLACE to overwrite it.")
            If l_Fichier Is Nothing Then l_Fichier = claServeur.CreerBase(l_Base)
            Using l_Source = claServeur.Connexion(l_Disque, Nothing), l_Cible = claServeur.Connexion(l_Fichier, Nothing)
                l_Source.BackupDatabase(l_Cible)
            End Using
            w.Message(False, 3014, 0, "RESTORE DATABASE successfully processed " & (New FileInfo(l_Fichier).Length \ 8192) & " pages.")
        End If
    End Sub

End Class
