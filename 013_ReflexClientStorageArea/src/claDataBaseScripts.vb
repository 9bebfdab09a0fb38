' Builds ordered lists of SQL Server statements that create a database or upgrade an existing
' schema, and holds them in one ArrayList that callers read back through al_Script. The create and
' upgrade entry points start a new list and then call loaders that append statements in the order
' they must run. CREATE DATABASE, its options and USE come first, so the table scripts that follow
' run inside the new database. Upgrades compare version strings as exact text and step through
' each known version in turn, ending at the current versions held in constants. The cube upgrade
' does not start a new list, so its statements are added to the list already there.
Partial Public Class claDataBaseScripts


#Region "VARIABLES PRIVEES"

    ''' <summary>
    ''' One entry per statement, in run order; stays Nothing until a public loader creates it.
    ''' </summary>
    Private _al_Script As ArrayList

    ''' <summary>
    ''' Default placeholder text; callers may replace it through Text_NonRenseigne.
    ''' </summary>
    Private _Text_NonRenseigne As String = "<non renseigné>"

    ''' <summary>
    ''' These sizes are pasted verbatim into CREATE DATABASE, so each must stay a valid T-SQL size
    ''' literal such as "50MB", "10%" or "UNLIMITED".
    ''' </summary>
    Const ctBaseSize_Client As String = "50MB"
    Const ctBaseSize_Server As String = "20MB"
    Const ctBaseSize_Doc As String = "50MB"
    Const ctBaseSize_Doc_Server As String = "50MB"
    Const ctBaseFileGrowth As String = "10%"
    Const ctBaseFileGrowth_Doc As String = "50MB"
    Const ctLogSize As String = "5MB"
    Const ctLogMaxSize As String = "UNLIMITED"
    Const ctLogFileGrowth As String = "5MB"

#End Region

#Region "VERSIONS ACTUELLES"

    ''' <summary>
    ''' The last step of LoadScript_ChangementVersion sets its target to this value, so the schema
    ''' upgrade chain ends here.
    ''' </summary>
    Const ctVersionBaseActuelle As String = "2.5.3"
    ''' <summary>
    ''' The last step of LoadScript_Cubes_ChangementVersion, starting from 2.5.1, ends at this
    ''' value.
    ''' </summary>
    Const ctVersionBaseCubeActuelle As String = "2.5.4"

    ''' <summary>
    ''' Minimum version per module, exposed read-only through the shared properties below.
    ''' </summary>
    Const ctVersionBasePrilezaMinimale_dev As String = "4.0.163.1"
    Const ctVersionBasePrilezaMinimale_cde As String = "4.0.163.1"
    Const ctVersionBasePrilezaMinimale_fac As String = "4.0.163.1"
    Const ctVersionBasePrilezaMinimale_ach As String = "4.0.163.1"
    Const ctVersionBasePrilezaMinimale_scf As String = "4.0.163.1"
    Const ctVersionBasePrilezaMaximale As String = ""

#End Region

#Region "PROPRIETES PUBLIQUES"

    Public Property Text_NonRenseigne() As String
        Get
            Return _Text_NonRenseigne
        End Get
        Set(ByVal Value As String)
            _Text_NonRenseigne = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns the field's current list, not a copy; each later load assigns a new list, so a
    ''' reference taken earlier keeps the older statements.
    ''' </summary>
    Public ReadOnly Property al_Script() As ArrayList
        Get
            Return _al_Script
        End Get
    End Property


    ''' <summary>
    ''' Shared, so callers can compare versions without creating an instance.
    ''' </summary>
    Public Shared ReadOnly Property VersionBaseActuelle() As String
        Get
            Return claDataBaseScripts.ctVersionBaseActuelle
        End Get
    End Property

    Public Shared ReadOnly Property VersionBaseCubeActuelle() As String
        Get
            Return claDataBaseScripts.ctVersionBaseCubeActuelle
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMinimale_dev() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMinimale_dev
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMinimale_ach() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMinimale_ach
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMinimale_cde() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMinimale_cde
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMinimale_fac() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMinimale_fac
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMinimale_scf() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMinimale_scf
        End Get
    End Property

    Public Shared ReadOnly Property VersionBasePrilezaMaximale() As String
        Get
            Return claDataBaseScripts.ctVersionBasePrilezaMaximale
        End Get
    End Property

#End Region

