' Base command that holds parameter values keyed through its default property, plus result slots
' (Result, RowCount, ErrorMsg) that only derived classes can write. ExecuteScalar and
' ExecuteNonQuery return False here, so a working command must override them and CommandText.
' Until a derived class sets them, Result is Nothing, so NotFound reads True and RowCount reads
' -1.
#Region " Imports "
Imports System
Imports System.Collections

#End Region

Public Class claDataCommand

#Region " Members / Properties "
   Protected _ValParameters As New Hashtable
   Protected _BagParameters As New Hashtable

   Protected _Connection As claDataConnection

   Protected _TimeOut As Integer = 0
   Public Property TimeOut() As Integer
      Get
         Return _TimeOut
      End Get
      Set(ByVal Value As Integer)
         _TimeOut = Value
      End Set
   End Property


   ''' <summary>
   ''' The getter always returns an empty string and the setter discards its value, so assigned text
   ''' is lost unless a derived class overrides this property.
   ''' </summary>
   Public Overridable Property CommandText() As String
      Get
         Return ""
      End Get
      Set(ByVal Value As String)
      End Set
   End Property


   Default Public Property Parameters(ByVal Key As Object) As Object
      Get
         Return _ValParameters(Key)
      End Get
      Set(ByVal Value As Object)
         _ValParameters(Key) = Value
      End Set
   End Property

   Protected _ErrorMsg As String = ""
   Public ReadOnly Property ErrorMsg() As String
      Get
         Return _ErrorMsg
      End Get
   End Property

   Protected _Result As Object
   Public ReadOnly Property Result() As Object
      Get
         Return _Result
      End Get
   End Property

   Protected _RowCount As Integer = - 1
   Public ReadOnly Property RowCount() As Integer
      Get
         Return _RowCount
      End Get
   End Property

   ''' <summary>
   ''' True whenever Result is Nothing, which includes a command that has not yet run.
   ''' </summary>
   Public ReadOnly Property NotFound() As Boolean
      Get
         Return (_Result Is Nothing)
      End Get
   End Property

#End Region

#Region " New "
   Public Sub New(ByVal Connection As claDataConnection)
      MyBase.New()
      _Connection = Connection
   End Sub

#End Region

#Region " Methodes "
   Public Overridable Function ExecuteScalar() As Boolean
      Return False
   End Function

   Public Overridable Function ExecuteNonQuery() As Boolean
      Return False
   End Function

   Public Overridable Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

#End Region

End Class
