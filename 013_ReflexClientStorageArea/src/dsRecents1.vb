' Keeps an in-memory table of recent entries, each keyed by the pair id_table and id_recent and
' carrying two text columns and a date, inside a DataSet subclass that can be built new, cloned,
' or rebuilt from binary or XML serialization. On a new instance, InitClass builds the single
' table with its columns and key. Every path that instead creates the table by name
' (deserialization, cloning, XML reading, table removal) must be followed by InitVars, which
' re-links the cached table and column fields. The table type makes typed rows through
' NewRowFromBuilder and re-raises each base row event as a typed event carrying the row and
' action. Rows read their values through the column fields of the table they captured when built.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsRecents1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsRecents1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the single table. InitClass sets it on a new instance, and
    ''' InitVars refreshes it by looking up "crmc_recents" in Tables, so it becomes Nothing whenever
    ''' no table of that name is present.
    ''' </summary>
    Private tablecrmc_recents As crmc_recentsDataTable
    
    ''' <summary>
    ''' Starts at IncludeSchema; InitClass sets the same value again, and Clone copies it onto the
    ''' copy.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' The table and its key constraint are added between BeginInit and EndInit, so the setup
        ' runs as one initialization block.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table, so that first Add
        ' never reaches it; SchemaChanged acts only on removals in any case.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False keeps the base constructor from building the schema out of info; the XML
        ' branch below builds it instead.
        MyBase.New(info, context, false)
        ' Binary branch: the base constructor has already restored the tables, so only the cached
        ' table reference is re-fetched here; InitVars(False) leaves that table's column fields
        ' untouched.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML branch: the schema text saved under the "XmlSchema" key is read back as a string.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first loaded into a plain DataSet, and the typed table
        ' is made from it through the copying constructor, so Tables holds the
        ' crmc_recentsDataTable type and not a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmc_recents")) Is Nothing) Then
                MyBase.Tables.Add(New crmc_recentsDataTable(ds.Tables("crmc_recents")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The copying constructor adds no columns, so this Merge (MissingSchemaAction.Add,
            ' changes not preserved) supplies the typed table's columns and constraints, plus any
            ' other tables found in the loaded schema.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The full InitVars re-links the table field and also the column fields, which stay
            ' Nothing until Merge has supplied the columns.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is restored from info only after the schema is in place, so the values land in
        ' existing columns.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmc_recents() As crmc_recentsDataTable
        Get
            ' Returns Nothing once the table has been removed, because SchemaChanged then
            ' refreshes the field by name and finds nothing.
            Return Me.tablecrmc_recents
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
            ' Only stores the value; Clone passes it on to the copy.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadowed only to hide it from designer serialization. It returns the base collection, so
    ''' adding or removing tables still raises the CollectionChanged event that SchemaChanged
    ''' listens to.
    ''' </summary>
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
        ' The base clone copies the schema into a new dsRecents1, and InitVars then points the
        ' copy's cached fields, by table and column name, at the copy's own objects.
        Dim cln As dsRecents1 = CType(MyBase.Clone,dsRecents1)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False here and in ShouldSerializeRelations stops the designer from writing
        ' these collections; the table is exposed through the crmc_recents property instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' With IncludeSchema, the XML carries both schema and rows. It is read into a plain
        ' DataSet and then rebuilt here the same way as in the serialization constructor.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing table first, so the table built below does not clash with
            ' it by name. The removal fires SchemaChanged, which leaves the cached field Nothing
            ' until InitVars runs at the end.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmc_recents")) Is Nothing) Then
                MyBase.Tables.Add(New crmc_recentsDataTable(ds.Tables("crmc_recents")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merges columns and rows into the empty typed table, for example a document with
            ' three crmc_recents rows yields three typed rows here.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an included schema, the XML is read against the table and columns already
            ' built by InitClass.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written into memory and parsed back as an XmlSchema. Position must go back
        ' to 0, or the reader starts at the end of the stream and finds nothing.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' Re-links both the table field and its column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by name. If no such table exists, the field becomes Nothing. If the table
        ' found is a plain DataTable, the cast throws InvalidCastException.
        Me.tablecrmc_recents = CType(MyBase.Tables("crmc_recents"),crmc_recentsDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmc_recents) Is Nothing) Then
                ' Column fields are refreshed only when asked for and only when a table was found.
                Me.tablecrmc_recents.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' These identity values are what GetSchemaSerializable writes out and what the
        ' schema-provider methods refer to through ds.Namespace.
        Me.DataSetName = "dsRecents1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsRecents1.xsd"
        ' With constraints enforced, the unique key and the non-null rules set in the table's
        ' InitClass are checked on each row change.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' This is the only place where the dataset creates its table itself, complete with
        ' columns, instead of finding it by name.
        Me.tablecrmc_recents = New crmc_recentsDataTable()
        MyBase.Tables.Add(Me.tablecrmc_recents)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmc_recents() As Boolean
        ' Keeps the designer from persisting the table through this property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals refresh the fields. After a removal, including one done by Reset, InitVars
        ' finds no table by name and sets the field to Nothing. An added table is not picked up
        ' until some path calls InitVars.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the full dataset schema to the set. The returned type is a
        ' sequence holding one any element in the dataset's namespace, so the content is described
        ' by the schema just added.
        Dim ds As dsRecents1 = New dsRecents1()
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
    ''' Signature of the four typed row events; the argument wraps the typed row and the
    ''' DataRowAction.
    ''' </summary>
    Public Delegate Sub crmc_recentsRowChangeEventHandler(ByVal sender As Object, ByVal e As crmc_recentsRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmc_recentsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The five column fields are set by InitClass on a new table, or by InitVars after copying
        ''' or deserialization, and are Nothing until one of them runs. Every typed row property
        ''' reads through them.
        ''' </summary>
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_recent As Global.System.Data.DataColumn
        
        Private columnlib_table As Global.System.Data.DataColumn
        
        Private columnlib_recent As Global.System.Data.DataColumn
        
        Private columndate_consultation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmc_recents"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only where they differ from the
            ' source's dataset. Otherwise the new table keeps its default and follows the dataset
            ' it is added to.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by name, so two separate CultureInfo objects for the same
            ' culture count as equal and nothing is copied.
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
            ' The base constructor restores columns and rows, and InitVars then finds the column
            ' fields by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_recentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_recent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_recentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_recent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_consultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count still includes rows marked Deleted until changes are accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmc_recentsRow
            Get
                ' The cast always holds because NewRowFromBuilder builds every row as
                ' crmc_recentsRow; an index outside 0 to Count - 1 throws from Rows.
                Return CType(Me.Rows(index),crmc_recentsRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the On overrides below, after the base class has
        ''' handled the event.
        ''' </summary>
        Public Event crmc_recentsRowChanging As crmc_recentsRowChangeEventHandler
        
        Public Event crmc_recentsRowChanged As crmc_recentsRowChangeEventHandler
        
        Public Event crmc_recentsRowDeleting As crmc_recentsRowChangeEventHandler
        
        Public Event crmc_recentsRowDeleted As crmc_recentsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmc_recentsRow(ByVal row As crmc_recentsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmc_recentsRow(ByVal id_table As Integer, ByVal id_recent As Integer, ByVal lib_table As String, ByVal lib_recent As String, ByVal date_consultation As Date) As crmc_recentsRow
            Dim rowcrmc_recentsRow As crmc_recentsRow = CType(Me.NewRow,crmc_recentsRow)
            ' The row stays detached while ItemArray is filled, so checks run once, at Rows.Add.
            rowcrmc_recentsRow.ItemArray = New Object() {id_table, id_recent, lib_table, lib_recent, date_consultation}
            Me.Rows.Add(rowcrmc_recentsRow)
            Return rowcrmc_recentsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_tableid_recent(ByVal id_table As Integer, ByVal id_recent As Integer) As crmc_recentsRow
            ' Find uses the primary key set up in InitClass, with the values in key order,
            ' id_table first. For example, FindByid_tableid_recent(3, 7) returns the row with
            ' id_table 3 and id_recent 7, or Nothing when no row matches.
            Return CType(Me.Rows.Find(New Object() {id_table, id_recent}),crmc_recentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows, so For Each yields Object items that must be cast to
            ' crmc_recentsRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmc_recentsDataTable = CType(MyBase.Clone,crmc_recentsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it copies or clones the table, so copies keep the
            ' typed table type.
            Return New crmc_recentsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each lookup is by column name. A missing column leaves its field Nothing, and the
            ' row properties that use it then fail.
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_recent = MyBase.Columns("id_recent")
            Me.columnlib_table = MyBase.Columns("lib_table")
            Me.columnlib_recent = MyBase.Columns("lib_recent")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order in which columns are added here fixes the ItemArray order used by
            ' Addcrmc_recentsRow.
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_recent = New Global.System.Data.DataColumn("id_recent", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_recent)
            Me.columnlib_table = New Global.System.Data.DataColumn("lib_table", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_table)
            Me.columnlib_recent = New Global.System.Data.DataColumn("lib_recent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_recent)
            Me.columndate_consultation = New Global.System.Data.DataColumn("date_consultation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_consultation)
            ' Passing True as the last argument makes the pair (id_table, id_recent) the primary
            ' key. That is what Rows.Find uses, and any row repeating a pair is rejected.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsRecents1Key1", New Global.System.Data.DataColumn() {Me.columnid_table, Me.columnid_recent}, true))
            ' Both key columns refuse DBNull, which is why the row type has no Is...Null or
            ' Set...Null methods for them.
            Me.columnid_table.AllowDBNull = false
            Me.columnid_recent.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmc_recentsRow() As crmc_recentsRow
            Return CType(Me.NewRow,crmc_recentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row the table builds is the typed row, which keeps the casts in Item and in
            ' the event overrides valid.
            Return New crmc_recentsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmc_recentsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Base listeners run first. The backing field is checked so that no event argument is
            ' created when nobody has subscribed.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmc_recentsRowChangedEvent) Is Nothing) Then
                RaiseEvent crmc_recentsRowChanged(Me, New crmc_recentsRowChangeEvent(CType(e.Row,crmc_recentsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same pattern for the changing event, raised before the change is applied.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmc_recentsRowChangingEvent) Is Nothing) Then
                RaiseEvent crmc_recentsRowChanging(Me, New crmc_recentsRowChangeEvent(CType(e.Row,crmc_recentsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmc_recentsRowDeletedEvent) Is Nothing) Then
                ' By this point the row is Deleted, so reading its current values through the
                ' typed getters throws.
                RaiseEvent crmc_recentsRowDeleted(Me, New crmc_recentsRowChangeEvent(CType(e.Row,crmc_recentsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmc_recentsRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmc_recentsRowDeleting(Me, New crmc_recentsRowChangeEvent(CType(e.Row,crmc_recentsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmc_recentsRow(ByVal row As crmc_recentsRow)
            ' Rows.Remove takes the row out of the table at once, unlike DataRow.Delete, which
            ' only marks it Deleted, so the row no longer shows up among the table's changes.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Describes the table for XML serialization as a sequence of schema elements followed
            ' by one diffgram element, with two fixed attributes naming the dataset namespace and
            ' the table type. The full dataset schema is added to the set as well.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsRecents1 = New dsRecents1()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 and MaxOccurs Decimal.MaxValue allow any number of schema elements,
            ' including none; Lax checks them only where a definition is known.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 makes exactly one diffgram element required after the schema elements.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmc_recentsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmc_recentsRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table is captured once, when the row is built, and every property reaches its
        ''' column through it.
        ''' </summary>
        Private tablecrmc_recents As crmc_recentsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the base constructor from the builder, and the cast holds
            ' because only crmc_recentsDataTable builds this row type.
            Me.tablecrmc_recents = CType(Me.Table,crmc_recentsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Integer
            Get
                ' There is no catch here because the column refuses DBNull. A new row not yet
                ' given an id holds DBNull, so this cast throws InvalidCastException directly.
                Return CType(Me(Me.tablecrmc_recents.id_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmc_recents.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_recent() As Integer
            Get
                Return CType(Me(Me.tablecrmc_recents.id_recentColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmc_recents.id_recentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_table() As String
            Get
                Try 
                    ' Casting DBNull to String throws InvalidCastException, which is rethrown as
                    ' StrongTypingException with a message saying the column is DBNull;
                    ' Islib_tableNull lets callers check first.
                    Return CType(Me(Me.tablecrmc_recents.lib_tableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_table' dans la table 'crmc_recents' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmc_recents.lib_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_recent() As String
            Get
                Try 
                    ' Same DBNull handling as lib_table; Islib_recentNull checks beforehand.
                    Return CType(Me(Me.tablecrmc_recents.lib_recentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_recent' dans la table 'crmc_recents' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmc_recents.lib_recentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_consultation() As Date
            Get
                Try 
                    ' DBNull cannot be cast to Date, so a null date surfaces as
                    ' StrongTypingException; Isdate_consultationNull checks beforehand.
                    Return CType(Me(Me.tablecrmc_recents.date_consultationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmc_recents' es"& _
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmc_recents.date_consultationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_tableNull() As Boolean
            ' True when the stored value is DBNull, which is the case on a new row until a value
            ' is set.
            Return Me.IsNull(Me.tablecrmc_recents.lib_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_tableNull()
            ' Storing Convert.DBNull makes the column null; this works because the column allows
            ' DBNull.
            Me(Me.tablecrmc_recents.lib_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_recentNull() As Boolean
            Return Me.IsNull(Me.tablecrmc_recents.lib_recentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_recentNull()
            ' Same as Setlib_tableNull for the lib_recent column.
            Me(Me.tablecrmc_recents.lib_recentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_consultationNull() As Boolean
            Return Me.IsNull(Me.tablecrmc_recents.date_consultationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_consultationNull()
            ' After this, the date_consultation getter throws StrongTypingException until a date
            ' is stored again.
            Me(Me.tablecrmc_recents.date_consultationColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmc_recentsRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set once in the constructor and only read afterwards.
        ''' </summary>
        Private eventRow As crmc_recentsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmc_recentsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmc_recentsRow
            Get
                ' For a deleted event, reading this row's current values throws, because the row
                ' is already Deleted.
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
