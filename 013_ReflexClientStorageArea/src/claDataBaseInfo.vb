' Stores the settings of one database connection as strings: data source, database name, host,
' server, client and database locales, login, password, base name, and client and engine types. It
' has no behaviour beyond storage. Every value starts empty except the host, which starts as
' "localhost". The setters accept any value unchanged, including empty strings or Nothing. Nothing
' keeps related fields such as Nom_Base and DataBaseName consistent with each other.
Imports System.Security.Cryptography
Imports Microsoft.Win32

Public Class claDataBaseInfo
    Private _DataSourceName     As String = ""
    Private _DataBaseName       As String = ""
    Private _HostName           As String = ""
    Private _ServerName         As String = ""
    Private _ClientLocale       As String = ""
    Private _DatabaseLocale     As String = ""
    Private _Login              As String = ""
    Private _Password           As String = ""
    ''' <summary>
    ''' The constructor does not reset this field, so its initial empty value comes only from this
    ''' initializer.
    ''' </summary>
    Private _Nom_Base           As String = ""
    Private _Type_Client        As String = ""
    Private _Type_Moteur        As String = ""
    ''' <summary>
    ''' Default host used by the constructor.
    ''' </summary>
    Private Const LOCALHOST     As String = "localhost"

    ''' <summary>
    ''' Repeats the field initializers for every field except _Nom_Base. The only value that differs
    ''' from the initializers is HostName, which becomes LOCALHOST.
    ''' </summary>
    Public Sub New()
        _DataSourceName = ""
        _DataBaseName = ""
        _HostName = LOCALHOST
        _ServerName = ""
        _ClientLocale = ""
        _DatabaseLocale = ""
        _Login = ""
        _Password = ""
        _Type_Client = ""
        _Type_Moteur = ""
    End Sub

    ''' <summary>
    ''' Independent of DataBaseName. Setting one leaves the other unchanged.
    ''' </summary>
    Property Nom_Base() As String
        Get
            Nom_Base = _Nom_Base
        End Get
        Set(ByVal Value As String)
            _Nom_Base = Value
        End Set
    End Property

    Property DataSourceName() As String
        Get
            DataSourceName = _DataSourceName
        End Get
        Set(ByVal Value As String)
            _DataSourceName = Value
        End Set
    End Property

    Property DataBaseName() As String
        Get
            DataBaseName = _DataBaseName
        End Get
        Set(ByVal Value As String)
            _DataBaseName = Value
        End Set
    End Property

    Property HostName() As String
        Get
            HostName = _HostName
        End Get
        Set(ByVal Value As String)
            ' Setting an empty string or Nothing does not fall back to LOCALHOST. The default
            ' applies only at construction.
            _HostName = Value
        End Set
    End Property

    Property ServerName() As String
        Get
            ServerName = _ServerName
        End Get
        Set(ByVal Value As String)
            _ServerName = Value
        End Set
    End Property

    Property ClientLocale() As String
        Get
            ClientLocale = _ClientLocale
        End Get
        Set(ByVal Value As String)
            _ClientLocale = Value
        End Set
    End Property

    Property DatabaseLocale() As String
        Get
            DatabaseLocale = _DatabaseLocale
        End Get
        Set(ByVal Value As String)
            _DatabaseLocale = Value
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

    Property Password() As String
        Get
            Password = _Password
        End Get
        Set(ByVal Value As String)
            ' Returns exactly the value last assigned, with no transformation.
            _Password = Value
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted. No list of allowed client types is enforced here.
    ''' </summary>
    Property Type_Client() As String
        Get
            Type_Client = _Type_Client
        End Get
        Set(ByVal Value As String)
            _Type_Client = Value
        End Set
    End Property

    ''' <summary>
    ''' Any string is accepted, in the same way as Type_Client.
    ''' </summary>
    Property Type_Moteur() As String
        Get
            Type_Moteur = _Type_Moteur
        End Get
        Set(ByVal Value As String)
            _Type_Moteur = Value
        End Set
    End Property

End Class