#Region "SUBS PUBLIQUES"

    ''' <summary>
    ''' Starts a new list, then adds database creation (ending with USE), then the latest table and
    ''' cube scripts, so a new database reaches the current versions without the upgrade chain.
    ''' </summary>
    Public Sub LoadScript_CreateTables(ByVal p_NomBase As String, ByVal p_Repertoirebase As String)
        _al_Script = New ArrayList

        LoadScript_CreateDataBase(p_NomBase, p_Repertoirebase)
        LoadScript_CreateTables_DerniereVersion()
        LoadScript_CreateTables_Cubes_DerniereVersion()
    End Sub

    ''' <summary>
    ''' The "doc_" prefix makes LoadScript_CreateDataBase choose the document sizes; for "crm1" it
    ''' creates "doc_crm1", while the table loader gets the unprefixed name.
    ''' </summary>
    Public Sub LoadScript_CreateTables_Doc(ByVal p_NomBase_CRM As String, ByVal p_Repertoirebase As String)
        _al_Script = New ArrayList

        LoadScript_CreateDataBase("doc_" & p_NomBase_CRM, p_Repertoirebase)
        LoadScript_CreateTables_Doc_DerniereVersion(p_NomBase_CRM)
    End Sub

    ''' <summary>
    ''' These are separate Ifs, not ElseIf, so each step sets the target that the next test matches.
    ''' From "2.2.0" the list gets the 2.3.0, 2.4.0, 2.4.1, 2.5.0, 2.5.1 and 2.5.3 add-ons. Any
    ''' start not listed here, including the current version, leaves the new list empty.
    ''' </summary>
    Public Sub LoadScript_ChangementVersion(ByVal p_NomBase As String, ByVal p_VersionBaseDepart As String)
        _al_Script = New ArrayList

        Dim l_VersionCible As String

        l_VersionCible = p_VersionBaseDepart
        If l_VersionCible = "1.0.0" Then
            l_VersionCible = "1.0.1"
            LoadScript_AddOn_v1_0_1()
        End If
        If l_VersionCible = "1.0.1" Then
            l_VersionCible = "1.0.4"
            LoadScript_AddOn_v1_0_4()
        End If
        If l_VersionCible = "1.0.4" Then
            l_VersionCible = "2.0.0"
            LoadScript_AddOn_v2_0_0()
        End If
        If l_VersionCible = "2.0.0" Then
            l_VersionCible = "2.0.1"
            LoadScript_AddOn_v2_0_1()
        End If
        If l_VersionCible = "2.0.1" Then
            l_VersionCible = "2.2.0"
            LoadScript_AddOn_v2_2_0()
        End If
        If l_VersionCible = "2.2.0" Then
            l_VersionCible = "2.3.0"
            LoadScript_AddOn_v2_3_0()
        End If
        If l_VersionCible = "2.3.0" Then
            l_VersionCible = "2.4.0"
            LoadScript_AddOn_v2_4_0()
        End If
        If l_VersionCible = "2.4.0" Then
            l_VersionCible = "2.4.1"
            ' From this step on, the add-ons receive the database name.
            LoadScript_AddOn_v2_4_1(p_NomBase)
        End If
        If l_VersionCible = "2.4.1" Then
            l_VersionCible = "2.5.0"
            LoadScript_AddOn_v2_5_0(p_NomBase)
        End If
        If l_VersionCible = "2.5.0" Then
            l_VersionCible = "2.5.1"
            LoadScript_AddOn_v2_5_1(p_NomBase)
        End If
        If l_VersionCible = "2.5.1" Then
            ' Goes straight from 2.5.1 to the current constant, running the 2.5.3 add-on, with no
            ' 2.5.2 step.
            l_VersionCible = ctVersionBaseActuelle
            LoadScript_AddOn_v2_5_3(p_NomBase)
        End If
    End Sub

    ''' <summary>
    ''' A start of "-1" runs every step from the first add-on. Any start matching no test adds
    ''' nothing.
    ''' </summary>
    Public Sub LoadScript_Cubes_ChangementVersion(ByVal p_NomBase As String, ByVal p_VersionBaseCubeDepart As String)
        Dim l_VersionCible As String

        l_VersionCible = p_VersionBaseCubeDepart
        If l_VersionCible = "-1" Then
            l_VersionCible = "1.1.0"
            LoadScript_Cubes_AddOn_v1_1_0(True)
        End If
        If l_VersionCible = "1.1.0" Then
            l_VersionCible = "1.1.1"
            LoadScript_Cubes_AddOn_v1_1_1()
        End If
        ' 1.1.1 moves to 2.0.0 without adding any statement.
        If l_VersionCible = "1.1.1" Then
            l_VersionCible = "2.0.0"
            'rien à faire
        End If
        If l_VersionCible = "2.0.0" Then
            l_VersionCible = "2.2.0"
            LoadScript_Cubes_AddOn_v2_2_0()
        End If
        If l_VersionCible = "2.2.0" Then
            l_VersionCible = "2.3.0"
            LoadScript_Cubes_AddOn_v2_3_0()
        End If
        If l_VersionCible = "2.3.0" Then
            l_VersionCible = "2.3.1"
            LoadScript_Cubes_AddOn_v2_3_1()
        End If
        If l_VersionCible = "2.3.1" Then
            l_VersionCible = "2.3.2"
            LoadScript_Cubes_AddOn_v2_3_2()
        End If
        ' This test comes before the "2.3.2" test. A start of "2.4.0" takes the BIS loader to
        ' 2.4.3. A chain that reaches 2.3.2 fails this test, then takes the other 2.4.3 loader
        ' below. Either way only one of the two runs.
        If l_VersionCible = "2.4.0" Then
            l_VersionCible = "2.4.3"
            LoadScript_Cubes_AddOn_v2_4_3_BIS()
        End If
        If l_VersionCible = "2.3.2" Then
            l_VersionCible = "2.4.3"
            LoadScript_Cubes_AddOn_v2_4_3()
        End If
        If l_VersionCible = "2.4.3" Then
            l_VersionCible = "2.4.4"
            LoadScript_Cubes_AddOn_v2_4_4()
        End If
        If l_VersionCible = "2.4.4" Then
            l_VersionCible = "2.5.1"
            LoadScript_Cubes_AddOn_v2_5_1()
        End If
        If l_VersionCible = "2.5.1" Then
            l_VersionCible = ctVersionBaseCubeActuelle
            LoadScript_Cubes_AddOn_v2_5_4()
        End If
    End Sub

#End Region

#Region "SUBS PRIVEES"

    Private Sub LoadScript_CreateDataBase(ByVal p_NomBase As String, ByVal p_RepertoireBase As String)
        Dim l_BaseSize As String
        Dim l_BaseFileGrowth As String

        ' "doc_srv_reflexclient" is tested inside the "doc_" branch. Both document cases grow by
        ' ctBaseFileGrowth_Doc and differ only in their size constant.
        If p_NomBase.StartsWith("doc_") Then
            If p_NomBase.StartsWith("doc_srv_reflexclient") Then
                l_BaseSize = ctBaseSize_Doc_Server
                l_BaseFileGrowth = ctBaseFileGrowth_Doc
            Else
                l_BaseSize = ctBaseSize_Doc
                l_BaseFileGrowth = ctBaseFileGrowth_Doc
            End If
        Else
            ' "srv_reflexclient1" gets 20MB with 10% growth; "client1" gets 50MB with 10% growth.
            If p_NomBase.StartsWith("srv_reflexclient") Then
                l_BaseSize = ctBaseSize_Server
                l_BaseFileGrowth = ctBaseFileGrowth
            Else
                l_BaseSize = ctBaseSize_Client
                l_BaseFileGrowth = ctBaseFileGrowth
            End If
        End If

        Dim l_Cmd As String
        ' "]" is doubled for the bracketed identifier and "'" is doubled for string literals, so
        ' "a'b" becomes NAME = 'a''b_Data'.
        Dim l_NomBaseIdent As String = Replace(p_NomBase, "]", "]]")
        Dim l_NomBaseTexte As String = Replace(p_NomBase, "'", "''")
        ' The directory is joined straight to the file name, so it needs a trailing separator:
        ' "C:\Data\" with "base" gives "C:\Data\base_Data.MDF".
        Dim l_RepertoireTexte As String = Replace(p_RepertoireBase, "'", "''")

        '___________ CREATION DE LA BASE

        l_Cmd = "CREATE DATABASE [" & l_NomBaseIdent & _
                "] ON ( NAME = '" & l_NomBaseTexte & "_Data' , " & _
                " FILENAME = '" & l_RepertoireTexte & l_NomBaseTexte & "_Data.MDF' , " & _
                "  SIZE = " & l_BaseSize & " , " & _
                "  FILEGROWTH = " & l_BaseFileGrowth & " ) " & _
                " LOG ON ( NAME = '" & l_NomBaseTexte & "_Log', " & _
                "  FILENAME = '" & l_RepertoireTexte & l_NomBaseTexte & "_Log.LDF' , " & _
                "  SIZE = " & ctLogSize & " , " & _
                "  MAXSIZE = " & ctLogMaxSize & " , " & _
                "  FILEGROWTH = " & ctLogFileGrowth & ")"

        ' CREATE DATABASE goes first, because the ALTER and USE below need the database to exist.
        _al_Script.Add(l_Cmd)

        l_Cmd = "ALTER DATABASE [" & l_NomBaseIdent & "] SET AUTO_SHRINK OFF, AUTO_UPDATE_STATISTICS ON, AUTO_CREATE_STATISTICS ON "
        _al_Script.Add(l_Cmd)

        ' USE goes last, so when the list runs in order on one connection, the statements that
        ' follow target the new database.
        l_Cmd = "USE [" & l_NomBaseIdent & "]"
        _al_Script.Add(l_Cmd)
    End Sub

#End Region


End Class
