' Keeps the rows of one table, crmp_scenario_det, in memory as a DataSet subclass, with typed
' table, row and event-argument classes nested inside it. A plain construction builds the table
' and its six columns through InitClass. Binary or XML deserialization instead rebuilds the schema
' and then calls InitVars, which looks the table up by name and has it look its columns up by
' name. Rows are created through the table's NewRowFromBuilder, so each row it makes is a
' crmp_scenario_detRow whose properties read and write cells through the table's cached columns.
' Base row change and delete notifications are raised again as typed events, and the cached table
' and column fields must be refreshed with InitVars whenever Clone, deserialization or a table
' removal replaces the underlying objects.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsScenarioDet1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsScenarioDet1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the single typed table. InitClass sets it, and InitVars reads it again
    ''' by name, so it becomes Nothing when the table is removed or a deserialized schema lacks it.
    ''' </summary>
    Private tablecrmp_scenario_det As crmp_scenario_detDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, so the full schema is written with the data unless a caller changes
    ''' it through the overridden SchemaSerializationMode property.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the setup, so the table that InitClass adds is registered
        ' as part of one initialization.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass, so adding the table during setup never
        ' reaches SchemaChanged. From here on, removing a table or relation rebinds the cached
        ' field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false stops the base constructor from building the schema. The branches below
        ' decide how it is rebuilt.
        MyBase.New(info, context, false)
        ' In the binary format the base has already restored the tables. The typed table's own
        ' deserialization constructor has called its InitVars, so only this set's table field is
        ' rebound, and InitVars(false) skips the column rebinding.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML format the schema arrives as a string stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema is read into a scratch DataSet first. A typed table is
        ' created from the scratch table, the set-level settings are copied, and Merge with
        ' MissingSchemaAction.Add brings over the columns and any other schema objects.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no table of this name, no typed table is added, and the cached
            ' field stays Nothing after InitVars.
            If (Not (ds.Tables("crmp_scenario_det")) Is Nothing) Then
                ' The copy constructor copies only the table's name and settings, not its columns.
                ' The columns come from the Merge call further down.
                MyBase.Tables.Add(New crmp_scenario_detDataTable(ds.Tables("crmp_scenario_det")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars must come after Merge, because the typed table has no columns to bind until
            ' the merge adds them.
            Me.InitVars
        Else
            ' With ExcludeSchema the schema string is read directly into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' The row data is loaded only after the schema is in place, so the values have columns to
        ' land in.
        Me.GetSerializationData(info, context)
        ' The handler is attached last, so the table additions above do not go through
        ' SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_scenario_det() As crmp_scenario_detDataTable
        Get
            ' Returns the cached field, which is Nothing when the set holds no table of this name.
            Return Me.tablecrmp_scenario_det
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
            ' Shadows the base property with the same collection and adds only the Hidden designer
            ' attribute.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Shadows the base property in the same way as Tables: it returns the base relations
            ' collection with the Hidden designer attribute.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Rebuilds this set's fixed schema through InitClass when the base DataSet asks the
        ' derived set to initialize itself.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies the schema into a new instance of this type. The clone's cached
        ' table field still has to be rebound, and the mode is copied so the clone does not keep
        ' the default that its own construction set.
        Dim cln As dsScenarioDet1 = CType(MyBase.Clone,dsScenarioDet1)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps the designer from persisting the Tables collection, which
        ' InitClass rebuilds anyway.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning false keeps the designer from persisting the Relations collection. This set
        ' defines no relations of its own.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Follows the same steps as the XML path of the deserialization constructor, but reads
        ' from an XmlReader. Reset clears the existing tables first, so adding the typed table
        ' again does not clash with a table of the same name.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml loads both the schema and the rows into the scratch set. Merge then copies
            ' the rows into this instance along with any schema it lacks.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_scenario_det")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_scenario_detDataTable(ds.Tables("crmp_scenario_det")))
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
            ' Without an included schema, the XML is read straight into this instance, and
            ' InitVars then rebinds the table and its columns.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this set's schema into a memory stream and parses it back as an XmlSchema object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream to position 0. Without this the reader would start at the end of the
        ' written data and find nothing to read.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' Rebinds both the table field and the table's own column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. A table of this name that is not the typed class makes the
        ' cast throw, and a missing table yields Nothing.
        Me.tablecrmp_scenario_det = CType(MyBase.Tables("crmp_scenario_det"),crmp_scenario_detDataTable)
        ' Callers pass false when the table has already bound its own columns, as in binary
        ' deserialization.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_scenario_det) Is Nothing) Then
                Me.tablecrmp_scenario_det.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' DataSetName and Namespace appear in the XML output and the schema, and both
        ' schema-provider methods read Namespace from a fresh instance.
        Me.DataSetName = "dsScenarioDet1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsScenarioDet1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table's parameterless constructor defines its columns, so the set holds a complete
        ' table once it is added here.
        Me.tablecrmp_scenario_det = New crmp_scenario_detDataTable()
        MyBase.Tables.Add(Me.tablecrmp_scenario_det)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_scenario_det() As Boolean
        ' Returning false keeps the designer from persisting the table property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals are handled. A removed table leaves the cached field pointing at a
        ' detached table, so it is read again by name and becomes Nothing.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' Creates a fresh instance only to obtain its schema, and adds that schema to the set. It
        ' returns a complex type whose sequence is a single wildcard in this set's namespace, so
        ' XML serialization accepts any element defined by that schema.
        Dim ds As dsScenarioDet1 = New dsScenarioDet1()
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
    ''' Signature shared by the four typed row events. Each receives the table as sender and the
    ''' typed row with its action.
    ''' </summary>
    Public Delegate Sub crmp_scenario_detRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_scenario_detRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_scenario_detDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields are cached so the row properties can index cells without a name
        ''' lookup. InitClass or InitVars sets them.
        ''' </summary>
        Private columnid_scenario_detail As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnid_scenario_vente As Global.System.Data.DataColumn
        
        Private columnid_etape_vente As Global.System.Data.DataColumn
        
        Private columnlib_etape_vente As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The table name is set before InitClass and must match the name that
            ' dsScenarioDet1.InitVars looks up.
            Me.TableName = "crmp_scenario_det"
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
            ' Locales are compared by their string form rather than by reference.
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
            ' The base restores the columns and rows, and InitVars then binds the cached column
            ' fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_scenario_detailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_scenario_detail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_scenario_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_scenario_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Equals Rows.Count, which still includes rows in the Deleted state until
                ' AcceptChanges removes them.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_scenario_detRow
            Get
                ' Casts the row at the given index to the typed class. An index outside 0 to Count
                ' minus 1 throws from Rows.
                Return CType(Me.Rows(index),crmp_scenario_detRow)
            End Get
        End Property
        
        Public Event crmp_scenario_detRowChanging As crmp_scenario_detRowChangeEventHandler
        
        Public Event crmp_scenario_detRowChanged As crmp_scenario_detRowChangeEventHandler
        
        Public Event crmp_scenario_detRowDeleting As crmp_scenario_detRowChangeEventHandler
        
        Public Event crmp_scenario_detRowDeleted As crmp_scenario_detRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_scenario_detRow(ByVal row As crmp_scenario_detRow)
            ' The row must come from this table's NewRow. Adding a duplicate id_scenario_detail
            ' throws because of the primary key.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_scenario_detRow(ByVal id_scenario_detail As Integer, ByVal id_env As Integer, ByVal id_scenario_vente As Integer, ByVal id_etape_vente As Byte, ByVal lib_etape_vente As String, ByVal num_ordre As Integer) As crmp_scenario_detRow
            Dim rowcrmp_scenario_detRow As crmp_scenario_detRow = CType(Me.NewRow,crmp_scenario_detRow)
            ' Values are assigned by position, so their order must match the column order in
            ' InitClass. For example, arguments (5, 1, 12, 3, "x", 2) set id_scenario_detail 5,
            ' id_env 1, id_scenario_vente 12, id_etape_vente 3, lib_etape_vente "x" and num_ordre
            ' 2.
            rowcrmp_scenario_detRow.ItemArray = New Object() {id_scenario_detail, id_env, id_scenario_vente, id_etape_vente, lib_etape_vente, num_ordre}
            Me.Rows.Add(rowcrmp_scenario_detRow)
            Return rowcrmp_scenario_detRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_scenario_detail(ByVal id_scenario_detail As Integer) As crmp_scenario_detRow
            ' Searches the primary key that InitClass sets on id_scenario_detail, and returns
            ' Nothing when no row has that value.
            Return CType(Me.Rows.Find(New Object() {id_scenario_detail}),crmp_scenario_detRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Yields rows untyped, including rows marked Deleted, so callers must cast each row
            ' and may need to check its RowState.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' As with the set's Clone, the copy's column fields must be rebound to its own column
            ' objects.
            Dim cln As crmp_scenario_detDataTable = CType(MyBase.Clone,crmp_scenario_detDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it needs a blank copy of the table, so copies are the
            ' typed class rather than a plain DataTable.
            Return New crmp_scenario_detDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each column is looked up by name. A missing column leaves its field Nothing, and the
            ' matching row property then fails.
            Me.columnid_scenario_detail = MyBase.Columns("id_scenario_detail")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnid_scenario_vente = MyBase.Columns("id_scenario_vente")
            Me.columnid_etape_vente = MyBase.Columns("id_etape_vente")
            Me.columnlib_etape_vente = MyBase.Columns("lib_etape_vente")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Columns are added in the order that Addcrmp_scenario_detRow's ItemArray relies on.
            Me.columnid_scenario_detail = New Global.System.Data.DataColumn("id_scenario_detail", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_scenario_detail)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnid_scenario_vente = New Global.System.Data.DataColumn("id_scenario_vente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_scenario_vente)
            Me.columnid_etape_vente = New Global.System.Data.DataColumn("id_etape_vente", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etape_vente)
            Me.columnlib_etape_vente = New Global.System.Data.DataColumn("lib_etape_vente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etape_vente)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            ' The true argument makes id_scenario_detail the table's primary key, which
            ' FindByid_scenario_detail depends on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsScenarioDet1Key1", New Global.System.Data.DataColumn() {Me.columnid_scenario_detail}, true))
            ' The four id columns reject DBNull. Only lib_etape_vente and num_ordre accept it,
            ' which is why only those two have null helpers and guarded getters.
            Me.columnid_scenario_detail.AllowDBNull = false
            Me.columnid_scenario_detail.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnid_scenario_vente.AllowDBNull = false
            Me.columnid_etape_vente.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_scenario_detRow() As crmp_scenario_detRow
            ' The new row is detached and becomes part of the table only after it is added with
            ' Addcrmp_scenario_detRow.
            Return CType(Me.NewRow,crmp_scenario_detRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' This override makes every row the table builds a crmp_scenario_detRow, so the casts
            ' in the indexer and the event raisers succeed.
            Return New crmp_scenario_detRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the typed row class as this table's row type.
            Return GetType(crmp_scenario_detRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call runs first, so subscribers to the untyped RowChanged event are
            ' notified before subscribers to the typed event.
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_scenario_detRowChanged(Me, New crmp_scenario_detRowChangeEvent(CType(e.Row,crmp_scenario_detRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' Raised before the change is committed, after the base RowChanging event.
            RaiseEvent crmp_scenario_detRowChanging(Me, New crmp_scenario_detRowChangeEvent(CType(e.Row,crmp_scenario_detRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' Raised after the base RowDeleted event, with a row that is now in the Deleted state.
            RaiseEvent crmp_scenario_detRowDeleted(Me, New crmp_scenario_detRowChangeEvent(CType(e.Row,crmp_scenario_detRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' Raised before the delete, after the base RowDeleting event.
            RaiseEvent crmp_scenario_detRowDeleting(Me, New crmp_scenario_detRowChangeEvent(CType(e.Row,crmp_scenario_detRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_scenario_detRow(ByVal row As crmp_scenario_detRow)
            ' Rows.Remove takes the row out of the collection at once instead of marking it
            ' Deleted, so no pending delete remains for it.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The returned type holds any number of elements from the XML Schema namespace, then
            ' one required diffgram element. Its two fixed attributes record the set's namespace
            ' and this table's type name.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsScenarioDet1 = New dsScenarioDet1()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue as MaxOccurs means the wildcard is unbounded.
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
            attribute2.FixedValue = "crmp_scenario_detDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_scenario_detRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached once at construction so each property reaches its column
        ''' directly.
        ''' </summary>
        Private tablecrmp_scenario_det As crmp_scenario_detDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows are built only through the typed table's
            ' NewRowFromBuilder.
            Me.tablecrmp_scenario_det = CType(Me.Table,crmp_scenario_detDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_scenario_detail() As Integer
            Get
                ' No guard is needed because the column rejects DBNull once the row is in the
                ' table. On a new row that is still unfilled, the cast of DBNull throws
                ' InvalidCastException.
                Return CType(Me(Me.tablecrmp_scenario_det.id_scenario_detailColumn),Integer)
            End Get
            Set
                ' On a row in the table, this raises the change events, and a duplicate value
                ' violates the primary key.
                Me(Me.tablecrmp_scenario_det.id_scenario_detailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Integer
            Get
                Return CType(Me(Me.tablecrmp_scenario_det.id_envColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_scenario_det.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_scenario_vente() As Integer
            Get
                Return CType(Me(Me.tablecrmp_scenario_det.id_scenario_venteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_scenario_det.id_scenario_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etape_vente() As Byte
            Get
                ' The column is Byte, so valid values run from 0 to 255.
                Return CType(Me(Me.tablecrmp_scenario_det.id_etape_venteColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_scenario_det.id_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etape_vente() As String
            Get
                ' A DBNull cell makes the cast throw InvalidCastException, which is wrapped in
                ' StrongTypingException with a message saying the column is DBNull. Callers can
                ' check Islib_etape_venteNull first to avoid this.
                Try 
                    Return CType(Me(Me.tablecrmp_scenario_det.lib_etape_venteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_etape_vente' dans la table 'crmp_scenario_det' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_scenario_det.lib_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Try 
                    ' The same guard as lib_etape_vente: a DBNull cell turns into
                    ' StrongTypingException, and Isnum_ordreNull avoids it.
                    Return CType(Me(Me.tablecrmp_scenario_det.num_ordreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_ordre' dans la table 'crmp_scenario_det' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_scenario_det.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_etape_venteNull() As Boolean
            ' Checks the cell through the cached column, so this works whatever order the columns
            ' are in.
            Return Me.IsNull(Me.tablecrmp_scenario_det.lib_etape_venteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_etape_venteNull()
            ' Assigning DBNull is allowed here because this column accepts nulls.
            Me(Me.tablecrmp_scenario_det.lib_etape_venteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnum_ordreNull() As Boolean
            ' Returns True when num_ordre holds DBNull, which is the case in which the num_ordre
            ' getter throws.
            Return Me.IsNull(Me.tablecrmp_scenario_det.num_ordreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnum_ordreNull()
            ' Clears num_ordre to DBNull, which this column allows.
            Me(Me.tablecrmp_scenario_det.num_ordreColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_scenario_detRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are set once in the constructor and exposed only through read-only
        ''' properties.
        ''' </summary>
        Private eventRow As crmp_scenario_detRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_scenario_detRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the typed row that the table cast from the base event arguments.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_scenario_detRow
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
