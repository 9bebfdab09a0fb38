' Base reader whose members all return fixed defaults: Read, NextResult and ExecuteReader return
' False, HasRows is False, Item is Nothing, and the typed getters return zero, an empty string,
' False or Nothing. Derived readers override these, and the parameter indexer and CommandText are
' overridable too. Unlike the command and adapter classes, New takes no connection, so _Connection
' stays Nothing unless a derived class sets it.
#Region " Imports "
Imports System
Imports System.Collections

#End Region

Public Class claDataReader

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
   ''' The getter returns an empty string and the setter discards the value until a derived class
   ''' overrides this property.
   ''' </summary>
   Public Overridable Property CommandText() As String
      Get
         Return ""
      End Get
      Set(ByVal Value As String)
      End Set
   End Property


   Default Public Overridable Property Parameters(ByVal Key As Object) As Object
      Get
         Return _ValParameters(Key)
      End Get
      Set(ByVal Value As Object)
         _ValParameters(Key) = Value
      End Set
   End Property

   Public Overridable ReadOnly Property Item(ByVal i As Integer) As Object
      Get
         Return Nothing
      End Get
   End Property

   Public Overridable ReadOnly Property HasRows() As Boolean
      Get
         Return False
      End Get
   End Property

   Protected _ErrorMsg As String = ""
   Public ReadOnly Property ErrorMsg() As String
      Get
         Return _ErrorMsg
      End Get
   End Property

#End Region

#Region " New "
   Public Sub New()
      MyBase.New()
   End Sub

#End Region

#Region " Methodes "
   Public Overridable Sub AddParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   ''' <summary>
   ''' Returning False means a While reader.Read() loop ends at once and reads no row.
   ''' </summary>
   Public Overridable Function Read() As Boolean
      Return False
   End Function

   Public Overridable Function NextResult() As Boolean
      Return False
   End Function

   Public Overridable Function ExecuteReader() As Boolean
      Return False
   End Function

   Public Overridable Sub Close()

   End Sub

   ''' <summary>
   ''' Reports every column as non-null here, so callers that check IsDBNull first go on to the
   ''' typed getters.
   ''' </summary>
   Public Overridable Function IsDBNull(ByVal i As Integer) As Boolean
      Return False

   End Function

   Public Overridable Function GetByte(ByVal i As Integer) As Byte
      Return 0
   End Function

   Public Overridable Function GetInt16(ByVal i As Integer) As Short
      Return 0
   End Function

   Public Overridable Function GetInt32(ByVal i As Integer) As Integer
      Return 0
   End Function


   Public Overridable Function GetInt64(ByVal i As Integer) As Long
      Return 0
   End Function

   Public Overridable Function GetString(ByVal i As Integer) As String
      Return String.Empty
   End Function

   Public Overridable Function GetBoolean(ByVal i As Integer) As Boolean
      Return False
   End Function

   ''' <summary>
   ''' Nothing converts to the type's default: 0 for Decimal here, #1/1/0001# (Date.MinValue) for
   ''' GetDateTime and Guid.Empty for GetGuid.
   ''' </summary>
   Public Overridable Function GetDecimal(ByVal i As Integer) As Decimal
      Return Nothing
   End Function

   Public Overridable Function GetDateTime(ByVal i As Integer) As Date
      Return Nothing
   End Function

   Public Overridable Function GetGuid(ByVal i As Integer) As System.Guid
      Return Nothing
   End Function

#End Region

End Class
