Option Strict Off
Option Explicit On


'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsMetaData0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsMetaData0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_meta_data As crmd_meta_dataDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_meta_data")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_meta_dataDataTable(ds.Tables("crmd_meta_data")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_meta_data() As crmd_meta_dataDataTable
        Get
            Return Me.tablecrmd_meta_data
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsMetaData0 = CType(MyBase.Clone,dsMetaData0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_meta_data")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_meta_dataDataTable(ds.Tables("crmd_meta_data")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_meta_data = CType(MyBase.Tables("crmd_meta_data"),crmd_meta_dataDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_meta_data) Is Nothing) Then
                Me.tablecrmd_meta_data.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsMetaData0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsMetaData0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_meta_data = New crmd_meta_dataDataTable()
        MyBase.Tables.Add(Me.tablecrmd_meta_data)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_meta_data() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsMetaData0 = New dsMetaData0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub crmd_meta_dataRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_meta_dataRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_meta_dataDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_meta_data As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnval_champ_1 As Global.System.Data.DataColumn
        
        Private columnval_champ_2 As Global.System.Data.DataColumn
        
        Private columnval_champ_3 As Global.System.Data.DataColumn
        
        Private columnval_champ_4 As Global.System.Data.DataColumn
        
        Private columnval_champ_5 As Global.System.Data.DataColumn
        
        Private columnval_champ_6 As Global.System.Data.DataColumn
        
        Private columnval_champ_7 As Global.System.Data.DataColumn
        
        Private columnval_champ_8 As Global.System.Data.DataColumn
        
        Private columnval_champ_9 As Global.System.Data.DataColumn
        
        Private columnval_champ_10 As Global.System.Data.DataColumn
        
        Private columnval_champ_11 As Global.System.Data.DataColumn
        
        Private columnval_champ_12 As Global.System.Data.DataColumn
        
        Private columnval_champ_13 As Global.System.Data.DataColumn
        
        Private columnval_champ_14 As Global.System.Data.DataColumn
        
        Private columnval_champ_15 As Global.System.Data.DataColumn
        
        Private columnval_champ_16 As Global.System.Data.DataColumn
        
        Private columnval_champ_17 As Global.System.Data.DataColumn
        
        Private columnval_champ_18 As Global.System.Data.DataColumn
        
        Private columnval_champ_19 As Global.System.Data.DataColumn
        
        Private columnval_champ_20 As Global.System.Data.DataColumn
        
        Private columnval_champ_21 As Global.System.Data.DataColumn
        
        Private columnval_champ_22 As Global.System.Data.DataColumn
        
        Private columnval_champ_23 As Global.System.Data.DataColumn
        
        Private columnval_champ_24 As Global.System.Data.DataColumn
        
        Private columnval_champ_25 As Global.System.Data.DataColumn
        
        Private columnval_champ_26 As Global.System.Data.DataColumn
        
        Private columnval_champ_27 As Global.System.Data.DataColumn
        
        Private columnval_champ_28 As Global.System.Data.DataColumn
        
        Private columnval_champ_29 As Global.System.Data.DataColumn
        
        Private columnval_champ_30 As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_meta_data"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_meta_dataColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_meta_data
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_cle_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cle_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_4
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_5
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_6
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_7
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_8
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_9
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_10
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_11
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_12
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_13
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_14
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_15
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_16
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_17
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_18
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_19
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_20
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_21Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_21
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_22Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_22
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_23Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_23
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_24Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_24
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_25Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_25
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_26Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_26
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_27Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_27
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_28Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_28
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_29Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_29
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_champ_30Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_champ_30
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_meta_dataRow
            Get
                Return CType(Me.Rows(index),crmd_meta_dataRow)
            End Get
        End Property
        
        Public Event crmd_meta_dataRowChanging As crmd_meta_dataRowChangeEventHandler
        
        Public Event crmd_meta_dataRowChanged As crmd_meta_dataRowChangeEventHandler
        
        Public Event crmd_meta_dataRowDeleting As crmd_meta_dataRowChangeEventHandler
        
        Public Event crmd_meta_dataRowDeleted As crmd_meta_dataRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_meta_dataRow(ByVal row As crmd_meta_dataRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_meta_dataRow( _
                    ByVal id_meta_data As Integer,  _
                    ByVal id_table As Byte,  _
                    ByVal id_cle_table As Integer,  _
                    ByVal annule As Boolean,  _
                    ByVal val_champ_1 As String,  _
                    ByVal val_champ_2 As String,  _
                    ByVal val_champ_3 As String,  _
                    ByVal val_champ_4 As String,  _
                    ByVal val_champ_5 As String,  _
                    ByVal val_champ_6 As String,  _
                    ByVal val_champ_7 As String,  _
                    ByVal val_champ_8 As String,  _
                    ByVal val_champ_9 As String,  _
                    ByVal val_champ_10 As String,  _
                    ByVal val_champ_11 As String,  _
                    ByVal val_champ_12 As String,  _
                    ByVal val_champ_13 As String,  _
                    ByVal val_champ_14 As String,  _
                    ByVal val_champ_15 As String,  _
                    ByVal val_champ_16 As String,  _
                    ByVal val_champ_17 As String,  _
                    ByVal val_champ_18 As String,  _
                    ByVal val_champ_19 As String,  _
                    ByVal val_champ_20 As String,  _
                    ByVal val_champ_21 As String,  _
                    ByVal val_champ_22 As String,  _
                    ByVal val_champ_23 As String,  _
                    ByVal val_champ_24 As String,  _
                    ByVal val_champ_25 As String,  _
                    ByVal val_champ_26 As String,  _
                    ByVal val_champ_27 As String,  _
                    ByVal val_champ_28 As String,  _
                    ByVal val_champ_29 As String,  _
                    ByVal val_champ_30 As String) As crmd_meta_dataRow
            Dim rowcrmd_meta_dataRow As crmd_meta_dataRow = CType(Me.NewRow,crmd_meta_dataRow)
            Dim columnValuesArray() As Object = New Object() {id_meta_data, id_table, id_cle_table, annule, val_champ_1, val_champ_2, val_champ_3, val_champ_4, val_champ_5, val_champ_6, val_champ_7, val_champ_8, val_champ_9, val_champ_10, val_champ_11, val_champ_12, val_champ_13, val_champ_14, val_champ_15, val_champ_16, val_champ_17, val_champ_18, val_champ_19, val_champ_20, val_champ_21, val_champ_22, val_champ_23, val_champ_24, val_champ_25, val_champ_26, val_champ_27, val_champ_28, val_champ_29, val_champ_30}
            rowcrmd_meta_dataRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_meta_dataRow)
            Return rowcrmd_meta_dataRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_meta_data(ByVal id_meta_data As Integer) As crmd_meta_dataRow
            Return CType(Me.Rows.Find(New Object() {id_meta_data}),crmd_meta_dataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_meta_dataDataTable = CType(MyBase.Clone,crmd_meta_dataDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_meta_dataDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_meta_data = MyBase.Columns("id_meta_data")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnval_champ_1 = MyBase.Columns("val_champ_1")
            Me.columnval_champ_2 = MyBase.Columns("val_champ_2")
            Me.columnval_champ_3 = MyBase.Columns("val_champ_3")
            Me.columnval_champ_4 = MyBase.Columns("val_champ_4")
            Me.columnval_champ_5 = MyBase.Columns("val_champ_5")
            Me.columnval_champ_6 = MyBase.Columns("val_champ_6")
            Me.columnval_champ_7 = MyBase.Columns("val_champ_7")
            Me.columnval_champ_8 = MyBase.Columns("val_champ_8")
            Me.columnval_champ_9 = MyBase.Columns("val_champ_9")
            Me.columnval_champ_10 = MyBase.Columns("val_champ_10")
            Me.columnval_champ_11 = MyBase.Columns("val_champ_11")
            Me.columnval_champ_12 = MyBase.Columns("val_champ_12")
            Me.columnval_champ_13 = MyBase.Columns("val_champ_13")
            Me.columnval_champ_14 = MyBase.Columns("val_champ_14")
            Me.columnval_champ_15 = MyBase.Columns("val_champ_15")
            Me.columnval_champ_16 = MyBase.Columns("val_champ_16")
            Me.columnval_champ_17 = MyBase.Columns("val_champ_17")
            Me.columnval_champ_18 = MyBase.Columns("val_champ_18")
            Me.columnval_champ_19 = MyBase.Columns("val_champ_19")
            Me.columnval_champ_20 = MyBase.Columns("val_champ_20")
            Me.columnval_champ_21 = MyBase.Columns("val_champ_21")
            Me.columnval_champ_22 = MyBase.Columns("val_champ_22")
            Me.columnval_champ_23 = MyBase.Columns("val_champ_23")
            Me.columnval_champ_24 = MyBase.Columns("val_champ_24")
            Me.columnval_champ_25 = MyBase.Columns("val_champ_25")
            Me.columnval_champ_26 = MyBase.Columns("val_champ_26")
            Me.columnval_champ_27 = MyBase.Columns("val_champ_27")
            Me.columnval_champ_28 = MyBase.Columns("val_champ_28")
            Me.columnval_champ_29 = MyBase.Columns("val_champ_29")
            Me.columnval_champ_30 = MyBase.Columns("val_champ_30")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_meta_data = New Global.System.Data.DataColumn("id_meta_data", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_meta_data)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnval_champ_1 = New Global.System.Data.DataColumn("val_champ_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_1)
            Me.columnval_champ_2 = New Global.System.Data.DataColumn("val_champ_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_2)
            Me.columnval_champ_3 = New Global.System.Data.DataColumn("val_champ_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_3)
            Me.columnval_champ_4 = New Global.System.Data.DataColumn("val_champ_4", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_4)
            Me.columnval_champ_5 = New Global.System.Data.DataColumn("val_champ_5", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_5)
            Me.columnval_champ_6 = New Global.System.Data.DataColumn("val_champ_6", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_6)
            Me.columnval_champ_7 = New Global.System.Data.DataColumn("val_champ_7", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_7)
            Me.columnval_champ_8 = New Global.System.Data.DataColumn("val_champ_8", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_8)
            Me.columnval_champ_9 = New Global.System.Data.DataColumn("val_champ_9", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_9)
            Me.columnval_champ_10 = New Global.System.Data.DataColumn("val_champ_10", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_10)
            Me.columnval_champ_11 = New Global.System.Data.DataColumn("val_champ_11", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_11)
            Me.columnval_champ_12 = New Global.System.Data.DataColumn("val_champ_12", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_12)
            Me.columnval_champ_13 = New Global.System.Data.DataColumn("val_champ_13", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_13)
            Me.columnval_champ_14 = New Global.System.Data.DataColumn("val_champ_14", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_14)
            Me.columnval_champ_15 = New Global.System.Data.DataColumn("val_champ_15", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_15)
            Me.columnval_champ_16 = New Global.System.Data.DataColumn("val_champ_16", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_16)
            Me.columnval_champ_17 = New Global.System.Data.DataColumn("val_champ_17", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_17)
            Me.columnval_champ_18 = New Global.System.Data.DataColumn("val_champ_18", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_18)
            Me.columnval_champ_19 = New Global.System.Data.DataColumn("val_champ_19", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_19)
            Me.columnval_champ_20 = New Global.System.Data.DataColumn("val_champ_20", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_20)
            Me.columnval_champ_21 = New Global.System.Data.DataColumn("val_champ_21", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_21)
            Me.columnval_champ_22 = New Global.System.Data.DataColumn("val_champ_22", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_22)
            Me.columnval_champ_23 = New Global.System.Data.DataColumn("val_champ_23", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_23)
            Me.columnval_champ_24 = New Global.System.Data.DataColumn("val_champ_24", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_24)
            Me.columnval_champ_25 = New Global.System.Data.DataColumn("val_champ_25", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_25)
            Me.columnval_champ_26 = New Global.System.Data.DataColumn("val_champ_26", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_26)
            Me.columnval_champ_27 = New Global.System.Data.DataColumn("val_champ_27", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_27)
            Me.columnval_champ_28 = New Global.System.Data.DataColumn("val_champ_28", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_28)
            Me.columnval_champ_29 = New Global.System.Data.DataColumn("val_champ_29", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_29)
            Me.columnval_champ_30 = New Global.System.Data.DataColumn("val_champ_30", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_champ_30)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsMetaData0Key1", New Global.System.Data.DataColumn() {Me.columnid_meta_data}, true))
            Me.columnid_meta_data.AllowDBNull = false
            Me.columnid_meta_data.Unique = true
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_meta_dataRow() As crmd_meta_dataRow
            Return CType(Me.NewRow,crmd_meta_dataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_meta_dataRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_meta_dataRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_meta_dataRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_meta_dataRowChanged(Me, New crmd_meta_dataRowChangeEvent(CType(e.Row,crmd_meta_dataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_meta_dataRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_meta_dataRowChanging(Me, New crmd_meta_dataRowChangeEvent(CType(e.Row,crmd_meta_dataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_meta_dataRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_meta_dataRowDeleted(Me, New crmd_meta_dataRowChangeEvent(CType(e.Row,crmd_meta_dataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_meta_dataRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_meta_dataRowDeleting(Me, New crmd_meta_dataRowChangeEvent(CType(e.Row,crmd_meta_dataRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_meta_dataRow(ByVal row As crmd_meta_dataRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsMetaData0 = New dsMetaData0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_meta_dataDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_meta_data").ExtendedProperties.Add("id_column", 0)
                .Columns("id_table").ExtendedProperties.Add("id_column", 0)
                .Columns("id_cle_table").ExtendedProperties.Add("id_column", 0)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                Dim idCol As Integer
                For idCol = 1 To 30
                    .Columns("val_champ_" & idCol).ExtendedProperties.Add("id_column", idCol)
                Next
            End With
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_meta_dataRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_meta_data As crmd_meta_dataDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_meta_data = CType(Me.Table,crmd_meta_dataDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_meta_data() As Integer
            Get
                Return CType(Me(Me.tablecrmd_meta_data.id_meta_dataColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_meta_data.id_meta_dataColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmd_meta_data.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_meta_data.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrmd_meta_data.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_meta_data.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_meta_data.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_meta_data.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_1() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_1' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_2() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_2' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_3() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_3' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_4() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_4Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_4' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_4Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_5() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_5Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_5' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_5Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_6() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_6Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_6' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_6Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_7() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_7Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_7' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_7Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_8() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_8Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_8' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_8Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_9() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_9Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_9' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_9Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_10() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_10Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_10' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_10Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_11() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_11Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_11' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_11Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_12() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_12Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_12' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_12Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_13() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_13Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_13' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_13Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_14() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_14Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_14' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_14Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_15() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_15Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_15' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_15Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_16() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_16Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_16' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_16Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_17() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_17Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_17' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_17Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_18() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_18Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_18' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_18Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_19() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_19Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_19' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_19Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_20() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_20Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_20' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_20Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_21() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_21Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_21' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_21Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_22() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_22Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_22' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_22Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_23() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_23Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_23' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_23Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_24() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_24Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_24' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_24Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_25() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_25Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_25' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_25Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_26() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_26Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_26' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_26Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_27() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_27Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_27' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_27Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_28() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_28Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_28' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_28Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_29() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_29Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_29' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_29Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_champ_30() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_meta_data.val_champ_30Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_champ_30' dans la table 'crmd_meta_data' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_meta_data.val_champ_30Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_1Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_1Null()
            Me(Me.tablecrmd_meta_data.val_champ_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_2Null()
            Me(Me.tablecrmd_meta_data.val_champ_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_3Null()
            Me(Me.tablecrmd_meta_data.val_champ_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_4Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_4Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_4Null()
            Me(Me.tablecrmd_meta_data.val_champ_4Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_5Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_5Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_5Null()
            Me(Me.tablecrmd_meta_data.val_champ_5Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_6Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_6Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_6Null()
            Me(Me.tablecrmd_meta_data.val_champ_6Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_7Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_7Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_7Null()
            Me(Me.tablecrmd_meta_data.val_champ_7Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_8Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_8Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_8Null()
            Me(Me.tablecrmd_meta_data.val_champ_8Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_9Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_9Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_9Null()
            Me(Me.tablecrmd_meta_data.val_champ_9Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_10Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_10Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_10Null()
            Me(Me.tablecrmd_meta_data.val_champ_10Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_11Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_11Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_11Null()
            Me(Me.tablecrmd_meta_data.val_champ_11Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_12Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_12Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_12Null()
            Me(Me.tablecrmd_meta_data.val_champ_12Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_13Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_13Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_13Null()
            Me(Me.tablecrmd_meta_data.val_champ_13Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_14Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_14Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_14Null()
            Me(Me.tablecrmd_meta_data.val_champ_14Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_15Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_15Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_15Null()
            Me(Me.tablecrmd_meta_data.val_champ_15Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_16Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_16Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_16Null()
            Me(Me.tablecrmd_meta_data.val_champ_16Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_17Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_17Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_17Null()
            Me(Me.tablecrmd_meta_data.val_champ_17Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_18Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_18Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_18Null()
            Me(Me.tablecrmd_meta_data.val_champ_18Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_19Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_19Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_19Null()
            Me(Me.tablecrmd_meta_data.val_champ_19Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_20Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_20Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_20Null()
            Me(Me.tablecrmd_meta_data.val_champ_20Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_21Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_21Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_21Null()
            Me(Me.tablecrmd_meta_data.val_champ_21Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_22Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_22Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_22Null()
            Me(Me.tablecrmd_meta_data.val_champ_22Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_23Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_23Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_23Null()
            Me(Me.tablecrmd_meta_data.val_champ_23Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_24Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_24Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_24Null()
            Me(Me.tablecrmd_meta_data.val_champ_24Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_25Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_25Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_25Null()
            Me(Me.tablecrmd_meta_data.val_champ_25Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_26Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_26Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_26Null()
            Me(Me.tablecrmd_meta_data.val_champ_26Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_27Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_27Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_27Null()
            Me(Me.tablecrmd_meta_data.val_champ_27Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_28Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_28Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_28Null()
            Me(Me.tablecrmd_meta_data.val_champ_28Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_29Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_29Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_29Null()
            Me(Me.tablecrmd_meta_data.val_champ_29Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_champ_30Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_meta_data.val_champ_30Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_champ_30Null()
            Me(Me.tablecrmd_meta_data.val_champ_30Column) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_meta_dataRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_meta_dataRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_meta_dataRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_meta_dataRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
