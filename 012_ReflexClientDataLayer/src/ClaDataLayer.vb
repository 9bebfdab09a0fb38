' Acts as the data tier over the shared connection g_Cnx1 and keeps three kinds of work apart. The
' first is opening a connection from a crmx_base row, with the registry commands built afterwards.
' The second is creating, upgrading, shrinking and dropping SQL Server databases by running
' generated script lists in order. The third is a key/value registry kept in crms_registre and
' crms_registre_text. Most failures go through f_Catch_Error, which stores the message in ErrorMsg
' and raises, so the caller's own failure return is not what a client normally sees. The registry
' methods need Initialize, SetConnexion or InitializeAdmin (non-master) to have run first, and
' MiseAJourDataBase must precede MiseAJourDataBase_HorsTransaction.
Imports ReflexClient.StorageArea
Imports Calrevo.Data

'- Tier de donnees
'- Toutes les erreurs remontees par cette classe sont fatales.

Public Class ClaDataLayer

    ''' <summary>
    ''' Makes the command, reader and adapter objects. SetConnexion replaces it with a provider
    ''' bound to the connection it is given.
    ''' </summary>
    Private _DataObjectProvider As New claDataObjectProvider

    '- Le registre est une table de la forme
    '- cle = Nom de la valeur
    '- valeur = Valeur à sauvegarder
    Private _DataCommand_Registre_Select As claDataCommand
    Private _DataCommand_Registre_Update As claDataCommand
    Private _DataCommand_Registre_Insert As claDataCommand
    Private _DataCommand_Registre_Delete As claDataCommand
    Private _DataCommand_Registre_DeleteLike As claDataCommand
    ''' <summary>
    ''' The _Text_ commands mirror the five registry commands above but target crms_registre_text,
    ''' where valeur is bound as a Text parameter instead of String.
    ''' </summary>
    Private _DataCommand_Registre_Text_Select As claDataCommand
    Private _DataCommand_Registre_Text_Update As claDataCommand
    Private _DataCommand_Registre_Text_Insert As claDataCommand
    Private _DataCommand_Registre_Text_Delete As claDataCommand
    Private _DataCommand_Registre_Text_DeleteLike As claDataCommand


    ''' <summary>
    ''' Filled only by Fill_Liste_SQLServer_Bases and Nothing before the first call; client and
    ''' server database names go to separate lists.
    ''' </summary>
    Private _ListeBases As ArrayList
    Private _ListeBasesServeur As ArrayList
    ''' <summary>
    ''' -1 means the highest index has not been read from the server yet. DetermineNomBase and
    ''' DropDataBase query it on demand when it is -1.
    ''' </summary>
    Private _MaxIndiceBase_Client As Integer = -1
    Private _MaxIndiceBase_Serveur As Integer = -1
    ''' <summary>
    ''' Set by DetermineNomBase and read by CreateDataBase, so a name must be determined before a
    ''' database is created.
    ''' </summary>
    Private _NomBaseCree As String = ""
    ''' <summary>
    ''' Directory of the server's database files, kept with its trailing backslash; an empty value
    ''' means DetermineRepertoireBase could not find one.
    ''' </summary>
    Private _RepertoireBase As String = ""
    ''' <summary>
    ''' Assigned only by InitializeAdmin when it opens a database other than master.
    ''' </summary>
    Private _Base_Initialisee As Boolean = False

    ''' <summary>
    ''' Last recorded message. f_Raz_Result clears it at the start of most public operations, so it
    ''' describes only the current call.
    ''' </summary>
    Private _ErrorMsg As String = ""

    ''' <summary>
    ''' Name of the current database, used by UseBaseCRM and UseBaseDoc to build their USE
    ''' statements.
    ''' </summary>
    Private _NomBaseClient As String = ""
    Private _SQLServer_Version As String = ""
    Private _SQLServer_Level As String = ""
    Private _SQLServer_Edition As String = ""
    ''' <summary>
    ''' Derived in Lire_Version_SQLServer from the edition text starting with "Express", compared
    ''' without regard to case.
    ''' </summary>
    Private _SQLServer_IsExpress As Boolean = False

    ''' <summary>
    ''' Placeholder text passed on to the script generator in MiseAJourDataBase.
    ''' </summary>
    Private _Text_NonRenseigne As String = "<non renseigné>"

    Public Property Text_NonRenseigne() As String
        Get
            Text_NonRenseigne = _Text_NonRenseigne
        End Get
        Set(ByVal Value As String)
            _Text_NonRenseigne = Value
        End Set
    End Property


    ''' <summary>
    ''' Read straight from the connection. It is filled from the registry key id_base, or -1 when
    ''' that key is missing.
    ''' </summary>
    Public ReadOnly Property Id_Base() As Integer
        Get
            Return g_Cnx1.Id_Base
        End Get
    End Property

    Public ReadOnly Property ListeBases() As ArrayList
        Get
            Return _ListeBases
        End Get
    End Property

    Public ReadOnly Property ListeBasesServeur() As ArrayList
        Get
            Return _ListeBasesServeur
        End Get
    End Property

    Public ReadOnly Property NomBaseCree() As String
        Get
            Return _NomBaseCree
        End Get
    End Property

    Public ReadOnly Property Base_Initialisee() As Boolean
        Get
            Return _Base_Initialisee
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            ErrorMsg = _ErrorMsg
        End Get
    End Property

    ''' <summary>
    ''' Writable, so a caller can put it back to -1 to make DetermineNomBase query the server again
    ''' instead of incrementing the cached value.
    ''' </summary>
    Public Property MaxIndiceBase_Client() As Integer
        Get
            MaxIndiceBase_Client = _MaxIndiceBase_Client
        End Get
        Set(ByVal Value As Integer)
            _MaxIndiceBase_Client = Value
        End Set
    End Property

    Public Property MaxIndiceBase_Serveur() As Integer
        Get
            MaxIndiceBase_Serveur = _MaxIndiceBase_Serveur
        End Get
        Set(ByVal Value As Integer)
            _MaxIndiceBase_Serveur = Value
        End Set
    End Property

    Public ReadOnly Property NomBaseClient() As String
        Get
            Return _NomBaseClient
        End Get
    End Property

    Public ReadOnly Property SQLServer_Version() As String
        Get
            Return _SQLServer_Version
        End Get
    End Property

    Public ReadOnly Property SQLServer_Level() As String
        Get
            Return _SQLServer_Level
        End Get
    End Property

    Public ReadOnly Property SQLServer_Edition() As String
        Get
            Return _SQLServer_Edition
        End Get
    End Property

    Public ReadOnly Property SQLServer_IsExpress() As Boolean
        Get
            Return _SQLServer_IsExpress
        End Get
    End Property

    ''' <summary>
    ''' Appends the phase to the message, stores it in _ErrorMsg, then raises error vbObjectError +
    ''' 513. Err.Raise throws, so the statement after each call to this method in a caller is not
    ''' reached unless the exception is caught there, as CreateDataBase does.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        Dim l_description_erreur As String

        l_description_erreur = p_ErrorMsg & vbCrLf & _
               "Phase   : ClaDataLayer / " & p_ErrorPhase

        _ErrorMsg = l_description_erreur
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' Called at the start of operations so that ErrorMsg does not carry text from an earlier call.
    ''' </summary>
    Private Sub f_Raz_Result()
        _ErrorMsg = ""
    End Sub

    ''' <summary>
    ''' Runs one statement on a new command with the provider's default timeout. On failure the
    ''' script text goes into the phase, so the raised message shows exactly which statement failed.
    ''' </summary>
    Private Function f_ExecuteCommande(ByVal w_script As String) As Boolean
        Dim myCommand As claDataCommand

        myCommand = _DataObjectProvider.NewDataCommand()

        With myCommand
            .CommandText = w_script

            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "f_ExecuteCommande(" & w_script & ")")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Same as f_ExecuteCommande, but TimeOut is set to 0. MiseAJourDataBase uses it for the
    ''' structure and content upgrade scripts, which may run for a long time; ALTER DATABASE scripts
    ''' go through f_ExecuteCommande instead.
    ''' </summary>
    Private Function f_ExecuteCommande_NoTimeOut(ByVal w_script As String) As Boolean
        Dim myCommand As claDataCommand

        myCommand = _DataObjectProvider.NewDataCommand()

        With myCommand
            .CommandText = w_script
            .TimeOut = 0
            If Not .ExecuteNonQuery() Then
                Me.f_Catch_Error(.ErrorMsg, "f_ExecuteCommande_NoTimeOut(" & w_script & ")")
                Return False
            End If
        End With
        Return True
    End Function

    '- Initialiser l'objet Connexion à partir d'un tuple de crmx_base
    Private Function f_Initialiser_Infos_Connexion(ByVal p_rowbase As dsBase0.crmx_baseRow) As Boolean
        Dim l_type_moteur As String


        l_type_moteur = p_rowbase.type_moteur

        Select Case l_type_moteur

            Case "sql"
                g_Cnx1 = _DataObjectProvider.NewDataConnection(eDataProvider.SqlClient, eDataEngine.SqlServer)
                If g_Cnx1 Is Nothing Then
                    Return False
                End If

                With g_Cnx1
                    .DataSourceName = p_rowbase.datasourcename
                    .DataBaseName = p_rowbase.databasename
                    .UserId = p_rowbase.login
                    .UserPassword = p_rowbase.password

                    ' Only the SQL Server branch sets a connection timeout; the other engines keep
                    ' the provider default.
                    .TimeOut = 60
                End With

            Case "ifx"
                g_Cnx1 = _DataObjectProvider.NewDataConnection(eDataProvider.InformixClient, eDataEngine.InformixServer)
                If g_Cnx1 Is Nothing Then
                    Return False
                End If

                With g_Cnx1
                    .DataContext = eDataContext.UserMode
                    .HostName = p_rowbase.hostname
                    .ServerName = p_rowbase.servername
                    .DataBaseName = p_rowbase.databasename
                    .UserId = p_rowbase.login
                    .UserPassword = p_rowbase.password
                    ' The locale columns are optional in the row, so a null column leaves the
                    ' connection's default locale in place.
                    If Not p_rowbase.IsclientlocaleNull Then
                        .ClientLocale = p_rowbase.clientlocale
                    End If
                    If Not p_rowbase.IsdatabaselocaleNull Then
                        .DatabaseLocale = p_rowbase.databaselocale
                    End If
                End With

            Case "ora"
                g_Cnx1 = _DataObjectProvider.NewDataConnection(eDataProvider.OracleClient, eDataEngine.Oracle)
                If g_Cnx1 Is Nothing Then
                    Return False
                End If

                With g_Cnx1
                    .DataContext = eDataContext.UserMode
                    .DataSourceName = p_rowbase.datasourcename
                    .UserId = p_rowbase.login
                    .UserPassword = p_rowbase.password
                End With

            Case "mysql"
                g_Cnx1 = _DataObjectProvider.NewDataConnection(eDataProvider.MySqlClient, eDataEngine.MySql)
                If g_Cnx1 Is Nothing Then
                    Return False
                End If

                With g_Cnx1
                    .ServerName = p_rowbase.servername
                    .DataBaseName = p_rowbase.databasename
                    .UserId = p_rowbase.login
                    .UserPassword = p_rowbase.password
                End With

            Case Else
                Me.f_Catch_Error("Internal error : Unknown database type : " & p_rowbase.type_moteur, "f_Initialiser_Infos_Connexion")
                Return False

        End Select

        ' Recorded for every engine, including Oracle, where databasename is not passed to the
        ' connection itself.
        _NomBaseClient = p_rowbase.databasename

        Return True
    End Function

    '- Initialise l'adapter à partir de la structure d'une table contenue dans un dataset
    Private Sub f_Initialiser_Adapter_Liste_Generique(ByVal ds As DataSet, ByVal p_nom_table As String, ByVal p_adapter As claDataAdapter)
        Dim column As DataColumn
        Dim PrimaryKeys(1) As DataColumn
        Dim PremiereColonne As Boolean = True
        Dim table_loc As DataTable
        Dim adapter_loc As claDataAdapter

        f_Raz_Result()

        adapter_loc = p_adapter

        '- Initialisation des requetes de lecture et de mise a jour a partir d'un Dataset contenant un schema
        With adapter_loc
            .SelectText = "SELECT * FROM " & p_nom_table
            .AddTableMappings(p_nom_table)

            If ds.Tables.Count <> 0 Then
                table_loc = ds.Tables(0)

                For Each column In table_loc.Columns

                    If PremiereColonne Then
                        '- La premiere colonne DOIT etre la clause where pour la commande DELETE 
                        PremiereColonne = False
                        .AddInsertParameter("@" & column.ColumnName, column.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(column), False)
                        .AddWhereParameter("@" & column.ColumnName, column.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(column), False)
                        .DeleteText = "DELETE FROM " & p_nom_table & " WHERE " & column.ColumnName & " = @" & column.ColumnName
                        .AddDeleteParameter("@" & column.ColumnName, column.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(column), False)

                        ' For tables whose names start with crmd, crmp or crms_registre, the key
                        ' column is also made unique and set as the DataTable primary key, so
                        ' duplicate keys in the loaded data are rejected before any write.
                        If p_nom_table.StartsWith("crmd") OrElse _
                           p_nom_table.StartsWith("crmp") OrElse _
                           p_nom_table.StartsWith("crms_registre") Then
                            column.Unique = True

                            PrimaryKeys(0) = column
                            ds.Tables(0).PrimaryKey = PrimaryKeys
                        End If
                    Else
                        ' Columns after the first are written but never used to locate rows.
                        .AddWriteParameter("@" & column.ColumnName, column.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(column), False)
                    End If
                Next

                '- Initialiser les objets Command de l'adapter
                .BuildWriteCommands()
            End If

        End With
    End Sub

    ''' <summary>
    ''' Adopts a connection built elsewhere without opening it. The provider is rebound first, so
    ''' the registry commands built next run on this connection. Only then can id_base be read; a
    ''' registry failure raises.
    ''' </summary>
    Public Sub SetConnexion(ByVal p_cnx As claDataConnection)
        g_Cnx1 = p_cnx

        _DataObjectProvider = New claDataObjectProvider(g_Cnx1)

        f_Initialiser_Command_Registre()

        g_Cnx1.Id_Base = CInt(Me.ReadRegistry("id_base", "-1"))

        ' Taken from the connection object, unlike Initialize, which takes it from the row.
        _NomBaseClient = g_Cnx1.DataBaseName

    End Sub

    '- Etablir une connection a la base de donnees
    Public Function Initialize(ByVal p_rowBase As dsBase0.crmx_baseRow) As Boolean

        If Not f_Initialiser_Infos_Connexion(p_rowBase) Then
            Return False
        End If

        If Not g_Cnx1.Open Then
            Me._ErrorMsg = g_Cnx1.ErrorMsg
            Return False
        End If

        '- Initialiser les objets Command du registre
        f_Initialiser_Command_Registre()

        Return True
    End Function

    ''' <summary>
    ''' Probes the registry first so that a missing or unreadable crms_registre table gives False,
    ''' Id_Base = -1 and a message, instead of the exception ReadRegistry would raise. A present
    ''' table without the id_base key yields -1.
    ''' </summary>
    Public Function Lire_Id_Base() As Boolean

        If Not Me.TestRegistry Then
            g_Cnx1.Id_Base = -1
            _ErrorMsg = "Registry access failed."
            Return False
        End If


        g_Cnx1.Id_Base = CInt(Me.ReadRegistry("id_base", "-1"))

        Return True
    End Function


    '- Acceder a la base de donnees d'administration
    Public Function InitializeAdmin(ByVal p_rowBase As dsBase0.crmx_baseRow) As Boolean


        g_Cnx1 = _DataObjectProvider.NewDataConnection(eDataProvider.SqlClient, eDataEngine.SqlServer)

        If Not f_Initialiser_Infos_Connexion(p_rowBase) Then
            Return False
        End If

        If Not g_Cnx1.Open Then
            Me._ErrorMsg = g_Cnx1.ErrorMsg
            Return False
        End If

        If p_rowBase.databasename <> "master" Then
            '- Initialiser les objets Command du registre
            f_Initialiser_Command_Registre()

            g_Cnx1.Id_Base = CInt(Me.ReadRegistry("id_base", "-1"))

            With g_Cnx1
                If p_rowBase.databasename.StartsWith("reflexclient") Then
                    _Base_Initialisee = Me.DetermineBaseInitialisee(eConnexion.cnxCliente)
                Else
                    _Base_Initialisee = Me.DetermineBaseInitialisee(eConnexion.cnxServeur)
                End If
            End With
        End If

        Return True
    End Function


    ''' <summary>
    ''' Closes the connection but leaves g_Cnx1 assigned; a null connection is ignored.
    ''' </summary>
    Public Sub Terminate()
        If Not g_Cnx1 Is Nothing Then
            With g_Cnx1
                .Close()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Both BeginTransaction and Commit raise through f_Catch_Error on failure. Rollback does not
    ''' check its result.
    ''' </summary>
    Public Overridable Function BeginTransaction() As Boolean
        If Not g_Cnx1.BeginTransaction() Then
            Me.f_Catch_Error(g_Cnx1.ErrorMsg, "BeginTransaction")
            Return False
        End If

        Return True
    End Function

    Public Overridable Function Commit() As Boolean

        If Not g_Cnx1.Commit() Then
            Me.f_Catch_Error(g_Cnx1.ErrorMsg, "Commit")
            Return False
        End If

        Return True
    End Function

    Public Overridable Sub Rollback()
        g_Cnx1.Rollback()
    End Sub

    Public Function Fill_Liste_Table(ByRef ds As DataSet) As Boolean
        ' ds is ByRef and replaced by a new dsDataInfo0 before filling, so any dataset the caller
        ' passed in is discarded.
        ds = New dsDataInfo0()

        Return g_Cnx1.FillTableList(ds)
    End Function

    '--------------------------------------------------
    '-- Infos base de donnees
    '--------------------------------------------------

    Public Function Fill_Infos_Base(ByRef ds As DataSet) As Boolean
        ds = New dsDataInfo0()

        Return g_Cnx1.FillInfosBase(ds)
    End Function


    Public Function Fill_Liste_Fichier(ByRef ds As DataSet) As Boolean
        ds = New dsDataInfo0()

        Return g_Cnx1.FillFileList(ds)
    End Function

    '- Retourne la taille en Ko de la base courante
    Public Sub GetDataBaseSizeKo(ByRef p_Size As Long)

        If Not g_Cnx1.GetDataBaseSizeKo(p_Size) Then
            Me.f_Catch_Error(g_Cnx1.ErrorMsg, "GetDataBaseSizeKo")
        End If
    End Sub


    ''' <summary>
    ''' SQLServerTool loads the scripts into its al_ScriptTool list, and they run in list order. The
    ''' first failing script raises, so later scripts do not run.
    ''' </summary>
    Public Function ShrinkBase(ByVal p_NomBase As String) As Boolean
        Dim w_script As String

        Me.f_Raz_Result()

        '- Initialiser les scripts de compactage de la base
        SQLServerTool.LoadScript_ShrinkBase(p_NomBase)

        For Each w_script In SQLServerTool.al_ScriptTool
            If Not Me.f_ExecuteCommande(w_script) Then
                Return False
            End If
        Next

        Return True
    End Function


    ''' <summary>
    ''' Same pattern as ShrinkBase, with the index reorganization scripts loaded into al_ScriptTool.
    ''' </summary>
    Public Function Reorganize_Or_rebuild_All_Indexes(ByVal p_NomBase As String) As Boolean
        Dim w_script As String

        Me.f_Raz_Result()

        '- Initialiser les scripts de reorganisation des index
        SQLServerTool.LoadScript_Reorganize_Or_rebuild_All_Indexes(p_NomBase)

        For Each w_script In SQLServerTool.al_ScriptTool
            If Not Me.f_ExecuteCommande(w_script) Then
                Return False
            End If
        Next

        Return True
    End Function

    '------------------------------------------
    '- Mise a jour generique

    Public Sub Update_Dataset_Generique(ByVal ds As DataSet)
        Dim adapter_loc As claDataAdapter

        Me.f_Raz_Result()

        If ds.Tables.Count > 0 Then
            adapter_loc = _DataObjectProvider.NewGenericDataAdapter(ds.Tables(0))
            If Not adapter_loc.Update(ds) Then
                Me.f_Catch_Error(adapter_loc.ErrorMsg, "UpdateDataset")
            End If
        End If
    End Sub

    '- Creer un utilisateur reflexclient au niveau serveur
    Public Function CreateUserReflexClient() As Boolean
        Dim w_string As String

        Me.f_Raz_Result()

        w_string = "EXEC sp_addlogin 'reflexclient', '" & ctPasswordCRM & "'"
        If Not Me.f_ExecuteCommande(w_string) Then
            Return False
        End If

        w_string = "EXEC sp_addsrvrolemember 'reflexclient', 'sysadmin'"
        If Not Me.f_ExecuteCommande(w_string) Then
            Return False
        End If

        Return True

    End Function

    '- Retourner la liste des bases reflexclient et srv_reflexclient
    Public Function Fill_Liste_SQLServer_Bases() As Boolean
        Dim w_string_loc As String = ""
        Dim w_pos As Integer = 0
        Dim myReader As claDataReader
        Dim MaxIndiceBaseTmp_Client As Integer = 0
        Dim MaxIndiceBaseTmp_Serveur As Integer = 0

        Me.f_Raz_Result()

        myReader = _DataObjectProvider.NewDataReader()

        _ListeBases = New ArrayList
        _ListeBases.Clear()

        _ListeBasesServeur = New ArrayList
        _ListeBasesServeur.Clear()

        With myReader
            .CommandText = "select name from sys.databases where name like '%reflexclient%' order by name "
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "Fill_Liste_Bases_In_SQLServer")
                Return False
            End If

            If .HasRows Then
                Do While .Read()
                    w_string_loc = .GetString(0)

                    If Left(w_string_loc, "reflexclient".Length) = "reflexclient" Then
                        _ListeBases.Add(w_string_loc)
                    End If

                    If Left(w_string_loc, "srv_reflexclient".Length) = "srv_reflexclient" Then
                        _ListeBasesServeur.Add(w_string_loc)
                    End If
                Loop
            End If
            .Close()
        End With
        Return True
    End Function

    '- Charger le XML donne dans une table
    Private Function f_ExecuteLoadXML(ByVal w_script As String) As Boolean
        Dim p_nom_fichier_xml As String
        Dim p_nom_table As String
        Dim pos As Integer

        pos = w_script.IndexOf(";")

        If pos = -1 Then
            _ErrorMsg = "Internal Error : Unable to find ';' in " & w_script
            Return False
        End If
        p_nom_table = w_script.Substring(4, pos - 4)
        p_nom_fichier_xml = w_script.Substring(pos + 1)

        ' Dir returns an empty string when the file does not exist.
        If Dir(p_nom_fichier_xml) = "" Then
            _ErrorMsg = "Internal Error : Unable to find : " & p_nom_fichier_xml
            Return False
        End If

        If Not Me.InitDataTable_viaXML(p_nom_table, p_nom_fichier_xml) Then

            Return False
        End If

        Return True
    End Function


    '------------------------------------------
    Public Function DetermineIndiceBase(ByVal p_connexion As eConnexion) As Boolean

        Dim w_string_loc As String = ""
        Dim myReader As claDataReader
        Dim MaxIndiceBaseTmp As Integer = 0
        Dim CurrentIndiceBase As Integer = 0

        Me.f_Raz_Result()

        myReader = _DataObjectProvider.NewDataReader()

        Dim x_reflexclient_name As String
        If p_connexion = eConnexion.cnxCliente Then
            x_reflexclient_name = "reflexclient"
        Else
            x_reflexclient_name = "srv_reflexclient"
        End If

        With myReader
            .CommandText = "select name from sys.databases where name like '%reflexclient%' order by name "
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "DetermineIndiceBase")
                Return False
            End If

            If .HasRows Then
                Do While .Read()
                    w_string_loc = .GetString(0)

                    If Left(w_string_loc, x_reflexclient_name.Length) = x_reflexclient_name Then
                        If w_string_loc.Length > x_reflexclient_name.Length Then
                            '- Indice contenu dans le nom de la base de donnees
                            Try
                                ' Val reads leading digits only, so a suffix like "_old" gives 0.
                                ' A suffix too large for an Integer makes CInt throw, and it is
                                ' then counted as 0.
                                CurrentIndiceBase = CInt(Val(Mid(w_string_loc, x_reflexclient_name.Length + 1)))
                            Catch ex As Exception
                                CurrentIndiceBase = 0
                            End Try

                            '- Determiner le max des indices
                            If CurrentIndiceBase > MaxIndiceBaseTmp Then
                                MaxIndiceBaseTmp = CurrentIndiceBase
                            End If
                        End If
                    End If
                Loop
            End If
            .Close()
        End With

        If p_connexion = eConnexion.cnxCliente Then
            _MaxIndiceBase_Client = MaxIndiceBaseTmp
        Else
            _MaxIndiceBase_Serveur = MaxIndiceBaseTmp
        End If

        Return True
    End Function
    '------------------------------------------
    Public Function DetermineNomBase(ByVal p_connexion As eConnexion) As Boolean

        Me.f_Raz_Result()
        _NomBaseCree = ""

        Dim x_reflexclient_name As String

        If p_connexion = eConnexion.cnxCliente Then
            x_reflexclient_name = "reflexclient"

            If _MaxIndiceBase_Client = -1 Then
                If Not Me.DetermineIndiceBase(p_connexion) Then
                    Return False
                End If
            End If
            _MaxIndiceBase_Client += 1
            _NomBaseCree = x_reflexclient_name & _MaxIndiceBase_Client.ToString
        Else
            x_reflexclient_name = "srv_reflexclient"

            If _MaxIndiceBase_Serveur = -1 Then
                If Not Me.DetermineIndiceBase(p_connexion) Then
                    Return False
                End If
            End If
            _MaxIndiceBase_Serveur += 1
            _NomBaseCree = x_reflexclient_name & _MaxIndiceBase_Serveur.ToString
        End If

        Return True
    End Function
    '------------------------------------------
    Public Function DetermineRepertoireBase() As Boolean
        Dim w_string_loc As String = ""
        Dim myReader As claDataReader

        Me.f_Raz_Result()

        myReader = _DataObjectProvider.NewDataReader()

        '- Positionnement sur la base de donnees master obligatoire car on a encore pas determine 
        '- la bases de donnees a laquelle la connection est liee.
        _RepertoireBase = ""
        ' Side effect: the connection stays on master after this method, whatever database it was
        ' on before.
        If Not Me.f_ExecuteCommande("USE master") Then
            Return False
        End If

        With myReader
            .CommandText = "EXEC sp_helpfile "
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "DetermineRepertoireBase")
                Return False
            End If

            If .HasRows Then
                If .Read Then
                    w_string_loc = .GetString(2)
                    _RepertoireBase = w_string_loc.Substring(0, w_string_loc.LastIndexOf("\") + 1)
                    If Not _RepertoireBase.EndsWith("\") Then
                        _RepertoireBase = ""
                    End If
                End If
            End If
            .Close()
        End With

        If _RepertoireBase.Length = 0 Then
            Return False
        End If

        Return True
    End Function
    '------------------------------------------
    Public Sub UseBaseDoc()
        ' Switches to the document database, which is named "doc_" followed by the client database
        ' name. Doubling "]" keeps the name valid inside the brackets, and a failure raises.
        f_ExecuteCommande("USE [doc_" & _NomBaseClient.Replace("]", "]]") & "]")
    End Sub
    '------------------------------------------
    Public Sub UseBaseCRM()
        f_ExecuteCommande("USE [" & _NomBaseClient.Replace("]", "]]") & "]")
    End Sub
    '------------------------------------------
    Public Function VerifieVersionSQLServer(ByVal p_NomBase As String) As Boolean
        Dim w_string_loc As String = "80"
        Dim myReader As claDataReader

        Me.f_Raz_Result()

        myReader = _DataObjectProvider.NewDataReader()

        '- Positionnement sur la base de donnees master obligatoire car on a encore pas determine 
        '- la bases de donnees a laquelle la connection est liee.
        If Not Me.f_ExecuteCommande("USE master") Then
            Return False
        End If

        With myReader
            .CommandText = "SELECT compatibility_level FROM sys.databases where name = '" & p_NomBase.Replace("'", "''") & "' "
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "VerifieVersionSQLServer")
                Return False
            End If

            If .HasRows Then
                If .Read Then
                    w_string_loc = CStr(.GetByte(0))
                End If
            End If
            .Close()
        End With

        If CInt(w_string_loc) < 90 Then
            Return False
        End If

        Return True
    End Function

    '------------------------------------------
    Public Function Lire_Version_SQLServer() As Boolean
        Dim myReader As claDataReader

        Me.f_Raz_Result()

        _SQLServer_Version = "0.0.0.0"
        _SQLServer_Level = ""
        _SQLServer_Edition = ""
        _SQLServer_IsExpress = False

        myReader = _DataObjectProvider.NewDataReader()

        With myReader
            .CommandText = "SELECT  CAST(SERVERPROPERTY('productversion') AS VARCHAR), CAST(SERVERPROPERTY('productlevel') AS VARCHAR), CAST(SERVERPROPERTY('edition') AS VARCHAR)"
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "Lire_Version_SQL_Server")
                Return False
            End If

            If .HasRows Then
                If .Read Then
                    _SQLServer_Version = .GetString(0)
                    _SQLServer_Level = .GetString(1)
                    _SQLServer_Edition = .GetString(2)
                    If _SQLServer_Edition.StartsWith("Express", StringComparison.OrdinalIgnoreCase) Then
                        _SQLServer_IsExpress = True
                    Else
                        _SQLServer_IsExpress = False
                    End If
                End If
            End If
            .Close()
        End With

        Return True
    End Function

    '------------------------------------------
    Public Function ExisteDataBase(ByVal p_NomBase As String) As Boolean
        Dim myReader As claDataReader
        Dim status As Boolean = False

        Me.f_Raz_Result()

        myReader = _DataObjectProvider.NewDataReader()

        With myReader
            .CommandText = "select name from sys.databases where name = '" & p_NomBase.Replace("'", "''") & "'"
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "f_ExisteBase")
                status = False
            Else
                If .HasRows Then
                    status = True
                Else
                    status = False
                End If
            End If
            .Close()
        End With

        Return status
    End Function
    '------------------------------------------
    Public Function CreateDataBase() As Boolean
        Dim w_string_loc As String
        Dim w_claDataBaseScripts As New claDataBaseScripts

        Me.f_Raz_Result()

        '- Renseigner le repertoire dans lequel on doit creer les bases de donnees
        If Not Me.DetermineRepertoireBase Then
            _ErrorMsg = "Internal error : DataBase Directory cannot be found"
            Return False
        End If

        '- Initialiser les scripts de creation de table
        With w_claDataBaseScripts
            .LoadScript_CreateTables(_NomBaseCree, _RepertoireBase)

            Try
                For Each w_string_loc In .al_Script
                    If Not Me.f_ExecuteCommande(w_string_loc) Then
                        Return False
                    End If
                Next
            Catch
                Return False
            End Try
        End With

        Return True
    End Function
    '------------------------------------------
    Public Function CreateDataBase_Doc(ByVal p_NomBase_CRM As String) As Boolean
        Dim w_string_loc As String
        Dim w_claDataBaseScripts As New claDataBaseScripts

        Me.f_Raz_Result()

        '- Renseigner le repertoire dans lequel on doit creer les bases de donnees
        If Not Me.DetermineRepertoireBase Then
            _ErrorMsg = "Internal error : DataBase Directory cannot be found"
            Return False
        End If

        '- Initialiser les scripts de creation de table
        With w_claDataBaseScripts
            .LoadScript_CreateTables_Doc(p_NomBase_CRM, _RepertoireBase)

            Try
                For Each w_string_loc In .al_Script
                    If Not Me.f_ExecuteCommande(w_string_loc) Then
                        Return False
                    End If
                Next
            Catch
                Return False
            End Try
        End With

        Return True
    End Function
    '------------------------------------------
    Public Function DropDataBase(ByVal p_Nom_Base As String) As Boolean
        Dim w_string_loc As String

        If _MaxIndiceBase_Client = -1 Then
            If Not Me.DetermineIndiceBase(eConnexion.cnxCliente) Then
                Return False
            End If
        End If

        If _MaxIndiceBase_Serveur = -1 Then
            If Not Me.DetermineIndiceBase(eConnexion.cnxServeur) Then
                Return False
            End If
        End If

        Me.DropLocks(p_Nom_Base)

        w_string_loc = "DROP DATABASE [" & p_Nom_Base.Replace("]", "]]") & "]"

        If Not Me.f_ExecuteCommande(w_string_loc) Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Collects the sp_who sessions whose database column (index 6) equals the name, with the spid
    ''' in column 0. The reader is closed before any KILL is issued. Each KILL failure raises
    ''' through f_ExecuteCommande.
    ''' </summary>
    Private Sub DropLocks(ByVal p_Nom_Base As String)
        Dim l_nom_base As String
        Dim myReader As claDataReader
        Dim l_spid As Short
        Dim l_ListeSpid As New ArrayList

        myReader = _DataObjectProvider.NewDataReader()

        With myReader
            .CommandText = "EXEC sp_who "
            If Not .ExecuteReader() Then
                Me.f_Catch_Error(.ErrorMsg, "DropLocks")
                Exit Sub
            End If

            If .HasRows Then
                Do While .Read()
                    l_spid = .GetInt16(0)
                    l_nom_base = .GetString(6)

                    If l_nom_base = p_Nom_Base Then
                        l_ListeSpid.Add(l_spid)
                    End If
                Loop
            End If
            .Close()
        End With

        For Each l_spid In l_ListeSpid
            '- Arreter tous les processus utilisant la base
            Me.f_ExecuteCommande("KILL " & CInt(l_spid))
        Next
        ' SqlClient's pool would hand the killed sessions back, dead, to the next connections.
        If l_ListeSpid.Count > 0 Then SqlClient.SqlConnection.ClearAllPools()
    End Sub

    ''' <summary>
    ''' Filled by MiseAJourDataBase and consumed by MiseAJourDataBase_HorsTransaction. It is Nothing
    ''' until the first MiseAJourDataBase call, so the two must be called in that order.
    ''' </summary>
    Private al_ScriptAlterDatabase As ArrayList

    '- Changement de version
    Public Function MiseAJourDataBase(ByVal p_NomBase As String, ByVal p_VersionBaseCourante As String, ByVal p_VersionBaseCubeCourante As String) As Boolean
        Dim w_string_loc As String
        Dim w_claDataBaseScripts As New claDataBaseScripts

        Me.f_Raz_Result()

        al_ScriptAlterDatabase = New ArrayList

        '- Initialiser les scripts de creation de table
        With w_claDataBaseScripts
            .Text_NonRenseigne = _Text_NonRenseigne
        End With

        '- Scripts de changements de structure des tables depuis p_VersionBaseCourante
        w_claDataBaseScripts.LoadScript_ChangementVersion(p_NomBase, p_VersionBaseCourante)

        '- Scripts de changements du contenu des tables cubes depuis p_VersionBaseCubeCourante
        w_claDataBaseScripts.LoadScript_Cubes_ChangementVersion(p_NomBase, p_VersionBaseCubeCourante)

        '- Executer les scripts produits
        For Each w_string_loc In w_claDataBaseScripts.al_Script
            If w_string_loc.StartsWith("XML=") Then
                If Not Me.f_ExecuteLoadXML(w_string_loc) Then
                    Return False
                End If
            ElseIf w_string_loc.StartsWith("ALTER DATABASE") Then
                '- Alter database does not work inside a transaction
                '- Do it later outside a transaction
                '- Go to MiseAJourDataBase_HorsTransaction
                al_ScriptAlterDatabase.Add(w_string_loc)
            Else
                If Not Me.f_ExecuteCommande_NoTimeOut(w_string_loc) Then
                    Return False
                End If
            End If
        Next


        Return True
    End Function

    ''' <summary>
    ''' Runs the ALTER DATABASE statements held back by the last MiseAJourDataBase call, in the
    ''' order they were generated. p_NomBase is not used.
    ''' </summary>
    Public Function MiseAJourDataBase_HorsTransaction(ByVal p_NomBase As String) As Boolean
        Dim l_ScriptAlterDatabase As String

        Me.f_Raz_Result()

        For Each l_ScriptAlterDatabase In al_ScriptAlterDatabase
            If Not Me.f_ExecuteCommande(l_ScriptAlterDatabase) Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' Treats a database as initialised when the counted table (crmp_user for client, crmx_base for
    ''' server) has at least one row. A null count or zero gives False.
    ''' </summary>
    Private Function DetermineBaseInitialisee(ByVal w_type_base As eConnexion) As Boolean
        Dim myCommand As claDataCommand

        myCommand = _DataObjectProvider.NewDataCommand()

        With myCommand
            If w_type_base = eConnexion.cnxCliente Then
                .CommandText = "SELECT COUNT(*) FROM crmp_user "
            Else
                .CommandText = "SELECT COUNT(*) FROM crmx_base "
            End If

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "DetermineBaseInitialisee")
                Return False
            End If

            If IsDBNull(.Result) Then
                Return False
            End If

            If .Result <= 0 Then
                Return False
            End If

        End With

        Return True
    End Function

    ''' <summary>
    ''' Decided only by the engine of the current connection, not by any query.
    ''' </summary>
    Public Function DetermineStatsDispo() As Boolean
        '- Les statistiques ne sont disponibles que si la base est une base SQLServer
        If g_Cnx1.DataEngine = eDataEngine.SqlServer Then
            Return True
        End If

        Return False
    End Function
    '------------------------------------------
    '- Lire la date de creation de la base de donnees courante
    Public Function Lire_DateCreation_Base() As Date
        Dim myCommand As claDataCommand

        myCommand = _DataObjectProvider.NewDataCommand()

        With myCommand
            .CommandText = "SELECT create_date FROM sys.databases WHERE name='" & g_Cnx1.DataBaseName.Replace("'", "''") & "'"

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "LitDateCreationBase")
                Return Nothing
            End If

            If IsDBNull(.Result) Then
                Return Nothing
            End If

            Return CDate(.Result)
        End With

    End Function
    '------------------------------------------
    Public Function InitDataTable_viaXML(ByVal p_nom_table As String, ByVal p_nom_fichier_xml As String) As Boolean
        Dim ds_loc As New DataSet
        Dim adapter_loc As claDataAdapter

        Me.f_Raz_Result()

        ds_loc.ReadXml(p_nom_fichier_xml, XmlReadMode.ReadSchema)

        adapter_loc = _DataObjectProvider.NewDataAdapter()

        f_Initialiser_Adapter_Liste_Generique(ds_loc, p_nom_table, adapter_loc)

        With adapter_loc
            If Not .Update(ds_loc) Then
                _ErrorMsg = "Internal Error in InitDataTable_viaXML : " & .ErrorMsg
                Return False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Runs every function-creation script. The result of each call is ignored, but a failing
    ''' script still raises from f_ExecuteCommande and ends the loop.
    ''' </summary>
    Public Sub CreateSQLFunctions()
        Dim w_string_loc As String

        Dim w_claDataBaseScripts As New claDataBaseScripts

        Me.f_Raz_Result()

        '- Creer les fonctions SQL
        w_claDataBaseScripts.LoadScript_CreateFunctions()

        For Each w_string_loc In w_claDataBaseScripts.al_Script
            Me.f_ExecuteCommande(w_string_loc)
        Next
    End Sub

    '-------------------------------------------------------------------
    '- Retourner la cle suivante
    '-------------------------------------------------------------------
    Public Function GetNextId(ByVal p_id_Table As eSchemaTable) As Long
        Dim l_complétude_de_la_clé As Boolean
        Dim myCommand As claDataCommand
        Dim l_Max_Valeur As Long
        Dim l_Next_Id As Long

        Dim l_nom_table As String
        Dim l_synonym_table As String
        Dim l_TypeCle As eTypeCle

        '- Certaines tables supportent plusieurs types de cles
        l_TypeCle = claTables.Get_eTypeCle(p_id_Table)

        myCommand = _DataObjectProvider.NewDataCommand()

        l_nom_table = claTables.Get_NomTable(p_id_Table)
        ' Returns the key column name used in MAX and in the modulo filter.
        l_synonym_table = claTables.Get_PrimaryKeyTable(l_nom_table, l_complétude_de_la_clé)

        With myCommand
            .CommandText = "SELECT MAX(" & l_synonym_table & ") FROM " & l_nom_table
            If l_TypeCle = eTypeCle.CleIDBase Then
                With myCommand
                    Select Case g_Cnx1.DataEngine
                        Case eDataEngine.InformixServer
                            .CommandText = .CommandText & " WHERE {fn MOD(" & l_synonym_table & ",1000)} = " & g_Cnx1.Id_Base.ToString()

                        Case eDataEngine.Oracle
                            .CommandText = .CommandText & " WHERE MOD(" & l_synonym_table & ",1000) = " & g_Cnx1.Id_Base.ToString()

                        Case Else
                            .CommandText = .CommandText & " WHERE " & l_synonym_table & " % 1000 = " & g_Cnx1.Id_Base.ToString()

                    End Select
                End With
            End If

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "GetNextId")
                Return 0
            End If

            If IsDBNull(.Result) Then
                l_Max_Valeur = 0
            Else
                If l_TypeCle = eTypeCle.CleIDBase Then
                    ' Integer division drops the base id, leaving the sequence number to
                    ' increment.
                    l_Max_Valeur = CLng(.Result \ 1000)
                Else
                    l_Max_Valeur = CLng(.Result)
                End If
            End If
        End With

        If l_TypeCle = eTypeCle.CleIDBase Then
            ' The scheme needs Id_Base between 0 and 999; a larger id would spill into the
            ' sequence digits.
            l_Next_Id = ((l_Max_Valeur + 1) * 1000) + g_Cnx1.Id_Base
        Else
            l_Next_Id = l_Max_Valeur + 1
        End If

        Return l_Next_Id
    End Function

    ''' <summary>
    ''' Builds reusable parameterized commands on the current provider. It must run after the
    ''' provider is bound to the open connection, because every registry method reuses these objects
    ''' rather than creating new ones.
    ''' </summary>
    Private Sub f_Initialiser_Command_Registre()
        '- Creer les objets pour lire une ligne dans le registre
        _DataCommand_Registre_Select = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Update = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Insert = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Delete = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_DeleteLike = _DataObjectProvider.NewDataCommand()

        With _DataCommand_Registre_Select
            .CommandText = "SELECT valeur FROM crms_registre WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        With _DataCommand_Registre_Update
            .CommandText = "UPDATE crms_registre SET valeur = @valeur WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With

        With _DataCommand_Registre_Insert
            .CommandText = "INSERT INTO crms_registre (cle,valeur) VALUES (@cle,@valeur)"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With

        With _DataCommand_Registre_Delete
            .CommandText = "DELETE FROM crms_registre WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        With _DataCommand_Registre_DeleteLike
            .CommandText = "DELETE FROM crms_registre WHERE  cle LIKE @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        '- Creer les objets pour lire une ligne dans le registre_text
        _DataCommand_Registre_Text_Select = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Text_Update = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Text_Insert = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Text_Delete = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Text_DeleteLike = _DataObjectProvider.NewDataCommand()

        With _DataCommand_Registre_Text_Select
            .CommandText = "SELECT valeur FROM crms_registre_text WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        With _DataCommand_Registre_Text_Update
            .CommandText = "UPDATE crms_registre_text SET valeur = @valeur WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.Text, False)
        End With

        With _DataCommand_Registre_Text_Insert
            .CommandText = "INSERT INTO crms_registre_text (cle,valeur) VALUES (@cle,@valeur)"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.Text, False)
        End With

        With _DataCommand_Registre_Text_Delete
            .CommandText = "DELETE FROM crms_registre_text WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        With _DataCommand_Registre_Text_DeleteLike
            .CommandText = "DELETE FROM crms_registre_text WHERE  cle LIKE @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With
    End Sub

    ''' <summary>
    ''' Returns whether the select on key "?" ran at all, found or not, so it tests the table's
    ''' existence rather than any key.
    ''' </summary>
    Public Function TestRegistry() As Boolean

        With _DataCommand_Registre_Select
            .Parameters("@cle") = "?"

            '- Lire la ligne
            Return .ExecuteScalar()
        End With
    End Function

    '- Lire une valeur dans le registre
    Public Function ReadRegistry(ByVal Key As String, ByVal DefaultValue As String) As String

        With _DataCommand_Registre_Select
            .Parameters("@cle") = Key.ToLower()

            '- Lire la ligne
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "ReadRegistry")
                Return DefaultValue
            End If

            If .NotFound Then
                '- Cle non trouvee, on retourne une valeur par defaut
                Return DefaultValue
            End If

            Return CStr(.Result)
        End With
    End Function

    '- Sauvegarder une valeur dans le registre
    Public Sub WriteRegistry(ByVal Key As String, ByVal Value As String)

        '- Lire la ligne
        With _DataCommand_Registre_Select
            .Parameters("@cle") = Key.ToLower()

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "WriteRegistry_1")
                Exit Sub
            End If
        End With


        If _DataCommand_Registre_Select.NotFound Then
            '- Cle non trouvee en base de donnees, on cree la ligne
            With _DataCommand_Registre_Insert
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value

                If Not .ExecuteNonQuery() Then
                    Me.f_Catch_Error(.ErrorMsg, "WriteRegistry_2")
                End If
            End With
        Else
            '- Mise a jour de la valeur dans la ligne trouvee
            With _DataCommand_Registre_Update
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value

                If Not .ExecuteNonQuery() Then
                    Me.f_Catch_Error(.ErrorMsg, "WriteRegistry_3")
                End If
            End With
        End If
    End Sub

    '- Supprimer une cle dans le registre
    Public Sub DeleteRegistry(ByVal Key As String)

        With _DataCommand_Registre_Delete
            .Parameters("@cle") = Key.ToLower()

            '- Supprimer la ligne
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "DeleteRegistry")
                Exit Sub
            End If
        End With
    End Sub

    '- Supprimer les cles du registre ayant telle racine
    Public Sub DeleteRegistryLike(ByVal p_Racine As String)

        '- Empecher de supprimer une cle par erreur si racine non donnee
        If p_Racine.Length < 10 Then
            Me.f_Catch_Error("Internal Error - Key Root must be al least 10 characters long", "DeleteRegistryLike")
        End If

        With _DataCommand_Registre_DeleteLike
            .Parameters("@cle") = p_Racine.ToLower & "%"

            '- Supprimer les lignes
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "DeleteRegistryLike")
                Exit Sub
            End If
        End With
    End Sub


    '- Lire toutes les lignes de registre ayant telle racine
    Public Function FillRegistryLike(ByRef ds As dsRegistre1, ByVal p_Racine As String) As Boolean
        Dim l_DataAdapter As claDataAdapter

        l_DataAdapter = _DataObjectProvider.NewFillAdapter()


        Me.f_Raz_Result()

        With l_DataAdapter
            .SelectText = "SELECT cle,valeur FROM crms_registre WHERE cle LIKE '" & p_Racine.Replace("'", "''") & "%'"
            .AddTableMappings(ds.crms_registre.TableName)

            '- Remplir le dataset
            If Not l_DataAdapter.Fill(ds) Then
                Me.f_Catch_Error(l_DataAdapter.ErrorMsg, "FillRegistryLike")
                Return False
            End If
        End With

        Return True
    End Function

    '- Lire une valeur dans le registre texte
    Public Function ReadRegistryText(ByVal Key As String, ByVal DefaultValue As String) As String

        With _DataCommand_Registre_Text_Select
            .Parameters("@cle") = Key.ToLower()

            '- Lire la ligne
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "ReadRegistryText")
                Return DefaultValue
            End If

            If .NotFound Then
                '- Cle non trouvee, on retourne une valeur par defaut
                Return DefaultValue
            End If

            Return CStr(.Result)
        End With
    End Function

    '- Sauvegarder une valeur dans le registre texte
    Public Sub WriteRegistryText(ByVal Key As String, ByVal Value As String)

        '- Lire la ligne
        With _DataCommand_Registre_Text_Select
            .Parameters("@cle") = Key.ToLower()

            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "WriteRegistryText_1")
                Exit Sub
            End If
        End With


        If _DataCommand_Registre_Text_Select.NotFound Then
            '- Cle non trouvee en base de donnees, on cree la ligne
            With _DataCommand_Registre_Text_Insert
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value

                If Not .ExecuteNonQuery() Then
                    Me.f_Catch_Error(.ErrorMsg, "WriteRegistryText_2")
                End If
            End With
        Else
            '- Mise a jour de la valeur dans la ligne trouvee
            With _DataCommand_Registre_Text_Update
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value

                If Not .ExecuteNonQuery() Then
                    Me.f_Catch_Error(.ErrorMsg, "WriteRegistryText_3")
                End If
            End With
        End If
    End Sub

    '- Supprimer une cle dans le registre texte
    Public Sub DeleteRegistryText(ByVal Key As String)

        With _DataCommand_Registre_Text_Delete
            .Parameters("@cle") = Key.ToLower()

            '- Supprimer la ligne
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "DeleteRegistryText")
                Exit Sub
            End If
        End With
    End Sub

    '- Supprimer les cles du registre texte ayant telle racine
    Public Sub DeleteRegistryTextLike(ByVal p_Racine As String)

        '- Empecher de supprimer une cle par erreur si racine non donnee
        If p_Racine.Length < 10 Then
            Me.f_Catch_Error("Internal Error - Key Root must be al least 10 characters long", "DeleteRegistryTextLike")
        End If

        With _DataCommand_Registre_Text_DeleteLike
            .Parameters("@cle") = p_Racine.ToLower & "%"

            '- Supprimer les lignes
            If Not .ExecuteScalar() Then
                Me.f_Catch_Error(.ErrorMsg, "DeleteRegistryTextLike")
                Exit Sub
            End If
        End With
    End Sub


    '- Lire toutes les lignes de registre texte ayant telle racine
    Public Function FillRegistryTextLike(ByRef ds As dsRegistre1, ByVal p_Racine As String) As Boolean
        Dim l_DataAdapter As claDataAdapter

        l_DataAdapter = _DataObjectProvider.NewFillAdapter()


        Me.f_Raz_Result()

        With l_DataAdapter
            .SelectText = "SELECT cle,valeur FROM crms_registre_text WHERE cle LIKE '" & p_Racine.Replace("'", "''") & "%'"
            .AddTableMappings(ds.crms_registre.TableName)

            '- Remplir le dataset
            If Not l_DataAdapter.Fill(ds) Then
                Me.f_Catch_Error(l_DataAdapter.ErrorMsg, "FillRegistryTextLike")
                Return False
            End If
        End With

        Return True
    End Function
End Class
