' Base adapter that keeps the select, update, insert and delete SQL texts, a table of select
' parameter values reached through the default property, empty parameter collections, and the
' connection passed to New. Its Fill, Update, Build and name-based Add methods do nothing or
' return False, so working behaviour comes from derived classes overriding them. The DataColumn
' overloads derive a parameter name and type from a column and forward to those overridable
' methods, so an override of the name-based form also serves the column form.
#Region " Imports "
Imports System
Imports System.Data
Imports System.Collections

#End Region

Public Class claDataAdapter

#Region " Members / Properties "
   Protected _SelectText As String = ""
   Protected _UpdateText As String = ""
   Protected _InsertText As String = ""
   Protected _DeleteText As String = ""

   ''' <summary>
   ''' Values stored through the default property, keyed by whatever object the caller uses; a key
   ''' never stored reads back as Nothing.
   ''' </summary>
   Protected _ValSelectParameters As New Hashtable
   ''' <summary>
   ''' These four tables and the where list below are created empty and never filled in this class;
   ''' derived classes own their contents.
   ''' </summary>
   Protected _BagSelectParameters As New Hashtable
   Protected _BagInsertParameters As New Hashtable
   Protected _BagUpdateParameters As New Hashtable
   Protected _BagDeleteParameters As New Hashtable

   Protected _BagWhereParameters As New ArrayList
   ''' <summary>
   ''' Starts at -1 and this class never changes it.
   ''' </summary>
   Protected _IdxTableMappings As Integer = - 1
   Protected _ParamSymbol As Char = "@"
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

   Public Property SelectText() As String
      Get
         Return _SelectText
      End Get
      Set(ByVal Value As String)
         _SelectText = Value
      End Set
   End Property

   Public Property UpdateText() As String
      Get
         Return _UpdateText
      End Get
      Set(ByVal Value As String)
         _UpdateText = Value
      End Set
   End Property

   Public Property InsertText() As String
      Get
         Return _InsertText
      End Get
      Set(ByVal Value As String)
         _InsertText = Value
      End Set
   End Property

   Public Property DeleteText() As String
      Get
         Return _DeleteText
      End Get
      Set(ByVal Value As String)
         _DeleteText = Value
      End Set
   End Property


   ''' <summary>
   ''' Indexer on the adapter itself: adapter(key) = value replaces any earlier value for that key,
   ''' and a Nothing key makes the Hashtable throw.
   ''' </summary>
   Default Public Property SelectParameters(ByVal Key As Object) As Object
      Get
         Return _ValSelectParameters(Key)
      End Get
      Set(ByVal Value As Object)
         _ValSelectParameters(Key) = Value
      End Set
   End Property

   Public Property ParamSymbol() As Char
      Get
         Return _ParamSymbol
      End Get
      Set(ByVal Value As Char)
         _ParamSymbol = Value
      End Set
   End Property

   ''' <summary>
   ''' Read-only from outside; only this class or a derived one can set it, and this class never
   ''' does.
   ''' </summary>
   Protected _ErrorMsg As String = ""
   Public ReadOnly Property ErrorMsg() As String
      Get
         Return _ErrorMsg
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

   ''' <summary>
   ''' Returns False without touching the dataset; callers that test the result see failure unless a
   ''' derived class overrides it.
   ''' </summary>
   Public Overridable Function Fill(ByVal p_Dataset As DataSet) As Boolean
      Return False
   End Function

   Public Overridable Function Update(ByVal p_Dataset As DataSet) As Boolean
      Return False
   End Function

   Public Overridable Sub BuildWriteCommands()

   End Sub

   Public Overridable Sub BuildDeleteCommand()

   End Sub


   ''' <summary>
   ''' Empty here, so every DataColumn overload that forwards to it does nothing unless a derived
   ''' class overrides this form.
   ''' </summary>
   Public Overridable Sub AddSelectParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddInsertParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddUpdateParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddDeleteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddWriteParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddWhereParameter(ByVal Name As String, ByVal Column As String, ByVal Type As eDataType, Optional ByVal Original As Boolean = False)

   End Sub

   Public Overridable Sub AddTableMappings(ByVal DatasetTable As String)

   End Sub

   ''' <summary>
   ''' Example: a column named Price with ParamSymbol ':' calls the name-based overload with
   ''' ':Price', 'Price', the type from claDataObjectProvider.Get_eDataType_DataColumn and the
   ''' Original flag unchanged.
   ''' </summary>
   Public Sub AddSelectParameter(ByVal dataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddSelectParameter(_ParamSymbol + dataColumn.ColumnName, dataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(dataColumn), Original)
   End Sub

   Public Sub AddInsertParameter(ByVal dataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddInsertParameter(_ParamSymbol + dataColumn.ColumnName, dataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(dataColumn), Original)
   End Sub

   Public Sub AddUpdateParameter(ByVal dataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddUpdateParameter(_ParamSymbol + dataColumn.ColumnName, dataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(dataColumn), Original)
   End Sub

   Public Sub AddDeleteParameter(ByVal dataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddDeleteParameter(_ParamSymbol + dataColumn.ColumnName, dataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(dataColumn), Original)
   End Sub

   ''' <summary>
   ''' Takes the column ByRef, unlike its siblings, but never assigns it, so the caller's variable
   ''' is left as it was.
   ''' </summary>
   Public Sub AddWriteParameter(ByRef DataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddWriteParameter(_ParamSymbol + DataColumn.ColumnName, DataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(DataColumn), Original)
   End Sub

   Public Sub AddWhereParameter(ByVal dataColumn As DataColumn, Optional ByVal Original As Boolean = False)
      AddWhereParameter(_ParamSymbol + dataColumn.ColumnName, dataColumn.ColumnName, claDataObjectProvider.Get_eDataType_DataColumn(dataColumn), Original)
   End Sub
#End Region

End Class
