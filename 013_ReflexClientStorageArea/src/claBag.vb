' Holds one shared instance each of the global info, user global settings, user profile and
' licence manager, plus an optional batch, localisation and trace journal, so callers can pass a
' single object around. The constructor creates the four core objects, and only those. The
' localisation and the batch stay Nothing until a caller assigns them. Every property is a plain
' read/write pass-through with no checks.
Imports CalreVo.Kernel
Public Class claBag
    ''' <summary>
    ''' Stays Nothing until the Local property is set.
    ''' </summary>
    Private _oLocal As ClaLocalisation
    Private _oGlobalInfo As claGlobalInfo
    Private _oUserGlobalSettings As claUserGlobalSettings
    Private _oUserProfile As claUserProfile
    ''' <summary>
    ''' Stays Nothing until the Batch property is set.
    ''' </summary>
    Private _oBatch As claBatch
    Private _oTrace As claJournal
    Private _oLicenceManager As claLicenceManager

    Public Sub New()
        ' Global info must exist first, because user global settings take it as a constructor
        ' argument.
        _oGlobalInfo = New claGlobalInfo()
        _oUserGlobalSettings = New claUserGlobalSettings(_oGlobalInfo)
        _oUserProfile = New claUserProfile()
        _oLicenceManager = New claLicenceManager()

        ' When ModeTrace is False no journal is created, so Trace returns Nothing and callers must
        ' test for it.
        If _oGlobalInfo.ModeTrace Then
            ' The timestamp in the file name gives each run its own trace file.
            _oTrace = New claJournal("ReflexClient_Trace." & DateTimeTools.NowToFileNameString() & ".txt", False)
        End If
    End Sub
    Property Trace() As claJournal
        Get
            Trace = _oTrace
        End Get
        Set(ByVal Value As claJournal)
            _oTrace = Value
        End Set
    End Property
    Property Batch() As claBatch
        Get
            Batch = _oBatch
        End Get
        Set(ByVal Value As claBatch)
            _oBatch = Value
        End Set
    End Property
    Property Local() As ClaLocalisation
        Get
            Local = _oLocal
        End Get
        Set(ByVal Value As ClaLocalisation)
            _oLocal = Value
        End Set
    End Property

    Property UserGlobalSettings() As claUserGlobalSettings
        Get
            UserGlobalSettings = _oUserGlobalSettings
        End Get
        Set(ByVal Value As claUserGlobalSettings)
            _oUserGlobalSettings = Value
        End Set
    End Property

    Property UserProfile() As claUserProfile
        Get
            UserProfile = _oUserProfile
        End Get
        Set(ByVal Value As claUserProfile)
            _oUserProfile = Value
        End Set
    End Property

    Property GlobalInfo() As claGlobalInfo
        Get
            GlobalInfo = _oGlobalInfo
        End Get
        Set(ByVal Value As claGlobalInfo)
            _oGlobalInfo = Value
        End Set
    End Property

    Property LicenceManager() As claLicenceManager
        Get
            LicenceManager = _oLicenceManager
        End Get
        Set(ByVal Value As claLicenceManager)
            _oLicenceManager = Value
        End Set
    End Property

End Class
