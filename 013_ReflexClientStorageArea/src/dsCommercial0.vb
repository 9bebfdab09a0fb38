'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsCommercial0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsCommercial0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed reference to the single table, set by InitClass and re-read by InitVars after
    ''' deserialization, cloning, XML reads and table removal; it is Nothing whenever no table named
    ''' crmp_commercial is in the set.
    ''' </summary>
    Private tablecrmp_commercial As crmp_commercialDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property; it starts as
    ''' IncludeSchema, and Clone copies it by hand because the value lives in this class's own
    ''' field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass so that the name, namespace, constraint and
        ' table setup are applied as one initialization.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table, and SchemaChanged acts
        ' only on Remove, so building the fixed schema never triggers a rebind.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false tells the base class not to rebuild the schema from the serialization
        ' info, so this constructor does that work itself below.
        MyBase.New(info, context, false)
        ' In binary serialization the base class has already restored the tables, so
        ' InitVars(false) only re-binds the table field; the table's own deserialization
        ' constructor has already bound its column fields.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as XML text under the "XmlSchema" key and is needed by both branches
        ' below.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the schema is loaded into a scratch DataSet first, so the typed table
        ' can be put in place before Merge copies the remaining schema into it.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmp_commercial")) Is Nothing) Then
                ' The copy constructor copies only table-level settings, not columns, so the typed
                ' table starts empty and gets its columns from the Merge on the next lines.
                MyBase.Tables.Add(New crmp_commercialDataTable(ds.Tables("crmp_commercial")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' Set-level settings are copied from the scratch set before Merge, so the merged
            ' content is checked under the same case, locale and constraint rules as the source.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge create the columns the empty typed table lacks,
            ' plus any other tables in the schema; the false argument means changes are not
            ' preserved.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' After Merge the columns finally exist, so this InitVars (with initTable True) binds
            ' both the table field and its column fields.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, and the schema-change handlers are
        ' attached last, so loading cannot trigger a rebind.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_commercial() As crmp_commercialDataTable
        Get
            ' Can return Nothing if the table was removed or the deserialized schema did not
            ' contain it.
            Return Me.tablecrmp_commercial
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
        ' The cast holds because the base Clone produces an instance of the runtime type; InitVars
        ' then points the clone's fields at its own table and columns instead of leaving them
        ' stale.
        Dim cln As dsCommercial0 = CType(MyBase.Clone,dsCommercial0)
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
        ' This path serves XML serialization; Reset empties the set first, which clears the table
        ' field through SchemaChanged until InitVars runs at the end of this branch.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_commercial")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_commercialDataTable(ds.Tables("crmp_commercial")))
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
            ' Without an inline schema, the XML is read straight into this set against its current
            ' schema, and the fields are re-bound afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing, otherwise the reader would start at the end
        ' and find no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by name: a missing table gives Nothing, but a table with that name that is
        ' not the typed class would make this CType throw InvalidCastException.
        Me.tablecrmp_commercial = CType(MyBase.Tables("crmp_commercial"),crmp_commercialDataTable)
        ' initTable is False only when the table has already bound its own columns during
        ' deserialization.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_commercial) Is Nothing) Then
                Me.tablecrmp_commercial.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Fixed schema: the set name and namespace used in XML, constraint checking on, and the
        ' inline schema written by default.
        Me.DataSetName = "dsCommercial0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsCommercial0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_commercial = New crmp_commercialDataTable
        ' The table is added last, after its columns and key were built in its own constructor, so
        ' the set starts with exactly one fully defined table.
        MyBase.Tables.Add(Me.tablecrmp_commercial)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_commercial() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: after, for example, Tables.Remove("crmp_commercial"), InitVars
        ' finds no table and sets the field to Nothing instead of leaving it pointing at a
        ' detached table.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsCommercial0 = New dsCommercial0
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub crmp_commercialRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_commercialRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_commercialDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set by InitClass for a new table and re-read by InitVars after cloning
        ''' or deserialization; the typed row properties read through them.
        ''' </summary>
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_commercial As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        Private columncod_erp As Global.System.Data.DataColumn
        
        Private columnid_equipecom As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' TableName is set before InitClass so the columns and the key constraint are created
            ' on an already named table.
            Me.TableName = "crmp_commercial"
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
            ' Locales are compared by their names rather than as objects.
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
            ' The base constructor restores the columns and rows, then InitVars binds the column
            ' fields to them by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_erpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_equipecomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_equipecom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted that have not yet been
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_commercialRow
            Get
                ' An index outside 0 to Count - 1 throws from the Rows collection; the cast holds
                ' because NewRowFromBuilder builds typed rows.
                Return CType(Me.Rows(index),crmp_commercialRow)
            End Get
        End Property
        
        Public Event crmp_commercialRowChanging As crmp_commercialRowChangeEventHandler
        
        Public Event crmp_commercialRowChanged As crmp_commercialRowChangeEventHandler
        
        Public Event crmp_commercialRowDeleting As crmp_commercialRowChangeEventHandler
        
        Public Event crmp_commercialRowDeleted As crmp_commercialRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_commercialRow(ByVal row As crmp_commercialRow)
            ' The row should come from this table's Newcrmp_commercialRow; a row that already
            ' belongs to another table is rejected by Rows.Add.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_commercialRow(ByVal id_commercial As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_commercial As String, ByVal num_ordre As Integer, ByVal cod_erp As String, ByVal id_equipecom As Integer) As crmp_commercialRow
            Dim rowcrmp_commercialRow As crmp_commercialRow = CType(Me.NewRow,crmp_commercialRow)
            ' The array order must match the column order from InitClass: id_commercial, id_env,
            ' annule, lib_commercial, num_ordre, cod_erp, id_equipecom. For example, (5, 1, False,
            ' "x", 10, Nothing, 3) leaves cod_erp null, while a second row with id_commercial 5
            ' fails in Rows.Add because of the key.
            Dim columnValuesArray() As Object = New Object() {id_commercial, id_env, annule, lib_commercial, num_ordre, cod_erp, id_equipecom}
            rowcrmp_commercialRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_commercialRow)
            Return rowcrmp_commercialRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_commercial(ByVal id_commercial As Integer) As crmp_commercialRow
            Return CType(Me.Rows.Find(New Object() {id_commercial}),crmp_commercialRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates all rows in the collection, typed as crmp_commercialRow but returned as
            ' Object through the non-generic interface.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' As with the set's Clone, the copy's column fields must be re-bound to its own
            ' columns.
            Dim cln As crmp_commercialDataTable = CType(MyBase.Clone,crmp_commercialDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it needs a new instance, for Clone for example, so
            ' the copy is of the typed class.
            Return New crmp_commercialDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Lookups are by name, so a column missing from a deserialized schema leaves its field
            ' Nothing.
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_commercial = MyBase.Columns("lib_commercial")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
            Me.columncod_erp = MyBase.Columns("cod_erp")
            Me.columnid_equipecom = MyBase.Columns("id_equipecom")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Every column uses MappingType.Element, so in XML each value is written as a child
            ' element of the row.
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_commercial = New Global.System.Data.DataColumn("lib_commercial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_commercial)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.columncod_erp = New Global.System.Data.DataColumn("cod_erp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_erp)
            Me.columnid_equipecom = New Global.System.Data.DataColumn("id_equipecom", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_equipecom)
            ' The final True makes this unique constraint the table's primary key, which
            ' FindByid_commercial and the duplicate check in Rows.Add rely on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsCommercial0Key1", New Global.System.Data.DataColumn() {Me.columnid_commercial}, true))
            ' Every column except cod_erp is non-nullable; that is why only cod_erp has the Is/Set
            ' null pair and a guarded getter in the row class.
            Me.columnid_commercial.AllowDBNull = false
            Me.columnid_commercial.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_commercial.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
            Me.columnid_equipecom.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_commercialRow() As crmp_commercialRow
            Return CType(Me.NewRow,crmp_commercialRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, so every row of this table is a crmp_commercialRow and
            ' the casts in Item and Newcrmp_commercialRow hold.
            Return New crmp_commercialRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row type to use when it builds row arrays for this table.
            Return GetType(crmp_commercialRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so generic RowChanged listeners fire before the typed
            ' event.
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_commercialRowChanged(Me, New crmp_commercialRowChangeEvent(CType(e.Row,crmp_commercialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same order for the changing notification: base event first, then the typed
            ' crmp_commercialRowChanging.
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_commercialRowChanging(Me, New crmp_commercialRowChangeEvent(CType(e.Row,crmp_commercialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after deletion, when the row is in the Deleted state, so handlers cannot read
            ' its current values through the typed properties.
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_commercialRowDeleted(Me, New crmp_commercialRowChangeEvent(CType(e.Row,crmp_commercialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion, while the row's values are still readable.
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_commercialRowDeleting(Me, New crmp_commercialRowChangeEvent(CType(e.Row,crmp_commercialRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_commercialRow(ByVal row As crmp_commercialRow)
            ' Unlike calling Delete on the row, Rows.Remove takes the row out of the table
            ' completely, leaving no Deleted row behind for later change processing.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsCommercial0 = New dsCommercial0
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmp_commercialDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_commercialRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached at construction so every property can reach its column
        ''' fields without a cast.
        ''' </summary>
        Private tablecrmp_commercial As crmp_commercialDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast holds because rows are only built through NewRowFromBuilder of
            ' crmp_commercialDataTable.
            Me.tablecrmp_commercial = CType(Me.Table,crmp_commercialDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                ' Non-nullable columns are read with a plain CType; on a fresh row whose value was
                ' never set, the stored DBNull makes this throw InvalidCastException.
                Return CType(Me(Me.tablecrmp_commercial.id_commercialColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_commercial.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmp_commercial.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_commercial.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_commercial.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_commercial.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_commercial() As String
            Get
                ' lib_commercial disallows DBNull, so unlike cod_erp its getter has no guard.
                Return CType(Me(Me.tablecrmp_commercial.lib_commercialColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_commercial.lib_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Return CType(Me(Me.tablecrmp_commercial.num_ordreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_commercial.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_erp() As String
            Get
                ' cod_erp can be DBNull, and converting DBNull to String throws
                ' InvalidCastException, so the getter catches it.
                Try 
                    Return CType(Me(Me.tablecrmp_commercial.cod_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The cast failure is rethrown as StrongTypingException with a message saying
                    ' the column is DBNull; callers should test Iscod_erpNull before reading.
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_erp' dans la table 'crmp_commercial' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_commercial.cod_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_equipecom() As Integer
            Get
                Return CType(Me(Me.tablecrmp_commercial.id_equipecomColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_commercial.id_equipecomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_erpNull() As Boolean
            ' Checks the stored value against the column, so it is the safe test before reading
            ' cod_erp.
            Return Me.IsNull(Me.tablecrmp_commercial.cod_erpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_erpNull()
            ' The only way this row class offers to store a null in cod_erp, since the column
            ' allows DBNull while the String property does not express it.
            Me(Me.tablecrmp_commercial.cod_erpColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_commercialRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row involved in the change; during a Deleted event the row is already deleted, so
        ''' its typed properties cannot be read.
        ''' </summary>
        Private eventRow As crmp_commercialRow
        
        ''' <summary>
        ''' What happened to the row, such as Add, Change or Delete, taken from the base
        ''' DataRowChangeEventArgs.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_commercialRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Both values are captured once when the table raises the event and are exposed
            ' read-only below.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_commercialRow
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
