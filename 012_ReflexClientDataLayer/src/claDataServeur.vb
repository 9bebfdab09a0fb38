' Manages two database connections for a synchronisation client. The client connection comes from
' g_Cnx1, and Initialize opens a SqlClient server connection and stores it in g_Cnx2. Initialize
' must run before any server-side call: it prepares reusable parameterised commands and adapters
' for locks, sessions, bases, change history, references, treatments and a key-value registry,
' then loads the server settings from that registry. Most public methods bind values into those
' prepared objects, execute them and, on failure, pass the provider's message to f_Catch_Error,
' which raises. Results come back through fields exposed as properties (session ids, lock holder,
' checksums, keys to create), so each call overwrites what the previous one left there.
' Maintenance tasks such as backup, restore, shrink and agent jobs run, in order, the script lists
' that SQLServerTool loads.
Option Explicit On 

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports Calrevo.Data
Imports ReflexClient.StorageArea

''' <summary>
''' One instance holds one client/server pair, and its prepared commands and adapters are fields
''' whose parameters are set and then executed. Calls on a single instance must not overlap, or one
''' call's parameter values could be used by another's execution.
''' </summary>
Public Class claDataServeur

    ''' <summary>
    ''' Client-side provider, bound in New to the existing g_Cnx1. The client registry, crms_modif,
    ''' crms_reference_erp, generic client and key-check objects are created from it.
    ''' </summary>
    Private _DataObjectProviderClient As claDataObjectProvider
    ''' <summary>
    ''' Server-side provider, created without a connection. Initialize asks it for a SqlClient
    ''' connection and stores that in g_Cnx2, and the server-side commands and adapters are built
    ''' only after that.
    ''' </summary>
    Private _DataObjectProviderServeur As claDataObjectProvider
    ''' <summary>
    ''' Reader, insert and delete for the synchronisation lock, prepared by
    ''' f_Initialiser_Command_Lock. Creation, Lecture and Suppression all bind type_lock to SYNC
    ''' before running them.
    ''' </summary>
    Private _DataReader_Lock_select As claDataReader
    Private _DataCommand_Lock_Insert As claDataCommand
    Private _DataCommand_Lock_delete As claDataCommand
    ''' <summary>
    ''' Prepared single-row adapter over crmx_session, reused by Update_Detail_Session.
    ''' </summary>
    Private _DataAdapter_Detail_Session As claDataAdapter
    Private _DataCommand_Session_Precedente_Select As claDataCommand
    Private _DataCommand_Session_Select As claDataCommand
    Private _DataCommand_Registre_Select(1) As claDataCommand '0 = serveur, 1 = client
    Private _DataCommand_Registre_Update(1) As claDataCommand '0 = serveur, 1 = client
    Private _DataCommand_Registre_Insert(1) As claDataCommand '0 = serveur, 1 = client
    ''' <summary>
    ''' Registry commands scoped by id_base, for values kept per registered base rather than per
    ''' database.
    ''' </summary>
    Private _DataCommand_Base_Registre_Select As claDataCommand
    Private _DataCommand_Base_Registre_Update As claDataCommand
    Private _DataCommand_Base_Registre_Insert As claDataCommand
    Private _DataAdapter_Detail_Base As claDataAdapter
    Private _DataAdapter_Detail_Modif_Histo As claDataAdapter
    Private _DataCommand_Modif_Histo_Select_Max As claDataCommand
    Private _DataAdapter_Liste_Modif As claDataAdapter
    Private _DataAdapter_Detail_Reference_ERP As claDataAdapter
    Private _DataAdapter_Detail_Reference As claDataAdapter
    Private _DataAdapter_Liste_Reference As claDataAdapter
    Private _DataAdapter_Detail_Traitement As claDataAdapter
    Private _DataAdapter_Liste_Traitement As claDataAdapter
    ''' <summary>
    ''' Last error text. f_Catch_Error fills it before raising and f_Raz_Result clears it, so
    ''' ErrorMsg can still be read after the raised error has been caught by a caller.
    ''' </summary>
    Private _ErrorMsg As String = ""
    Private _Srv_Host As String = ""
    Private _Srv_DataBaseName_Type As String = ""
    Private _Srv_DataBaseName As String = ""
    Private _Srv_Base_Description As String = ""
    Private _Srv_Organisation As String = ""
    Private _Version_Base As String = ""
    Private _Srv_Login As String = ""
    Private _Srv_Password As String = ""
    Private _Srv_Enabled As Boolean = True
    Private _Srv_Sauvegarde_Dossier As String = ""

    ''' <summary>
    ''' Get_Session sets this to the next free session id. Get_Session_Precedente sets the next
    ''' field to the last SYNC or CLBU session of a base. Both stay 0 until those methods run.
    ''' </summary>
    Private _ID_Session As Integer
    Private _ID_Session_Precedente As Integer
    ''' <summary>
    ''' Next history id, set by Get_Modif_Histo.
    ''' </summary>
    Private _ID_Modif_Histo As Integer
    ''' <summary>
    ''' Holds the result of two different queries: the oldest synced session among active bases, and
    ''' the newest session that sent changes out. Whichever of the two methods ran last decides the
    ''' value.
    ''' </summary>
    Private _ID_Session_Sync_Bases As Integer
    ''' <summary>
    ''' Next id_base to hand out, set by Get_ID_Base to the highest existing id plus one.
    ''' </summary>
    Private _ID_Base_Attribue As Integer

    Private _SQLServer_Version As String = ""
    Private _SQLServer_Level As String = ""
    Private _SQLServer_Edition As String = ""
    Private _SQLServer_IsExpress As Boolean = False

    ''' <summary>
    ''' Caption used by Fill_Liste_Modif_Histo for columns 250 to 252.
    ''' </summary>
    Private _Text_Creation As String = ""


    ''' <summary>
    ''' Row count of the last purge or full-table delete. It is reset to 0 by f_Raz_Result at the
    ''' start of those calls.
    ''' </summary>
    Private _Result_Count As Integer
    ''' <summary>
    ''' Lock holder details. Before every lock lookup they are reset to the current local time and
    ''' &lt;?&gt;, and they are replaced by the stored row when a lock is found.
    ''' </summary>
    Private _Date_Lock As DateTime
    Private _NomMachine As String
    Private _NomProprietaire As String

    ''' <summary>
    ''' Count and two key sums from CheckSum_Integrite, kept side by side for the server and the
    ''' client so that a caller can compare each value of one side with the other.
    ''' </summary>
    Private _Integrite_Srv_Count As Integer
    Private _Integrite_Srv_Sum_1 As Integer
    Private _Integrite_Srv_Sum_2 As Integer
    Private _Integrite_Cli_Count As Integer
    Private _Integrite_Cli_Sum_1 As Integer
    Private _Integrite_Cli_Sum_2 As Integer

    ''' <summary>
    ''' Keys present on one side and not on the other. Construit_Liste_Cle_Client or
    ''' Construit_Liste_Cle_Serveur fills it, the matching Initialiser_* call clears it, and the
    ''' Cles_a_Creer property hands out this same list object.
    ''' </summary>
    Private _Cles_a_creer As New ArrayList
    ''' <summary>
    ''' Prepared by Initialiser_Liste_Cle_Client or Initialiser_Liste_Cle_Serveur for one table,
    ''' then executed by the matching Construit_* call.
    ''' </summary>
    Private _DataReader_Liste_Cles_Cli As claDataReader
    Private _DataReader_Liste_Cles_Srv As claDataReader
    Private _DataCommand_Existence_Cle_Cli As claDataCommand
    Private _DataCommand_Existence_Cle_Srv As claDataCommand

    ''' <summary>
    ''' Adapters for a table whose structure is not known in advance, built by
    ''' Init_Liste_Generique_Cli and Init_Liste_Generique_Srv and used by the matching Fill and
    ''' Update methods.
    ''' </summary>
    Private _DataAdapter_Generique_Cli As claDataAdapter
    Private _DataAdapter_Generique_Srv As claDataAdapter

#Region " Public Methods "

    ''' <summary>
    ''' Builds both providers and resets the ids and lock details. No server connection is opened
    ''' here, so Initialize must follow before any method that uses g_Cnx2 or the server provider.
    ''' </summary>
    Public Sub New()

        _DataObjectProviderClient = New claDataObjectProvider(g_Cnx1)
        _DataObjectProviderServeur = New claDataObjectProvider

        _ID_Session = 0
        _ID_Session_Precedente = 0
        _ID_Modif_Histo = 0
        ' The lock date starts at the local time, not the server time that getdate() stores in
        ' crmx_lock.
        _Date_Lock = Now
        _NomMachine = "<?>"
        _NomProprietaire = "<?>"


    End Sub

    ''' <summary>
    ''' Stores the message with the phase appended, then raises it as a VB error numbered
    ''' vbObjectError + 513 with the phase as its source. Err.Raise throws, so control leaves the
    ''' calling method here unless an error handler intercepts it. ErrorMsg keeps the composed text
    ''' for reading afterward.
    ''' </summary>
    Private Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)

        _ErrorMsg = p_ErrorMsg _
            + ControlChars.NewLine _
            + "Phase   : " + "ClaDataServeur / " + p_ErrorPhase

        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)

    End Sub

    ''' <summary>
    ''' Clears the row count and the error text at the start of calls that report through
    ''' Result_Count or the generic adapters.
    ''' </summary>
    Private Sub f_Raz_Result()

        _Result_Count = 0
        _ErrorMsg = ""

    End Sub

    ''' <summary>
    ''' Runs one non-query statement through a new server command. The backup, restore, job, shrink
    ''' and index loops stop at the first statement that fails here.
    ''' </summary>
    Private Function f_ExecuteCommande_Serveur(ByVal w_script As String) As Boolean

        With _DataObjectProviderServeur.NewDataCommand
            .CommandText = w_script
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "f_ExecuteCommande_Serveur")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Client counterpart of f_ExecuteCommande_Serveur: the same pattern through the client
    ''' provider.
    ''' </summary>
    Private Function f_ExecuteCommande_Client(ByVal w_script As String) As Boolean

        With _DataObjectProviderClient.NewDataCommand
            .CommandText = w_script
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "f_ExecuteCommande_Client")
                Return False
            End If
        End With

        Return True

    End Function

#Region "Properties"

    ''' <summary>
    ''' Fill_Liste_Modif_Histo embeds this label, with single quotes doubled, as the column caption
    ''' for columns 250 to 252, so it must be set before that call.
    ''' </summary>
    Public Property Text_Creation() As String
        Get
            Return _Text_Creation
        End Get
        Set(ByVal value As String)
            _Text_Creation = value
        End Set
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

    Public Property Srv_Host() As String
        Get
            Return _Srv_Host
        End Get
        Set(ByVal Value As String)
            _Srv_Host = Value
        End Set
    End Property

    Public Property Srv_DataBaseName() As String
        Get
            Return _Srv_DataBaseName
        End Get
        Set(ByVal Value As String)
            _Srv_DataBaseName = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialize reads this from the server registry key srv_base_description. It stays blank when
    ''' the database is master.
    ''' </summary>
    Public ReadOnly Property Srv_Base_Description() As String
        Get
            Return _Srv_Base_Description
        End Get
    End Property

    Public ReadOnly Property Srv_Organisation() As String
        Get
            Return _Srv_Organisation
        End Get
    End Property

    ''' <summary>
    ''' Read from the server registry key version_base by Initialize.
    ''' </summary>
    Public ReadOnly Property Version_Base() As String
        Get
            Return _Version_Base
        End Get
    End Property

    Public Property Srv_Login() As String
        Get
            Return _Srv_Login
        End Get
        Set(ByVal Value As String)
            _Srv_Login = Value
        End Set
    End Property

    Public Property Srv_Password() As String
        Get
            Return _Srv_Password
        End Get
        Set(ByVal Value As String)
            _Srv_Password = Value
        End Set
    End Property

    ''' <summary>
    ''' Initialize overwrites this from srv_enabled (default 1), or sets it to False when the
    ''' database is master, so a value assigned before Initialize does not survive it.
    ''' </summary>
    Public Property Srv_Enabled() As Boolean
        Get
            Return _Srv_Enabled
        End Get
        Set(ByVal Value As Boolean)
            _Srv_Enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' Folder passed to the backup and job scripts and to the one-argument VerifBackupBase.
    ''' Initialize reloads it from the server registry.
    ''' </summary>
    Public Property Srv_Sauvegarde_Dossier() As String
        Get
            Return _Srv_Sauvegarde_Dossier
        End Get
        Set(ByVal Value As String)
            _Srv_Sauvegarde_Dossier = Value
        End Set
    End Property

    ''' <summary>
    ''' Next free session id, valid after Get_Session.
    ''' </summary>
    Public ReadOnly Property Id_Session() As Integer
        Get
            Return _ID_Session
        End Get
    End Property

    Public ReadOnly Property Id_Session_Precedente() As Integer
        Get
            Return _ID_Session_Precedente
        End Get
    End Property

    Public ReadOnly Property Id_Modif_Histo() As Integer
        Get
            Return _ID_Modif_Histo
        End Get
    End Property

    Public ReadOnly Property Id_Session_Sync_Bases() As Integer
        Get
            Return _ID_Session_Sync_Bases
        End Get
    End Property

    ''' <summary>
    ''' Lock holder values from the last lock lookup. They show &lt;?&gt; when no lock row was
    ''' found.
    ''' </summary>
    Public ReadOnly Property Lock_date() As DateTime
        Get
            Return _Date_Lock
        End Get
    End Property

    Public ReadOnly Property Lock_NomMachine() As String
        Get
            Return _NomMachine
        End Get
    End Property

    Public ReadOnly Property Lock_NomProprietaire() As String
        Get
            Return _NomProprietaire
        End Get
    End Property

    ''' <summary>
    ''' Server-side checksum results from the last CheckSum_Integrite call with p_serveur True.
    ''' </summary>
    Public ReadOnly Property Integrite_Srv_Count() As Integer
        Get
            Return _Integrite_Srv_Count
        End Get
    End Property

    Public ReadOnly Property Integrite_Srv_Sum_1() As Integer
        Get
            Return _Integrite_Srv_Sum_1
        End Get
    End Property

    Public ReadOnly Property Integrite_Srv_Sum_2() As Integer
        Get
            Return _Integrite_Srv_Sum_2
        End Get
    End Property

    Public ReadOnly Property Integrite_Cli_Count() As Integer
        Get
            Return _Integrite_Cli_Count
        End Get
    End Property

    Public ReadOnly Property Integrite_Cli_Sum_1() As Integer
        Get
            Return _Integrite_Cli_Sum_1
        End Get
    End Property

    Public ReadOnly Property Integrite_Cli_Sum_2() As Integer
        Get
            Return _Integrite_Cli_Sum_2
        End Get
    End Property

    Public ReadOnly Property Cles_a_Creer() As ArrayList
        Get
            Return _Cles_a_creer
        End Get
    End Property

    ''' <summary>
    ''' Valid after Get_ID_Base.
    ''' </summary>
    Public ReadOnly Property ID_Base_Attribue() As Integer
        Get
            Return _ID_Base_Attribue
        End Get
    End Property

    Public ReadOnly Property Result_Count() As Integer
        Get
            Return _Result_Count
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property


