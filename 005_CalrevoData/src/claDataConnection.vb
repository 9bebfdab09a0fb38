' Base connection that gathers the settings an engine-specific connection might need, such as
' names, credentials, locales, port and charset, and exposes them as plain read-write properties.
' Each operation method here, from Open to GetDataBaseSizeKo, writes an internal error text into
' ErrorMsg and, where it is a function, returns False, so callers test the Boolean and then read
' ErrorMsg. Derived classes override those methods and set the protected DataProvider, DataEngine
' and TransactionStarted fields, which have no public setter. The adapter and command classes
' receive an instance of this class in their constructors and keep it as their connection.
#Region " Imports "
Imports System
Imports System.Collections
Imports System.Data


#End Region

Public Class claDataConnection

#Region " Members / Properties "
   Protected _DataSourceName As String = ""
   Protected _DataBaseName As String = ""
   Protected _FileName As String = ""
   Protected _UserId As String = ""
   Protected _UserPassword As String = ""
   ''' <summary>
   ''' Zero by default; nothing in this class reads it.
   ''' </summary>
   Protected _TimeOut As Integer = 0
   Protected _Provider As String = ""
   Protected _DataBasePassword As String = ""
   Protected _DriverName As String = ""
   Protected _HostName As String = ""
   Protected _ProtocolName As String = ""
   Protected _ServiceName As String = ""
   Protected _ServerName As String = ""
   Protected _ClientLocale As String = ""
   Protected _DatabaseLocale As String = ""
   Protected _Embeded As Boolean = False
   ''' <summary>
   ''' The only string setting with a non-empty default.
   ''' </summary>
   Protected _Charset As String = "UTF8"
   Protected _Port As Integer = 0
   ''' <summary>
   ''' These two have no setters, so only this class or a derived one can change them; until then
   ''' each holds its enum's zero value.
   ''' </summary>
   Protected _DataProvider As eDataProvider
   Protected _DataEngine As eDataEngine


   Public ReadOnly Property DataProvider() As eDataProvider
      Get
         Return _DataProvider
      End Get
   End Property

   Public ReadOnly Property DataEngine() As eDataEngine
      Get
         Return _DataEngine
      End Get
   End Property

   ''' <summary>
   ''' Set to UserMode by the constructor rather than left at the enum's zero value.
   ''' </summary>
   Protected _DataContext As eDataContext
   Public Property DataContext() As eDataContext
      Get
         Return _DataContext
      End Get
      Set(ByVal Value As eDataContext)
         _DataContext = Value
      End Set
   End Property

   Public Property DataSourceName() As String
      Get
         Return _DataSourceName
      End Get
      Set(ByVal Value As String)
         _DataSourceName = Value
      End Set
   End Property

   Public Property DataBaseName() As String
      Get
         Return _DataBaseName
      End Get
      Set(ByVal Value As String)
         _DataBaseName = Value
      End Set
   End Property

   Public Property FileName() As String
      Get
         Return _FileName
      End Get
      Set(ByVal Value As String)
         _FileName = Value
      End Set
   End Property

   Public Property TimeOut() As Integer
      Get
         Return _TimeOut
      End Get
      Set(ByVal Value As Integer)
         _TimeOut = Value
      End Set
   End Property

   Public Property DatabasePassword() As String
      Get
         Return _DataBasePassword
      End Get
      Set(ByVal Value As String)
         _DataBasePassword = Value
      End Set
   End Property

   Public Property UserId() As String
      Get
         Return _UserId
      End Get
      Set(ByVal Value As String)
         _UserId = Value
      End Set
   End Property

   Public Property UserPassword() As String
      Get
         Return _UserPassword
      End Get
      Set(ByVal Value As String)
         _UserPassword = Value
      End Set
   End Property

   Public Property Provider() As String
      Get
         Return _Provider
      End Get
      Set(ByVal Value As String)
         _Provider = Value
      End Set
   End Property

   Public Property DriverName() As String
      Get
         Return _DriverName
      End Get
      Set(ByVal Value As String)
         _DriverName = Value
      End Set
   End Property

   Public Property HostName() As String
      Get
         Return _HostName
      End Get
      Set(ByVal Value As String)
         _HostName = Value
      End Set
   End Property

   Public Property ProtocolName() As String
      Get
         Return _ProtocolName
      End Get
      Set(ByVal Value As String)
         _ProtocolName = Value
      End Set
   End Property

   Public Property ServiceName() As String
      Get
         Return _ServiceName
      End Get
      Set(ByVal Value As String)
         _ServiceName = Value
      End Set
   End Property


   Public Property ServerName() As String
      Get
         Return _ServerName
      End Get
      Set(ByVal Value As String)
         _ServerName = Value
      End Set
   End Property

   Public Property ClientLocale() As String
      Get
         Return _ClientLocale
      End Get
      Set(ByVal Value As String)
         _ClientLocale = Value
      End Set
   End Property

   Public Property DatabaseLocale() As String
      Get
         Return _DatabaseLocale
      End Get
      Set(ByVal Value As String)
         _DatabaseLocale = Value
      End Set
   End Property

   Public Property Embeded() As Boolean
      Get
         Return _Embeded
      End Get
      Set(ByVal Value As Boolean)
         _Embeded = Value
      End Set
   End Property

   Public Property Charset() As String
      Get
         Return _Charset
      End Get
      Set(ByVal Value As String)
         _Charset = Value
      End Set
   End Property

   Public Property Port() As Integer
      Get
         Return _Port
      End Get
      Set(ByVal Value As Integer)
         _Port = Value
      End Set
   End Property

   ''' <summary>
   ''' Set to -1 by the constructor.
   ''' </summary>
   Protected _Id_Base As Integer
   Public Property Id_Base() As Integer
      Get
         Return _Id_Base
      End Get
      Set(ByVal Value As Integer)
         _Id_Base = Value
      End Set
   End Property

   Protected _ErrorMsg As String = ""
   ''' <summary>
   ''' Publicly writable here, unlike ErrorMsg on the adapter, command and reader classes, so
   ''' callers can clear or set it themselves; each base operation method overwrites it.
   ''' </summary>
   Public Property ErrorMsg() As String
      Get
         Return _ErrorMsg
      End Get
      Set(ByVal Value As String)
         _ErrorMsg = Value
      End Set
   End Property

   ''' <summary>
   ''' Stays False in this class; only derived code can set it.
   ''' </summary>
   Protected _TransactionStarted As Boolean = False
   Public ReadOnly Property TransactionStarted() As Boolean
      Get
         Return _TransactionStarted
      End Get
   End Property

#End Region

#Region " New "
   ''' <summary>
   ''' Only Id_Base and DataContext are given values here; every other field keeps its declared
   ''' default.
   ''' </summary>
   Public Sub New()
      MyBase.New()
      _Id_Base = -1
      _DataContext = eDataContext.UserMode
   End Sub

#End Region

#Region " Methodes "
   ''' <summary>
   ''' Returns False and leaves an error text in ErrorMsg until a derived class overrides it.
   ''' </summary>
   Public Overridable Function Open() As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'Open' function does not exists"
      Return False

   End Function

   ''' <summary>
   ''' As a Sub it signals nothing to the caller; the only trace of the base call is the text left
   ''' in ErrorMsg.
   ''' </summary>
   Public Overridable Sub Close()
      _ErrorMsg = "Internal Error - DataConnection : 'Close' function does not exists"

   End Sub

   Public Overridable Function IsReady() As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'IsReady' function does not exists"
      Return False

   End Function

   ''' <summary>
   ''' Fails without changing TransactionStarted.
   ''' </summary>
   Public Overridable Function BeginTransaction() As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'BeginTransaction' function does not exists"
      Return False
   End Function

   Public Overridable Function Commit() As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'Commit' function does not exists"
      Return False
   End Function

   ''' <summary>
   ''' Like Close, reports only through ErrorMsg.
   ''' </summary>
   Public Overridable Sub Rollback()
      _ErrorMsg = "Internal Error - DataConnection : 'Rollback' function does not exists"
   End Sub

   Public Overridable Function CreateDatabase() As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'CreateDatabase' function does not exists"
      Return False
   End Function


   ''' <summary>
   ''' The list is passed ByRef but left untouched here, so a caller's ArrayList keeps its contents
   ''' when this returns False.
   ''' </summary>
   Public Overridable Function FillBaseList(ByRef al As ArrayList) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'FillBaseList' function does not exists"
      Return False
   End Function

   ''' <summary>
   ''' The dataset is left as the caller passed it.
   ''' </summary>
   Public Overridable Function FillTableList(ByRef ds As DataSet) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'FillTableList' function does not exists"
      Return False
   End Function

   Public Overridable Function FillInfosBase(ByRef ds As DataSet) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'FillInfosBase' function does not exists"
      Return False
   End Function

   Public Overridable Function FillFileList(ByRef ds As DataSet) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'FillFileList' function does not exists"
      Return False
   End Function

   ''' <summary>
   ''' TableName is ignored and the list is untouched here.
   ''' </summary>
   Public Overridable Function FillColumnList(ByVal TableName As String, ByRef al As ArrayList) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'FillColumnList' function does not exists"
      Return False
   End Function

   ''' <summary>
   ''' The error text names 'GetSize' rather than this method, so search for that word when tracing
   ''' it; p_Size keeps the caller's value.
   ''' </summary>
   Public Overridable Function GetDataBaseSizeKo(ByRef p_Size As Long) As Boolean
      _ErrorMsg = "Internal Error - DataConnection : 'GetSize' function does not exists"
      Return False
   End Function

#End Region


End Class
