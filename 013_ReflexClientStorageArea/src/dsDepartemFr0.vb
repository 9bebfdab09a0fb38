' Defines a typed DataSet with one table, crmp_departem_fr, which has seven typed columns and a
' primary key on code_departement. It also defines a typed row class and a row-change event
' argument class. The dataset builds its table through InitClass and keeps a reference to it in
' tablecrmp_departem_fr. InitVars re-reads that reference from the Tables collection after
' cloning, deserialization, XML reading or a removal from Tables or Relations. The table keeps its
' seven DataColumn references the same way, and each row reaches its columns through its owning
' table. The table re-raises base row events as typed events that carry the typed row and the
' DataRowAction.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsDepartemFr0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsDepartemFr0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the single typed table, returned by the crmp_departem_fr property. Any
    ''' path that rebuilds the Tables collection must refresh it through InitVars; otherwise the
    ''' property returns a stale reference or Nothing.
    ''' </summary>
    Private tablecrmp_departem_fr As crmp_departem_frDataTable
    
    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode. It starts as IncludeSchema,
    ''' InitClass sets it again, and Clone copies it to the copy explicitly.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty dataset. InitClass and the attaching of the SchemaChanged handler to both
    ''' Tables and Relations both run between BeginInit and EndInit, so a later removal from either
    ''' collection re-syncs the cached table reference.
    ''' </summary>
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
    
    ''' <summary>
    ''' Deserialization constructor. The base is called with False as its third argument, and this
    ''' constructor then decides how the structure is restored. In the binary case no schema string
    ''' is read here. Otherwise the XML schema stored under the key XmlSchema drives the rebuild
    ''' before GetSerializationData loads the content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary case: InitVars(False) picks up the table reference without refreshing the table's
        ' column references. The handlers are attached before returning, because the code after
        ' this block is skipped.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema string is read before the mode check because both branches rebuild the
        ' structure from it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema case: the schema goes into a scratch DataSet and the named table, if
        ' present, is wrapped in a new typed table. The dataset-level settings are then copied
        ' over. Merge with MissingSchemaAction.Add brings in whatever the typed table lacks, and
        ' InitVars re-caches the references. Otherwise the schema is read straight into this
        ' instance.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' The typed table is added before Merge so that the merged columns land in the typed
            ' class. The New(table) constructor copies only table settings and adds no columns, so
            ' the columns here come from the Merge below.
            If (Not (ds.Tables("crmp_departem_fr")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_departem_frDataTable(ds.Tables("crmp_departem_fr")))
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
        ' Content is loaded only after the structure exists, in both branches.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last. SchemaChanged reacts only to removals, so the additions made
        ' during the rebuild above would not have triggered it anyway.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the table. It returns the cached field, which becomes Nothing if a removal
    ''' caused InitVars to find no table of that name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_departem_fr() As crmp_departem_frDataTable
        Get
            Return Me.tablecrmp_departem_fr
        End Get
    End Property
    
    ''' <summary>
    ''' Keeps the mode in this instance's own field rather than in the base, which is why Clone has
    ''' to copy it explicitly.
    ''' </summary>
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
    ''' Shadows the base collection only to mark it Hidden for designer serialization; it returns
    ''' the same base collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same as Tables: hidden from designer serialization, but the same base Relations collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Override the base DataSet uses to set up this type's structure. It repeats the constructor's
    ''' InitClass sequence but does not attach the SchemaChanged handler.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Base Clone produces a structural copy of this type. InitVars then points the copy's cached
    ''' table field, and through it the table's column fields, at the copy's own objects. The mode
    ''' is copied explicitly so the copy carries this instance's setting.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsDepartemFr0 = CType(MyBase.Clone,dsDepartemFr0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the base from treating the Tables collection as content to persist.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False likewise keeps the Relations collection from being treated as content to
    ''' persist.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML read path. When the incoming XML carries IncludeSchema, Reset clears this instance and
    ''' the XML goes into a scratch DataSet. The instance is then rebuilt the same way as in the
    ''' deserialization constructor. Otherwise ReadXml fills the existing typed structure and
    ''' InitVars re-caches the references.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Unlike the constructor, ds.ReadXml here loads schema and rows together, so the Merge
            ' below carries both into this instance.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_departem_fr")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_departem_frDataTable(ds.Tables("crmp_departem_fr")))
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
    
    ''' <summary>
    ''' Produces this dataset's XSD by writing the schema to a memory stream and parsing it back as
    ''' an XmlSchema. Rewinding to position 0 is required, or the reader would start at the end of
    ''' the written data and find nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand for InitVars(True), which also refreshes the table's column references.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Re-reads the table by name from the base collection. CType yields Nothing when no table has
    ''' that name, and it throws InvalidCastException if a table of that name is not the typed
    ''' class. With initTable True and a table present, the table's own column cache is refreshed
    ''' too.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmp_departem_fr = CType(MyBase.Tables("crmp_departem_fr"),crmp_departem_frDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_departem_fr) Is Nothing) Then
                Me.tablecrmp_departem_fr.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset name, an empty prefix, the XML namespace and EnforceConstraints True, then
    ''' creates the typed table, whose constructor builds its columns, and adds it. The namespace
    ''' set here is also the one GetTypedDataSetSchema restricts its any-element to and the one
    ''' GetTypedTableSchema fixes as its namespace attribute.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsDepartemFr0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsDepartemFr0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_departem_fr = New crmp_departem_frDataTable()
        MyBase.Tables.Add(Me.tablecrmp_departem_fr)
    End Sub
    
    ''' <summary>
    ''' Returns False so the crmp_departem_fr property is not written out by designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_departem_fr() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Acts only on Remove actions from Tables or Relations: the cached table reference is re-read
    ''' and becomes Nothing if crmp_departem_fr itself was removed. Additions and other actions
    ''' leave the cache untouched.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider for XML serialization. It adds this dataset's full schema to the set and
    ''' returns a complex type holding a sequence of one any-element restricted to the dataset's
    ''' namespace. A throwaway instance is built only to obtain that schema and namespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsDepartemFr0 = New dsDepartemFr0()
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
    ''' Signature shared by the four typed row events the table raises.
    ''' </summary>
    Public Delegate Sub crmp_departem_frRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_departem_frRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_departem_frDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column references, set by InitClass on construction and by InitVars after cloning
        ''' or deserialization. The typed row properties reach every column through these fields.
        ''' </summary>
        Private columncode_departement As Global.System.Data.DataColumn
        
        Private columnlib_departement As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columncode_region As Global.System.Data.DataColumn
        
        Private columncode_postal_debut As Global.System.Data.DataColumn
        
        Private columncode_postal_fin As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds the table with its fixed name and seven columns. InitClass runs between BeginInit
        ''' and EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_departem_fr"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Wraps a schema table's settings without its columns. CaseSensitive, Locale and Namespace
        ''' are copied only where the source differs from its own dataset, so otherwise they follow
        ''' whatever dataset this table joins. Locales are compared by their string form. The source
        ''' must belong to a DataSet, because table.DataSet is dereferenced.
        ''' </summary>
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
        
        ''' <summary>
        ''' Serialization constructor: the base restores the table from the serialized data, then
        ''' InitVars caches the column references by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_departementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_departement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_departementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_departement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_regionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_region
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postal_debutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal_debut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postal_finColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal_fin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        ''' <summary>
        ''' Same value as Rows.Count, so rows marked Deleted but not yet accepted are still counted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes Rows and casts to the typed row. An index outside 0 to Count - 1 throws from the
        ''' Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_departem_frRow
            Get
                Return CType(Me.Rows(index),crmp_departem_frRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the base row events, raised from the On... overrides below after
        ''' the base handlers have run.
        ''' </summary>
        Public Event crmp_departem_frRowChanging As crmp_departem_frRowChangeEventHandler
        
        Public Event crmp_departem_frRowChanged As crmp_departem_frRowChangeEventHandler
        
        Public Event crmp_departem_frRowDeleting As crmp_departem_frRowChangeEventHandler
        
        Public Event crmp_departem_frRowDeleted As crmp_departem_frRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row built elsewhere, normally through Newcrmp_departem_frRow. Rows.Add rejects a
        ''' row that belongs to another table or is already in this one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_departem_frRow(ByVal row As crmp_departem_frRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row from values given in column order. ItemArray assigns by position,
        ''' so the array must follow the column order set in InitClass, with code_departement first
        ''' and num_ordre last. Rows.Add checks the primary key: adding a second row whose
        ''' code_departement equals an existing one throws ConstraintException, and the new row is
        ''' not added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_departem_frRow(ByVal code_departement As String, ByVal lib_departement As String, ByVal annule As Boolean, ByVal code_region As String, ByVal code_postal_debut As String, ByVal code_postal_fin As String, ByVal num_ordre As Integer) As crmp_departem_frRow
            Dim rowcrmp_departem_frRow As crmp_departem_frRow = CType(Me.NewRow,crmp_departem_frRow)
            Dim columnValuesArray() As Object = New Object() {code_departement, lib_departement, annule, code_region, code_postal_debut, code_postal_fin, num_ordre}
            rowcrmp_departem_frRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_departem_frRow)
            Return rowcrmp_departem_frRow
        End Function
        
        ''' <summary>
        ''' Primary-key lookup. Rows.Find needs a primary key, which exists because the
        ''' UniqueConstraint in InitClass is created with True on code_departement. Returns Nothing
        ''' when no row has that code.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBycode_departement(ByVal code_departement As String) As crmp_departem_frRow
            Return CType(Me.Rows.Find(New Object() {code_departement}),crmp_departem_frRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, yielding each row as an Object that can be cast to
        ''' crmp_departem_frRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Base Clone builds the copy through CreateInstance. InitVars then re-reads the column
        ''' fields by name from the copy's Columns, so they refer to the copy's columns rather than
        ''' this table's.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_departem_frDataTable = CType(MyBase.Clone,crmp_departem_frDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Factory the base uses when it needs a new table of this type, such as during Clone, so
        ''' copies come out typed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_departem_frDataTable()
        End Function
        
        ''' <summary>
        ''' Looks up each column by name. A name missing from Columns leaves that field Nothing, and
        ''' a later row property using that column then fails.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncode_departement = MyBase.Columns("code_departement")
            Me.columnlib_departement = MyBase.Columns("lib_departement")
            Me.columnannule = MyBase.Columns("annule")
            Me.columncode_region = MyBase.Columns("code_region")
            Me.columncode_postal_debut = MyBase.Columns("code_postal_debut")
            Me.columncode_postal_fin = MyBase.Columns("code_postal_fin")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
        End Sub
        
        ''' <summary>
        ''' Creates the seven columns in a fixed order that Addcrmp_departem_frRow's value array
        ''' depends on. The UniqueConstraint's True argument makes code_departement the primary key.
        ''' Only code_postal_debut and code_postal_fin accept DBNull, which is why only those two
        ''' have null helpers and guarded getters in the row class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncode_departement = New Global.System.Data.DataColumn("code_departement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_departement)
            Me.columnlib_departement = New Global.System.Data.DataColumn("lib_departement", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_departement)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columncode_region = New Global.System.Data.DataColumn("code_region", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_region)
            Me.columncode_postal_debut = New Global.System.Data.DataColumn("code_postal_debut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal_debut)
            Me.columncode_postal_fin = New Global.System.Data.DataColumn("code_postal_fin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal_fin)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsDepartemFr0Key1", New Global.System.Data.DataColumn() {Me.columncode_departement}, true))
            Me.columncode_departement.AllowDBNull = false
            Me.columncode_departement.Unique = true
            Me.columnlib_departement.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columncode_region.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row built through NewRowFromBuilder; it is not in Rows until
        ''' one of the Add methods is called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_departem_frRow() As crmp_departem_frRow
            Return CType(Me.NewRow,crmp_departem_frRow)
        End Function
        
        ''' <summary>
        ''' Called by the base whenever it creates a row for this table, so every row is a
        ''' crmp_departem_frRow. The casts in Item and in the event overrides rely on this.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_departem_frRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports crmp_departem_frRow to the base as the row type of this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_departem_frRow)
        End Function
        
        ''' <summary>
        ''' Each event override runs the base first, so ordinary RowChanged handlers fire before the
        ''' typed event. The typed event wraps the same row and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_departem_frRowChanged(Me, New crmp_departem_frRowChangeEvent(CType(e.Row,crmp_departem_frRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Same order for RowChanging: base handlers first, then the typed event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_departem_frRowChanging(Me, New crmp_departem_frRowChangeEvent(CType(e.Row,crmp_departem_frRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Same order for RowDeleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_departem_frRowDeleted(Me, New crmp_departem_frRowChangeEvent(CType(e.Row,crmp_departem_frRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Same order for RowDeleting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_departem_frRowDeleting(Me, New crmp_departem_frRowChangeEvent(CType(e.Row,crmp_departem_frRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection outright instead of leaving it in
        ''' Deleted state, as Delete would.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_departem_frRow(ByVal row As crmp_departem_frRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table alone. It adds the dataset schema to the set, then
        ''' describes the table as a sequence: any number of elements from the XML Schema namespace
        ''' (MinOccurs 0, MaxOccurs unbounded) followed by one required element from the diffgram
        ''' namespace, both processed laxly. Two attributes with fixed values name the dataset
        ''' namespace and this table type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsDepartemFr0 = New dsDepartemFr0()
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
            attribute2.FixedValue = "crmp_departem_frDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_departem_frRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning typed table, cached at construction so each property can reach its column field
        ''' without a cast.
        ''' </summary>
        Private tablecrmp_departem_fr As crmp_departem_frDataTable
        
        ''' <summary>
        ''' Rows are created only through the table's NewRowFromBuilder. Me.Table is already set by
        ''' the base constructor, so the cast to the typed table succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_departem_fr = CType(Me.Table,crmp_departem_frDataTable)
        End Sub
        
        ''' <summary>
        ''' The getters of code_departement, lib_departement, annule, code_region and num_ordre use
        ''' a plain cast with no null guard, because those columns reject DBNull through
        ''' AllowDBNull. A row that still holds DBNull, such as a new row before its values are set,
        ''' throws InvalidCastException from these getters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_departement() As String
            Get
                Return CType(Me(Me.tablecrmp_departem_fr.code_departementColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.code_departementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_departement() As String
            Get
                Return CType(Me(Me.tablecrmp_departem_fr.lib_departementColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.lib_departementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_departem_fr.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_region() As String
            Get
                Return CType(Me(Me.tablecrmp_departem_fr.code_regionColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.code_regionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal_debut() As String
            Get
                ' This column allows DBNull, so the InvalidCastException from casting DBNull is
                ' rethrown as StrongTypingException with the original as inner exception. Check
                ' Iscode_postal_debutNull first to avoid it.
                Try 
                    Return CType(Me(Me.tablecrmp_departem_fr.code_postal_debutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal_debut' dans la table 'crmp_departem_fr' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                ' Stores the given string. To clear the value, use Setcode_postal_debutNull, which
                ' writes DBNull explicitly.
                Me(Me.tablecrmp_departem_fr.code_postal_debutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal_fin() As String
            Get
                ' Same guard as code_postal_debut: DBNull surfaces as StrongTypingException,
                ' avoidable by checking Iscode_postal_finNull first.
                Try 
                    Return CType(Me(Me.tablecrmp_departem_fr.code_postal_finColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal_fin' dans la table 'crmp_departem_fr' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.code_postal_finColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Return CType(Me(Me.tablecrmp_departem_fr.num_ordreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_departem_fr.num_ordreColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNull tests the current value of the column for DBNull. Null helpers exist only for the
        ''' two columns that allow DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postal_debutNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_departem_fr.code_postal_debutColumn)
        End Function
        
        ''' <summary>
        ''' Writes DBNull, which AllowDBNull permits for this column. Reading code_postal_debut
        ''' afterwards throws StrongTypingException until a string is set again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postal_debutNull()
            Me(Me.tablecrmp_departem_fr.code_postal_debutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postal_finNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_departem_fr.code_postal_finColumn)
        End Function
        
        ''' <summary>
        ''' Same as Setcode_postal_debutNull, for code_postal_fin.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postal_finNull()
            Me(Me.tablecrmp_departem_fr.code_postal_finColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_departem_frRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action passed in by the table's On... overrides. Both are fixed at construction
        ''' and exposed read-only.
        ''' </summary>
        Private eventRow As crmp_departem_frRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_departem_frRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_departem_frRow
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
