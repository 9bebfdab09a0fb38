' Holds a typed ADO.NET DataSet with one table, crmd_opport_conc, which has ten columns, plus its
' typed row class and a row-event argument class. New instances build the schema in InitClass.
' Instances restored from a serialization stream or from XML rebuild the table from a schema
' string through a scratch DataSet and Merge. Both the dataset and the table cache references to
' their table and columns in fields, and InitVars re-reads those fields by name whenever the
' collections may have been rebuilt, so InitVars must follow any clone, merge or table removal.
' Row properties read and write values through the cached column fields of their owning table.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsOpportConc0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsOpportConc0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the only typed table. InitClass sets it for new instances, and InitVars
    ''' re-reads it from Tables by name, so the crmd_opport_conc property returns Nothing when no
    ''' table with that name is present.
    ''' </summary>
    Private tablecrmd_opport_conc As crmd_opport_concDataTable
    
    ''' <summary>
    ''' Backing field for the SchemaSerializationMode override. It starts as IncludeSchema and
    ''' InitClass sets it again; Clone copies it onto the copy explicitly.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so the table, its columns and its constraint are
        ' set up as one initialization.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table. From then on, any
        ' removal from Tables or Relations re-runs InitVars, so the cached field cannot go on
        ' pointing at a table that left the collection.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema from info. This constructor
        ' rebuilds the schema itself below.
        MyBase.New(info, context, false)
        ' For the binary format, InitVars(false) only re-reads the table reference without asking
        ' the table to refresh its column fields, then the method returns before the XML schema
        ' handling.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' On the XML path the schema arrives as a string stored under the key XmlSchema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is loaded into a scratch DataSet first so that the typed
        ' table class is created here instead of a plain DataTable. The copy constructor gives it
        ' only table-level properties, and Merge with MissingSchemaAction.Add then adds its
        ' columns.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no table with this name, no typed table is added, and after
            ' InitVars the crmd_opport_conc property returns Nothing.
            If (Not (ds.Tables("crmd_opport_conc")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_concDataTable(ds.Tables("crmd_opport_conc")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' PreserveChanges false; MissingSchemaAction.Add lets the merge create the columns
            ' that the empty typed table lacks.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Must follow Merge: before the merge the typed table has no columns, so its column
            ' fields would all be Nothing.
            Me.InitVars
        Else
            ' With ExcludeSchema the schema string is read straight into this instance; InitClass
            ' never ran in this constructor.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data into the tables built above, so it has to come after the
        ' schema steps.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, the same way as in the parameterless constructor.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_opport_conc() As crmd_opport_concDataTable
        Get
            ' Returns the cached field, not a lookup; it is correct only as long as InitVars has
            ' run after the last change to Tables.
            Return Me.tablecrmd_opport_conc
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
    
    ''' <summary>
    ''' Shadows only to change the designer attribute; it returns the base collection unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same as Tables: the base collection is returned, and only the designer visibility differs.
    ''' </summary>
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
        ' The base Clone copies the structure without rows and returns this type, as the cast
        ' relies on. The cached field of the copy is not set yet, so InitVars binds it to the
        ' tables of the copy.
        Dim cln As dsOpportConc0 = CType(MyBase.Clone,dsOpportConc0)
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
        ' The mode is read from the incoming XML itself. IncludeSchema rebuilds through a scratch
        ' DataSet as in the deserializing constructor, except that ReadXml here loads rows as
        ' well, so Merge brings the data along with the schema.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties this instance so the table added below does not clash with the one
            ' InitClass created.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_opport_conc")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_concDataTable(ds.Tables("crmd_opport_conc")))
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
            ' Without a schema in the stream, ReadXml fills the existing structure directly, and
            ' InitVars then refreshes the table and column fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' The writer is left unclosed and the stream is read back directly, so the stream has to
        ' be rewound first.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Without rewinding to 0 the reader would start at the end of what was just written and
        ' find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType of a missing entry yields Nothing. A table under this name that is not the typed
        ' class would make the cast throw InvalidCastException.
        Me.tablecrmd_opport_conc = CType(MyBase.Tables("crmd_opport_conc"),crmd_opport_concDataTable)
        ' Only a table that is present has its column fields refreshed; a Nothing reference is
        ' left as it is.
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_conc) Is Nothing) Then
                Me.tablecrmd_opport_conc.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' The name, prefix and namespace set here are what WriteXmlSchema and
        ' GetTypedDataSetSchema emit.
        Me.DataSetName = "dsOpportConc0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsOpportConc0.xsd"
        ' EnforceConstraints True makes the unique key on id_opport_conc and the non-null columns
        ' apply as rows are added or edited.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The field and the collection entry are the same object, so the property and
        ' Tables("crmd_opport_conc") agree from the start.
        Me.tablecrmd_opport_conc = New crmd_opport_concDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_conc)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_conc() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only Remove triggers a refresh. Add and Refresh changes leave the cached field as it is,
        ' and the code paths that add tables call InitVars themselves.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsOpportConc0 = New dsOpportConc0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Handler signature for the four typed row events of the table; it receives the typed row and
    ''' the DataRowAction.
    ''' </summary>
    Public Delegate Sub crmd_opport_concRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_opport_concRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_opport_concDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields: InitClass sets them for new tables, and InitVars re-reads them by name
        ''' after cloning, deserialization or merge. Every row accessor goes through them.
        ''' </summary>
        Private columnid_opport_conc As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnid_opport As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnobjet_conc As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnid_niv_concur As Global.System.Data.DataColumn
        
        Private columnmemo_conc As Global.System.Data.DataColumn
        
        Private columnmontant_eval As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The table name is set before InitClass so the columns are added to a table that
            ' already carries its final name.
            Me.TableName = "crmd_opport_conc"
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
            ' Locales are compared by their string names, not by reference.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the stream, so only the cached column
            ' fields need rebinding.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opport_concColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport_conc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property objet_concColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet_conc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_niv_concurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_niv_concur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_concColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_conc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montant_evalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant_eval
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts everything in Rows, including rows marked Deleted that have not yet been
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_opport_concRow
            Get
                ' An index outside 0 to Count minus 1 throws from Rows. The cast succeeds because
                ' NewRowFromBuilder makes every row in this table the typed class.
                Return CType(Me.Rows(index),crmd_opport_concRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised by the OnRow overrides below, each after the base event
        ''' and only when a handler is attached.
        ''' </summary>
        Public Event crmd_opport_concRowChanging As crmd_opport_concRowChangeEventHandler
        
        Public Event crmd_opport_concRowChanged As crmd_opport_concRowChangeEventHandler
        
        Public Event crmd_opport_concRowDeleting As crmd_opport_concRowChangeEventHandler
        
        Public Event crmd_opport_concRowDeleted As crmd_opport_concRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_opport_concRow(ByVal row As crmd_opport_concRow)
            ' The row must come from Newcrmd_opport_concRow on this table and must not already be
            ' in Rows; it is then subject to the unique key and the non-null rules.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_opport_concRow(ByVal id_opport_conc As Integer, ByVal id_env As Byte, ByVal id_opport As Integer, ByVal annule As Boolean, ByVal objet_conc As String, ByVal id_societe As Integer, ByVal id_contact As Integer, ByVal id_niv_concur As Byte, ByVal memo_conc As String, ByVal montant_eval As Integer) As crmd_opport_concRow
            Dim rowcrmd_opport_concRow As crmd_opport_concRow = CType(Me.NewRow,crmd_opport_concRow)
            ' ItemArray assigns by position, so this order must match the order of the Columns.Add
            ' calls in InitClass.
            Dim columnValuesArray() As Object = New Object() {id_opport_conc, id_env, id_opport, annule, objet_conc, id_societe, id_contact, id_niv_concur, memo_conc, montant_eval}
            rowcrmd_opport_concRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_opport_concRow)
            Return rowcrmd_opport_concRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_opport_conc(ByVal id_opport_conc As Integer) As crmd_opport_concRow
            ' Rows.Find searches the primary key set by the constraint in InitClass and returns
            ' Nothing when no row has that id.
            Return CType(Me.Rows.Find(New Object() {id_opport_conc}),crmd_opport_concRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows, so For Each over the table yields each row as Object, deleted ones
            ' included.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The copy comes from the base Clone, which creates it through CreateInstance and so
            ' returns this type; InitVars binds its column fields.
            Dim cln As crmd_opport_concDataTable = CType(MyBase.Clone,crmd_opport_concDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes base copying produce this typed table rather than a plain DataTable.
            Return New crmd_opport_concDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_opport_conc = MyBase.Columns("id_opport_conc")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnobjet_conc = MyBase.Columns("objet_conc")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnid_niv_concur = MyBase.Columns("id_niv_concur")
            Me.columnmemo_conc = MyBase.Columns("memo_conc")
            Me.columnmontant_eval = MyBase.Columns("montant_eval")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Each DataColumn is created with no expression and mapped as an XML element. The
            ' order of the Add calls fixes the positions that Addcrmd_opport_concRow relies on.
            Me.columnid_opport_conc = New Global.System.Data.DataColumn("id_opport_conc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport_conc)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnobjet_conc = New Global.System.Data.DataColumn("objet_conc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet_conc)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnid_niv_concur = New Global.System.Data.DataColumn("id_niv_concur", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_niv_concur)
            Me.columnmemo_conc = New Global.System.Data.DataColumn("memo_conc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_conc)
            Me.columnmontant_eval = New Global.System.Data.DataColumn("montant_eval", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_eval)
            ' The constraint's final argument, True, makes id_opport_conc the primary key as well,
            ' which FindByid_opport_conc needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsOpportConc0Key1", New Global.System.Data.DataColumn() {Me.columnid_opport_conc}, true))
            ' Seven columns reject DBNull. objet_conc, memo_conc and montant_eval stay nullable,
            ' which is why only those three have Is/Set Null helpers and wrapped getters on the
            ' row.
            Me.columnid_opport_conc.AllowDBNull = false
            ' Unique repeats what the key constraint already enforces for this column.
            Me.columnid_opport_conc.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnid_opport.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_contact.AllowDBNull = false
            Me.columnid_niv_concur.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_opport_concRow() As crmd_opport_concRow
            ' The row is detached and not counted. Columns without a value hold DBNull, so the
            ' seven non-null columns must be set before the row is added, or the add throws
            ' NoNullAllowedException.
            Return CType(Me.NewRow,crmd_opport_concRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, so every row in this table is the typed class; the casts
            ' in Item and in the event overrides depend on that.
            Return New crmd_opport_concRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_opport_concRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base event is raised first. The typed event is raised only when a handler is
            ' attached, checked through the implicit backing field of the event.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_opport_concRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_concRowChanged(Me, New crmd_opport_concRowChangeEvent(CType(e.Row,crmd_opport_concRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same pattern before a change, so a typed handler can still throw to stop the change.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_opport_concRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_concRowChanging(Me, New crmd_opport_concRowChangeEvent(CType(e.Row,crmd_opport_concRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after deletion; the row is then in the Deleted state.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_opport_concRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_concRowDeleted(Me, New crmd_opport_concRowChangeEvent(CType(e.Row,crmd_opport_concRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion, while the row values are still readable.
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_opport_concRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_concRowDeleting(Me, New crmd_opport_concRowChangeEvent(CType(e.Row,crmd_opport_concRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_opport_concRow(ByVal row As crmd_opport_concRow)
            ' Rows.Remove removes the row from the collection entirely instead of marking it
            ' Deleted, so no deletion is left to apply to a data source.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsOpportConc0 = New dsOpportConc0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is the way XmlSchemaAny expresses an unbounded maxOccurs.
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
            attribute2.FixedValue = "crmd_opport_concDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        ''' <summary>
        ''' Tags every column with an id_column entry in its ExtendedProperties. Nothing in the
        ''' class calls it, so new tables have no such entry until it is called. A second call on
        ''' the same table throws ArgumentException, because the key already exists.
        ''' </summary>
        Public Sub IdentifyColumns()

            With Me
                ' id_opport_conc and id_env both get 0, annule gets 200, and the other columns get
                ' 1 through 7 in declaration order.
                .Columns("id_opport_conc").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("id_opport").ExtendedProperties.Add("id_column", 1)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("objet_conc").ExtendedProperties.Add("id_column", 2)
                .Columns("id_societe").ExtendedProperties.Add("id_column", 3)
                .Columns("id_contact").ExtendedProperties.Add("id_column", 4)
                .Columns("id_niv_concur").ExtendedProperties.Add("id_column", 5)
                .Columns("memo_conc").ExtendedProperties.Add("id_column", 6)
                .Columns("montant_eval").ExtendedProperties.Add("id_column", 7)
            End With

        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_concRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table, cast once in the constructor; every property reads its column field
        ''' through it.
        ''' </summary>
        Private tablecrmd_opport_conc As crmd_opport_concDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows are created only through NewRowFromBuilder of the typed
            ' table.
            Me.tablecrmd_opport_conc = CType(Me.Table,crmd_opport_concDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport_conc() As Integer
            Get
                ' Value-type columns are cast directly. A new row whose id_opport_conc was never
                ' set holds DBNull, and reading it throws InvalidCastException without the
                ' StrongTypingException wrapper.
                Return CType(Me(Me.tablecrmd_opport_conc.id_opport_concColumn),Integer)
            End Get
            Set
                ' Writing through the indexer raises the change events and applies the
                ' constraints; setting an id that another attached row already has throws
                ' ConstraintException.
                Me(Me.tablecrmd_opport_conc.id_opport_concColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                ' Byte cast; a non-null column, so a stored row always has a value here.
                Return CType(Me(Me.tablecrmd_opport_conc.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_conc.id_opportColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' Non-null Boolean column; reading an unset value on a new row fails the cast as
                ' described for id_opport_conc.
                Return CType(Me(Me.tablecrmd_opport_conc.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet_conc() As String
            Get
                ' A DBNull value makes the cast fail, and the catch rethrows it as
                ' StrongTypingException with the original as inner exception. Callers test
                ' Isobjet_concNull first.
                Try 
                    Return CType(Me(Me.tablecrmd_opport_conc.objet_concColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'objet_conc' dans la table 'crmd_opport_conc' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.objet_concColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                ' Non-null Integer column, read like id_opport_conc.
                Return CType(Me(Me.tablecrmd_opport_conc.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_conc.id_contactColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.id_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_niv_concur() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_conc.id_niv_concurColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.id_niv_concurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_conc() As String
            Get
                Try 
                    ' Same guard as objet_conc: DBNull surfaces as StrongTypingException.
                    Return CType(Me(Me.tablecrmd_opport_conc.memo_concColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_conc' dans la table 'crmd_opport_conc' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.memo_concColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_eval() As Integer
            Get
                Try 
                    ' The only nullable Integer column, so unlike the other Integer properties it
                    ' wraps the failed cast.
                    Return CType(Me(Me.tablecrmd_opport_conc.montant_evalColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'montant_eval' dans la table 'crmd_opport_conc' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_conc.montant_evalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isobjet_concNull() As Boolean
            ' IsNull checks the current value in the column, so true means the column holds
            ' DBNull.
            Return Me.IsNull(Me.tablecrmd_opport_conc.objet_concColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setobjet_concNull()
            ' Convert.DBNull is the DBNull value. Assigning it goes through the indexer, so the
            ' change events fire.
            Me(Me.tablecrmd_opport_conc.objet_concColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_concNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_conc.memo_concColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_concNull()
            ' Clears memo_conc the same way; Ismemo_concNull then returns True.
            Me(Me.tablecrmd_opport_conc.memo_concColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismontant_evalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_conc.montant_evalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmontant_evalNull()
            ' After this call the montant_eval getter throws until an Integer is assigned again.
            Me(Me.tablecrmd_opport_conc.montant_evalColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_concRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are fixed in the constructor; the class exposes them read-only.
        ''' </summary>
        Private eventRow As crmd_opport_concRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_opport_concRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the typed row passed by the table's OnRow overrides together with the
            ' DataRowAction that the base event reported.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_opport_concRow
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