#End Region

    ''' <summary>
    ''' Prepares only the client registry commands, so TestRegistry, ReadRegistry and WriteRegistry
    ''' with p_serveur False need this call first. It returns True without checking anything.
    ''' </summary>
    Public Function Initialize_Registre_Client() As Boolean

        f_Initialiser_Command_Registre(eConnexion.cnxCliente)
        Return True
    End Function

    ''' <summary>
    ''' Opens the server connection from Srv_Host, Srv_DataBaseName, Srv_Login and Srv_Password and
    ''' stores it in g_Cnx2. If the open fails, ErrorMsg takes the provider's text, False is
    ''' returned without raising, and no command is prepared.
    ''' </summary>
    Public Function Initialize() As Boolean

        g_Cnx2 = _DataObjectProviderServeur.NewDataConnection( _
            eDataProvider.SqlClient, _
            eDataEngine.SqlServer)

        With g_Cnx2
            .DataSourceName = _Srv_Host
            .DataBaseName = _Srv_DataBaseName
            .UserId = _Srv_Login
            .UserPassword = _Srv_Password

            If Not .Open Then
                _ErrorMsg = .ErrorMsg
                Return False
            End If
        End With

        ' For master, no command or adapter is prepared and the registry-backed settings are
        ' blanked. Afterward, only methods that work directly on g_Cnx2 or through
        ' f_ExecuteCommande_Serveur have what they need.
        If _Srv_DataBaseName <> "master" Then

            ' The prepared objects must exist before TestRegistry below, which uses the server
            ' registry select built by f_Initialiser_Command_Registre in this list.
            f_Initialiser_Command_Lock()
            f_Initialiser_Adapter_Session()
            f_Initialiser_Command_Session()
            f_Initialiser_Adapter_Base()
            f_Initialiser_Adapter_Liste_Modif()
            f_Initialiser_Adapter_Modif_Histo()
            f_Initialiser_Command_Modif_Histo_Select_Max()
            f_Initialiser_Adapter_Detail_Reference()
            f_Initialiser_Adapter_Liste_Reference_entre_2_Sessions()
            f_Initialiser_Adapter_Detail_Reference_ERP()
            f_Initialiser_Command_Registre(eConnexion.cnxServeur)
            f_Initialiser_Command_Base_Registre()
            f_Initialiser_Adapter_Detail_Traitement()
            f_Initialiser_Adapter_Liste_Traitement_entre_2_Sessions()

            ' TestRegistry only checks that the registry query can run. A missing key still
            ' passes, while a missing crms_registre table fails here with a fixed message.
            If Not TestRegistry(True) Then
                _ErrorMsg = "Registry access failed."
                Return False
            End If

            _Srv_Base_Description = ReadRegistry(True, "srv_base_description", "")
            _Srv_Organisation = ReadRegistry(True, "srv_base_organisation", "")
            _Version_Base = ReadRegistry(True, "version_base", "")
            ' CType from String to Boolean accepts numeric text, so the default 1 gives True and a
            ' stored 0 gives False.
            _Srv_Enabled = CType(ReadRegistry(True, "srv_enabled", "1"), Boolean)
            _Srv_Sauvegarde_Dossier = ReadRegistry(True, "srv_sauvegarde_dossier", "")

        Else

            ' With no registry read, the server is marked disabled and the descriptive settings
            ' are emptied.
            _Srv_Base_Description = ""
            _Srv_Organisation = ""
            _Srv_Enabled = False
            _Srv_Sauvegarde_Dossier = ""
            _Version_Base = ""

        End If

        Return True

    End Function

    ''' <summary>
    ''' Closes only the server connection. g_Cnx1 is left as it is.
    ''' </summary>
    Public Sub Terminate()

        If Not g_Cnx2 Is Nothing Then
            g_Cnx2.close()
        End If

    End Sub

    ''' <summary>
    ''' The size in kilobytes comes back through the ByRef argument. A failure raises through
    ''' f_Catch_Error.
    ''' </summary>
    Public Sub GetDataBaseSizeKo(ByRef p_Size As Long)

        If Not g_Cnx2.GetDataBaseSizeKo(p_Size) Then
            f_Catch_Error(g_Cnx2.ErrorMsg, "GetDataBaseSizeKo")
        End If

    End Sub

    ''' <summary>
    ''' Reads the database server's clock with getdate(), the same clock the lock insert uses for
    ''' date_lock, so the two can be compared directly.
    ''' </summary>
    Public Function GetDate() As DateTime

        With _DataObjectProviderServeur.NewDataCommand
            .CommandText = "SELECT getdate()"
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "GetDate()")
                Return Nothing
            End If

            Return CType(.Result, DateTime)
        End With

    End Function

    ''' <summary>
    ''' Fills al with the database names visible through the server connection.
    ''' </summary>
    Public Function Fill_Liste_Base(ByRef al As ArrayList) As Boolean

        Return g_Cnx2.FillBaseList(al)

    End Function

    ''' <summary>
    ''' Each of these Fill_* methods replaces the caller's ds with a new dsDataInfo0 through ByRef,
    ''' so the dataset passed in is dropped and the caller receives the new one.
    ''' </summary>
    Public Function Fill_Liste_Table(ByRef ds As DataSet) As Boolean

        ds = New dsDataInfo0
        Return g_Cnx2.FillTableList(ds)

    End Function

    Public Function Fill_Infos_Base(ByRef ds As DataSet) As Boolean

        ds = New dsDataInfo0
        Return g_Cnx2.FillInfosBase(ds)

    End Function

    Public Function Fill_Liste_Fichier(ByRef ds As DataSet) As Boolean

        ds = New dsDataInfo0
        Return g_Cnx2.FillFileList(ds)

    End Function

    ''' <summary>
    ''' The transaction belongs to g_Cnx2 only, and client-side commands are not part of it. A
    ''' failure raises through f_Catch_Error.
    ''' </summary>
    Public Overridable Function BeginTransaction() As Boolean

        If Not g_Cnx2.BeginTransaction Then
            f_Catch_Error(g_Cnx2.ErrorMsg, "BeginTransaction")
            Return False
        End If
        Return True

    End Function

    Public Overridable Function Commit() As Boolean

        If Not g_Cnx2.Commit Then
            f_Catch_Error(g_Cnx2.ErrorMsg, "Commit")
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' The result of the rollback is not checked, so a failed rollback is not reported.
    ''' </summary>
    Public Overridable Sub Rollback()

        g_Cnx2.Rollback()

    End Sub

    ''' <summary>
    ''' Switches the server connection to the database named doc_ followed by the current database
    ''' name (abc becomes doc_abc). UseBaseCRM switches back to the plain name.
    ''' </summary>
    Public Sub UseBaseDoc()

        f_ExecuteCommande_Serveur("USE doc_" + g_Cnx2.DataBaseName)

    End Sub

    Public Sub UseBaseCRM()

        f_ExecuteCommande_Serveur("USE " + g_Cnx2.DataBaseName)

    End Sub

    ''' <summary>
    ''' The registry command arrays are indexed with the eConnexion value itself. TestRegistry,
    ''' ReadRegistry and WriteRegistry pick cnxServeur for the server and cnxCliente for the
    ''' client.
    ''' </summary>
    Private Sub f_Initialiser_Command_Registre(ByVal p_connexion As eConnexion)

        ' The provider is chosen by connection kind. Select, update and insert for one side are
        ' created from the same provider, so they always talk to the same database.
        If p_connexion = eConnexion.cnxServeur Then
            _DataCommand_Registre_Select(p_connexion) = _DataObjectProviderServeur.NewDataCommand
            _DataCommand_Registre_Update(p_connexion) = _DataObjectProviderServeur.NewDataCommand
            _DataCommand_Registre_Insert(p_connexion) = _DataObjectProviderServeur.NewDataCommand
        Else
            _DataCommand_Registre_Select(p_connexion) = _DataObjectProviderClient.NewDataCommand
            _DataCommand_Registre_Update(p_connexion) = _DataObjectProviderClient.NewDataCommand
            _DataCommand_Registre_Insert(p_connexion) = _DataObjectProviderClient.NewDataCommand
        End If
        With _DataCommand_Registre_Select(p_connexion)
            .CommandText = "SELECT valeur" _
                & " FROM crms_registre " _
                & " WHERE  cle = @cle"
            ' Lookups are exact matches on cle. The public methods lower-case the key before
            ' binding, so stored keys must be in lower case to be found.
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With
        With _DataCommand_Registre_Update(p_connexion)
            .CommandText = "UPDATE crms_registre " _
                & " SET valeur = @valeur" _
                & " WHERE  cle = @cle"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With
        With _DataCommand_Registre_Insert(p_connexion)
            .CommandText = "INSERT INTO crms_registre (cle,valeur)" _
                & " VALUES (@cle,@valeur)"
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With

    End Sub

    ''' <summary>
    ''' Runs the select with the key ? and returns whether the query executed, not whether a row
    ''' exists. Initialize relies on this to confirm that crms_registre is reachable.
    ''' </summary>
    Public Function TestRegistry(ByVal p_serveur As Boolean) As Boolean

        Dim p As Int16
        If p_serveur Then
            p = eConnexion.cnxServeur
        Else
            p = eConnexion.cnxCliente
        End If
        With _DataCommand_Registre_Select(p)
            .Parameters("@cle") = "?"
            Return .ExecuteScalar()
        End With

    End Function

    ''' <summary>
    ''' Returns DefaultValue when the key has no row, otherwise the stored value converted to
    ''' String. Because keys are lower-cased, Version_Base and version_base read the same row.
    ''' </summary>
    Public Function ReadRegistry(ByVal p_serveur As Boolean, ByVal Key As String, ByVal DefaultValue As String) As String

        Dim p As Int16
        If p_serveur Then
            p = eConnexion.cnxServeur
        Else
            p = eConnexion.cnxCliente
        End If
        With _DataCommand_Registre_Select(p)
            .Parameters("@cle") = Key.ToLower()
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "ReadRegistry")
                Return DefaultValue
            End If
            If .NotFound Then
                Return DefaultValue
            End If
            Return CType(.Result, String)
        End With

    End Function

    ''' <summary>
    ''' Upsert in two steps: a select for the lower-cased key decides whether the value is inserted
    ''' or updated. A failing select raises before anything is written.
    ''' </summary>
    Public Sub WriteRegistry(ByVal p_serveur As Boolean, ByVal Key As String, ByVal Value As String)

        Dim p As Int16
        If p_serveur Then
            p = eConnexion.cnxServeur
        Else
            p = eConnexion.cnxCliente
        End If
        With _DataCommand_Registre_Select(p)
            .Parameters("@cle") = Key.ToLower()
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "WriteRegistry_1")
                Return
            End If
        End With

        ' NotFound is read from the select command after its With block has ended, so it still
        ' reflects the lookup just run for this key.
        If _DataCommand_Registre_Select(p).NotFound Then
            'Pas d'enregistrement dans crms_registre, Creation
            With _DataCommand_Registre_Insert(p)
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery Then
                    f_Catch_Error(.ErrorMsg, "WriteRegistry_2")
                End If
            End With
        Else
            'Enregistrement existant, Mise à jour
            With _DataCommand_Registre_Update(p)
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery Then
                    f_Catch_Error(.ErrorMsg, "WriteRegistry_3")
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Same select/update/insert trio as the general registry, but keyed by id_base and cle so that
    ''' each registered base keeps its own values.
    ''' </summary>
    Private Sub f_Initialiser_Command_Base_Registre()

        _DataCommand_Base_Registre_Select = _DataObjectProviderServeur.NewDataCommand
        _DataCommand_Base_Registre_Update = _DataObjectProviderServeur.NewDataCommand
        _DataCommand_Base_Registre_Insert = _DataObjectProviderServeur.NewDataCommand

        With _DataCommand_Base_Registre_Select
            .CommandText = "SELECT valeur" _
                & " FROM crmx_base_registre " _
                & " WHERE id_base = @id_base " _
                & "  AND cle = @cle "
            .AddParameter("@id_base", "id_base", eDataType.Integer, False)
            .AddParameter("@cle", "cle", eDataType.String, False)
        End With

        With _DataCommand_Base_Registre_Update
            .CommandText = "UPDATE crmx_base_registre " _
                & " SET valeur = @valeur " _
                & " WHERE id_base = @id_base " _
                & "  AND cle = @cle "
            .AddParameter("@id_base", "id_base", eDataType.Integer, False)
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With

        With _DataCommand_Base_Registre_Insert
            .CommandText = "INSERT INTO crmx_base_registre (id_base,cle,valeur)" _
                & " VALUES (@id_base,@cle,@valeur)"
            .AddParameter("@id_base", "id_base", eDataType.Integer, False)
            .AddParameter("@cle", "cle", eDataType.String, False)
            .AddParameter("@valeur", "valeur", eDataType.String, False)
        End With
    End Sub

    ''' <summary>
    ''' Binds ? to both parameters and reports only whether the query executed, which tests that
    ''' crmx_base_registre is reachable.
    ''' </summary>
    Public Function TestBaseRegistry() As Boolean

        With _DataCommand_Base_Registre_Select
            .Parameters("@id_base") = "?"
            .Parameters("@cle") = "?"
            Return .ExecuteScalar
        End With

    End Function

    ''' <summary>
    ''' Returns DefaultValue when no row exists for the pair (p_id_base, lower-cased Key).
    ''' </summary>
    Public Function ReadBaseRegistry(ByVal p_id_base As Integer, ByVal Key As String, ByVal DefaultValue As String) As String

        With _DataCommand_Base_Registre_Select
            .Parameters("@id_base") = p_id_base
            .Parameters("@cle") = Key.ToLower()
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "ReadBaseRegistry")
                Return DefaultValue
            End If
            If .NotFound Then
                Return DefaultValue
            End If
            Return CType(.Result, String)
        End With

    End Function

    ''' <summary>
    ''' Upsert for one base's key: the lookup decides between insert and update, and a failing
    ''' lookup raises before anything is written.
    ''' </summary>
    Public Sub WriteBaseRegistry(ByVal p_id_base As Integer, ByVal Key As String, ByVal Value As String)

        With _DataCommand_Base_Registre_Select
            .Parameters("@id_base") = p_id_base
            .Parameters("@cle") = Key.ToLower()
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "WriteBaseRegistry_1")
                Return
            End If
        End With

        ' An existing row for the pair (id_base, cle) is updated, and a missing one is inserted.
        If _DataCommand_Base_Registre_Select.NotFound Then
            'Pas d'enregistrement dans crmx_base_registre, Creation
            With _DataCommand_Base_Registre_Insert
                .Parameters("@id_base") = p_id_base
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery Then
                    f_Catch_Error(.ErrorMsg, "WriteBaseRegistry_2")
                End If
            End With
        Else
            'Enregistrement existant, Mise à jour
            With _DataCommand_Base_Registre_Update
                .Parameters("@id_base") = p_id_base
                .Parameters("@cle") = Key.ToLower()
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery Then
                    f_Catch_Error(.ErrorMsg, "WriteBaseRegistry_3")
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' The lock select joins crmx_base, so the machine and owner reported for a lock come from the
    ''' base row named by the lock's id_base. A lock whose id_base has no base row is not returned
    ''' by it.
    ''' </summary>
    Private Sub f_Initialiser_Command_Lock()

        _DataReader_Lock_select = _DataObjectProviderServeur.NewDataReader
        _DataCommand_Lock_Insert = _DataObjectProviderServeur.NewDataCommand
        _DataCommand_Lock_delete = _DataObjectProviderServeur.NewDataCommand

        With _DataReader_Lock_select
            .CommandText = "SELECT date_lock, nom_machine, nom_proprietaire" _
                & " FROM crmx_lock, crmx_base " _
                & " WHERE type_lock = @type_lock " _
                & "  AND crmx_base.id_base = crmx_lock.id_base "
            .AddParameter("@type_lock", "type_lock", eDataType.String, False)
        End With

        With _DataCommand_Lock_Insert
            ' date_lock is filled by the server clock through getdate(), not by the caller.
            .CommandText = "INSERT INTO crmx_lock (type_lock, id_base, date_lock)" _
                & " VALUES (@type_lock, @id_base , getdate())"
            .AddParameter("@type_lock", "type_lock", eDataType.String, False)
            .AddParameter("@id_base", "id_base", eDataType.Smallint, False)
        End With

        With _DataCommand_Lock_delete
            .CommandText = "DELETE FROM crmx_lock " _
                & " WHERE type_lock = @type_lock "
            .AddParameter("@type_lock", "type_lock", eDataType.String, False)
        End With

    End Sub

    ''' <summary>
    ''' Returns 1 when this call inserted the SYNC lock. It returns 0 when the insert failed but a
    ''' lock row exists, and that row's date, machine and owner are then in the Lock_* properties.
    ''' It returns -1 when the lookup fails or finds no row after a failed insert.
    ''' </summary>
    Public Function Creation_Lock_Synchronisation(ByVal p_id_base As Int16) As Int16
        Dim v_result As Int16 = 0

        With _DataCommand_Lock_Insert
            .Parameters("@type_lock") = "SYNC"
            .Parameters("@id_base") = p_id_base
        End With
        If _DataCommand_Lock_Insert.ExecuteNonQuery Then
            v_result = 1
        Else
            'Lock pas créé
            With _DataReader_Lock_select
                ' The lock details are reset first so that values from an earlier call never show
                ' as the current holder.
                _Date_Lock = Now
                _NomMachine = "<?>"
                _NomProprietaire = "<?>"
                .Parameters("@type_lock") = "SYNC"
                If Not .ExecuteReader Then
                    f_Catch_Error(.ErrorMsg, "Creation_Lock_Synchronisation_2")
                    v_result = -1
                Else
                    'La commande d'insertion du lock peut échouer alors qu'un lock a été créé dans la base
                    If .HasRows Then
                        .Read()
                        _Date_Lock = .GetDateTime(0)
                        _NomMachine = .GetString(1)
                        _NomProprietaire = .GetString(2)

                        v_result = 0
                    Else
                        ' No lock row after a failed insert means the insert failed for another
                        ' reason, so the insert's own error text is reported.
                        f_Catch_Error(_DataCommand_Lock_Insert.ErrorMsg, "Creation_Lock_Synchronisation_1")
                        v_result = -1
                    End If
                End If
                ' The reader is closed whether the lookup failed or succeeded.
                .Close()
            End With
        End If

        Return v_result

    End Function

    ''' <summary>
    ''' Returns True when no SYNC lock row is visible (the lock is free) and False when one exists,
    ''' with the holder details loaded.
    ''' </summary>
    Public Function Lecture_Lock_Synchronisation() As Boolean

        With _DataReader_Lock_select
            _Date_Lock = Now
            _NomMachine = "<?>"
            _NomProprietaire = "<?>"
            .Parameters("@type_lock") = "SYNC"
            If Not .ExecuteReader Then
                f_Catch_Error(.ErrorMsg, "Lecture_Lock_Synchronisation")
                Return True
            End If

            ' Only the first row is read, so if several SYNC rows exist the properties describe
            ' one of them.
            If .HasRows Then
                .Read()
                _Date_Lock = .GetDateTime(0)
                _NomMachine = .GetString(1)
                _NomProprietaire = .GetString(2)
                .Close()
                Return False
            End If

            .Close()
            Return True
        End With

    End Function

    ''' <summary>
    ''' Deletes every SYNC lock row, whichever base holds it, so the caller must be the lock holder.
    ''' </summary>
    Public Function Suppression_Lock_Synchronisation() As Boolean

        With _DataCommand_Lock_delete
            .Parameters("@type_lock") = "SYNC"
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Suppression_lock")
                Return False
            End If

            Return True
        End With

    End Function

    ''' <summary>
    ''' Single-row adapter over crmx_session. The insert parameters carry id, base, type and start
    ''' date, the write parameters carry the fields that describe how the session ended, and
    ''' id_session is the where key used by BuildWriteCommands.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Session()

        _DataAdapter_Detail_Session = _DataObjectProviderServeur.NewDataAdapter
        _DataAdapter_Detail_Session.AddTableMappings("crmx_session")

        With _DataAdapter_Detail_Session
            .AddSelectParameter("@id_session", "id_session", _
                eDataType.Integer, False)
            .SelectText = "SELECT * FROM crmx_session " _
                & " WHERE id_session = @id_session "

            .AddWriteParameter("@session_terminee", "session_terminee", _
                eDataType.Boolean, False)
            .AddWriteParameter("@date_fin", "date_fin", _
                eDataType.Date, False)
            .AddWriteParameter("@duree", "duree", _
                eDataType.Integer, False)
            .AddWriteParameter("@nb_modifs_in", "nb_modifs_in", _
                eDataType.Integer, False)
            .AddWriteParameter("@nb_modifs_out", "nb_modifs_out", _
                eDataType.Integer, False)
            .AddWriteParameter("@message", "message", _
                eDataType.String, False)
            .AddWriteParameter("@nb_erreurs", "nb_erreurs", _
                eDataType.Integer, False)
            .AddWriteParameter("@message_erreur", "message_erreur", _
                eDataType.String, False)

            .AddInsertParameter("@id_session", "id_session", _
                eDataType.Integer, False)
            .AddInsertParameter("@id_base", "id_base", _
                eDataType.Smallint, False)
            .AddInsertParameter("@type_session", "type_session", _
                eDataType.String, False)
            .AddInsertParameter("@date_debut", "date_debut", _
                eDataType.Date, False)

            .AddWhereParameter("@id_session", "id_session", _
                eDataType.Integer, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Two max queries: the latest SYNC or CLBU session of one base, and the latest session of any
    ''' kind.
    ''' </summary>
    Private Sub f_Initialiser_Command_Session()

        _DataCommand_Session_Precedente_Select = _DataObjectProviderServeur.NewDataCommand
        With _DataCommand_Session_Precedente_Select
            .CommandText = "SELECT max(id_session)" _
                & " FROM crmx_session " _
                & " WHERE id_base = @id_base " _
                & " AND ( type_session = 'SYNC' or type_session = 'CLBU') "
            .AddParameter("@id_base", "id_base", eDataType.Smallint, False)
        End With

        _DataCommand_Session_Select = _DataObjectProviderServeur.NewDataCommand
        With _DataCommand_Session_Select
            .CommandText = "SELECT max(id_session)" _
                & " FROM crmx_session "
        End With

    End Sub

    ''' <summary>
    ''' Sends the changes held in ds to crmx_session through the prepared adapter. The caller fills
    ''' the row values.
    ''' </summary>
    Public Function Update_Detail_Session(ByVal ds As dsSession0) As Boolean

        With _DataAdapter_Detail_Session
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Session")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Stores the latest SYNC or CLBU session of the base in Id_Session_Precedente. When the base
    ''' has none, max over no rows returns NULL and the value becomes 0.
    ''' </summary>
    Public Function Get_Session_Precedente(ByVal p_id_base As Int16) As Boolean

        With _DataCommand_Session_Precedente_Select
            .Parameters("@id_base") = p_id_base
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "_DataCommand_Session_Precedente_Select")
                Return False
            End If
            If IsDBNull(.Result) Then
                _ID_Session_Precedente = 0
            Else
                _ID_Session_Precedente = CType(.Result, Integer)
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' The next session id is the highest existing id plus one, or 1 on an empty table: a highest
    ''' id of 41 gives 42. Nothing is inserted here, so the id is not reserved until the caller
    ''' writes the session row.
    ''' </summary>
    Public Function Get_Session() As Boolean

        With _DataCommand_Session_Select
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "_DataCommand_Session_Select")
                Return False
            End If
            If IsDBNull(.Result) Then
                _ID_Session = 1
            Else
                _ID_Session = .Result + 1
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Lists at most 1000 sessions, newest first, each joined with its base name and machine.
    ''' p_Id_session and p_Id_base narrow the list only when above 0, and the date range always
    ''' applies.
    ''' </summary>
    Public Function Fill_Liste_Session( _
                ByVal ds As dsSession1, _
                ByVal p_Id_session As Integer, _
                ByVal p_Id_base As Integer, _
                ByVal p_date_debut As DateTime, _
                ByVal p_date_fin As DateTime) As Boolean

        Dim w_DataAdapter_Liste_Session As claDataAdapter
        w_DataAdapter_Liste_Session = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Session
            .SelectText = "SELECT TOP 1000 se.id_session, se.id_base, se.type_session, se.session_terminee,"
            .SelectText &= "se.date_debut, se.date_fin, se.duree, se.nb_modifs_in, se.nb_modifs_out, se.message, se.nb_erreurs, se.message_erreur,"
            .SelectText &= "ba.nom_base, ba.nom_machine"
            .SelectText &= " FROM crmx_session se"
            .SelectText &= " JOIN crmx_base ba ON se.id_base = ba.id_base"
            .SelectText &= " WHERE date_debut >= " + _DataObjectProviderServeur.SQLvalue_Date(p_date_debut)
            ' Adding one day and comparing with < makes p_date_fin inclusive. With both dates at
            ' midnight of the same day, every session that started during that day matches.
            .SelectText &= " AND date_debut < " + _DataObjectProviderServeur.SQLvalue_Date(p_date_fin.AddDays(1))

            If p_Id_session > 0 Then
                .SelectText &= " AND se.id_session = " + p_Id_session.ToString
            End If
            If p_Id_base > 0 Then
                .SelectText &= " AND se.id_base = " + p_Id_base.ToString
            End If

            .SelectText &= " ORDER BY se.id_session DESC"

            .AddTableMappings("crmx_session")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Session")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reads version, level and edition through SERVERPROPERTY. The values stay at their defaults
    ''' when the server returns no row, while a failing query raises.
    ''' </summary>
    Public Function Lire_Version_SQLServer() As Boolean

        f_Raz_Result()
        _SQLServer_Version = "0.0.0.0"
        _SQLServer_Level = ""
        _SQLServer_IsExpress = False
        Dim dr As claDataReader = _DataObjectProviderServeur.NewDataReader
        With dr
            .CommandText = "SELECT " _
                & " CAST(SERVERPROPERTY('productversion') AS VARCHAR)," _
                & "CAST(SERVERPROPERTY('productlevel') AS VARCHAR)," _
                & "CAST(SERVERPROPERTY('edition') AS VARCHAR)"
            If Not .ExecuteReader Then
                f_Catch_Error(.ErrorMsg, "Lire_Version_SQL_Server")
                Return False
            End If
            ' The Express test ignores case and looks only at the start of the edition text.
            If .HasRows AndAlso .Read Then
                _SQLServer_Version = .GetString(0)
                _SQLServer_Level = .GetString(1)
                _SQLServer_Edition = .GetString(2)
                If _SQLServer_Edition.StartsWith("Express", StringComparison.OrdinalIgnoreCase) Then
                    _SQLServer_IsExpress = True
                Else
                    _SQLServer_IsExpress = False
                End If
            End If
            .Close()
            dr = Nothing
        End With

        Return True

    End Function

    ''' <summary>
    ''' Single-row adapter over crmx_base. Every descriptive column is a write parameter, and the
    ''' insert also supplies id_base, which Get_ID_Base computes.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Base()

        _DataAdapter_Detail_Base = _DataObjectProviderServeur.NewDataAdapter

        With _DataAdapter_Detail_Base
            .AddTableMappings("crmx_base")
            .AddSelectParameter("@id_base", "id_base", eDataType.Integer, False)
            .SelectText = "SELECT * FROM crmx_base " _
            & " WHERE id_base = @id_base "

            .AddWriteParameter("@nom_base", "nom_base", eDataType.String, False)
            .AddWriteParameter("@nom_machine", "nom_machine", eDataType.String, False)
            .AddWriteParameter("@nom_proprietaire", "nom_proprietaire", eDataType.String, False)
            .AddWriteParameter("@actif", "actif", eDataType.Boolean, False)
            .AddWriteParameter("@id_session_sync", "id_session_sync", eDataType.Integer, False)
            .AddWriteParameter("@date_session_sync", "date_session_sync", eDataType.Date, False)
            .AddWriteParameter("@sync_a_distance", "sync_a_distance", eDataType.Boolean, False)
            .AddWriteParameter("@type_client", "type_client", eDataType.String, False)
            .AddWriteParameter("@type_moteur", "type_moteur", eDataType.String, False)
            .AddWriteParameter("@datasourcename", "datasourcename", eDataType.String, False)
            .AddWriteParameter("@databasename", "databasename", eDataType.String, False)
            .AddWriteParameter("@login", "login", eDataType.String, False)
            .AddWriteParameter("@password", "password", eDataType.String, False)
            .AddWriteParameter("@hostname", "hostname", eDataType.String, False)
            .AddWriteParameter("@servername", "servername", eDataType.String, False)
            .AddWriteParameter("@servicename", "servicename", eDataType.String, False)
            .AddWriteParameter("@drivername", "drivername", eDataType.String, False)
            .AddWriteParameter("@protocolname", "protocolname", eDataType.String, False)
            .AddWriteParameter("@clientlocale", "clientlocale", eDataType.String, False)
            .AddWriteParameter("@databaselocale", "databaselocale", eDataType.String, False)

            .AddInsertParameter("@id_base", "id_base", _
                eDataType.Integer, False)

            .AddWhereParameter("@id_base", "id_base", eDataType.Integer, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Defaults for a new crmx_base row: id 0, empty names and types, active, syncing remotely, no
    ''' synced session yet, and fixed locale strings.
    ''' </summary>
    Public Sub Init_Row_Base(ByVal Row As dsBase0.crmx_baseRow)
        With Row
            .id_base = 0
            .nom_base = ""
            .nom_machine = ""
            .nom_proprietaire = ""
            .actif = True
            .sync_a_distance = True
            .id_session_sync = 0
            .type_client = ""
            .type_moteur = ""
            .clientlocale = "fr_FR.1252"
            .databaselocale = "en_US.850"
        End With
    End Sub

    ''' <summary>
    ''' Loads the row for p_id_base into ds through the prepared adapter.
    ''' </summary>
    Public Function Fill_Detail_Base(ByVal ds As dsBase0, ByVal p_id_base As Integer) As Boolean

        With _DataAdapter_Detail_Base
            .SelectParameters("@id_base") = p_id_base
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Base")
                Return False
            End If
        End With

        Return True

    End Function

    Public Function Update_Detail_Base(ByVal ds As dsBase0) As Boolean

        With _DataAdapter_Detail_Base
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Base")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Lists every base with id_base above 0, active or not. Rows with id 0 or below are left out.
    ''' </summary>
    Public Function Fill_Liste_Base(ByVal ds As dsBase0) As Boolean

        Dim w_DataAdapter_Liste_Base As claDataAdapter
        w_DataAdapter_Liste_Base = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Base
            .SelectText = "SELECT * FROM crmx_base"
            .SelectText &= " WHERE id_base > 0 "

            .AddTableMappings("crmx_base")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Base")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Active bases whose type_client is not standard.
    ''' </summary>
    Public Function Fill_Liste_Base_ERP(ByVal ds As dsBase0) As Boolean

        Dim w_DataAdapter_Liste_Base As claDataAdapter
        w_DataAdapter_Liste_Base = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Base
            .SelectText = "SELECT * FROM crmx_base"
            .SelectText &= " WHERE id_base > 0 "
            .SelectText &= " AND type_client <> 'standard' AND actif = 1"

            .AddTableMappings("crmx_base")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Base_ERP")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Same as Fill_Liste_Base_ERP, with the extra condition sync_a_distance = 1.
    ''' </summary>
    Public Function Fill_Liste_Base_ERP_sync_a_distance(ByVal ds As dsBase0) As Boolean

        Dim w_DataAdapter_Liste_Base As claDataAdapter
        w_DataAdapter_Liste_Base = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Base
            .SelectText = "SELECT * FROM crmx_base"
            .SelectText &= " WHERE id_base > 0 "
            .SelectText &= " AND type_client <> 'standard' AND actif = 1 AND sync_a_distance = 1"

            .AddTableMappings("crmx_base")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Base_ERP_sync_a_distance")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Stores in Id_Session_Sync_Bases the smallest id_session_sync among active bases, or 0 when
    ''' there are none. Bases turned off by Desactiver_BaseCliente do not count.
    ''' </summary>
    Public Function Get_Session_la_plus_vielle_parmis_les_Bases() As Boolean

        Dim w_DataCommand_Min_id_session_sync As claDataCommand
        w_DataCommand_Min_id_session_sync = _DataObjectProviderServeur.NewDataCommand
        _ID_Session_Sync_Bases = 0
        With w_DataCommand_Min_id_session_sync
            .CommandText = "SELECT min(id_session_sync)" _
                & " FROM crmx_base " _
                & " WHERE actif = 1 "

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Get_Session_la_plus_vielle_parmis_les_Bases")
                Return False
            End If
            If IsDBNull(.Result) Then
                _ID_Session_Sync_Bases = 0
            Else
                _ID_Session_Sync_Bases = CType(.Result, Integer)
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Writes the same field as the previous method: the newest session with nb_modifs_out above 0,
    ''' or 0 when there is none. Read Id_Session_Sync_Bases before calling the other method.
    ''' </summary>
    Public Function Get_Session_la_plus_recente_avec_modifs_serveur() As Boolean

        Dim w_DataCommand_Min_id_session_sync As claDataCommand
        w_DataCommand_Min_id_session_sync = _DataObjectProviderServeur.NewDataCommand
        _ID_Session_Sync_Bases = 0
        With w_DataCommand_Min_id_session_sync
            .CommandText = "SELECT max(id_session)" _
                & " FROM crmx_session " _
                & " WHERE nb_modifs_out > 0"

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Get_Session_la_plus_recente_parmis_les_Bases")
                Return False
            End If
            If IsDBNull(.Result) Then
                _ID_Session_Sync_Bases = 0
            Else
                _ID_Session_Sync_Bases = CType(.Result, Integer)
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' The next base id is max(id_base) + 1: a highest id of 5 gives 6. An empty table and a
    ''' highest id of -1 both give 1.
    ''' </summary>
    Public Function Get_ID_Base() As Boolean
        Dim w_DataCommand_ID_Base As claDataCommand
        w_DataCommand_ID_Base = _DataObjectProviderServeur.NewDataCommand
        _ID_Base_Attribue = 0
        With w_DataCommand_ID_Base
            .CommandText = "SELECT max(id_base) FROM crmx_base "

            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Get_ID_Base")
                Return False
            End If

            If IsDBNull(.Result) Then
                _ID_Base_Attribue = 1
            Else
                ' Without this case, a highest id of -1 would yield 0, an id that Fill_Liste_Base
                ' and the ERP lists leave out with id_base > 0.
                If .Result = -1 Then
                    _ID_Base_Attribue = 1
                Else
                    _ID_Base_Attribue = .Result + 1
                End If
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Desactiver la base client, mais la rendre inaccessible.
    ''' </summary>
    ''' <param name="p_id_base">Id n°</param>
    Public Function Desactiver_BaseCliente(ByVal p_id_base As Int32) As Boolean

        ' Only the actif flag changes and the row stays. Fill_Liste_Base still lists the base,
        ' while the ERP lists and the oldest-session lookup skip it.
        Dim w_DataCommand_Update_EtatBase As claDataCommand
        w_DataCommand_Update_EtatBase = _DataObjectProviderServeur.NewDataCommand
        With w_DataCommand_Update_EtatBase
            .CommandText = "UPDATE crmx_base SET actif = 0 " _
                & " WHERE id_base = " + p_id_base.ToString()
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "DesactiverBaseCliente")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Supprimer l'enregistrement de la base Client ciblée
    ''' </summary>
    ''' <param name="p_id_base">Id Base cliente.</param>
    ''' <returns>True ou False</returns>
    Public Function Supprimer_BaseCliente(ByVal p_id_base As Int32) As Boolean

        ' Deleting the row with the highest id_base lets Get_ID_Base hand out that id again. Its
        ' registry and lock rows go first, as their foreign keys name the crmx_base row.
        For Each l_Table As String In New String() {"crmx_base_registre", "crmx_lock"}
            ' Each table gets its own command and parameter. A failing registry delete raises
            ' before the lock rows are touched.
            With _DataObjectProviderServeur.NewDataCommand
                .CommandText = "DELETE FROM " & l_Table & " WHERE id_base = @id_base"
                .AddParameter("@id_base", "id_base", eDataType.Smallint, False)
                .Parameters("@id_base") = p_id_base
                If Not .ExecuteNonQuery Then
                    f_Catch_Error(.ErrorMsg, "SupprimerBaseCliente")
                    Return False
                End If
            End With
        Next
        Dim w_DataCommand_Delete_EnregBase As claDataCommand
        w_DataCommand_Delete_EnregBase = _DataObjectProviderServeur.NewDataCommand
        ' The base row goes last and is reached only after both dependent deletes have succeeded.
        With w_DataCommand_Delete_EnregBase
            .CommandText = "DELETE FROM crmx_base" _
                & " WHERE id_base = " + p_id_base.ToString()
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "SupprimerBaseCliente")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Client-side adapter over crms_modif for one table, ordered by record key and then by column
    ''' so that all changes to one record come out together. For writing, only a delete by id_modif
    ''' is configured.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Modif()

        _DataAdapter_Liste_Modif = _DataObjectProviderClient.NewDataAdapter
        _DataAdapter_Liste_Modif.AddTableMappings("crms_modif")

        With _DataAdapter_Liste_Modif
            .SelectText = "SELECT * FROM crms_modif " _
            & " WHERE id_table = @id_table " _
            & " ORDER BY id_cle_table, id_colonne "
            .AddSelectParameter("@id_table", "id_table", eDataType.Smallint, False)

            .DeleteText = "DELETE FROM crms_modif " _
            & " WHERE id_modif = @id_modif "
            .AddDeleteParameter("@id_modif", "id_modif", eDataType.Bigint, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Loads the client's change rows for one table into ds.
    ''' </summary>
    Public Function Fill_Liste_Modif(ByVal ds As dsModif0, ByVal p_id_table As Integer) As Boolean

        With _DataAdapter_Liste_Modif
            .SelectParameters("@id_table") = p_id_table
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Sends the dataset's changes through the adapter, whose only write statement deletes from
    ''' crms_modif by id_modif.
    ''' </summary>
    Public Function Update_Liste_Modif(ByVal ds As dsModif0) As Boolean

        With _DataAdapter_Liste_Modif
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_Modif")
                Return False
            End If
        End With

        Return True

    End Function


    ''' <summary>
    ''' Client-side adapter over crms_reference_erp keyed by (id_table, id_cle_table, id_colonne).
    ''' That triple is selected on, inserted and used as the where key, while id_session and
    ''' id_modif are the written values.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Reference_ERP()

        _DataAdapter_Detail_Reference_ERP = _DataObjectProviderClient.NewDataAdapter
        _DataAdapter_Detail_Reference_ERP.AddTableMappings("crms_reference_erp")

        With _DataAdapter_Detail_Reference_ERP
            .SelectText = "SELECT * FROM crms_reference_erp " _
            & " WHERE id_table = @id_table " _
            & " AND id_cle_table = @id_cle_table " _
            & " AND id_colonne = @id_colonne "
            .AddSelectParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddSelectParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddSelectParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .AddInsertParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddInsertParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .AddWriteParameter("@id_session", "id_session", eDataType.Integer, False)
            .AddWriteParameter("@id_modif", "id_modif", eDataType.Bigint, False)

            .AddWhereParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddWhereParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddWhereParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Loads the single ERP reference row for one column of one record, if it exists.
    ''' </summary>
    Public Function Fill_Detail_Reference_ERP( _
                ByVal ds As dsReferenceErp0, _
                ByVal p_id_table As Int16, _
                ByVal p_id_cle_table As Int32, _
                ByVal p_id_colonne As Int16) As Boolean

        With _DataAdapter_Detail_Reference_ERP
            .SelectParameters("@id_table") = p_id_table
            .SelectParameters("@id_cle_table") = p_id_cle_table
            .SelectParameters("@id_colonne") = p_id_colonne
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Reference_ERP")
                Return False
            End If
        End With

        Return True

    End Function

    Public Function Update_Detail_Reference_ERP(ByVal ds As dsReferenceERP0) As Boolean

        With _DataAdapter_Detail_Reference_ERP
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Reference_ERP")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' For one table on one side, computes the row count, the sum of key div 1000 and the sum of
    ''' key mod 1000. p_id_base -1 takes every row, any other value keeps keys whose last three
    ''' digits equal it. Example: keys 42007 and 15007 with base 7 give count 2, first sum 57 and
    ''' second sum 14.
    ''' </summary>
    Public Function CheckSum_Integrite(ByVal p_serveur As Boolean, _
                ByVal p_id_table As eSchemaTable, _
                ByVal p_id_base As Int16) As Boolean

        Dim w_NomTable As String = claTables.Get_NomTable(p_id_table)
        Dim w_PrimaryKey As String
        Dim w_PrimaryKey_Est_BIGINT As Boolean
        w_PrimaryKey = claTables.Get_PrimaryKeyTable(w_NomTable, w_PrimaryKey_Est_BIGINT)
        Dim w_eDataEngine As eDataEngine
        Dim w_DataReader As claDataReader

        If p_serveur Then
            w_DataReader = _DataObjectProviderServeur.NewDataReader
            w_eDataEngine = g_Cnx2.DataEngine
        Else
            w_DataReader = _DataObjectProviderClient.NewDataReader
            w_eDataEngine = g_Cnx1.DataEngine
        End If

        With w_DataReader

            ' Only the SQL dialect differs by engine: Access truncates, Oracle floors and uses its
            ' own MOD, OracleODP11 floors and uses the ODBC MOD escape, and the default relies on
            ' integer division of an integer key.
            Select Case w_eDataEngine
                Case eDataEngine.Access
                    .CommandText = "SELECT count(*), " _
                    & " SUM( TRUNC(" + w_PrimaryKey + "/1000, 0) ), " _
                    & " SUM( {fn MOD(" + w_PrimaryKey + ",1000)} ) " _
                    & " FROM " + w_NomTable
                    If p_id_base <> -1 Then
                        .CommandText &= " WHERE {fn MOD(" + w_PrimaryKey + ",1000)} = " & p_id_base
                    End If
                Case eDataEngine.Oracle
                    .CommandText = "SELECT count(*), " _
                        & " SUM( FLOOR(" + w_PrimaryKey + "/1000) ), " _
                        & " SUM( MOD(" + w_PrimaryKey + ",1000) ) " _
                        & " FROM " + w_NomTable
                    If p_id_base <> -1 Then
                        .CommandText &= " WHERE MOD(" + w_PrimaryKey + ",1000) = " & p_id_base
                    End If
                Case eDataEngine.OracleODP11
                    .CommandText = "SELECT count(*), " _
                        & " SUM( FLOOR(" + w_PrimaryKey + "/1000) ), " _
                        & " SUM( {fn MOD(" + w_PrimaryKey + ",1000)} ) " _
                        & " FROM " + w_NomTable
                    If p_id_base <> -1 Then
                        .CommandText &= " WHERE {fn MOD(" + w_PrimaryKey + ",1000)} = " & p_id_base
                    End If
                Case Else
                    .CommandText = "SELECT count(*), " _
                        & " SUM(" + w_PrimaryKey + " /1000), " _
                        & " SUM( {fn MOD(" + w_PrimaryKey + ",1000)} ) " _
                        & " FROM " + w_NomTable
                    If p_id_base <> -1 Then
                        .CommandText &= " WHERE {fn MOD(" + w_PrimaryKey + ",1000)} = " & p_id_base
                    End If
            End Select

            ' The results for the chosen side are zeroed before running, so a failed or empty
            ' query leaves 0s rather than values from the previous call.
            If p_serveur Then
                _Integrite_Srv_Count = 0
                _Integrite_Srv_Sum_1 = 0
                _Integrite_Srv_Sum_2 = 0
            Else
                _Integrite_Cli_Count = 0
                _Integrite_Cli_Sum_1 = 0
                _Integrite_Cli_Sum_2 = 0
            End If

            If Not .ExecuteReader Then
                .Close()
                f_Catch_Error(.ErrorMsg, "CheckSum_Integrite")
                Return False
            End If

            ' The aggregate query returns one row, and its three values land in the Srv or Cli
            ' fields according to p_serveur.
            If .HasRows Then
                .Read()

                If p_serveur Then
                    _Integrite_Srv_Count = .GetInt32(0)
                    _Integrite_Srv_Sum_1 = .GetInt32(1)
                    _Integrite_Srv_Sum_2 = .GetInt32(2)
                Else
                    _Integrite_Cli_Count = .GetInt32(0)
                    _Integrite_Cli_Sum_1 = .GetInt32(1)
                    _Integrite_Cli_Sum_2 = .GetInt32(2)
                End If

                .Close()
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' Prepares, without running them, a client reader of the table's keys (limited to one base's
    ''' keys unless p_id_base is -1) and a server count query by key. It also clears Cles_a_Creer.
    ''' Construit_Liste_Cle_Client executes them.
    ''' </summary>
    Public Sub Initialiser_Liste_Cle_Client(ByVal p_id_table As eSchemaTable, ByVal p_id_base As Int16)

        Dim w_NomTable As String = claTables.Get_NomTable(p_id_table)
        Dim w_PrimaryKey As String
        Dim w_PrimaryKey_Est_BIGINT As Boolean
        w_PrimaryKey = claTables.Get_PrimaryKeyTable(w_NomTable, w_PrimaryKey_Est_BIGINT)

        _Cles_a_creer.Clear()

        _DataReader_Liste_Cles_Cli = _DataObjectProviderClient.NewDataReader
        With _DataReader_Liste_Cles_Cli
            .CommandText = "SELECT " + w_PrimaryKey _
                + " FROM " + w_NomTable
            If p_id_base <> -1 Then
                .CommandText &= " WHERE {fn MOD(" + w_PrimaryKey + ",1000)} = " & p_id_base
            End If
        End With

        _DataCommand_Existence_Cle_Srv = _DataObjectProviderServeur.NewDataCommand
        With _DataCommand_Existence_Cle_Srv
            .CommandText = "SELECT count(*)" _
                & " FROM " + w_NomTable _
                & " WHERE " + w_PrimaryKey + " = @id_cle "
            .AddParameter("@id_cle", w_PrimaryKey, eDataType.String, False)
        End With
    End Sub

    ''' <summary>
    ''' For each client key, counts the same key on the server, and any count other than 1 adds the
    ''' key to Cles_a_Creer. Example: client key 42007, absent on the server, counts 0 and is added.
    ''' </summary>
    Public Function Construit_Liste_Cle_Client() As Boolean

        Dim w_id_cle As Int32

        With _DataReader_Liste_Cles_Cli
            If Not .ExecuteReader Then
                .Close()
                f_Catch_Error(.ErrorMsg, "Construit_Liste_Cle_Client - DataReader_Liste_Cles_Cli")

                Return False
            End If

            If .HasRows Then
                While .Read
                    ' Keys are read as 32-bit integers, so the key column must fit in Int32.
                    w_id_cle = .GetInt32(0)
                    With _DataCommand_Existence_Cle_Srv
                        .Parameters("@id_cle") = w_id_cle
                        If Not .ExecuteScalar Then
                            f_Catch_Error(.ErrorMsg, "Construit_Liste_Cle_Client - DataCommand_Existence_Cle_Srv")
                            Return False
                        End If

                        If .Result <> 1 Then
                            _Cles_a_creer.Add(w_id_cle)
                        End If
                    End With
                End While
            End If
            .Close()
        End With

        Return True

    End Function

    ''' <summary>
    ''' Reverse direction of the client pair: every server key of the table, with no base filter, is
    ''' checked against the client. Cles_a_Creer is cleared.
    ''' </summary>
    Public Sub Initialiser_Liste_Cle_Serveur(ByVal p_id_table As eSchemaTable)

        Dim w_NomTable As String = claTables.Get_NomTable(p_id_table)
        Dim w_PrimaryKey As String
        Dim w_PrimaryKey_Est_BIGINT As Boolean
        w_PrimaryKey = claTables.Get_PrimaryKeyTable(w_NomTable, w_PrimaryKey_Est_BIGINT)

        _Cles_a_creer.Clear()

        _DataReader_Liste_Cles_Srv = _DataObjectProviderServeur.NewDataReader
        With _DataReader_Liste_Cles_Srv
            .CommandText = "SELECT " + w_PrimaryKey _
                + " FROM " + w_NomTable
        End With

        _DataCommand_Existence_Cle_Cli = _DataObjectProviderClient.NewDataCommand
        With _DataCommand_Existence_Cle_Cli
            .CommandText = "SELECT count(*)" _
                & " FROM " + w_NomTable _
                & " WHERE " + w_PrimaryKey + " = @id_cle "
            .AddParameter("@id_cle", w_PrimaryKey, eDataType.String, False)
        End With
    End Sub

    ''' <summary>
    ''' Adds to Cles_a_Creer every server key whose count on the client is not exactly 1.
    ''' </summary>
    Public Function Construit_Liste_Cle_Serveur() As Boolean

        Dim w_id_cle As Int32

        With _DataReader_Liste_Cles_Srv
            If Not .ExecuteReader Then
                .Close()
                f_Catch_Error(.ErrorMsg, "Construit_Liste_Cle_Serveur - DataReader_Liste_Cles_Srv")

                Return False
            End If

            If .HasRows Then
                While .Read
                    w_id_cle = .GetInt32(0)
                    With _DataCommand_Existence_Cle_Cli
                        .Parameters("@id_cle") = w_id_cle
                        If Not .ExecuteScalar Then
                            f_Catch_Error(.ErrorMsg, "Construit_Liste_Cle_Serveur - DataCommand_Existence_Cle_Cli")
                            Return False
                        End If

                        If .Result <> 1 Then
                            _Cles_a_creer.Add(w_id_cle)
                        End If
                    End With
                End While
            End If
            .Close()
        End With

        Return True

    End Function

    ''' <summary>
    ''' Adapter over crmx_modif_histo keyed by id_modif_histo. Every column is supplied on insert,
    ''' and no write parameters are added for updates.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Modif_Histo()

        _DataAdapter_Detail_Modif_Histo = _DataObjectProviderServeur.NewDataAdapter
        With _DataAdapter_Detail_Modif_Histo
            .AddTableMappings("crmx_modif_histo")

            .AddSelectParameter("@id_modif_histo", "id_modif_histo", _
                eDataType.Bigint, False)
            .SelectText = "SELECT * FROM crmx_modif_histo " _
                & " WHERE id_modif_histo = @id_modif_histo "

            .AddInsertParameter("@id_modif_histo", "id_modif_histo", _
                eDataType.Bigint, False)
            .AddInsertParameter("@id_session", "id_session", _
                eDataType.Integer, False)
            .AddInsertParameter("@num_modif_session", "num_modif_session", _
                eDataType.Integer, False)
            .AddInsertParameter("@id_modif", "id_modif", _
                eDataType.Bigint, False)
            .AddInsertParameter("@id_table", "id_table", _
                eDataType.Smallint, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", _
                eDataType.Integer, False)
            .AddInsertParameter("@id_colonne", "id_colonne", _
                eDataType.Smallint, False)
            .AddInsertParameter("@val_entiere_avant", "val_entiere_avant", _
                eDataType.Integer, False)
            .AddInsertParameter("@val_entiere_apres", "val_entiere_apres", _
                eDataType.Integer, False)
            .AddInsertParameter("@val_text_avant", "val_text_avant", _
                eDataType.Text, False)
            .AddInsertParameter("@val_text_apres", "val_text_apres", _
                eDataType.Text, False)
            .AddInsertParameter("@val_datetime_avant", "val_datetime_avant", _
                eDataType.Date, False)
            .AddInsertParameter("@val_datetime_apres", "val_datetime_apres", _
                eDataType.Date, False)
            .AddInsertParameter("@date_modif", "date_modif", _
                eDataType.Date, False)

            .AddWhereParameter("@id_modif_histo", "id_modif_histo", _
                eDataType.Bigint, False)

            .BuildWriteCommands()
        End With

    End Sub

    Private Sub f_Initialiser_Command_Modif_Histo_Select_Max()

        _DataCommand_Modif_Histo_Select_Max = _DataObjectProviderServeur.NewDataCommand
        With _DataCommand_Modif_Histo_Select_Max
            .CommandText = "SELECT max(id_modif_histo)" _
                & " FROM crmx_modif_histo "
        End With

    End Sub

    ''' <summary>
    ''' Sets Id_Modif_Histo to the highest id_modif_histo plus one, or to 1 when the table is empty.
    ''' </summary>
    Public Function Get_Modif_Histo() As Integer

        With _DataCommand_Modif_Histo_Select_Max
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Get_Modif_Histo")
                Return 0
            End If
            If IsDBNull(.Result) Then
                _ID_Modif_Histo = 1
            Else
                _ID_Modif_Histo = .Result + 1
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Loads one history row by its id into ds.
    ''' </summary>
    Public Function Fill_Detail_Modif_Histo(ByVal ds As dsModifHisto0, ByVal p_id_modif_histo As Integer) As Boolean

        With _DataAdapter_Detail_Modif_Histo
            .SelectParameters("@id_modif_histo") = p_id_modif_histo
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Modif_Histo")
                Return False
            End If
        End With

        Return True

    End Function

    Public Function Update_Detail_Modif_Histo(ByVal ds As dsModifHisto0) As Boolean

        With _DataAdapter_Detail_Modif_Histo
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Modif_Histo")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Remplir le Historique des modifs
    ''' </summary>
    ''' <param name="ds">dataset à remplir</param>
    ''' <param name="p_id_session">Id n° de session.</param>
    ''' <param name="p_id_base">Id n° de base.</param>
    ''' <param name="p_id_table">Id n° de tabel.</param>
    ''' <param name="p_id_colonne">Id n° de colonne.</param>
    ''' <param name="p_id_cle_table">Id n° de la clée de la table.</param>
    ''' <returns>True ou False</returns>
    Public Function Fill_Liste_Modif_Histo( _
                ByVal ds As dsModifHisto2, _
                ByVal p_id_session As Integer, _
                ByVal p_id_base As Integer, _
                ByVal p_id_table As Integer, _
                ByVal p_id_colonne As Integer, _
                ByVal p_id_cle_table As Integer) As Boolean

        ' Three queries share w_where. A reader finds the lowest session worth showing, a master
        ' fill loads crmx_modif_histo_e with one row per session, table and record, and a detail
        ' fill loads crmx_modif_histo_d with one row per change.
        Dim w_DataAdapter_Liste_Modif_Histo As claDataAdapter
        Dim w_DataReader As claDataReader
        Dim w_where As String = ""
        Dim w_id_session_min As Integer = 0

        'La valeur expression dans ce champ permet de compter le nb de lignes devant apparaître dans l'onglet de détail.
        ds.crmx_modif_histo_e.Columns("nb_champs").Expression = "count(child.id_modif_histo)"

        'Construction de la clause where
        '-------------------------------

        If p_id_table > 0 Then
            ' A table id enables the column, record, session and base filters. Without it, the
            ' session and base filters can still apply. Each filter is added only when its value
            ' is above 0.
            w_where &= " WHERE mh.id_table = " + p_id_table.ToString
            ' Passing 250 selects the three columns 250, 251 and 252 together.
            If p_id_colonne = 250 Then
                w_where &= " AND mh.id_colonne IN (250,251,252)" '{Creation (Date, Operateur, Num)}
            ElseIf p_id_colonne > 0 Then
                w_where &= " AND mh.id_colonne = " + p_id_colonne.ToString
            End If
            If p_id_cle_table > 0 Then
                w_where &= " AND mh.id_cle_table = " + p_id_cle_table.ToString
            End If
            If p_id_session > 0 Then
                w_where &= " AND mh.id_session = " + p_id_session.ToString
            End If
            If p_id_base > 0 Then
                ' se.id_base needs the crmx_session alias se. Each query that appends w_where
                ' joins that table whenever p_id_base is above 0, the only case in which se
                ' appears in the clause.
                w_where &= " AND se.id_base = " + p_id_base.ToString
            End If
        ElseIf p_id_session > 0 Then
            w_where &= " WHERE mh.id_session = " + p_id_session.ToString
            If p_id_base > 0 Then
                w_where &= " AND se.id_base = " + p_id_base.ToString
            End If
        ElseIf p_id_base > 0 Then
            w_where &= " WHERE se.id_base = " + p_id_base.ToString
        End If

        'Déterminer le min intéressant
        '-----------------------------
        If p_id_session = 0 Then

            ' Without a session filter, the 100 most recent distinct (session, table, record)
            ' groups are read, newest first.
            w_DataReader = _DataObjectProviderServeur.NewDataReader
            With w_DataReader
                .CommandText = "SELECT DISTINCT TOP 100 mh.id_session, mh.id_table, mh.id_cle_table"
                .CommandText &= " FROM crmx_modif_histo mh"
                If p_id_base > 0 Then
                    .CommandText &= " JOIN crmx_session se ON mh.id_session = se.id_session"
                End If
                .CommandText &= w_where
                .CommandText &= " ORDER BY mh.id_session DESC"

                If Not .ExecuteReader Then
                    .Close()
                    f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif_Histo_min")
                    Return False
                End If

                If .HasRows Then
                    ' The loop keeps the last row read, which is the lowest session among those
                    ' 100. Example: rows running from session 250 down to 230 leave 230, and both
                    ' fills then keep only id_session >= 230.
                    While .Read
                        w_id_session_min = .GetInt32(0)
                    End While
                Else
                    w_id_session_min = 0
                End If

                .Close()
            End With

        Else
            ' With a session filter the bound is 0, which adds no restriction.
            w_id_session_min = 0
        End If

        'Remplir dataadapter
        '-------------------
        w_DataAdapter_Liste_Modif_Histo = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Modif_Histo
            .SelectText = "SELECT DISTINCT mh.id_session, mh.id_table, mh.id_cle_table,"
            .SelectText &= "se.id_base"
            .SelectText &= " FROM crmx_modif_histo mh"
            .SelectText &= " JOIN crmx_session se ON mh.id_session = se.id_session"

            ' The bound starts the where clause when no other filter exists, and is joined to it
            ' with AND otherwise.
            If w_where.Length = 0 Then
                .SelectText &= " WHERE mh.id_session >= " + w_id_session_min.ToString
            Else
                .SelectText &= w_where
                .SelectText &= " AND mh.id_session >= " + w_id_session_min.ToString
            End If

            .SelectText &= " ORDER BY mh.id_session DESC"

            ' Master rows go to crmx_modif_histo_e, whose nb_champs column got the child-count
            ' expression above.
            .AddTableMappings("crmx_modif_histo_e")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif_Histo_e")
                Return False
            End If
        End With

        'Construction du dataadapter de remplissage du second niveau
        '-----------------------------------------------------------

        w_DataAdapter_Liste_Modif_Histo = _DataObjectProviderServeur.NewDataAdapter
        With w_DataAdapter_Liste_Modif_Histo

            ' The detail query repeats the same filters and bound, so each master group finds its
            ' changes in the child table.
            .SelectText = "SELECT mh.id_modif_histo, mh.id_session, mh.num_modif_session, mh.id_table, "
            ' lib_colonne shows Text_Creation followed by the column number in parentheses for
            ' columns 250 to 252, and the bare column number otherwise. Single quotes in the label
            ' are doubled so that it stays one SQL literal.
            .SelectText &= " mh.id_cle_table, mh.id_colonne, mh.date_modif,"

            'Pour les noms de colonnes, on pourra remplacer par le nom de la colonne
            .SelectText &= " CASE WHEN mh.id_colonne IN (250,251,252) THEN '" + Replace(Me.Text_Creation, "'", "''") + "'+' ('+CONVERT(CHAR(3),id_colonne)+')' ELSE CONVERT(CHAR(3),id_colonne) END AS lib_colonne, "
            ' Each before and after value is NULL when all three typed columns are NULL. Otherwise
            ' the integer, text and date are each turned into text, NULL parts become empty
            ' strings and the parts are concatenated. LTRIM strips the leading blanks that STR
            ' places before numbers, and CONVERT style 20 writes dates as yyyy-mm-dd hh:mi:ss.
            .SelectText &= " CASE WHEN mh.val_entiere_avant IS NULL AND mh.val_text_avant IS NULL AND mh.val_datetime_avant IS NULL THEN NULL"
            .SelectText &= " ELSE LTRIM(ISNULL(STR(mh.val_entiere_avant),'') + ISNULL(CONVERT(char(50),mh.val_text_avant),'') + ISNULL(CONVERT(char(50),mh.val_datetime_avant,20),'')) END AS val_avant,"
            .SelectText &= " CASE WHEN mh.val_entiere_apres IS NULL AND mh.val_text_apres IS NULL AND mh.val_datetime_apres IS NULL THEN NULL"
            .SelectText &= " ELSE LTRIM(ISNULL(STR(mh.val_entiere_apres),'') + ISNULL(CONVERT(char(50),mh.val_text_apres),'') + ISNULL(CONVERT(char(50),mh.val_datetime_apres,20),'')) END AS val_apres"

            .SelectText &= " FROM crmx_modif_histo mh"
            If p_id_base > 0 Then
                .SelectText &= " JOIN crmx_session se ON mh.id_session = se.id_session"
            End If
            If w_where.Length = 0 Then
                .SelectText &= " WHERE mh.id_session >= " + w_id_session_min.ToString
            Else
                .SelectText &= w_where
                .SelectText &= " AND mh.id_session >= " + w_id_session_min.ToString
            End If

            ' Ordered by id_modif_histo, so the changes appear in the order they were recorded.
            .SelectText &= " ORDER BY mh.id_modif_histo"

            .AddTableMappings("crmx_modif_histo_d")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Modif_Histo_d")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Deletes history rows dated strictly before p_date_purge and leaves the number of removed
    ''' rows in Result_Count.
    ''' </summary>
    Public Function Purge_Modif_Histo(ByVal p_date_purge As DateTime) As Boolean

        f_Raz_Result()

        With _DataObjectProviderServeur.NewDataCommand
            .CommandText = "DELETE FROM crmx_modif_histo " _
                & " WHERE date_modif < " + _
                    _DataObjectProviderServeur.SQLvalue_Date(p_date_purge)

            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Purge_Modif_Histo")
                Return False
            End If

            _Result_Count = .RowCount
        End With

        Return True

    End Function

    ''' <summary>
    ''' Server-side adapter over crmx_reference, built like the ERP one: the triple (id_table,
    ''' id_cle_table, id_colonne) is the key, and id_session and id_modif are the written values.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Reference()

        _DataAdapter_Detail_Reference = _DataObjectProviderServeur.NewDataAdapter
        _DataAdapter_Detail_Reference.AddTableMappings("crmx_reference")

        With _DataAdapter_Detail_Reference
            .SelectText = "SELECT * FROM crmx_reference " _
            & " WHERE id_table = @id_table " _
            & " AND id_cle_table = @id_cle_table " _
            & " AND id_colonne = @id_colonne "
            .AddSelectParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddSelectParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddSelectParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .AddInsertParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddInsertParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddInsertParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .AddWriteParameter("@id_session", "id_session", eDataType.Integer, False)
            .AddWriteParameter("@id_modif", "id_modif", eDataType.Bigint, False)

            .AddWhereParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddWhereParameter("@id_cle_table", "id_cle_table", eDataType.Integer, False)
            .AddWhereParameter("@id_colonne", "id_colonne", eDataType.Smallint, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Read-only list of one table's references from sessions strictly between two ids, ordered by
    ''' record, session and change. Both bounds bind to the id_session column.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Reference_entre_2_Sessions()

        _DataAdapter_Liste_Reference = _DataObjectProviderServeur.NewDataAdapter
        _DataAdapter_Liste_Reference.AddTableMappings("crmx_reference")

        With _DataAdapter_Liste_Reference
            .SelectText = "SELECT * FROM crmx_reference " _
            & " WHERE id_table = @id_table " _
            & " AND id_session > @id_session_precedente " _
            & " AND id_session < @id_session_courante " _
            & " ORDER BY id_cle_table, id_session, id_modif "
            .AddSelectParameter("@id_table", "id_table", eDataType.Smallint, False)
            .AddSelectParameter("@id_session_precedente", "id_session", eDataType.Integer, False)
            .AddSelectParameter("@id_session_courante", "id_session", eDataType.Integer, False)
        End With

    End Sub

    ''' <summary>
    ''' Loads the single reference row for one column of one record, if it exists.
    ''' </summary>
    Public Function Fill_Detail_Reference( _
                ByVal ds As dsReference0, _
                ByVal p_id_table As Int16, _
                ByVal p_id_cle_table As Int32, _
                ByVal p_id_colonne As Int16) As Boolean

        With _DataAdapter_Detail_Reference
            .SelectParameters("@id_table") = p_id_table
            .SelectParameters("@id_cle_table") = p_id_cle_table
            .SelectParameters("@id_colonne") = p_id_colonne
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_Reference")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Both bounds are exclusive: p_sidp 10 and p_sid 15 return sessions 11 to 14.
    ''' </summary>
    Public Function Fill_Liste_Reference_entre_2_Sessions( _
                ByVal ds As dsReference0, _
                ByVal p_id_table As Int16, _
                ByVal p_sidp As Int32, _
                ByVal p_sid As Int32) As Boolean

        With _DataAdapter_Liste_Reference
            .SelectParameters("@id_table") = p_id_table
            .SelectParameters("@id_session_precedente") = p_sidp
            .SelectParameters("@id_session_courante") = p_sid
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Reference")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Sends the dataset's changes through the prepared reference adapter.
    ''' </summary>
    Public Function Update_Detail_Reference(ByVal ds As dsReference0) As Boolean

        With _DataAdapter_Detail_Reference
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_Reference")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Deletes the references of every session below p_id_session: a value of 15 removes sessions
    ''' up to 14 and keeps 15 onward.
    ''' </summary>
    Public Function Epure_Reference_Anterieure_a_Session(ByVal p_id_session As Int32) As Boolean

        If p_id_session = 0 Then
            'La session précédente n'est pas encore connue. 
            '=> Cet appel dans ce cas représente une erreur de traitement
            Return True
        End If
        With _DataObjectProviderServeur.NewDataCommand
            .CommandText = "DELETE FROM crmx_reference " _
                & " WHERE id_session < " + p_id_session.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Epuration de crmx_reference")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Adapter over crmx_traitement keyed by code_traitement, writing id_session and requete_sql.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Detail_Traitement()

        _DataAdapter_Detail_Traitement = _DataObjectProviderServeur.NewDataAdapter
        _DataAdapter_Detail_Traitement.AddTableMappings("crmx_traitement")

        With _DataAdapter_Detail_Traitement
            .SelectText = "SELECT * FROM crmx_traitement " _
            & " WHERE code_traitement = @code_traitement "
            .AddSelectParameter("@code_traitement", "code_traitement", eDataType.String, False)

            .AddInsertParameter("@code_traitement", "code_traitement", eDataType.String, False)

            .AddWriteParameter("@id_session", "id_session", eDataType.Integer, False)
            .AddWriteParameter("@requete_sql", "requete_sql", eDataType.String, False)

            .AddWhereParameter("@code_traitement", "code_traitement", eDataType.String, False)

            .BuildWriteCommands()
        End With

    End Sub

    ''' <summary>
    ''' Read-only list of treatments from sessions strictly between two ids, ordered by session and
    ''' then by code.
    ''' </summary>
    Private Sub f_Initialiser_Adapter_Liste_Traitement_entre_2_Sessions()

        _DataAdapter_Liste_Traitement = _DataObjectProviderServeur.NewDataAdapter
        _DataAdapter_Liste_Traitement.AddTableMappings("crmx_traitement")

        With _DataAdapter_Liste_Traitement
            .SelectText = "SELECT * FROM crmx_traitement " _
            & " WHERE id_session > @id_session_precedente " _
            & " AND id_session < @id_session_courante " _
            & " ORDER BY id_session, code_traitement "
            .AddSelectParameter("@id_session_precedente", "id_session", eDataType.Integer, False)
            .AddSelectParameter("@id_session_courante", "id_session", eDataType.Integer, False)
        End With

    End Sub

    ''' <summary>
    ''' Loads the treatment with the given code into ds.
    ''' </summary>
    Public Function Fill_Detail_Traitement(ByVal ds As dsTraitement0, ByVal p_code_traitement As String) As Boolean

        With _DataAdapter_Detail_Traitement
            .SelectParameters("@code_traitement") = p_code_traitement
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Detail_traitement")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Removes the treatment with the given code, which the provider's SQLvalue_String turns into
    ''' an SQL literal. Result_Count is cleared but not set.
    ''' </summary>
    Public Function Delete_Traitement(ByVal p_code_traitement As String) As Boolean

        Dim w_DataCommand As claDataCommand
        f_Raz_Result()
        w_DataCommand = _DataObjectProviderServeur.NewDataCommand

        With w_DataCommand
            .CommandText = "DELETE FROM crmx_traitement" _
                 & " WHERE code_traitement = " + _
                _DataObjectProviderServeur.SQLvalue_String(p_code_traitement)
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Delete_Traitement")
                Return False
            End If
        End With


        Return True

    End Function

    ''' <summary>
    ''' Exclusive bounds, as in the reference list: 10 and 15 return sessions 11 to 14.
    ''' </summary>
    Public Function Fill_Liste_Traitement_entre_2_Sessions(ByVal ds As dsTraitement0, ByVal p_sidp As Int32, ByVal p_sid As Int32) As Boolean


        With _DataAdapter_Liste_Traitement
            .SelectParameters("@id_session_precedente") = p_sidp
            .SelectParameters("@id_session_courante") = p_sid
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_traitement_entre_2_sessions")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' All treatments of one session, ordered by code. The table mapping is added before the select
    ''' text is set.
    ''' </summary>
    Public Function Fill_Liste_Traitement_1_Session(ByVal ds As dsTraitement0, ByVal p_id As Int32) As Boolean

        Dim w_DataAdapter_Liste_Traitement As claDataAdapter

        w_DataAdapter_Liste_Traitement = _DataObjectProviderServeur.NewDataAdapter
        w_DataAdapter_Liste_Traitement.AddTableMappings("crmx_traitement")

        With w_DataAdapter_Liste_Traitement
            .SelectText = "SELECT * FROM crmx_traitement " _
            & " WHERE id_session = " + p_id.ToString _
            & " ORDER BY code_traitement "
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_traitement_1_Session")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Every treatment, newest session first and then by code.
    ''' </summary>
    Public Function Fill_Liste_Traitement_Complete(ByVal ds As dsTraitement0) As Boolean

        Dim w_DataAdapter_Liste_Traitement As claDataAdapter
        w_DataAdapter_Liste_Traitement = _DataObjectProviderServeur.NewDataAdapter

        With w_DataAdapter_Liste_Traitement
            .SelectText = "SELECT * FROM crmx_traitement " _
            & " ORDER BY id_session DESC, code_traitement "

            .AddTableMappings("crmx_traitement")

            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_traitement")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Sends the dataset's changes through the prepared treatment adapter.
    ''' </summary>
    Public Function Update_Detail_Traitement(ByVal ds As dsTraitement0) As Boolean

        With _DataAdapter_Detail_Traitement
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Detail_traitement")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Same rule as Epure_Reference_Anterieure_a_Session: 0 deletes nothing, and any other value
    ''' removes the treatments of all lower sessions.
    ''' </summary>
    Public Function Epure_Traitement_Anterieur_a_Session(ByVal p_id_session As Int32) As Boolean

        If p_id_session = 0 Then
            'La session précédente n'est pas encore connue. 
            '=> Cet appel dans ce cas représente une erreur de traitement
            Return True
        End If
        With _DataObjectProviderServeur.NewDataCommand
            .CommandText = "DELETE FROM crmx_traitement " _
                & " WHERE id_session < " + p_id_session.ToString
            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Epuration de crmx_traitement")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Runs any non-query text on the server or client side, as p_connexion chooses. Result_Count
    ''' stays 0 because the row count is not read.
    ''' </summary>
    Public Function Execute_Traitement( _
        ByVal p_requete As String, _
        ByVal p_connexion As eConnexion) As Boolean

        Dim w_DataCommand As claDataCommand
        If p_connexion = eConnexion.cnxServeur Then
            w_DataCommand = _DataObjectProviderServeur.NewDataCommand
        Else
            w_DataCommand = _DataObjectProviderClient.NewDataCommand
        End If

        f_Raz_Result()

        With w_DataCommand
            .CommandText = p_requete

            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Execute_Traitement")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds, without running it, a statement that clears one val_champ_ column for one table:
    ''' field 3 and table 12 give UPDATE crmd_meta_data SET val_champ_3 = NULL WHERE id_table = 12.
    ''' </summary>
    Public Function Get_Requete_Traitement_RAZ_Meta( _
                ByVal p_id_table As Integer, _
                ByVal p_num_champ As Integer) As String

        Dim w_Requete_Reset_Meta As String

        w_Requete_Reset_Meta = " UPDATE crmd_meta_data " _
            & " SET val_champ_" + p_num_champ.ToString + " = NULL " _
            & " WHERE id_table = " + p_id_table.ToString

        Return w_Requete_Reset_Meta

    End Function

    ''' <summary>
    ''' Builds a statement that moves every occurrence of one id in a column to a replacement id.
    ''' Table t, column c, id 7 and replacement 3 give UPDATE t SET c = 3 WHERE c = 7.
    ''' </summary>
    Public Function Get_Requete_Traitement_Supprime_Reference_Parametre( _
                ByVal p_nom_table_impactee As String, _
                ByVal p_nom_colonne_annule As String, _
                ByVal p_id_annule As Int32, _
                ByVal p_id_remplacement As Int32) As String

        Dim w_Requete_Remplacement As String

        w_Requete_Remplacement = " UPDATE " + p_nom_table_impactee _
            + " SET " + p_nom_colonne_annule + " = " + p_id_remplacement.ToString _
            + " WHERE " + p_nom_colonne_annule + " = " + p_id_annule.ToString

        Return w_Requete_Remplacement

    End Function

    ''' <summary>
    ''' Empties a whole table on the chosen side and stores the number of removed rows in
    ''' Result_Count.
    ''' </summary>
    Public Function Delete_Total_Table( _
        ByVal p_nom_table As String, _
        ByVal p_connexion As eConnexion) As Boolean


        Dim w_DataCommand As claDataCommand

        f_Raz_Result()

        If p_connexion = eConnexion.cnxServeur Then
            w_DataCommand = _DataObjectProviderServeur.NewDataCommand
        Else
            w_DataCommand = _DataObjectProviderClient.NewDataCommand
        End If

        With w_DataCommand
            .CommandText = "DELETE FROM " + p_nom_table

            If Not .ExecuteNonQuery Then
                f_Catch_Error(.ErrorMsg, "Epuration totale de " + p_nom_table)
                Return False
            End If

            _Result_Count = .RowCount
        End With

        Return True

    End Function

    ''' <summary>
    ''' Retourne les données d'une table donnée.
    ''' </summary>
    ''' <param name="ds">Dataset destination</param>
    ''' <param name="p_nom_table">Table d'origine</param>
    ''' <param name="p_adapter">Adapter correspondant</param>
    ''' <remarks>
    ''' Pour n'importe quelle table, cette méthode permet:
    ''' <list type="bullet">
    ''' <item>
    ''' <description>
    ''' dans un client de lire des données à partir de la base 
    ''' </description>
    ''' </item>
    ''' <item>
    ''' <description>
    ''' de le modifier dans le client, 
    ''' </description>
    ''' </item>
    ''' <item>
    ''' <description>
    ''' puis de fournir un dataset avec la bonne structure 
    ''' </description>
    ''' </item>
    ''' <item>
    ''' <description>
    ''' somme toute semblable aux dataset typés
    ''' </description>
    ''' </item>
    ''' </list>
    ''' Voir Basseform qui peut charger dans un gridview une table non connue structurellement à priori.
    ''' </remarks>
    Private Sub f_Initialiser_Adapter_Liste_Generique(ByVal ds As DataSet, ByVal p_nom_table As String, ByVal p_adapter As claDataAdapter)

        ' The table's first column is treated as its key: it is the insert and where parameter and
        ' the delete filter, and every other column becomes a write parameter.
        ' Get_eDataType_DataColumn maps each column's .NET type to the provider's type.
        Dim w_DataColumn As DataColumn
        ' Two slots, of which only slot 0 is filled, with the key column.
        Dim w_list_DataColumn(1) As DataColumn
        Dim w_first As Boolean = True
        Dim w_DataTable As DataTable

        f_Raz_Result()


        With p_adapter
            .SelectText = "SELECT * FROM " + p_nom_table
            .AddTableMappings(p_nom_table)

            ' With a dataset that has no tables yet, only the select and the mapping are set and
            ' no write commands are built. Write commands exist only when the adapter is
            ' initialised with a dataset that already holds the table.
            If ds.Tables.Count Then

                w_DataTable = ds.Tables(0)

                For Each w_DataColumn In w_DataTable.Columns
                    If w_first Then
                        'Première colonne.
                        w_first = False

                        .AddInsertParameter("@" & w_DataColumn.ColumnName, _
                            w_DataColumn.ColumnName, _
                            claDataObjectProvider.Get_eDataType_DataColumn(w_DataColumn), False)
                        .AddWhereParameter("@" & w_DataColumn.ColumnName, _
                            w_DataColumn.ColumnName, _
                            claDataObjectProvider.Get_eDataType_DataColumn(w_DataColumn), False)

                        .DeleteText = "DELETE FROM " & p_nom_table _
                            & " WHERE " & w_DataColumn.ColumnName & " = @" & w_DataColumn.ColumnName

                        .AddDeleteParameter("@" & w_DataColumn.ColumnName, _
                            w_DataColumn.ColumnName, _
                            claDataObjectProvider.Get_eDataType_DataColumn(w_DataColumn), False)

                        ' For tables whose names start with crmd or crmp, the key column is also
                        ' made unique and set as the DataTable primary key, so rows can be found
                        ' by key and duplicate keys are rejected in memory.
                        If p_nom_table.StartsWith("crmd") OrElse p_nom_table.StartsWith("crmp") Then
                            w_DataColumn.Unique = True

                            w_list_DataColumn(0) = w_DataColumn
                            ds.Tables(0).PrimaryKey = w_list_DataColumn
                        End If
                    Else
                        .AddWriteParameter("@" & w_DataColumn.ColumnName, _
                            w_DataColumn.ColumnName, _
                            claDataObjectProvider.Get_eDataType_DataColumn(w_DataColumn), False)
                    End If
                Next w_DataColumn

                .BuildWriteCommands()
            End If
        End With

    End Sub

    ''' <summary>
    ''' Replaces the client generic adapter with a new one built from ds. Call it before
    ''' Fill_Liste_Generique_Cli or Update_Liste_Generique_Cli.
    ''' </summary>
    Public Sub Init_Liste_Generique_Cli(ByVal ds As DataSet, ByVal p_nom_table As String)

        f_Raz_Result()

        'Détection de la table et initialisation du command de traitement
        '----------------------------------------------------------------
        _DataAdapter_Generique_Cli = _DataObjectProviderClient.NewDataAdapter
        f_Initialiser_Adapter_Liste_Generique(ds, p_nom_table, _DataAdapter_Generique_Cli)

    End Sub

    ''' <summary>
    ''' Uses the adapter from the last Init_Liste_Generique_Cli, so it reads whatever table that
    ''' call named.
    ''' </summary>
    Public Function Fill_Liste_Generique_Cli(ByVal ds As DataSet) As Boolean

        f_Raz_Result()

        With _DataAdapter_Generique_Cli
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Generique_Cli")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Writes back through the client generic adapter, whose write commands exist only if the
    ''' dataset given at init already held the table.
    ''' </summary>
    Public Function Update_Liste_Generique_Cli(ByVal ds As DataSet) As Boolean

        f_Raz_Result()

        With _DataAdapter_Generique_Cli
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_Generique_cli")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Server counterpart of Init_Liste_Generique_Cli, replacing the server generic adapter.
    ''' </summary>
    Public Sub Init_Liste_Generique_Srv(ByVal ds As DataSet, ByVal p_nom_table As String)

        f_Raz_Result()

        'Détection de la table et initialisation du command de traitement
        '----------------------------------------------------------------
        _DataAdapter_Generique_Srv = _DataObjectProviderServeur.NewDataAdapter
        f_Initialiser_Adapter_Liste_Generique(ds, p_nom_table, _DataAdapter_Generique_Srv)

    End Sub

    ''' <summary>
    ''' Fills ds from the table named in the last Init_Liste_Generique_Srv.
    ''' </summary>
    Public Function Fill_Liste_Generique_Srv(ByVal ds As DataSet) As Boolean

        f_Raz_Result()

        With _DataAdapter_Generique_Srv
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Generique_Srv")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Writes back through the server generic adapter, under the same init condition as the client
    ''' one.
    ''' </summary>
    Public Function Update_Liste_Generique_Srv(ByVal ds As DataSet) As Boolean

        f_Raz_Result()

        With _DataAdapter_Generique_Srv
            If Not .Update(ds) Then
                f_Catch_Error(.ErrorMsg, "Update_Liste_Generique_Srv")
                Return False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds a one-off server adapter on an empty DataSet, so only the select is prepared, then
    ''' reads every row of the table and writes them to the file.
    ''' </summary>
    Public Function ExportDataTableServer_versXML(ByVal p_nom_table As String, _
        ByVal p_nom_fichier_xml As String) As Boolean

        Dim w_DataSet As New DataSet
        Dim w_DataAdapter_Liste_Generique_Srv As claDataAdapter

        w_DataAdapter_Liste_Generique_Srv = _DataObjectProviderServeur.NewDataAdapter
        f_Initialiser_Adapter_Liste_Generique(w_DataSet, p_nom_table, _
            w_DataAdapter_Liste_Generique_Srv)

        With w_DataAdapter_Liste_Generique_Srv
            If Not .Fill(w_DataSet) Then
                f_Catch_Error(.ErrorMsg, "ExportDataTableServer_versXML")
                Return False
            End If
        End With

        ' WriteSchema places the table structure in the same file, so it can be read back into a
        ' DataSet with its column types.
        w_DataSet.WriteXml(p_nom_fichier_xml, XmlWriteMode.WriteSchema)

        Return True

    End Function

    ''' <summary>
    ''' SQLServerTool.LoadScript_BackupBase fills al_ScriptTool for this base, folder and file, and
    ''' the scripts then run in order until one fails. The folder is Srv_Sauvegarde_Dossier from the
    ''' registry.
    ''' </summary>
    Public Function BackupBase(ByVal p_NomBase As String, ByVal p_FichierBackup As String) As Boolean

        SQLServerTool.LoadScript_BackupBase(p_NomBase, _Srv_Sauvegarde_Dossier, p_FichierBackup)

        For Each w_script As String In SQLServerTool.al_ScriptTool

            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Checks a backup file in the default folder Srv_Sauvegarde_Dossier through the two-argument
    ''' overload.
    ''' </summary>
    Public Function VerifBackupBase(ByVal p_FichierBackup As String) As Boolean
        Return VerifBackupBase(_Srv_Sauvegarde_Dossier, p_FichierBackup)
    End Function

    ''' <summary>
    ''' Runs the check scripts in order and stops at the first failure.
    ''' </summary>
    Public Function VerifBackupBase(ByVal p_DossierBackup As String, ByVal p_FichierBackup As String) As Boolean

        SQLServerTool.LoadScript_VerifBackupBase(p_DossierBackup, p_FichierBackup)
        For Each w_script As String In SQLServerTool.al_ScriptTool

            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Restore scripts take an explicit folder rather than Srv_Sauvegarde_Dossier, and run in order
    ''' until one fails.
    ''' </summary>
    Public Function RestoreBase(ByVal p_NomBase As String, ByVal p_DossierBackup As String, ByVal p_FichierBackup As String) As Boolean

        SQLServerTool.LoadScript_RestoreBase(p_NomBase, p_DossierBackup, p_FichierBackup)

        For Each w_script As String In SQLServerTool.al_ScriptTool

            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Uses three scripts by position: script 0 runs first, script 1 is read as a result set, and
    ''' script 2 runs afterward. Any row from script 1 means the job exists.
    ''' </summary>
    Public Function Exists_Job(ByVal p_NomBase As String, ByVal p_DayOfWeek As DayOfWeek) As Boolean

        Dim w_DataReader As claDataReader
        Dim w_Result As Boolean = False

        SQLServerTool.LoadScript_GetJob_Base(p_NomBase, p_DayOfWeek)
        Dim w_Script As String

        w_Script = CStr(SQLServerTool.al_ScriptTool(0))
        If Not f_ExecuteCommande_Serveur(w_Script) Then
            Return False
        End If

        w_DataReader = _DataObjectProviderServeur.NewDataReader

        With w_DataReader
            .CommandText = CStr(SQLServerTool.al_ScriptTool(1))

            ' A failed read does not raise here, so the result stays False and script 2 still
            ' runs.
            If Not .ExecuteReader Then
            Else
                If .HasRows Then
                    w_Result = True
                End If
            End If

            .Close()
            w_Script = CStr(SQLServerTool.al_ScriptTool(2))
            If Not f_ExecuteCommande_Serveur(w_Script) Then
                Return False
            End If

            Return w_Result
        End With

    End Function

    ''' <summary>
    ''' Uses the same three-script pattern as Exists_Job and keeps only jobs whose name contains the
    ''' base name followed by an underscore: base abc keeps abc_weekly and drops abcd_weekly. ds is
    ''' replaced by a new dsJobList0.
    ''' </summary>
    Public Function Fill_Liste_Jobs(ByRef ds As DataSet, ByVal p_NomBase As String) As Boolean

        Dim w_DataReader As claDataReader

        'Les jobs traités sont ceux dont le nom contient le nom de la base suivi de "_".
        ds = New dsJobList0
        Dim w_nom_job_reference As String = String.Concat(p_NomBase, "_")

        SQLServerTool.LoadScript_ListJob_Base(p_NomBase)
        Dim w_script As String
        Dim w_nom_job As String
        Dim w_drJobList As dsJobList0.joblistRow
        Dim w_strDate As String

        w_script = CStr(SQLServerTool.al_ScriptTool(0))
        If Not f_ExecuteCommande_Serveur(w_script) Then
            Return False
        End If

        w_DataReader = _DataObjectProviderServeur.NewDataReader

        With w_DataReader
            .CommandText = CStr(SQLServerTool.al_ScriptTool(1))

            If Not .ExecuteReader Then
                f_Catch_Error(.ErrorMsg, "Fill_Liste_Jobs")
                Return False
            End If

            'Copier les informations utiles et les dates d'exécution
            'On en profite pur construire un nom de date en restructurant les données.
            If .HasRows Then

                While .Read

                    w_nom_job = .GetString(2)
                    If w_nom_job.IndexOf(w_nom_job_reference) > -1 Then
                        'Nous sommes dans le bon cas
                        w_drJobList = CType(CType(ds, dsJobList0).joblist.NewRow, dsJobList0.joblistRow)

                        w_drJobList.name = w_nom_job
                        ' Job fields are read by column position, and enabled is True for any
                        ' nonzero byte at position 3.
                        w_drJobList.enabled = .GetByte(3) <> 0
                        w_drJobList.description = .GetString(4)
                        w_drJobList.category = .GetString(6)
                        w_drJobList.next_run_day = ""

                        'Bricolage pour retrouver la dernière date d'exécution
                        With w_drJobList
                            ' The last run date arrives as an integer. Eight digits split into
                            ' year, month and day at positions 0-3, 4-5 and 6-7, and any other
                            ' length marks the date null.
                            w_strDate = w_DataReader.GetInt32(19).ToString
                            If w_strDate.Length = 8 Then
                                .last_run_date = New Date( _
                                    Val(w_strDate.Substring(0, 4)), _
                                    Val(w_strDate.Substring(4, 2)), _
                                    Val(w_strDate.Substring(6, 2)))
                            Else
                                .Setlast_run_dateNull()
                            End If
                            ' The run time is an integer hhmmss whose leading zeros are dropped:
                            ' 93000 pads to 093000 and adds 9 hours and 30 minutes. A single digit
                            ' such as 0 adds nothing, and seconds are ignored.
                            w_strDate = w_DataReader.GetInt32(20).ToString
                            If w_strDate.Length > 1 Then
                                w_strDate = w_strDate.PadLeft(6, "0"c)
                                .last_run_date = .last_run_date.AddHours(Val(w_strDate.Substring(0, 2)))
                                .last_run_date = .last_run_date.AddMinutes(Val(w_strDate.Substring(2, 2)))
                            End If

                            ' The outcome code is stored as read, with an empty label.
                            .last_run_outcome = w_DataReader.GetInt32(21)
                            .lib_last_run_outcome = ""

                            'Bricolage pour retrouver la dateetheure de la prochaine exécution.
                            w_strDate = w_DataReader.GetInt32(22).ToString
                            ' The next run date and time use the same layout, padded to eight
                            ' digits. A single-digit value leaves the date null.
                            If w_strDate.Length > 1 Then
                                w_strDate = w_strDate.PadLeft(8, "0"c)
                                .next_run_date = New Date( _
                                    Val(w_strDate.Substring(0, 4)), _
                                    Val(w_strDate.Substring(4, 2)), _
                                    Val(w_strDate.Substring(6, 2)))
                            Else
                                'On se retrouve volontairement avec Nothing
                                .Setnext_run_dateNull()
                            End If
                            w_strDate = w_DataReader.GetInt32(23).ToString
                            If w_strDate.Length > 1 Then
                                w_strDate = w_strDate.PadLeft(6, "0"c)
                                .next_run_date = .next_run_date.AddHours(Val(w_strDate.Substring(0, 2)))
                                .next_run_date = .next_run_date.AddMinutes(Val(w_strDate.Substring(2, 2)))
                            End If

                        End With
                        ' Only the jobs that match the name test are added to joblist.
                        CType(ds, dsJobList0).joblist.AddjoblistRow(w_drJobList)
                    End If
                End While
            End If

            .Close()

            ' Script 2 runs after the reader is closed and after every row has been handled.
            w_script = CStr(SQLServerTool.al_ScriptTool(2))
            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If

        End With

        Return True

    End Function

    ''' <summary>
    ''' The job scripts take the base, the backup folder from Srv_Sauvegarde_Dossier, the backup and
    ''' report files, the weekday and the hour and minute, and run in order until one fails.
    ''' </summary>
    Public Function CreateJob_BackupBase(ByVal p_NomBase As String, ByVal p_FichierBackup As String, _
        ByVal p_FichierRapport As String, _
        ByVal p_DayOfWeek As DayOfWeek, ByVal p_Heure As Byte, ByVal p_Minute As Byte) As Boolean

        SQLServerTool.LoadScript_CreateJob_BackupBase(p_NomBase, _Srv_Sauvegarde_Dossier, p_FichierBackup, p_FichierRapport, p_DayOfWeek, p_Heure, p_Minute)

        For Each w_script As String In SQLServerTool.al_ScriptTool

            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Derives the job name from the base and weekday with SQLServerTool.Get_JobName, then deletes
    ''' through the same scripts as the name-based overload.
    ''' </summary>
    Public Function DeleteJob_BackupBase(ByVal p_NomBase As String, ByVal p_DayOfWeek As DayOfWeek) As Boolean

        Dim w_JobName As String = SQLServerTool.Get_JobName(p_NomBase, p_DayOfWeek)

        SQLServerTool.LoadScript_DeleteJob_BackupBase(p_NomBase, w_JobName)

        For Each w_script As String In SQLServerTool.al_ScriptTool
            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Deletes a job by its exact name, running the loaded scripts in order until one fails.
    ''' </summary>
    Public Function DeleteJob_BackupBase(ByVal p_NomBase As String, ByVal p_JobName As String) As Boolean

        SQLServerTool.LoadScript_DeleteJob_BackupBase(p_NomBase, p_JobName)

        For Each w_script As String In SQLServerTool.al_ScriptTool
            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Runs the shrink scripts for the named base in order and stops at the first failure.
    ''' </summary>
    Public Function ShrinkBase(ByVal p_NomBase As String) As Boolean

        SQLServerTool.LoadScript_ShrinkBase(p_NomBase)

        For Each w_script As String In SQLServerTool.al_ScriptTool
            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function

    ''' <summary>
    ''' Runs the index maintenance scripts for the named base in order and stops at the first
    ''' failure.
    ''' </summary>
    Public Function Reorganize_Or_rebuild_All_Indexes(ByVal p_NomBase As String) As Boolean

        SQLServerTool.LoadScript_Reorganize_Or_rebuild_All_Indexes(p_NomBase)

        For Each w_script As String In SQLServerTool.al_ScriptTool
            If Not f_ExecuteCommande_Serveur(w_script) Then
                Return False
            End If
        Next

        Return True

    End Function


#End Region

End Class
