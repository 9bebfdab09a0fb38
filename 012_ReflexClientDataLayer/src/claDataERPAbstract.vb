' Base data-access class for an ERP source: it builds a database connection for one of four engine
' codes, opens it, prepares reusable registry commands, and offers extraction methods that read
' cube tables for one environment. The constructor stores the environment id and empties the
' version dictionaries. Initialize or Initialize_Cube must run next, because every other method
' uses _Cnx or the registry commands those calls create. Most extraction methods first clear the
' shared result fields through f_Raz_Result, then store counts, dates, query text or errors there
' for callers to read through the read-only properties. The Overridable methods are defaults that
' ERP-specific subclasses replace.
Imports Calrevo
Imports Microsoft
Imports ReflexClient.StorageArea

''' <summary>
''' Subclasses get the connection, environment and result fields through Friend members, and replace
''' the Overridable defaults with ERP-specific reads.
''' </summary>
Public Class claDataERPAbstract
     
#Region "Déclaration des variables et constantes"
    ''' <summary>
    ''' Nothing until f_Initialiser_Infos_Connexion succeeds, so Id_Base, the transaction methods
    ''' and the date-filtered fills need Initialize or Initialize_Cube to have run.
    ''' </summary>
    Friend _Cnx As Data.claDataConnection
    Friend _DataObjectProvider As Data.claDataObjectProvider
    ''' <summary>
    ''' Every extraction query filters on this value, so one instance only ever sees rows of its own
    ''' environment.
    ''' </summary>
    Friend _Id_env As Integer
    Friend _Cod_ERP_Env As String = ""

    ''' <summary>
    ''' Created once by f_Initialiser_Command_Registre and reused for every registry call; each call
    ''' only resets their parameter values before executing.
    ''' </summary>
    Private _DataCommand_Registre_Select As Data.claDataCommand
    Private _DataCommand_Registre_Update As Data.claDataCommand
    Private _DataCommand_Registre_Insert As Data.claDataCommand

    ''' <summary>
    ''' Filled by f_Catch_Error or copied straight from a failing connection or adapter, and cleared
    ''' by f_Raz_Result.
    ''' </summary>
    Friend _ErrorMsg As String = ""
    ''' <summary>
    ''' Holds the last SELECT built by Fill_Liste_Bloc, Fill_Bloc or Fill_Bloc_Date, so a caller can
    ''' show the exact query that was run.
    ''' </summary>
    Friend _Result_Request As String = ""
    Friend _Base_Initialisee As Boolean = False

    ''' <summary>
    ''' Outputs of Count_NbEnr_Table, Max_Date_Table and Min_Date_Table; each of those calls
    ''' f_Raz_Result first, so a value belongs to the latest call only.
    ''' </summary>
    Friend _NbEnrResult As Integer
    Friend _MaxDate As Date
    Friend _MinDate As Date

    ''' <summary>
    ''' Reset by f_Raz_Result and exposed read-only through ParametreActif and ParametreLibelle.
    ''' </summary>
    Friend _ParametreActif As Boolean = False
    Friend _ParametreLibelle As String = ""

    ' Collection des dictionnaire pour chaque type de cube
    Friend _Version_ERP As New Dictionary(Of eTypeCube, String)
    ''' <summary>
    ''' The constructor replaces all three dictionaries in f_Init_Tableaux_Version_ERP, so these
    ''' initial instances never hold data.
    ''' </summary>
    Friend _Version_Minimale_ERP As New Dictionary(Of eTypeCube, String)
    Friend _Version_Maximale_ERP As New Dictionary(Of eTypeCube, String)
    Friend _Raison_Sociale_ERP As String = ""

    ''' <summary>
    ''' Both this flag and the caller's p_TableJumelleAGerer must be True before Fill_Bloc and
    ''' Fill_Bloc_Date join the companion "_2" table.
    ''' </summary>
    Friend _Existe_Table_Cube_Jumelle As Boolean = False
#End Region

#Region "Implémentation des propriétés"
    ''' <summary>
    ''' Opens no connection; it only stores the environment, creates the object provider and seeds
    ''' the per-cube version dictionaries with empty strings.
    ''' </summary>
    Sub New(ByVal p_Id_Env As Integer, ByVal p_Cod_ERP_Env As String)
        _Id_env = p_Id_Env
        _Cod_ERP_Env = p_Cod_ERP_Env
        _DataObjectProvider = New Data.claDataObjectProvider()
        f_Init_Tableaux_Version_ERP()
    End Sub

    ReadOnly Property Id_Base() As Integer
        Get
            ' Initialize sets this from the id_base registry key, which falls back to -1 when the
            ' key is missing, and Initialize_Cube always sets -1.
            Return _Cnx.Id_Base
        End Get
    End Property

    ReadOnly Property Base_Initialisee() As Boolean
        Get
            Return _Base_Initialisee
        End Get
    End Property

    ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property

    ReadOnly Property Result_Request() As String
        Get
            Return _Result_Request
        End Get
    End Property

    ReadOnly Property NbEnrResult() As Integer
        Get
            Return _NbEnrResult
        End Get
    End Property

    ReadOnly Property MaxDate() As Date
        Get
            ' Date.MinValue after f_Raz_Result and also after Max_Date_Table on an empty table,
            ' because Nothing assigned to a Date is Date.MinValue.
            Return _MaxDate
        End Get
    End Property

    ReadOnly Property MinDate() As Date
        Get
            ' Date.MaxValue both after f_Raz_Result and after Min_Date_Table on an empty table.
            Return _MinDate
        End Get
    End Property

    ReadOnly Property ParametreActif() As Boolean
        Get
            Return _ParametreActif
        End Get
    End Property

    ReadOnly Property ParametreLibelle() As String
        Get
            Return _ParametreLibelle
        End Get
    End Property

    ' Repérage de la version de l'ERP
    ReadOnly Property Version_ERP() As Dictionary(Of eTypeCube, String)
        Get
            ' The same dictionary instance is returned, so a caller that edits it changes the
            ' version data held by this object.
            Return _Version_ERP
        End Get
    End Property
    ' Version minimale supportée par l'ERP (peut être différente de la version dans laquelle il a été développé)
    ReadOnly Property Version_Minimale_ERP() As Dictionary(Of eTypeCube, String)
        Get
            Return _Version_Minimale_ERP
        End Get
    End Property
    ' Version maximale supportée par l'ERP (peut être différente de la version dans laquelle il a été développé)
    ReadOnly Property Version_Maximale_ERP() As Dictionary(Of eTypeCube, String)
        Get
            Return _Version_Maximale_ERP
        End Get
    End Property
    ReadOnly Property Cod_ERP_Env() As String
        Get
            Return _Cod_ERP_Env
        End Get
    End Property
    ReadOnly Property Raison_Sociale_ERP() As String
        Get
            Return _Raison_Sociale_ERP
        End Get
    End Property
#End Region

#Region "Méthodes privées"
    ''' <summary>
    ''' The message gets the phase appended, e.g. "Timeout" and "Fill_Bloc" give "Timeout", a line
    ''' break, then "Phase   : ClaDataERP / Fill_Bloc". Err.Raise then throws, so the caller leaves
    ''' by exception instead of returning False.
    ''' </summary>
    Friend Sub f_Catch_Error(ByVal p_ErrorMsg As String, ByVal p_ErrorPhase As String)
        _ErrorMsg = p_ErrorMsg & vbCrLf & "Phase   : ClaDataERP / " & p_ErrorPhase
        Err.Raise(vbObjectError + 513, p_ErrorPhase, _ErrorMsg)
    End Sub

    ''' <summary>
    ''' MaxDate starts at Date.MinValue and MinDate at Date.MaxValue, so neither sentinel can be
    ''' mistaken for a date actually read from a table.
    ''' </summary>
    Friend Sub f_Raz_Result()
        _ErrorMsg = ""
        _NbEnrResult = 0
        _Result_Request = ""
        _MaxDate = Date.MinValue
        _MinDate = Date.MaxValue
        _ParametreActif = False
        _ParametreLibelle = ""
    End Sub

    ' Initialisation des informations de connection
    Private Function f_Initialiser_Infos_Connexion(ByVal p_InfoBase As claDataBaseInfo) As Boolean

        ' Each known code creates a connection for the matching provider and engine, returns False
        ' if the provider gives none, then copies only the fields that engine needs: SQL Server
        ' uses data source and database, Informix host, server and database, Oracle the data
        ' source alone, MySQL server and database.
        Select Case p_InfoBase.Type_Moteur

            Case "sql"
                _Cnx = _DataObjectProvider.NewDataConnection(Data.eDataProvider.SqlClient, Data.eDataEngine.SQLSERVER)
                If _Cnx Is Nothing Then Return False
                With _Cnx
                    .DataSourceName = p_InfoBase.DataSourceName
                    .DataBaseName = p_InfoBase.DataBaseName
                    .UserId = p_InfoBase.Login
                    .UserPassword = p_InfoBase.Password
                    ' Only the SQL Server connection gets an explicit 60 timeout; the other
                    ' engines keep whatever default the connection class has.
                    .TimeOut = 60
                End With

            Case "ifx"
                _Cnx = _DataObjectProvider.NewDataConnection(Data.eDataProvider.oleDB, Data.eDataEngine.InformixServer)
                If _Cnx Is Nothing Then Return False
                With _Cnx
                    .DataContext = Data.eDataContext.PrileZa
                    .HostName = p_InfoBase.HostName
                    .ServerName = p_InfoBase.ServerName
                    .DataBaseName = p_InfoBase.DataBaseName
                    .UserId = p_InfoBase.Login
                    .UserPassword = p_InfoBase.Password
                    ' The locales can arrive as DBNull from the base description, and are only
                    ' copied when a value is present.
                    If Not IsDBNull(p_InfoBase.ClientLocale) Then .ClientLocale = p_InfoBase.ClientLocale
                    If Not IsDBNull(p_InfoBase.DatabaseLocale) Then .DatabaseLocale = p_InfoBase.DatabaseLocale
                End With

            Case "ora"
                _Cnx = _DataObjectProvider.NewDataConnection(Data.eDataProvider.OracleClient, Data.eDataEngine.Oracle)
                If _Cnx Is Nothing Then Return False
                With _Cnx
                    .DataContext = Data.eDataContext.PrileZa
                    .DataSourceName = p_InfoBase.DataSourceName
                    .UserId = p_InfoBase.Login
                    .UserPassword = p_InfoBase.Password
                End With

            Case "mysql"
                _Cnx = _DataObjectProvider.NewDataConnection(Data.eDataProvider.MySQLClient, Data.eDataEngine.MySQL)
                If _Cnx Is Nothing Then Return False
                With _Cnx
                    .ServerName = p_InfoBase.ServerName
                    .DataBaseName = p_InfoBase.DataBaseName
                    .UserId = p_InfoBase.Login
                    .UserPassword = p_InfoBase.Password
                End With

            ' An unknown engine code leaves _Cnx as Nothing and raises through f_Catch_Error.
            Case Else
                _Cnx = Nothing
                f_Catch_Error("Internal error : Unknown database type : " & p_InfoBase.Type_Moteur, "f_Initialiser_Infos_Connexion")
                Return False

        End Select

        Return True

    End Function

    ''' <summary>
    ''' Normalises an optional filter into a WHERE suffix: "  status=1 " gives " AND status=1", "AND
    ''' x=2" gives " AND x=2" unchanged, and an all-blank string gives "".
    ''' </summary>
    Private Function f_Construire_SQL_Where_Complement(ByVal p_Complement As String) As String

        p_Complement = p_Complement.Trim()
        ' In this single-line form the Else belongs to the inner If, so an empty complement skips
        ' both returns and reaches Return "".
        If p_Complement.Length > 0 Then If p_Complement.ToUpper.StartsWith("AND") Then Return " " & p_Complement Else Return " AND " & p_Complement
        Return ""

    End Function

    ''' <summary>
    ''' Gives each cube type an empty version, minimum and maximum string, keyed by its enum value.
    ''' </summary>
    Private Sub f_Init_Tableaux_Version_ERP()
        Dim Name As String, Value As Short

        _Version_ERP = New Dictionary(Of eTypeCube, String)
        _Version_Minimale_ERP = New Dictionary(Of eTypeCube, String)
        _Version_Maximale_ERP = New Dictionary(Of eTypeCube, String)

        For Each Name In System.Enum.GetNames(GetType(eTypeCube))
            ' Enum.Format with "d" yields the numeric value as text, which is converted implicitly
            ' to Short, and the Add calls convert it back to an eTypeCube key.
            Value = System.Enum.Format(GetType(eTypeCube), System.Enum.Parse(GetType(eTypeCube), Name), "d")
            ' Only values 1 to 998 are kept, so members with value 0 or 999 and above get no
            ' entry; two names sharing one value would make Add throw.
            If Value > 0 AndAlso Value < 999 Then
                _Version_ERP.Add(Value, "")
                _Version_Minimale_ERP.Add(Value, "")
                _Version_Maximale_ERP.Add(Value, "")
            End If
        Next
    End Sub

#End Region

#Region "Méthodes publiques"

    ''' <summary>
    ''' Steps run in a fixed order: build the connection, open it, prepare the registry commands,
    ''' check the registry table is readable, then read id_base. TestRegistry and ReadRegistry use
    ''' the prepared select command, so the preparation must come before them.
    ''' </summary>
    Public Function Initialize(ByVal p_BaseInfo As claDataBaseInfo) As Boolean
        Dim strMsg As String

        If Not f_Initialiser_Infos_Connexion(p_BaseInfo) Then Return False

        'Ouverture du connexion principale
        If Not _Cnx.Open() Then
            ' An open failure returns False with the connection's own message, without raising.
            _ErrorMsg = _Cnx.ErrorMsg
            Return False
        End If

        'Initialiser les commandes pour la gestion du registre
        Call f_Initialiser_Command_Registre()

        'Vérifie que la base à accès à la table crmsregistre
        If Not TestRegistry() Then
            strMsg = "Registry access failed." & vbCrLf & vbCrLf
            ' Unlike the open failure, a failed registry check raises through f_Catch_Error.
            f_Catch_Error(strMsg, "Connexion")
            'Si problème de base
            Return False
        End If

        ' The registry value is text and is converted implicitly to the integer Id_Base; a missing
        ' key gives the default "-1", hence -1.
        _Cnx.Id_Base = ReadRegistry("id_base", "-1")

        Return True

    End Function

    ''' <summary>
    ''' Same opening sequence as Initialize but without the registry check or the id_base read, so
    ''' Id_Base is always -1 afterwards.
    ''' </summary>
    Public Function Initialize_Cube(ByVal p_BaseInfo As claDataBaseInfo) As Boolean

        If Not f_Initialiser_Infos_Connexion(p_BaseInfo) Then
            Return False
        End If

        ' Any exception from Open is swallowed and reported as False; in that case _ErrorMsg is
        ' left untouched.
        Try
            'Ouverture du connexion principale
            If Not _Cnx.Open() Then
                _ErrorMsg = _Cnx.ErrorMsg
                'Si problème de base
                Return False
            End If

        Catch
            'Si problème avec l'ODBC
            Return False
        End Try

        'Initialiser les commandes pour la gestion du registre
        Call f_Initialiser_Command_Registre()
        ' Registry commands are still prepared above, so the registry methods remain usable on a
        ' cube connection.
        _Cnx.Id_Base = -1

        Return True

    End Function

    Public Sub Terminate()
        ' Does nothing when no connection object was ever created.
        If Not _Cnx Is Nothing Then _Cnx.Close()
    End Sub

    Public Overridable Function BeginTransaction() As Boolean
        ' A failed begin raises through f_Catch_Error with the connection's message.
        If Not _Cnx.BeginTransaction() Then
            f_Catch_Error(_Cnx.ErrorMsg, "BeginTransaction")
            Return False
        End If
        Return True
    End Function

    Public Overridable Function Commit() As Boolean

        If Not _Cnx.Commit() Then
            f_Catch_Error(_Cnx.ErrorMsg, "Commit")
            Return False
        End If
        Return True
    End Function

    Public Overridable Sub Rollback()
        ' The result of the rollback is not checked and no error is raised from here.
        _Cnx.Rollback()
    End Sub

