' Carries the options of one batch run: a login, three synchronisation flags, a level and a cube
' flag, plus the run's journal. Building it has side effects. It opens a fixed-name log file and
' calls PurgerJournal(300) on it. It then writes a separator line, a start message and the process
' command line. So each construction adds a new header to the same file. Flags default to False,
' the login to empty and the level to -1. Callers set them through plain properties with no
' validation.
Imports CalreVo.Kernel
Public Class claBatch
    Private _oJournal       As claJournal
    Private _Login                          As String = ""
    Private _Synchronisation_CRM            As Boolean = False
    Private _Synchronisation_CRM_ERP        As Boolean = False
    Private _Synchronisation_CUBE           As Boolean = False
    ''' <summary>
    ''' Stays -1 until a caller assigns a level.
    ''' </summary>
    Private _Synchronisation_CRM_Level      As Int16 = -1
    Private _RAZ_Synchro_CUBE               As Boolean = False

    Public Sub New()
        ' The name has no timestamp, unlike the trace file, so every run appends to the same log.
        _oJournal = New claJournal("ReflexClient_Batch_log.txt", True)
        ' The purge is called before this run's header lines are written.
        _oJournal.PurgerJournal(300)
        ' StrDup(80, "-"c) yields a line of 80 dashes that separates this run's entries from
        ' earlier ones.
        _oJournal.AjouterInfo(StrDup(80, "-"c))
        _oJournal.AjouterInfo("Début Traitement Batch")
        ' Environment.CommandLine returns the executable path and arguments of the current
        ' process, which records how this batch was started.
        _oJournal.AjouterInfo("Ligne de commande : " & System.Environment.CommandLine)
    End Sub

    Public Property Synchronisation_CRM_Level() As Int16
        Get
            Synchronisation_CRM_Level = _Synchronisation_CRM_Level
        End Get
        Set(ByVal Value As Int16)
            _Synchronisation_CRM_Level = Value
        End Set
    End Property

    Public Property Synchronisation_CRM_ERP() As Boolean
        Get
            Synchronisation_CRM_ERP = _Synchronisation_CRM_ERP
        End Get
        Set(ByVal Value As Boolean)
            _Synchronisation_CRM_ERP = Value
        End Set
    End Property

    Property Login() As String
        Get
            Login = _Login
        End Get
        Set(ByVal Value As String)
            _Login = Value
        End Set
    End Property

    Property RAZ_Synchro_CUBE() As Boolean
        Get
            RAZ_Synchro_CUBE = _RAZ_Synchro_CUBE
        End Get
        Set(ByVal Value As Boolean)
            _RAZ_Synchro_CUBE = Value
        End Set
    End Property

    Property Synchronisation_CRM() As Boolean
        Get
            Synchronisation_CRM = _Synchronisation_CRM
        End Get
        Set(ByVal Value As Boolean)
            _Synchronisation_CRM = Value
        End Set
    End Property
    Property Synchronisation_CUBE() As Boolean
        Get
            Synchronisation_CUBE = _Synchronisation_CUBE
        End Get
        Set(ByVal Value As Boolean)
            _Synchronisation_CUBE = Value
        End Set
    End Property

    ''' <summary>
    ''' Assigning a new journal replaces the one opened in the constructor. Entries written
    ''' afterwards go to the new one.
    ''' </summary>
    Property Journal() As claJournal
        Get
            Journal = _oJournal
        End Get
        Set(ByVal Value As claJournal)
            _oJournal = Value
        End Set
    End Property

End Class
