' Holds one parameter description as four plain values: a name, the source column, an eDataType
' and a Boolean Original flag. These are the same four arguments that the Add...Parameter methods
' of the adapter, command and reader classes take. Its properties only store and return these
' values, with no checks.
#Region " Imports "
Imports System
Imports System.Data.Common

#End Region

Public Class claBagParameter

#Region " Members / Properties "
   Private _Name As String
   Public Property Name() As String
      Get
         Return _Name
      End Get
      Set(ByVal Value As String)
         _Name = Value
      End Set
   End Property

   Private _Type As eDataType
   Public Property type() As eDataType
      Get
         Return _Type
      End Get
      Set(ByVal Value As eDataType)
         _Type = Value
      End Set
   End Property

   Private _Column As String
   Public Property Column() As String
      Get
         Return _Column
      End Get
      Set(ByVal Value As String)
         _Column = Value
      End Set
   End Property

   Private _Original As Boolean
   Public Property Original() As Boolean
      Get
         Return _Original
      End Get
      Set(ByVal Value As Boolean)
         _Original = Value
      End Set
   End Property

#End Region
End Class
