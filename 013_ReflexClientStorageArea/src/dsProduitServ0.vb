' Keeps the rows of one table, crmp_produit_serv, in memory as a DataSet with typed access to its
' five columns. InitClass creates the table and registers it, and InitVars re-reads the cached
' table reference from MyBase.Tables whenever the table set is rebuilt: after deserialization,
' after an XML read, after Clone, and after any table or relation removal. The nested table class
' builds the columns and a primary-key constraint on id_produit_serv, returns crmp_produit_servRow
' objects through NewRowFromBuilder, and re-raises the base row events as typed events. Each row
' reads and writes its fields through column references held by its table, so those references
' must be set before any row property is used.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsProduitServ0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsProduitServ0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the table registered as "crmp_produit_serv" in MyBase.Tables. It
    ''' is set by InitClass or InitVars, and it is Nothing when no table of that name is present.
    ''' </summary>
    Private tablecrmp_produit_serv As crmp_produit_servDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema. InitClass sets the same value again, and Clone copies the current
    ''' value to the clone.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        ' InitClass runs between BeginInit and EndInit, so the whole fixed schema is set up as one
        ' initialization step.
        Me.InitClass
        ' One handler serves both the table and the relation collections. It is attached only
        ' after the table exists, and it reacts only to removals.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The false argument tells the base not to build the schema itself. The branches below
        ' build it instead.
        MyBase.New(info, context, false)
        ' In the binary path the base has already restored the tables, and the typed table's own
        ' serialization constructor has already called its InitVars. Passing false therefore skips
        ' that second column rebind and resets only the dataset's cached table field.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML path the schema text comes from the "XmlSchema" entry. Row data is read
        ' later, on the GetSerializationData line.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an embedded schema, the schema is first loaded into a plain scratch DataSet. The
        ' table is then re-created as the typed class, so its rows become crmp_produit_servRow
        ' objects, and the dataset-level settings are copied across.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the scratch schema has no such table, no typed table is added, and InitVars later
            ' leaves tablecrmp_produit_serv as Nothing.
            If (Not (ds.Tables("crmp_produit_serv")) Is Nothing) Then
                ' The copy constructor takes over only table-level settings. The columns arrive
                ' through the Merge below, which adds them to this typed table.
                MyBase.Tables.Add(New crmp_produit_servDataTable(ds.Tables("crmp_produit_serv")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge add every column, and any other table, that
            ' exists in the scratch schema but not yet here.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars runs after Merge so that the table and column fields point at the merged
            ' columns.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only once the schema is in place, because rows need their columns to
        ' exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_produit_serv() As crmp_produit_servDataTable
        Get
            ' Returns Nothing when the table has been removed, or when a deserialized schema did
            ' not contain it.
            Return Me.tablecrmp_produit_serv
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
            ' Decides whether serialization embeds the schema. Both the serialization constructor
            ' and ReadXmlSerializable branch on the stored mode.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadows the base property only to hide it from designer serialization; it returns
            ' the base collection unchanged.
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
        ' Rebuilds the fixed schema the same way the public constructor does, but does not attach
        ' the schema-change handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' InitVars points the clone's cached table field, and that table's column fields, at the
        ' clone's own objects.
        Dim cln As dsProduitServ0 = CType(MyBase.Clone,dsProduitServ0)
        cln.InitVars
        ' The mode lives in a field of this class, so it is copied by hand to carry a non-default
        ' setting over to the clone.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps the designer from persisting the collection's contents, because
        ' InitClass already fixes the schema.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Reset clears the current tables and relations; removing the table fires SchemaChanged,
        ' which leaves the cached field Nothing until InitVars runs below. ReadXml on the scratch
        ' DataSet reads schema and data together, and the same copy-and-merge steps as in
        ' deserialization then move the rows into the typed table.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_produit_serv")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_produit_servDataTable(ds.Tables("crmp_produit_serv")))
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
            ' Without an embedded schema, the XML is read straight into the schema built by
            ' InitClass, so rows land in the existing typed table.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and then parsed back into an XmlSchema object. Rewinding
        ' the stream to position 0 is needed, or the reader would start at the end and find no
        ' content.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form also rebinds the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup yields Nothing when no table has that name. If a table of that name exists
        ' but is not a crmp_produit_servDataTable, the CType cast throws InvalidCastException.
        Me.tablecrmp_produit_serv = CType(MyBase.Tables("crmp_produit_serv"),crmp_produit_servDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_produit_serv) Is Nothing) Then
                Me.tablecrmp_produit_serv.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Sets the dataset's name and namespace; GetTypedDataSetSchema reuses this namespace for
        ' its wildcard element.
        Me.DataSetName = "dsProduitServ0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsProduitServ0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table must be added to MyBase.Tables under the name "crmp_produit_serv", because
        ' InitVars finds it by that name.
        Me.tablecrmp_produit_serv = New crmp_produit_servDataTable()
        MyBase.Tables.Add(Me.tablecrmp_produit_serv)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_produit_serv() As Boolean
        ' Returning false keeps the designer from persisting the table property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a resync. Tables added later are not picked up here, which is why
        ' every path that adds the table calls InitVars itself.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Named by the XmlSchemaProviderAttribute on the class. It builds a throwaway instance, adds
    ''' that instance's schema to xs, and returns a type whose only particle is a wildcard element
    ''' in the dataset's namespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsProduitServ0 = New dsProduitServ0()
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
    ''' Signature shared by the four typed row events of crmp_produit_servDataTable.
    ''' </summary>
    Public Delegate Sub crmp_produit_servRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_produit_servRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_produit_servDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields are set by InitClass for new tables and by InitVars after cloning or
        ''' deserialization. Every row property reads through them.
        ''' </summary>
        Private columnid_produit_serv As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_produit_serv As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name must match the key that dsProduitServ0.InitVars uses to look up this table.
            Me.TableName = "crmp_produit_serv"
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
            ' The two locales are compared by their culture names.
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
            ' The base restores the columns and rows, and InitVars then rebinds the column fields
            ' by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_produit_servColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_produit_serv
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
        Public ReadOnly Property lib_produit_servColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_produit_serv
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
                ' Rows still holds rows marked Deleted until AcceptChanges, so they are counted as
                ' well.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_produit_servRow
            Get
                ' An index outside 0 to Count minus 1 makes Rows throw before the cast.
                Return CType(Me.Rows(index),crmp_produit_servRow)
            End Get
        End Property
        
        ''' <summary>
        ''' All four events are raised only after the base handlers have run, and only when a
        ''' listener is attached.
        ''' </summary>
        Public Event crmp_produit_servRowChanging As crmp_produit_servRowChangeEventHandler
        
        Public Event crmp_produit_servRowChanged As crmp_produit_servRowChangeEventHandler
        
        Public Event crmp_produit_servRowDeleting As crmp_produit_servRowChangeEventHandler
        
        Public Event crmp_produit_servRowDeleted As crmp_produit_servRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_produit_servRow(ByVal row As crmp_produit_servRow)
            ' The row should come from Newcrmp_produit_servRow, and every column must be filled
            ' first, because no column allows DBNull. Rows.Add rejects a row that already belongs
            ' to a table.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_produit_servRow(ByVal id_produit_serv As Short, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_produit_serv As String, ByVal num_ordre As Integer) As crmp_produit_servRow
            Dim rowcrmp_produit_servRow As crmp_produit_servRow = CType(Me.NewRow,crmp_produit_servRow)
            ' The array order must match the column order in InitClass. For example, (3, 1, False,
            ' "x", 10) sets id_produit_serv 3, id_env 1, annule False, lib_produit_serv "x" and
            ' num_ordre 10. A duplicate id_produit_serv makes Rows.Add throw, and the row is then
            ' not added.
            Dim columnValuesArray() As Object = New Object() {id_produit_serv, id_env, annule, lib_produit_serv, num_ordre}
            rowcrmp_produit_servRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_produit_servRow)
            Return rowcrmp_produit_servRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_produit_serv(ByVal id_produit_serv As Short) As crmp_produit_servRow
            ' Rows.Find searches the primary key set by the constraint in InitClass. It returns
            ' Nothing when no row has that id.
            Return CType(Me.Rows.Find(New Object() {id_produit_serv}),crmp_produit_servRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows, so each item is a crmp_produit_servRow typed as Object.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base copies the structure only, and InitVars rebinds the clone's column fields
            ' to the clone's own columns.
            Dim cln As crmp_produit_servDataTable = CType(MyBase.Clone,crmp_produit_servDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes the base operations that create a new table of this kind produce the typed
            ' class rather than a plain DataTable.
            Return New crmp_produit_servDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each lookup is by column name; a missing column leaves its field Nothing, and the
            ' matching row property then fails.
            Me.columnid_produit_serv = MyBase.Columns("id_produit_serv")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_produit_serv = MyBase.Columns("lib_produit_serv")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_produit_serv = New Global.System.Data.DataColumn("id_produit_serv", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_produit_serv)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_produit_serv = New Global.System.Data.DataColumn("lib_produit_serv", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_produit_serv)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            ' The true argument makes this constraint the primary key, which is what
            ' FindByid_produit_serv searches.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsProduitServ0Key1", New Global.System.Data.DataColumn() {Me.columnid_produit_serv}, true))
            ' No column allows DBNull. A new row starts with DBNull in every column, so it must be
            ' filled completely before Rows.Add accepts it.
            Me.columnid_produit_serv.AllowDBNull = false
            Me.columnid_produit_serv.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_produit_serv.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_produit_servRow() As crmp_produit_servRow
            Return CType(Me.NewRow,crmp_produit_servRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' NewRow builds its rows here, which is why the casts in Newcrmp_produit_servRow and
            ' Addcrmp_produit_servRow succeed.
            Return New crmp_produit_servRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_produit_servRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base runs first, so untyped RowChanged handlers see the change before typed
            ' ones. The check on the event's backing field skips building the event arguments when
            ' no one is listening.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_produit_servRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_produit_servRowChanged(Me, New crmp_produit_servRowChangeEvent(CType(e.Row,crmp_produit_servRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same pattern as OnRowChanged: the base first, then a typed event only when a handler
            ' is attached.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_produit_servRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_produit_servRowChanging(Me, New crmp_produit_servRowChangeEvent(CType(e.Row,crmp_produit_servRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' When deletion is accepted, the row is detached, but it is still passed to handlers.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_produit_servRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_produit_servRowDeleted(Me, New crmp_produit_servRowChangeEvent(CType(e.Row,crmp_produit_servRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion; an exception from a handler stops the delete.
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_produit_servRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_produit_servRowDeleting(Me, New crmp_produit_servRowChangeEvent(CType(e.Row,crmp_produit_servRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_produit_servRow(ByVal row As crmp_produit_servRow)
            ' Rows.Remove drops the row from the collection outright, unlike Delete, which marks
            ' the row Deleted and keeps it until AcceptChanges.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProduitServ0 = New dsProduitServ0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue stands for an unbounded maximum occurrence.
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
            attribute2.FixedValue = "crmp_produit_servDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_produit_servRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table, taken once at construction; every property reads its column reference
        ''' through it.
        ''' </summary>
        Private tablecrmp_produit_serv As crmp_produit_servDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is always a crmp_produit_servDataTable here, because only NewRowFromBuilder
            ' creates this row type.
            Me.tablecrmp_produit_serv = CType(Me.Table,crmp_produit_servDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_produit_serv() As Short
            Get
                ' If the cell still holds DBNull, as it does in a fresh row, the cast to Short
                ' throws InvalidCastException.
                Return CType(Me(Me.tablecrmp_produit_serv.id_produit_servColumn),Short)
            End Get
            Set
                ' Writing through the indexer raises the row change events; on a row already in
                ' the table, a duplicate id fails the unique constraint.
                Me(Me.tablecrmp_produit_serv.id_produit_servColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                ' Fails with InvalidCastException while the cell still holds DBNull, as in a fresh
                ' row.
                Return CType(Me(Me.tablecrmp_produit_serv.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_produit_serv.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' Also fails with InvalidCastException on DBNull.
                Return CType(Me(Me.tablecrmp_produit_serv.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_produit_serv.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_produit_serv() As String
            Get
                Return CType(Me(Me.tablecrmp_produit_serv.lib_produit_servColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_produit_serv.lib_produit_servColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                ' Also fails with InvalidCastException on DBNull.
                Return CType(Me(Me.tablecrmp_produit_serv.num_ordreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_produit_serv.num_ordreColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_produit_servRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Both fields are set only by the constructor, so each argument object describes one fixed
        ''' row and action.
        ''' </summary>
        Private eventRow As crmp_produit_servRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_produit_servRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            ' The action is the base DataRowAction, for example Add, Change or Delete, passed
            ' through unchanged from the base event.
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_produit_servRow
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
