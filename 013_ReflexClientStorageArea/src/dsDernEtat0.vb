'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsDernEtat0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsDernEtat0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmp_dern_etat As crmp_dern_etatDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket InitClass, so the table, its columns and its key
        ' constraint are set up as one initialization batch before the instance is used.
        Me.BeginInit
        Me.InitClass
        ' The handlers are attached only after InitClass has added the table, so that first Add
        ' never reaches SchemaChanged. From then on, removing any table or relation rebinds the
        ' cached table field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false stops the base constructor from building the schema itself. The branches
        ' below decide how schema and rows are restored from the serialization info.
        MyBase.New(info, context, false)
        ' Binary payloads have already rebuilt the tables through the base class, so only the
        ' cached field needs binding. InitVars(false) skips the column rebinding because the typed
        ' table's own serialization constructor already calls its InitVars.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as an XML string stored under the "XmlSchema" key. Both branches
        ' below parse it before any row data is read.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is parsed into a scratch DataSet and the known table is
        ' re-created as crmp_dern_etatDataTable. This means rows materialize later as
        ' crmp_dern_etatRow instead of plain DataRow.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the payload has no table of that name, nothing typed is added and the cached
            ' field ends up Nothing after InitVars.
            If (Not (ds.Tables("crmp_dern_etat")) Is Nothing) Then
                ' The copy constructor transfers only table-level settings and creates no columns.
                ' The columns come in through the Merge below.
                MyBase.Tables.Add(New crmp_dern_etatDataTable(ds.Tables("crmp_dern_etat")))
            End If
            ' Dataset-level settings are copied before merging, so the merge runs under the
            ' sender's locale, case sensitivity and constraint enforcement.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets the merge add the scratch copy's columns to the
            ' still-empty typed table, and add any other tables it holds. Passing false means
            ' incoming values are not held back in favour of existing changes.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Rebinds the cached table and all six column fields now that the columns exist.
            Me.InitVars
        Else
            ' In the other mode, the schema string is applied directly to this instance instead of
            ' being rebuilt through a scratch copy.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is read only after the schema is in place, because the rows need existing
        ' columns to land in.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last so the table additions made above do not trigger
        ' SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_dern_etat() As crmp_dern_etatDataTable
        Get
            ' Returns the cached field rather than looking the table up by name. It reflects the
            ' most recent InitClass or InitVars, and is Nothing if the table is absent.
            Return Me.tablecrmp_dern_etat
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
            ' Clone copies this value to the new instance. Both deserialization paths consult the
            ' mode that was serialized with the payload rather than this field.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadows the base property only to mark it Hidden for designer serialization. It
            ' returns the same collection the base exposes.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Same as Tables: the base Relations collection, hidden from designer serialization.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Called by the base class when a derived instance must re-create its typed structure. It
        ' rebuilds the table exactly as the public constructor does, but does not attach the
        ' schema-change handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' After the base copy, InitVars points the clone's cached table and column fields at the
        ' clone's own table, found by name.
        Dim cln As dsDernEtat0 = CType(MyBase.Clone,dsDernEtat0)
        cln.InitVars
        ' The mode is held in a private field here, so it is copied to the clone explicitly.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps the designer from writing out the Tables collection; the structure
        ' comes from InitClass instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning false likewise keeps the Relations collection out of designer serialization.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Reads XML handed over by XmlSerializer. With IncludeSchema it follows the same
        ' rebuild-and-merge path as the serialization constructor, but here schema and data come
        ' together from one document.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the table that InitClass created, so the typed table added next does
            ' not collide with it by name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_dern_etat")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_dern_etatDataTable(ds.Tables("crmp_dern_etat")))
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
            ' Otherwise the XML is read straight into this instance with its existing typed table,
            ' and the fields are rebound afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Writes this instance's schema to memory and parses it back as an XmlSchema object.
        ' Rewinding the stream to position 0 is required because the writer leaves it positioned
        ' at the end.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The default overload also rebinds the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. CType yields Nothing when the table is absent, and throws
        ' InvalidCastException when a plain DataTable of that name exists.
        Me.tablecrmp_dern_etat = CType(MyBase.Tables("crmp_dern_etat"),crmp_dern_etatDataTable)
        If (initTable = true) Then
            ' The guard keeps a missing table from causing a null dereference during rebinding.
            If (Not (Me.tablecrmp_dern_etat) Is Nothing) Then
                Me.tablecrmp_dern_etat.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' These fixed identity values are used when reading and writing XML. The namespace set
        ' here is the one that GetTypedDataSetSchema and GetTypedTableSchema publish.
        Me.DataSetName = "dsDernEtat0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsDernEtat0.xsd"
        ' With enforcement on, the primary key and the non-null rules are checked whenever a row
        ' is added or changed.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table builds its columns in its constructor and is then registered under its
        ' TableName, which InitVars later uses to find it.
        Me.tablecrmp_dern_etat = New crmp_dern_etatDataTable()
        MyBase.Tables.Add(Me.tablecrmp_dern_etat)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_dern_etat() As Boolean
        ' Returning false keeps the designer from serializing the typed table property separately
        ' from the dataset.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals need handling. After a table is removed, the cached field must be re-read
        ' by name and becomes Nothing; additions are bound by the code that performs them.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only to obtain its schema, which is added to the shared
        ' set. The returned complex type is a sequence that accepts any element from this
        ' dataset's namespace.
        Dim ds As dsDernEtat0 = New dsDernEtat0()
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
    ''' Signature shared by the four typed row events; handlers receive the typed row together with
    ''' the DataRowAction.
    ''' </summary>
    Public Delegate Sub crmp_dern_etatRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_dern_etatRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_dern_etatDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field mirrors an entry in Columns. InitClass sets it, and InitVars rebinds
        ''' it by name after cloning or deserialization.
        ''' </summary>
        Private columnid_dern_etat As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_dern_etat As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        Private columncod_erp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name must be "crmp_dern_etat" because the dataset's InitVars and both
            ' deserialization paths look the table up by that exact name.
            Me.TableName = "crmp_dern_etat"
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
            ' Locales are compared by their string names rather than by reference.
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
            ' The base constructor restores columns and rows from the serialization info; InitVars
            ' then binds the typed column fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_dern_etat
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
        Public ReadOnly Property lib_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_dern_etat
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, which includes rows marked deleted whose deletion
                ' has not yet been accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_dern_etatRow
            Get
                ' Indexes Rows directly, so an out-of-range index throws there. The cast succeeds
                ' because NewRowFromBuilder makes every row typed.
                Return CType(Me.Rows(index),crmp_dern_etatRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised by the On… overrides below, each after the matching
        ''' base handler has run.
        ''' </summary>
        Public Event crmp_dern_etatRowChanging As crmp_dern_etatRowChangeEventHandler
        
        Public Event crmp_dern_etatRowChanged As crmp_dern_etatRowChangeEventHandler
        
        Public Event crmp_dern_etatRowDeleting As crmp_dern_etatRowChangeEventHandler
        
        Public Event crmp_dern_etatRowDeleted As crmp_dern_etatRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_dern_etatRow(ByVal row As crmp_dern_etatRow)
            ' The row should come from Newcrmp_dern_etatRow. Rows.Add rejects a row that already
            ' belongs to a table, and it checks the key and non-null rules.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_dern_etatRow(ByVal id_dern_etat As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_dern_etat As String, ByVal num_ordre As Integer, ByVal cod_erp As String) As crmp_dern_etatRow
            ' Values are assigned by position through ItemArray, so the argument order must match
            ' the column order in InitClass. For example, Addcrmp_dern_etatRow(5, 1, False, "a",
            ' 10, "b") followed by a second call with id_dern_etat 5 throws ConstraintException
            ' from Rows.Add.
            Dim rowcrmp_dern_etatRow As crmp_dern_etatRow = CType(Me.NewRow,crmp_dern_etatRow)
            Dim columnValuesArray() As Object = New Object() {id_dern_etat, id_env, annule, lib_dern_etat, num_ordre, cod_erp}
            rowcrmp_dern_etatRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_dern_etatRow)
            Return rowcrmp_dern_etatRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_dern_etat(ByVal id_dern_etat As Integer) As crmp_dern_etatRow
            ' Rows.Find searches the primary key, which is id_dern_etat because of the constraint
            ' added in InitClass. It returns Nothing when no row matches.
            Return CType(Me.Rows.Find(New Object() {id_dern_etat}),crmp_dern_etatRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields untyped objects; each one can be cast to crmp_dern_etatRow.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' Rebinds the column fields to the clone's own columns; without this they would still
            ' point at the source table's columns.
            Dim cln As crmp_dern_etatDataTable = CType(MyBase.Clone,crmp_dern_etatDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this when it needs a fresh table of the same kind, so copies
            ' stay typed.
            Return New crmp_dern_etatDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Name lookups return Nothing for a missing column, and the typed row accessors would
            ' then fail.
            Me.columnid_dern_etat = MyBase.Columns("id_dern_etat")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_dern_etat = MyBase.Columns("lib_dern_etat")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
            Me.columncod_erp = MyBase.Columns("cod_erp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Columns are added in this order, and the positional ItemArray in
            ' Addcrmp_dern_etatRow depends on it.
            Me.columnid_dern_etat = New Global.System.Data.DataColumn("id_dern_etat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_dern_etat)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_dern_etat = New Global.System.Data.DataColumn("lib_dern_etat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_dern_etat)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.columncod_erp = New Global.System.Data.DataColumn("cod_erp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_erp)
            ' The true argument makes id_dern_etat the primary key, which FindByid_dern_etat needs
            ' in order to work.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsDernEtat0Key1", New Global.System.Data.DataColumn() {Me.columnid_dern_etat}, true))
            ' Every column except cod_erp rejects DBNull. That is why cod_erp is the only column
            ' with Is…Null and Set…Null helpers.
            Me.columnid_dern_etat.AllowDBNull = false
            Me.columnid_dern_etat.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_dern_etat.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_dern_etatRow() As crmp_dern_etatRow
            ' Returns a detached typed row with no values set. It must be filled in and then
            ' passed to Addcrmp_dern_etatRow to join the table.
            Return CType(Me.NewRow,crmp_dern_etatRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Hook through which NewRow and data loading create crmp_dern_etatRow instances
            ' instead of plain DataRow.
            Return New crmp_dern_etatRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row type to use when it creates arrays of rows.
            Return GetType(crmp_dern_etatRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so the untyped RowChanged event fires before the typed
            ' one. The typed event carries the same row and action.
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_dern_etatRowChanged(Me, New crmp_dern_etatRowChangeEvent(CType(e.Row,crmp_dern_etatRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same ordering for RowChanging: the untyped event fires first, then the typed one.
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_dern_etatRowChanging(Me, New crmp_dern_etatRowChangeEvent(CType(e.Row,crmp_dern_etatRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same ordering for RowDeleted.
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_dern_etatRowDeleted(Me, New crmp_dern_etatRowChangeEvent(CType(e.Row,crmp_dern_etatRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same ordering for RowDeleting.
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_dern_etatRowDeleting(Me, New crmp_dern_etatRowChangeEvent(CType(e.Row,crmp_dern_etatRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_dern_etatRow(ByVal row As crmp_dern_etatRow)
            ' Rows.Remove takes the row out of the table immediately, unlike Delete, which only
            ' marks it deleted until changes are accepted.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Describes the table for XmlSerializer. It adds the full dataset schema to the set,
            ' then builds a sequence of any number of XML Schema elements followed by one diffgram
            ' element, both validated laxly. It also adds two fixed attributes naming the dataset
            ' namespace and the table type.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsDernEtat0 = New dsDernEtat0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue stands for an unbounded number of occurrences.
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
            attribute2.FixedValue = "crmp_dern_etatDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_dern_etatRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed reference to the owning table, cast once here so each property can reach its
        ''' column field without casting.
        ''' </summary>
        Private tablecrmp_dern_etat As crmp_dern_etatDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so the cast here sees the
            ' owning crmp_dern_etatDataTable.
            Me.tablecrmp_dern_etat = CType(Me.Table,crmp_dern_etatDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_dern_etat() As Integer
            Get
                ' The getter casts the stored value. A new row whose value is still DBNull throws
                ' InvalidCastException here until the value is set.
                Return CType(Me(Me.tablecrmp_dern_etat.id_dern_etatColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.id_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmp_dern_etat.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_dern_etat.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_dern_etat() As String
            Get
                Return CType(Me(Me.tablecrmp_dern_etat.lib_dern_etatColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.lib_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Return CType(Me(Me.tablecrmp_dern_etat.num_ordreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_erp() As String
            Get
                ' cod_erp may hold DBNull. The failed cast is rethrown as StrongTypingException
                ' with the original exception as its inner exception, so callers should test
                ' Iscod_erpNull first.
                Try 
                    Return CType(Me(Me.tablecrmp_dern_etat.cod_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_erp' dans la table 'crmp_dern_etat' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_dern_etat.cod_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_erpNull() As Boolean
            ' Call this before reading cod_erp to avoid the StrongTypingException.
            Return Me.IsNull(Me.tablecrmp_dern_etat.cod_erpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_erpNull()
            ' DBNull is accepted only here because cod_erp is the one column without the
            ' AllowDBNull false rule.
            Me(Me.tablecrmp_dern_etat.cod_erpColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_dern_etatRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Stores the row reference and action as passed in; the row and action properties return
        ''' them unchanged.
        ''' </summary>
        Private eventRow As crmp_dern_etatRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_dern_etatRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_dern_etatRow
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