#End Region

#Region "Méthodes vide d'implémentation spécifique ERP"
    ''' <summary>
    ''' Defaults for an ERP with no specific support: no table is importable, every table is
    ''' ERP-able, and each list fill reports False without touching the dataset.
    ''' </summary>
    Public Overridable Function Test_Table_Importable(ByVal p_Id_Table As eSchemaTable) As Boolean
        Return False
    End Function

    Public Overridable Function Test_Table_ERPable(ByVal p_Id_Table As eSchemaTable) As Boolean
        Return True
    End Function

    Public Overridable Function Fill_Liste_Categorie(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Origine(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Sect_activite(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Commercial(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Suivi_affaire(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Sect_geo(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Mode_Reglement(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Echeance(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Validite(ByVal ds As dsParamERP0) As Boolean
        Return False
    End Function

    Public Overridable Function Fill_Liste_Mesures_ERP(ByVal dt As dsMesureConfig.dtMesureDataTable, ByVal p_AbreviationTableCube As String, ByVal p_AbreviationCube As String) As Boolean
        Return False
    End Function

    Public Overridable Function Get_Libelle_Parametre(ByVal p_ParametreERP As eParametreERP) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' A subclass fills the version dictionaries here; the default leaves them all empty.
    ''' </summary>
    Public Overridable Function Init_Version_ERP(ByVal p_TypeCube As eTypeCube) As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Returns -1 when the version is empty or below the minimum, 1 when above the maximum, else 0,
    ''' comparing at most the first three dot-separated numbers in order. E.g. "5.2.1" against
    ''' minimum "5.3": first parts equal, 2 &lt; 3, so -1. "6.0" against maximum "5.9.9" gives 1,
    ''' and "5.2" against maximum "5.2.4" gives 0 because the third part is only compared when both
    ''' strings have one.
    ''' </summary>
    Public Overridable Function ControleVersionBaseERP(ByVal p_Version_ERP As String, _
                                                       ByVal p_Version_Minimale As String, _
                                                       ByVal p_Version_Maximale As String) As Integer
        Dim Tab_Version_Minimale_ERP() As Integer
        Dim Tab_Version_Maximale_ERP() As Integer
        Dim Tab_Version_ERP() As Integer

        Dim Value As Integer, index As Integer, index2 As Integer

        Dim StrTab_Version_Minimale_ERP() As String, StrTab_Version_ERP() As String, StrTab_Version_Maximale_ERP() As String

        Dim VersionInferieureMin As Boolean = False
        Dim VersionSupérieureMax As Boolean = False

        ' An empty version is reported like one below the minimum.
        If p_Version_ERP.Length = 0 Then Return -1

        StrTab_Version_ERP = Split(p_Version_ERP, ".")
        ReDim Tab_Version_ERP(StrTab_Version_ERP.Length - 1)

        For index = 0 To StrTab_Version_ERP.Length - 1
            ' A part that does not parse keeps the array default 0, so "5.x.1" compares as 5, 0,
            ' 1.
            If Integer.TryParse(StrTab_Version_ERP(index), Value) Then Tab_Version_ERP(index) = Value
        Next

        If p_Version_Minimale.Length > 0 Then
            StrTab_Version_Minimale_ERP = Split(p_Version_Minimale, ".")
            ReDim Tab_Version_Minimale_ERP(StrTab_Version_Minimale_ERP.Length - 1)

            For index2 = 0 To StrTab_Version_Minimale_ERP.Length - 1
                If Integer.TryParse(StrTab_Version_Minimale_ERP(index2), Value) Then Tab_Version_Minimale_ERP(index2) = Value
            Next
            ' Split always returns at least one element, so part 0 can be compared without a
            ' length check.
            If Tab_Version_ERP(0) < Tab_Version_Minimale_ERP(0) Then
                VersionInferieureMin = True
            ElseIf Tab_Version_ERP(0) = Tab_Version_Minimale_ERP(0) Then
                If StrTab_Version_ERP.Length > 1 AndAlso StrTab_Version_Minimale_ERP.Length > 1 Then
                    If Tab_Version_ERP(1) < Tab_Version_Minimale_ERP(1) Then
                        VersionInferieureMin = True
                    ElseIf Tab_Version_ERP(1) = Tab_Version_Minimale_ERP(1) Then
                        If StrTab_Version_ERP.Length > 2 AndAlso StrTab_Version_Minimale_ERP.Length > 2 Then
                            If Tab_Version_ERP(2) < Tab_Version_Minimale_ERP(2) Then
                                VersionInferieureMin = True
                            End If
                        End If
                    End If
                End If
            End If
            ' The minimum is checked first, so a version outside both bounds returns -1.
            If VersionInferieureMin Then Return -1
        End If

        ' An empty maximum skips the upper check, leaving the range open-ended.
        If p_Version_Maximale.Length > 0 Then
            StrTab_Version_Maximale_ERP = Split(p_Version_Maximale, ".")
            ReDim Tab_Version_Maximale_ERP(StrTab_Version_Maximale_ERP.Length - 1)

            For index2 = 0 To StrTab_Version_Maximale_ERP.Length - 1
                If Integer.TryParse(StrTab_Version_Maximale_ERP(index2), Value) Then Tab_Version_Maximale_ERP(index2) = Value
            Next
            If Tab_Version_ERP(0) > Tab_Version_Maximale_ERP(0) Then
                VersionSupérieureMax = True
            ElseIf Tab_Version_ERP(0) = Tab_Version_Maximale_ERP(0) Then
                If StrTab_Version_ERP.Length > 1 AndAlso StrTab_Version_Maximale_ERP.Length > 1 Then
                    If Tab_Version_ERP(1) > Tab_Version_Maximale_ERP(1) Then
                        VersionSupérieureMax = True
                    ElseIf Tab_Version_ERP(1) = Tab_Version_Maximale_ERP(1) Then
                        If StrTab_Version_ERP.Length > 2 AndAlso StrTab_Version_Maximale_ERP.Length > 2 Then
                            If Tab_Version_ERP(2) > Tab_Version_Maximale_ERP(2) Then
                                VersionSupérieureMax = True
                            End If
                        End If
                    End If
                End If
            End If
            If VersionSupérieureMax Then Return 1
        End If

        Return 0

    End Function

    ''' <summary>
    ''' The default reports success and leaves Raison_Sociale_ERP empty.
    ''' </summary>
    Public Overridable Function Init_Societe_ERP() As Boolean
        Return True
    End Function

#End Region

#Region "Extraction des données"

    ''' <summary>
    ''' Lists every block of the environment with its row count and latest update date, mapped to
    ''' table "listebloc". Unlike Fill_Bloc, a fill failure only sets _ErrorMsg and returns False
    ''' without raising.
    ''' </summary>
    Public Function Fill_Liste_Bloc(ByVal ds As DataSet, ByVal p_NomTableCube As String, ByVal p_ComplementSelect As String, ByVal p_Demande_Requete As eDemandeRequeteSQL) As Boolean
        Dim cmd As Data.claDataAdapter
        cmd = _DataObjectProvider.NewDataAdapter
        f_Raz_Result()
        With cmd
            .SelectText = "SELECT cub.num_bloc_data, count(*) nb_enr, max(cub.date_maj_record) max_date_maj" & " FROM " & p_NomTableCube & " cub"
            .SelectText &= " WHERE cub.id_env = " & _Id_env
            .SelectText &= f_Construire_SQL_Where_Complement(p_ComplementSelect)
            .SelectText &= " GROUP BY cub.num_bloc_data "
            .SelectText &= " ORDER BY cub.num_bloc_data "
            .AddTableMappings("listebloc")
            _Result_Request = .SelectText
            ' The query text is stored first, so in display-only mode the caller gets it through
            ' Result_Request while ds is left untouched.
            If p_Demande_Requete = eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete Then Return True
            If Not .Fill(ds) Then
                _ErrorMsg = .ErrorMsg
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Reads one block's rows with the caller's column list inserted as given; with the companion
    ''' table active, cub2 columns can appear in that list.
    ''' </summary>
    Public Function Fill_Bloc(ByVal ds As DataSet, _
                              ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, _
                              ByVal p_num_bloc As String, _
                              ByVal p_ComplementSelect As String, _
                              ByVal p_ListeColonnesSelect As String, _
                              ByVal p_TableJumelleAGerer As Boolean _
                              ) As Boolean

        Dim cmd As Data.claDataAdapter
        cmd = _DataObjectProvider.NewDataAdapter
        f_Raz_Result()
        With cmd
            .SelectText = "SELECT " & p_ListeColonnesSelect & " FROM " & p_CubeInfo.NomTableCube & " cub"
            ' 05/02/2010  V19 - Introduction pour certaines sources de données d'une table de clés ouvertes
            If p_TableJumelleAGerer AndAlso _Existe_Table_Cube_Jumelle Then
                ' The companion table takes the cube table name plus "_2", aliased cub2, and is
                ' joined on every key column, so cube rows without a companion row are still
                ' returned.
                .SelectText &= " LEFT OUTER JOIN " & p_CubeInfo.NomTableCube & "_2 cub2 ON (" & f_Construire_SQL_Jointure_Table_2(p_CubeInfo.PrimaryKeyTableCube) & ")"
            End If
            '/// FIn modif. V19
            .SelectText &= " WHERE cub.id_env = " & _Id_env
            ' Doubling quotes keeps the block number a single literal, e.g. A'1 becomes 'A''1'.
            .SelectText &= " and cub.num_bloc_data = '" & Replace(p_num_bloc, "'", "''") & "' "
            .SelectText &= f_Construire_SQL_Where_Complement(p_ComplementSelect)
            .AddTableMappings("bloc")
            _Result_Request = .SelectText
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Bloc")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Same query as Fill_Bloc, plus an optional filter on rows updated strictly after p_DateMin.
    ''' </summary>
    Public Function Fill_Bloc_Date(ByVal ds As DataSet, _
                              ByVal p_CubeInfo As dsCubeSchema.dtCubeInfoRow, _
                              ByVal p_num_bloc As String, _
                              ByVal p_DateMin As Date, _
                              ByVal p_ComplementSelect As String, _
                              ByVal p_ListeColonnesSelect As String, _
                              ByVal p_TableJumelleAGerer As Boolean _
                              ) As Boolean

        Dim cmd As Data.claDataAdapter
        cmd = _DataObjectProvider.NewDataAdapter
        f_Raz_Result()
        With cmd
            .SelectText = "SELECT " & p_ListeColonnesSelect & " FROM " & p_CubeInfo.NomTableCube & " cub"
            ' 05/02/2010  V19 - Introduction pour certaines sources de données d'une table de clés ouvertes
            If p_TableJumelleAGerer AndAlso _Existe_Table_Cube_Jumelle Then
                .SelectText &= " LEFT OUTER JOIN " & p_CubeInfo.NomTableCube & "_2 cub2 ON (" & f_Construire_SQL_Jointure_Table_2(p_CubeInfo.PrimaryKeyTableCube) & ")"
            End If
            '/// FIn modif. V19
            .SelectText &= " WHERE cub.id_env = " & _Id_env
            .SelectText &= " and cub.num_bloc_data = '" & Replace(p_num_bloc, "'", "''") & "' "
            .SelectText &= " " & f_Construire_SQL_Where_Complement(p_ComplementSelect) & " "
            ' CType(Nothing, Date) is Date.MinValue, so a default date means no date filter; a
            ' MaxDate from Max_Date_Table on an empty table therefore fetches the whole block.
            If Not p_DateMin = CType(Nothing, Date) Then
                ' Each engine needs its own date literal; only Informix, Oracle and SQL Server are
                ' handled, so any other engine, MySQL included, raises here when a date is given.
                Select Case _Cnx.DataEngine
                    Case Data.eDataEngine.InformixServer
                        .SelectText &= " and cub.date_maj_record > '" & p_DateMin.ToString("yyyy-MM-dd HH:mm:ss") & "' "
                    Case Data.eDataEngine.Oracle
                        .SelectText &= " and cub.date_maj_record > to_date('" & p_DateMin.ToString("yyyy-MM-dd HH:mm:ss") & "', 'YYYY-MM-DD HH24:MI:SS' ) "
                        'Ajout prise en compte SQL Server
                    Case Data.eDataEngine.SQLSERVER
                        .SelectText &= " and cub.date_maj_record > " & Me._DataObjectProvider.SQLvalue_Date(p_DateMin)
                    Case Else
                        f_Catch_Error("Internal error : Unkown database engine", "Fill_Bloc_Date")
                        Return False
                End Select
            End If
            .AddTableMappings("bloc")
            _Result_Request = .SelectText
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Bloc_Date")
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Builds the ON condition from semicolon-separated key columns: "id_env;code" gives
    ''' "cub.id_env=cub2.id_env AND cub.code=cub2.code". An empty key list returns "".
    ''' </summary>
    Private Function f_Construire_SQL_Jointure_Table_2(ByVal p_PrimaryKeyTableCube As String) As String
        Dim PrimaryKeyTab() As String, s_Col As String
        Dim s As String = ""

        ' 05/02/2010  V19 - Introduction pour certaines sources de données d'une table de clés ouvertes
        If p_PrimaryKeyTableCube.Length = 0 Then Return ""

        PrimaryKeyTab = Split(p_PrimaryKeyTableCube, ";")
        For Each s_Col In PrimaryKeyTab
            If s.Length > 0 Then s &= " AND "
            s &= "cub." & s_Col & "=" & "cub2." & s_Col
        Next

        Return s

    End Function

    ''' <summary>
    ''' Reads every column of the table for this environment into a dataset table named after it; it
    ''' does not call f_Raz_Result, so Result_Request and ErrorMsg keep earlier values until a
    ''' failure.
    ''' </summary>
    Public Function Fill_Table(ByVal ds As DataSet, ByVal p_NomTable As String) As Boolean
        Dim cmd As Data.claDataAdapter
        cmd = _DataObjectProvider.NewDataAdapter
        With cmd
            .SelectText = "SELECT * FROM " & p_NomTable
            ' Here id_env is compared with a quoted value, whereas the other queries compare it
            ' unquoted.
            .SelectText &= " WHERE id_env = '" & _Id_env & "' "
            .AddTableMappings(p_NomTable)
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Table : " & p_NomTable)
                Return False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Same as Fill_Table with the engine-specific date filter of Fill_Bloc_Date, applied to the
    ''' unaliased date_maj_record column.
    ''' </summary>
    Public Function Fill_Table_Date(ByVal ds As DataSet, ByVal p_NomTable As String, ByVal p_DateMin As Date) As Boolean

        Dim cmd As Data.claDataAdapter
        cmd = _DataObjectProvider.NewDataAdapter
        With cmd
            .SelectText = "SELECT * FROM " & p_NomTable
            .SelectText &= " WHERE id_env = '" & _Id_env & "' "
            If Not p_DateMin = CType(Nothing, Date) Then
                Select Case _Cnx.DataEngine
                    Case Data.eDataEngine.InformixServer
                        .SelectText &= " and date_maj_record > '" & p_DateMin.ToString("yyyy-MM-dd HH:mm:ss") & "' "
                    Case Data.eDataEngine.Oracle
                        .SelectText &= " and date_maj_record > to_date('" & p_DateMin.ToString("yyyy-MM-dd HH:mm:ss") & "', 'YYYY-MM-DD HH24:MI:SS' ) "
                        'Ajout prise en compte SQL Server
                    Case Data.eDataEngine.SQLSERVER
                        .SelectText &= " and date_maj_record > " & Me._DataObjectProvider.SQLvalue_Date(p_DateMin)
                    Case Else
                        f_Catch_Error("Internal error : Unkown database engine", "Fill_Table_Date : " & p_NomTable)
                        Return False
                End Select
            End If
            .AddTableMappings(p_NomTable)
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "Fill_Table_Date : " & p_NomTable)
                Return False
            End If
        End With
        Return True

    End Function

    ''' <summary>
    ''' The Boolean result only tells whether the query ran; the count itself is in NbEnrResult,
    ''' which stays 0 when the scalar comes back not found.
    ''' </summary>
    Public Function Count_NbEnr_Table(ByVal p_nom_table As String, ByVal p_ComplementSelect As String) As Boolean

        Dim cmd As Data.claDataCommand
        f_Raz_Result()
        cmd = _DataObjectProvider.NewDataCommand

        With cmd
            .CommandText = "SELECT count(*)  FROM " & p_nom_table & " WHERE id_env = " & _Id_env
            .CommandText &= f_Construire_SQL_Where_Complement(p_ComplementSelect)
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Count_NbEnr_Table")
                Return False
            End If
            If .NotFound Then
                ' clause  non satisfaite
                Return True
            End If
            _NbEnrResult = CType(.Result, Integer)
        End With

        Return True

    End Function

    ''' <summary>
    ''' The latest update date of the environment's rows goes to MaxDate; an empty table yields
    ''' DBNull and so Date.MinValue, the value the date-filtered fills read as no filter.
    ''' </summary>
    Public Function Max_Date_Table(ByVal p_nom_table As String) As Boolean

        Dim cmd As Data.claDataCommand

        f_Raz_Result()
        cmd = _DataObjectProvider.NewDataCommand

        With cmd
            .CommandText = "SELECT max(date_maj_record)  FROM " & p_nom_table & " WHERE id_env = " & _Id_env
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Max_Date_Table")
                Return False
            End If
            If IsDBNull(.Result) Then
                ' table vide
                _MaxDate = Nothing
            Else
                _MaxDate = CType(.Result, Date)
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' The earliest update date goes to MinDate; an empty table leaves Date.MaxValue, matching the
    ''' f_Raz_Result sentinel.
    ''' </summary>
    Public Function Min_Date_Table(ByVal p_nom_table As String) As Boolean

        Dim cmd As Data.claDataCommand

        f_Raz_Result()
        cmd = _DataObjectProvider.NewDataCommand

        With cmd
            .CommandText = "SELECT min(date_maj_record)  FROM " & p_nom_table & " WHERE id_env = " & _Id_env
            If Not .ExecuteScalar Then
                f_Catch_Error(.ErrorMsg, "Min_Date_Table")
                Return False
            End If
            If IsDBNull(.Result) Then
                ' table vide
                _MinDate = Date.MaxValue
            Else
                _MinDate = CType(.Result, Date)
            End If
        End With

        Return True

    End Function

#End Region

#Region "Gestion du registre"

    Private Sub f_Initialiser_Command_Registre()
        _DataCommand_Registre_Select = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Update = _DataObjectProvider.NewDataCommand()
        _DataCommand_Registre_Insert = _DataObjectProvider.NewDataCommand()

        With _DataCommand_Registre_Select
            .CommandText = "SELECT valeur FROM crms_registre WHERE  cle = @cle"
            .AddParameter("@cle", "cle", Data.eDataType.String, False)
        End With
        With _DataCommand_Registre_Update
            .CommandText = "UPDATE crms_registre SET valeur = @valeur WHERE  cle = @cle"
            .AddParameter("@cle", "cle", Data.eDataType.String, False)
            .AddParameter("@valeur", "valeur", Data.eDataType.String, False)
        End With
        With _DataCommand_Registre_Insert
            .CommandText = "INSERT INTO crms_registre (cle,valeur) VALUES (@cle,@valeur)"
            .AddParameter("@cle", "cle", Data.eDataType.String, False)
            .AddParameter("@valeur", "valeur", Data.eDataType.String, False)

        End With
    End Sub

    ''' <summary>
    ''' Only checks that the select runs: the key "?" need not exist, since a not-found result still
    ''' counts as success.
    ''' </summary>
    Public Function TestRegistry() As Boolean
        With _DataCommand_Registre_Select
            .Parameters("@cle") = "?"
            Return .ExecuteScalar()
        End With
    End Function

    ''' <summary>
    ''' Keys are lowercased, matching WriteRegistry, so ReadRegistry("ID_BASE", "-1") reads the row
    ''' written under "id_base". A missing key returns DefaultValue, while a query failure raises
    ''' through f_Catch_Error.
    ''' </summary>
    Public Function ReadRegistry(ByVal Key As String, ByVal DefaultValue As String) As String
        With _DataCommand_Registre_Select
            .Parameters("@cle") = Key.ToLower
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "ReadRegistry")
                Return DefaultValue
            End If

            If .NotFound Then
                Return DefaultValue
            End If
            Return CStr(.Result)
        End With
    End Function

    ''' <summary>
    ''' Writes as an upsert: the select tells whether the lowercased key exists, then either the
    ''' insert or the update runs, each raising through f_Catch_Error on failure.
    ''' </summary>
    Public Sub WriteRegistry(ByVal Key As String, ByVal Value As String)

        With _DataCommand_Registre_Select
            .Parameters("@cle") = Key.ToLower
            If Not .ExecuteScalar() Then
                f_Catch_Error(.ErrorMsg, "WriteRegistry_1")
                Return
            End If
        End With
        If _DataCommand_Registre_Select.NotFound Then
            ' ne permettra pas d'ajouter aux clés existantes
            With _DataCommand_Registre_Insert
                .Parameters("@cle") = Key.ToLower
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "WriteRegistry_2")
                End If
            End With
        Else
            With _DataCommand_Registre_Update
                .Parameters("@cle") = Key.ToLower
                .Parameters("@valeur") = Value
                If Not .ExecuteNonQuery() Then
                    f_Catch_Error(.ErrorMsg, "WriteRegistry_3")
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Returns a new dataset holding the crms_registre rows whose key starts with p_KeyPrefix; the
    ''' prefix is not lowercased here, and any % or _ in it still acts as a LIKE wildcard.
    ''' </summary>
    Public Function FillDatasetRegistry(ByVal p_KeyPrefix As String) As DataSet

        Dim ds As New DataSet
        Dim cmd As Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()

        With cmd
            .AddTableMappings("crms_registre")
            .SelectText = "SELECT * FROM crms_registre WHERE cle LIKE '" & Replace(p_KeyPrefix, "'", "''") & "%'"
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "FillDatasetRegistry")
            End If
        End With

        Return ds

    End Function

    ''' <summary>
    ''' Same prefix lookup as FillDatasetRegistry, read from crms_registre_text into a table of that
    ''' name.
    ''' </summary>
    Public Function FillDatasetRegistryText(ByVal p_KeyPrefix As String) As DataSet

        Dim ds As New DataSet
        Dim cmd As Data.claDataAdapter = _DataObjectProvider.NewDataAdapter()

        With cmd
            .AddTableMappings("crms_registre_text")
            .SelectText = "SELECT * FROM crms_registre_text WHERE cle LIKE '" & Replace(p_KeyPrefix, "'", "''") & "%'"
            If Not .Fill(ds) Then
                f_Catch_Error(.ErrorMsg, "FillDatasetRegistryText")
            End If
        End With

        Return ds

    End Function

#End Region

End Class
