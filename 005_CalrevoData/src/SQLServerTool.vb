''' <summary>
''' Builds Transact-SQL maintenance scripts for a SQL Server database: backing up, verifying and
''' restoring backup files, creating, listing and deleting weekly backup jobs through the msdb job
''' procedures, shrinking the database, and reorganizing or rebuilding fragmented indexes. Each
''' LoadScript_ method replaces the shared al_ScriptTool list with a fresh list of statements in the
''' order they must run. That list is the methods' only output and holds just the last script built.
''' Names go through SqlName and paths or values through SqlLiteral before being spliced into the
''' text. Job scripts switch to msdb first and end with USE of the given database.
''' </summary>
Public Class SQLServerTool

    ''' <summary>
    ''' Output of every LoadScript_ method. It is shared by all callers and replaced, not appended
    ''' to, by each call, so read it before building the next script.
    ''' </summary>
    Public Shared al_ScriptTool As ArrayList

    ''' <summary>
    ''' Escapes text for use inside a single-quoted T-SQL literal by doubling each quote: D:\O'Hara\
    ''' becomes D:\O''Hara\. The caller supplies the surrounding quotes.
    ''' </summary>
    Private Shared Function SqlLiteral(ByVal p_Value As String) As String
        Return Replace(p_Value, "'", "''")
    End Function

    ''' <summary>
    ''' Quotes an identifier in brackets, doubling any closing bracket so it cannot end the name
    ''' early: Sales]X becomes [Sales]]X].
    ''' </summary>
    Private Shared Function SqlName(ByVal p_Value As String) As String
        Return "[" & Replace(p_Value, "]", "]]") & "]"
    End Function

#Region " Backup base "

    ''' <summary>
    ''' Ensures the folder ends with a backslash so folder and file name can be joined by plain
    ''' concatenation: C:\Bak plus db.bak gives C:\Bak\db.bak, and C:\Bak\ is left as is. A Nothing
    ''' argument throws on EndsWith.
    ''' </summary>
    Private Shared Function CompleteRepertoire(ByVal p_Repertoire As String) As String
        If Not p_Repertoire.EndsWith("\") Then
            p_Repertoire = p_Repertoire & "\"
        End If
        Return p_Repertoire
    End Function

    ''' <summary>
    ''' One-statement script backing up the whole database to the given file. INIT overwrites any
    ''' backup sets already in the file instead of appending, NOFORMAT keeps the existing media
    ''' header, and STATS = 10 reports progress every 10 percent.
    ''' </summary>
    Public Shared Sub LoadScript_BackupBase(ByVal p_NomBase As String, ByVal p_RepertoireBackup As String, ByVal p_FichierBackup As String)
        p_RepertoireBackup = CompleteRepertoire(p_RepertoireBackup)
        al_ScriptTool = New ArrayList
        Dim Command As String
        Command = " BACKUP DATABASE " & SqlName(p_NomBase) & " TO  DISK = N'" & SqlLiteral(p_RepertoireBackup & p_FichierBackup) & "'  WITH  INIT ,  NOUNLOAD,  NOSKIP ,  STATS = 10,  NOFORMAT "
        al_ScriptTool.Add(Command)

    End Sub

#End Region

#Region " VERIFICATION Backup base "

    ''' <summary>
    ''' Checks that the backup file is complete and readable without restoring it, so no database
    ''' name is needed.
    ''' </summary>
    Public Shared Sub LoadScript_VerifBackupBase(ByVal p_RepertoireBackup As String, ByVal p_FichierBackup As String)
        p_RepertoireBackup = CompleteRepertoire(p_RepertoireBackup)
        al_ScriptTool = New ArrayList
        Dim Command As String
        Command = " RESTORE VERIFYONLY FROM  DISK = N'" & SqlLiteral(p_RepertoireBackup & p_FichierBackup) & "' "
        al_ScriptTool.Add(Command)
    End Sub


#End Region

#Region " Restore base "

    ''' <summary>
    ''' Two statements whose order matters. The database is first set to single user WITH ROLLBACK
    ''' IMMEDIATE, which rolls back and disconnects other sessions, because RESTORE needs exclusive
    ''' access. REPLACE then lets the restore overwrite the existing database.
    ''' </summary>
    Public Shared Sub LoadScript_RestoreBase(ByVal p_NomBase As String, ByVal p_RepertoireBackup As String, ByVal p_FichierBackup As String)
        al_ScriptTool = New ArrayList
        p_RepertoireBackup = CompleteRepertoire(p_RepertoireBackup)
        Dim Command As String
        Command = "ALTER DATABASE " & SqlName(p_NomBase) & " SET SINGLE_USER WITH ROLLBACK IMMEDIATE"
        al_ScriptTool.Add(Command)
        Command = " RESTORE DATABASE " & SqlName(p_NomBase) & " FROM  DISK = N'" & SqlLiteral(p_RepertoireBackup & p_FichierBackup) & "'  WITH  REPLACE,  STATS = 10 "
        al_ScriptTool.Add(Command)
    End Sub

#End Region

#Region " Create job "

    ''' <summary>
    ''' Gives the job name used by both the create and get scripts, so they find the same job: Sales
    ''' on Monday gives JobBackup_Sales_Monday. Each database and weekday pair thus maps to its own
    ''' job.
    ''' </summary>
    Public Shared Function Get_JobName(ByVal p_NomBase As String, ByVal p_DayOfWeek As DayOfWeek) As String
        Return "JobBackup_" & p_NomBase & "_" & p_DayOfWeek.ToString
    End Function

#End Region

#Region " List jobs sur une base "

    ''' <summary>
    ''' Lists every job on the server through sp_help_job with no filter. The database name is used
    ''' only to switch the session back afterwards.
    ''' </summary>
    Public Shared Sub LoadScript_ListJob_Base(ByVal p_NomBase As String)

        al_ScriptTool = New ArrayList
        Dim Command As String

        Command = "USE msdb"
        al_ScriptTool.Add(Command)

        Command = "exec sp_help_job"
        al_ScriptTool.Add(Command)

        Command = "USE " & SqlName(p_NomBase)
        al_ScriptTool.Add(Command)

    End Sub

    ''' <summary>
    ''' Same sequence as the list script, but filtered to the backup job for one database and
    ''' weekday, whose name comes from Get_JobName.
    ''' </summary>
    Public Shared Sub LoadScript_GetJob_Base(ByVal p_NomBase As String, ByVal p_DayOfWeek As DayOfWeek)

        Dim p_JobName As String = Get_JobName(p_NomBase, p_DayOfWeek)

        al_ScriptTool = New ArrayList
        Dim Command As String

        Command = "USE msdb"
        al_ScriptTool.Add(Command)

        Command = "exec sp_help_job @job_name = '" & SqlLiteral(p_JobName) & "'"
        al_ScriptTool.Add(Command)

        Command = "USE " & SqlName(p_NomBase)
        al_ScriptTool.Add(Command)

    End Sub

#End Region

#Region " Job de Backup "

    ''' <summary>
    ''' Creates a weekly SQL Server Agent job that backs up the database on one weekday at
    ''' p_Heure:p_Minute. The msdb procedures are called in dependency order: the job must exist
    ''' before its schedule, step and target server are attached. p_FichierRapport receives the
    ''' step's output log, in the same folder as the backup.
    ''' </summary>
    Public Shared Sub LoadScript_CreateJob_BackupBase(ByVal p_NomBase As String, _
                                                      ByVal p_RepertoireBackup As String, _
                                                      ByVal p_FichierBackup As String, _
                                                      ByVal p_FichierRapport As String, _
                                                      ByVal p_DayOfWeek As DayOfWeek, _
                                                      ByVal p_Heure As Byte, ByVal p_Minute As Byte)

        p_RepertoireBackup = CompleteRepertoire(p_RepertoireBackup)

        Dim l_Command As String
        Dim l_iterator As Short
        Dim l_temp As String

        Dim p_JobName As String = Get_JobName(p_NomBase, p_DayOfWeek)
        Dim p_Description As String = p_DayOfWeek.ToString & " backup of the database " & p_NomBase
        Dim p_Schedule As String = "Schedule" & p_JobName
        Dim p_Step As String = "Step" & p_JobName
        al_ScriptTool = New ArrayList


        l_Command = "USE msdb"
        al_ScriptTool.Add(l_Command)

        l_Command = "exec sp_add_job @job_name = '" & SqlLiteral(p_JobName) & "', @description = '" & SqlLiteral(p_Description) & "'"
        al_ScriptTool.Add(l_Command)

        ' The weekly @freq_interval is a day bit mask with Sunday = 1 and Monday = 2, doubling up
        ' to Saturday = 64. DayOfWeek numbers Sunday as 0, so 2 raised to it gives the bit:
        ' Wednesday (3) gives 8.
        l_iterator = CShort(2 ^ p_DayOfWeek)

        ' Builds the HHMMSS form expected by @active_start_time: 7 h 5 gives 070500, which SQL
        ' Server reads as the integer 70500.
        l_temp = p_Heure.ToString("00") & p_Minute.ToString("00") & "00"

        ' freq_type 8 means weekly, and freq_recurrence_factor 1 means every week.
        l_Command = "exec sp_add_jobschedule @job_name='" & SqlLiteral(p_JobName) & "',  @name='" & SqlLiteral(p_Schedule) & "',  @freq_type = 8, @freq_recurrence_factor = 1, "
        l_Command = l_Command & " @freq_interval = " & l_iterator.ToString & " , @active_start_time = " & l_temp
        al_ScriptTool.Add(l_Command)

        ' The backup statement is built first, with its path escaped for its own literal. It is
        ' then escaped again as a whole because it sits inside the @command string, so a quote in
        ' the path ends up as four quotes in the final text.
        l_Command = " BACKUP DATABASE " & SqlName(p_NomBase) & " TO  DISK = N'" & SqlLiteral(p_RepertoireBackup & p_FichierBackup) & "'  WITH  INIT, NOUNLOAD, NOSKIP, STATS=10, NOFORMAT "
        l_Command = "exec sp_add_jobstep  @job_name ='" & SqlLiteral(p_JobName) & "', @step_name='" & SqlLiteral(p_Step) & "',  @command = '" & SqlLiteral(l_Command) & "' , "
        l_Command = l_Command & " @output_file_name='" & SqlLiteral(p_RepertoireBackup & p_FichierRapport) & "'"
        al_ScriptTool.Add(l_Command)

        ' (LOCAL) assigns the job to the server the script runs on; without a target server the
        ' Agent does not run the job.
        l_Command = "exec sp_add_jobserver  @job_name ='" & SqlLiteral(p_JobName) & "', @server_name='(LOCAL)'"
        al_ScriptTool.Add(l_Command)

        ' Returns the session to the database after the msdb work.
        l_Command = "USE " & SqlName(p_NomBase)
        al_ScriptTool.Add(l_Command)

    End Sub

#End Region

#Region " Suppression de job"

    ''' <summary>
    ''' Takes the job name as given rather than building it with Get_JobName, so any job can be
    ''' removed. sp_delete_job also drops the job's schedules and steps.
    ''' </summary>
    Public Shared Sub LoadScript_DeleteJob_BackupBase(ByVal p_NomBase As String, ByVal p_JobName As String)

        al_ScriptTool = New ArrayList
        Dim Command As String

        Command = "USE msdb"
        al_ScriptTool.Add(Command)

        Command = "EXEC sp_delete_job @job_name = '" & SqlLiteral(p_JobName) & "'"
        al_ScriptTool.Add(Command)

        Command = "USE " & SqlName(p_NomBase)
        al_ScriptTool.Add(Command)

    End Sub

#End Region

#Region " Shrink base"

    ''' <summary>
    ''' Shrinks the data and log files of the named database. Naming it explicitly means the current
    ''' database does not matter.
    ''' </summary>
    Public Shared Sub LoadScript_ShrinkBase(ByVal p_NomBase As String)

        al_ScriptTool = New ArrayList
        Dim Script As String
        Script = "DBCC SHRINKDATABASE (" & SqlName(p_NomBase) & ")"
        al_ScriptTool.Add(Script)

    End Sub

#End Region

#Region " Reorg or rebuild index"

    ''' <summary>
    ''' Two statements, then one large batch. USE makes the target database current, because the
    ''' batch relies on DB_ID() and on that database's sys catalog views. sp_updatestats refreshes
    ''' statistics first.
    ''' </summary>
    Public Shared Sub LoadScript_Reorganize_Or_rebuild_All_Indexes(ByVal p_NomBase As String)

        al_ScriptTool = New ArrayList
        Dim Script As String

        Script = "USE " & SqlName(p_NomBase)
        al_ScriptTool.Add(Script)

        Script = "EXEC sp_updatestats "
        al_ScriptTool.Add(Script)

        ' The whole maintenance loop is one list entry because T-SQL variables, the table variable
        ' and the cursor exist only within a single batch. Each fragment starts with a space so
        ' tokens do not run together.
        Script = " SET NOCOUNT ON "
        ' Partitions above 10 percent fragmentation are handled; from 30 percent they are rebuilt
        ' instead of reorganized. A fill factor of 0 keeps each index's own setting, since the
        ' FILLFACTOR clause below needs a value from 1 to 99.
        Script = Script & " DECLARE @reorg_frag_thresh   float   SET @reorg_frag_thresh   = 10.0  "
        Script = Script & " DECLARE @rebuild_frag_thresh float   SET @rebuild_frag_thresh = 30.0 "
        Script = Script & " DECLARE @fill_factor         tinyint SET @fill_factor         = 0 "
        Script = Script & " DECLARE @objectid       int "
        Script = Script & " DECLARE @indexid        int "
        Script = Script & " DECLARE @partitioncount bigint "
        Script = Script & " DECLARE @schemaname     nvarchar(130) "
        Script = Script & " DECLARE @objectname     nvarchar(130)  "
        Script = Script & " DECLARE @indexname      nvarchar(130)  "
        Script = Script & " DECLARE @partitionnum   bigint "
        Script = Script & " DECLARE @partitions     bigint "
        Script = Script & " DECLARE @frag           float "
        Script = Script & " DECLARE @command        nvarchar(4000) "
        Script = Script & " DECLARE @table_var      TABLE(objectid int, indexid      int, partitionnum int, frag float ) "
        ' LIMITED is the fastest scan mode. index_id > 0 leaves out heaps, which ALTER INDEX
        ' cannot reorganize or rebuild.
        Script = Script & " INSERT INTO @table_var SELECT [object_id] AS objectid, [index_id] AS indexid, [partition_number] AS partitionnum, [avg_fragmentation_in_percent] AS frag "
        Script = Script & " FROM sys.dm_db_index_physical_stats (DB_ID(), NULL, NULL , NULL, 'LIMITED') "
        Script = Script & " WHERE [avg_fragmentation_in_percent] > @reorg_frag_thresh AND index_id > 0 "
        Script = Script & " DECLARE partitions CURSOR FOR SELECT * FROM @table_var "
        Script = Script & " OPEN partitions "
        Script = Script & " WHILE (1=1) BEGIN "
        Script = Script & " FETCH NEXT FROM partitions INTO @objectid, @indexid, @partitionnum, @frag "
        Script = Script & " IF @@FETCH_STATUS < 0 BREAK "
        Script = Script & " SELECT @objectname = QUOTENAME(o.[name]), @schemaname = QUOTENAME(s.[name])  "
        Script = Script & " FROM sys.objects AS o WITH (NOLOCK) JOIN sys.schemas as s WITH (NOLOCK) ON s.[schema_id] = o.[schema_id] "
        Script = Script & " WHERE o.[object_id] = @objectid "
        Script = Script & " SELECT @indexname = QUOTENAME([name]) FROM sys.indexes WITH (NOLOCK) "
        Script = Script & " WHERE [object_id] = @objectid AND [index_id] = @indexid "
        Script = Script & " SELECT @partitioncount = count (*) FROM sys.partitions WITH (NOLOCK) "
        Script = Script & " WHERE [object_id] = @objectid AND [index_id] = @indexid "
        ' Worked cases: 12.5 percent gives ALTER INDEX ... REORGANIZE and 45 percent gives
        ' REBUILD. A table with several partitions gets PARTITION=n appended, so only the
        ' fragmented partition is processed.
        Script = Script & " IF @frag < @rebuild_frag_thresh BEGIN "
        Script = Script & " SET @command = N'ALTER INDEX ' + @indexname +  N' ON ' + @schemaname + N'.' + @objectname + N' REORGANIZE' "
        Script = Script & " END "
        Script = Script & " IF @frag >= @rebuild_frag_thresh BEGIN "
        Script = Script & " SET @command = N'ALTER INDEX ' + @indexname + N' ON ' + @schemaname + N'.' + @objectname + N' REBUILD' "
        Script = Script & " END "
        Script = Script & " IF @partitioncount > 1 BEGIN "
        Script = Script & " SET @command = @command +  N' PARTITION=' + CAST(@partitionnum AS nvarchar(10)) "
        Script = Script & " END "
        Script = Script & " IF @frag >= @rebuild_frag_thresh AND @fill_factor > 0 AND @fill_factor < 100 BEGIN "
        Script = Script & " SET @command = @command + N' WITH (FILLFACTOR = ' + CAST(@fill_factor AS nvarchar) + ')' "
        Script = Script & " END "
        Script = Script & " EXEC (@command) "
        Script = Script & " END "
        Script = Script & " CLOSE partitions "
        Script = Script & " DEALLOCATE partitions "

        al_ScriptTool.Add(Script)

    End Sub

#End Region

End Class
