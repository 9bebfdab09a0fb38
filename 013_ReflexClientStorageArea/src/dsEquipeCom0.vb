''' <summary>
''' A typed DataSet holding one table, crmp_equipecom, with five non-null columns and a unique
''' primary key on id_equipecom, along with a typed row class and a row-event argument class.
''' Construction runs InitClass to build the schema and caches the table in tablecrmp_equipecom.
''' After deserialization, XML reading, cloning or the removal of a table or relation, InitVars
''' looks the table and its columns up again by name, so the cached fields follow the live
''' collections. Rows are created through the table's NewRowFromBuilder as crmp_equipecomRow
''' objects, which read and write their values through the table's cached column fields. Base row
''' events are raised again as typed events.
''' </summary>
<Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsEquipeCom0"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsEquipeCom0
    Inherits System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table in Tables, set by InitClass and InitVars. It is Nothing
    ''' whenever no table named crmp_equipecom is present after a load.
    ''' </summary>
    Private tablecrmp_equipecom As crmp_equipecomDataTable
    
    ''' <summary>
    ''' Backing field for the SchemaSerializationMode override. It starts as IncludeSchema,
    ''' InitClass sets it again, and Clone copies it.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In the binary case the base has already restored the tables, and each typed table has
        ' bound its own columns in its serialization constructor. InitVars(false) therefore only
        ' re-binds the DataSet's table field.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Only the XML-serialized path stores the schema text under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first read into a plain DataSet. The typed table is
        ' then built from it, so rows created later are crmp_equipecomRow instances.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' If the schema has no table of this name, no typed table is added, Merge brings in
            ' only plain tables, and the cached field stays Nothing.
            If (Not (ds.Tables("crmp_equipecom")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_equipecomDataTable(ds.Tables("crmp_equipecom")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add copies the columns and any other tables from the
            ' schema-only DataSet. InitVars then binds the field to the merged table.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' With ExcludeSchema, the schema text is read straight into this instance instead of
            ' into a staging DataSet.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, because GetSerializationData needs
        ' the tables and columns to already exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_equipecom() As crmp_equipecomDataTable
        Get
            ' May return Nothing when the table is absent after a load, so callers that accept
            ' deserialized data should check it.
            Return Me.tablecrmp_equipecom
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        ' The base Clone copies the schema but not the data, and creates the copy as this type, so
        ' the cast succeeds. Without InitVars, the clone's cached fields would stay Nothing
        ' instead of pointing at its own table and columns.
        Dim cln As dsEquipeCom0 = CType(MyBase.Clone,dsEquipeCom0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_equipecom")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_equipecomDataTable(ds.Tables("crmp_equipecom")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Otherwise the XML is read straight into the existing typed schema, and InitVars
            ' refreshes the cached fields afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema is written to memory and the stream is rewound to position 0. Without the
        ' rewind, XmlSchema.Read would start at the end of the stream and find nothing.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmp_equipecom = CType(MyBase.Tables("crmp_equipecom"),crmp_equipecomDataTable)
        ' False is passed only from the binary deserialization path, where the table has already
        ' bound its columns.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_equipecom) Is Nothing) Then
                Me.tablecrmp_equipecom.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsEquipeCom0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsEquipeCom0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_equipecom = New crmp_equipecomDataTable()
        MyBase.Tables.Add(Me.tablecrmp_equipecom)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_equipecom() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only Remove triggers a refresh; Add and Refresh actions are ignored. After a removal,
        ' InitVars sets the field to Nothing or to whichever table now carries the name.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsEquipeCom0 = New dsEquipeCom0()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the table's four typed row events.
    ''' </summary>
    Public Delegate Sub crmp_equipecomRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_equipecomRowChangeEvent)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_equipecomDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are filled by InitClass for a new table and by InitVars after cloning,
        ''' merging or deserialization.
        ''' </summary>
        Private columnid_equipecom As System.Data.DataColumn
        
        Private columnid_env As System.Data.DataColumn
        
        Private columnannule As System.Data.DataColumn
        
        Private columnlib_equipecom As System.Data.DataColumn
        
        Private columnid_equipecom_rat As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_equipecom"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_equipecomColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_equipecom
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_equipecomColumn() As System.Data.DataColumn
            Get
                Return Me.columnlib_equipecom
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_equipecom_ratColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_equipecom_rat
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_equipecomRow
            Get
                Return CType(Me.Rows(index),crmp_equipecomRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Each typed event is raised after the matching base DataTable event, and only when a
        ''' handler is attached.
        ''' </summary>
        Public Event crmp_equipecomRowChanging As crmp_equipecomRowChangeEventHandler
        
        Public Event crmp_equipecomRowChanged As crmp_equipecomRowChangeEventHandler
        
        Public Event crmp_equipecomRowDeleting As crmp_equipecomRowChangeEventHandler
        
        Public Event crmp_equipecomRowDeleted As crmp_equipecomRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_equipecomRow(ByVal row As crmp_equipecomRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_equipecomRow(ByVal id_equipecom As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_equipecom As String, ByVal id_equipecom_rat As Integer) As crmp_equipecomRow
            Dim rowcrmp_equipecomRow As crmp_equipecomRow = CType(Me.NewRow,crmp_equipecomRow)
            rowcrmp_equipecomRow.ItemArray = New Object() {id_equipecom, id_env, annule, lib_equipecom, id_equipecom_rat}
            Me.Rows.Add(rowcrmp_equipecomRow)
            Return rowcrmp_equipecomRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_equipecom(ByVal id_equipecom As Integer) As crmp_equipecomRow
            ' id_equipecom is the primary key, because InitClass adds its UniqueConstraint with
            ' isPrimaryKey true. Find returns Nothing when no row has the given id.
            Return CType(Me.Rows.Find(New Object() {id_equipecom}),crmp_equipecomRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As crmp_equipecomDataTable = CType(MyBase.Clone,crmp_equipecomDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New crmp_equipecomDataTable()
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_equipecom = MyBase.Columns("id_equipecom")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_equipecom = MyBase.Columns("lib_equipecom")
            Me.columnid_equipecom_rat = MyBase.Columns("id_equipecom_rat")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_equipecom = New System.Data.DataColumn("id_equipecom", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_equipecom)
            Me.columnid_env = New System.Data.DataColumn("id_env", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New System.Data.DataColumn("annule", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_equipecom = New System.Data.DataColumn("lib_equipecom", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_equipecom)
            Me.columnid_equipecom_rat = New System.Data.DataColumn("id_equipecom_rat", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_equipecom_rat)
            ' Passing true makes this constraint the table's primary key, which Rows.Find relies
            ' on. Unique and AllowDBNull settings then forbid duplicate or null ids.
            Me.Constraints.Add(New System.Data.UniqueConstraint("dsEquipeCom0Key1", New System.Data.DataColumn() {Me.columnid_equipecom}, true))
            Me.columnid_equipecom.AllowDBNull = false
            Me.columnid_equipecom.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_equipecom.AllowDBNull = false
            Me.columnid_equipecom_rat.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_equipecomRow() As crmp_equipecomRow
            Return CType(Me.NewRow,crmp_equipecomRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New crmp_equipecomRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(crmp_equipecomRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_equipecomRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_equipecomRowChanged(Me, New crmp_equipecomRowChangeEvent(CType(e.Row,crmp_equipecomRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_equipecomRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_equipecomRowChanging(Me, New crmp_equipecomRowChangeEvent(CType(e.Row,crmp_equipecomRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_equipecomRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_equipecomRowDeleted(Me, New crmp_equipecomRowChangeEvent(CType(e.Row,crmp_equipecomRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_equipecomRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_equipecomRowDeleting(Me, New crmp_equipecomRowChangeEvent(CType(e.Row,crmp_equipecomRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_equipecomRow(ByVal row As crmp_equipecomRow)
            ' Rows.Remove takes the row out of the collection altogether rather than leaving it in
            ' the Deleted state, so the deletion does not appear in the table's pending changes.
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsEquipeCom0 = New dsEquipeCom0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmp_equipecomDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_equipecomRow
        Inherits System.Data.DataRow
        
        ''' <summary>
        ''' The owning table is cached when the row is built. Every property accessor reads its
        ''' column through it.
        ''' </summary>
        Private tablecrmp_equipecom As crmp_equipecomDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_equipecom = CType(Me.Table,crmp_equipecomDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_equipecom() As Integer
            Get
                ' The getter casts the stored value. The column disallows nulls, but reading a row
                ' whose values are unavailable, such as a deleted one, throws instead of returning
                ' a value.
                Return CType(Me(Me.tablecrmp_equipecom.id_equipecomColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_equipecom.id_equipecomColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                ' The Byte type limits id_env to 0 through 255.
                Return CType(Me(Me.tablecrmp_equipecom.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_equipecom.id_envColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                ' annule is stored as a non-null Boolean, so it is always either True or False
                ' once the row has been added.
                Return CType(Me(Me.tablecrmp_equipecom.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_equipecom.annuleColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_equipecom() As String
            Get
                ' The column disallows nulls, so a detached row whose value was never set throws
                ' on the cast instead of returning Nothing.
                Return CType(Me(Me.tablecrmp_equipecom.lib_equipecomColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_equipecom.lib_equipecomColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_equipecom_rat() As Integer
            Get
                ' The setter writes through the indexer, so key, null and change events apply
                ' exactly as they do for a direct column assignment.
                Return CType(Me(Me.tablecrmp_equipecom.id_equipecom_ratColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_equipecom.id_equipecom_ratColumn) = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_equipecomRowChangeEvent
        Inherits System.EventArgs
        
        ''' <summary>
        ''' The row and action are captured once when the event is raised and are exposed read-only.
        ''' </summary>
        Private eventRow As crmp_equipecomRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_equipecomRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_equipecomRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
