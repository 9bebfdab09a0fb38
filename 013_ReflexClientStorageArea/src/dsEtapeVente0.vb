' Defines a typed DataSet that holds one table, crmp_etape_vente, with six typed columns, along
' with a typed row class and an event-argument class for row changes. The default constructor
' builds the schema in InitClass. The deserialization constructor and ReadXmlSerializable instead
' rebuild the schema from XML, wrap the table in the typed class and merge the columns in. Every
' path ends by calling InitVars, which points the cached table and column fields at the objects
' now in the Tables and Columns collections. SchemaChanged calls InitVars again whenever a table
' or relation is removed, so the cached fields do not point at a removed table. Typed row
' accessors read through those cached column fields, so anything that replaces tables or columns
' must be followed by InitVars.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsEtapeVente0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsEtapeVente0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the table in MyBase.Tables, set by InitClass or InitVars. It is
    ''' Nothing when a rebuilt schema had no table of that name.
    ''' </summary>
    Private tablecrmp_etape_vente As crmp_etape_venteDataTable
    
    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode. It starts as IncludeSchema, and
    ''' InitClass sets it to that value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds the schema between BeginInit and EndInit. The SchemaChanged handlers are attached
    ''' only after InitClass, and they react only to removals.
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
    ''' Restores the DataSet from serialized data by one of three paths: binary form, XML with an
    ''' included schema, or XML without one. Passing false to the base constructor keeps the base
    ''' from building a schema itself.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In the binary path only the cached table field is re-bound; passing False skips
        ' re-binding the table's column fields.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema arrives as an XML string stored in the serialization info under the name
        ' XmlSchema.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the XML is parsed into a scratch DataSet first, so the table
        ' can be recreated as the typed class rather than as a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' The copy constructor copies only names and settings, not columns, so the typed table
            ' starts empty. If the schema has no such table, nothing is added and InitVars later
            ' leaves the field as Nothing.
            If (Not (ds.Tables("crmp_etape_vente")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_etape_venteDataTable(ds.Tables("crmp_etape_vente")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' DataSet-level settings are copied before Merge so the merged schema is checked under
            ' the same case, locale and constraint settings as the source.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False plus MissingSchemaAction.Add copies the scratch table's
            ' columns and constraints into the typed table. For example, the table has zero
            ' columns before this call and gains every column the schema declares.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema and the typed table are in place.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, so the table setup above does not trigger them.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the single table. The value can be Nothing if deserialization found no table
    ''' of that name.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_etape_vente() As crmp_etape_venteDataTable
        Get
            Return Me.tablecrmp_etape_vente
        End Get
    End Property
    
    ''' <summary>
    ''' Stored in its own field rather than in the base, which is why Clone copies it across
    ''' explicitly.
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
    ''' Shadows the base collection only to hide it from designer serialization; it returns the base
    ''' collection unchanged.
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
    
    ''' <summary>
    ''' Rebuilds the schema as the default constructor does, but attaches no SchemaChanged handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the schema into a new instance, but that instance's cached fields are
    ''' not yet set, so InitVars binds them to the cloned table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsEtapeVente0 = CType(MyBase.Clone,dsEtapeVente0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps the designer from writing out the Tables collection; InitClass
    ''' recreates it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML read path. With an included schema, the whole document, schema and data, goes into a
    ''' scratch DataSet and is merged in as in the deserialization constructor. Otherwise it is read
    ''' straight into this instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the existing tables. The Remove notification runs SchemaChanged, which
            ' leaves the cached table field as Nothing until the new table is added and InitVars
            ' runs.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_etape_vente")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_etape_venteDataTable(ds.Tables("crmp_etape_vente")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Unlike the constructor path, this Merge brings rows as well, because the scratch
            ' DataSet was filled with ReadXml rather than ReadXmlSchema.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces the schema object by writing the XSD to memory and parsing it back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream; without this the reader would start at the end and parse nothing.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Default form re-binds both the table field and that table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name. CType throws InvalidCastException if a table of that name exists
    ''' but is not the typed class, and the field becomes Nothing if no such table exists.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmp_etape_vente = CType(MyBase.Tables("crmp_etape_vente"),crmp_etape_venteDataTable)
        ' The column fields are re-bound only on request and only when a table was found.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_etape_vente) Is Nothing) Then
                Me.tablecrmp_etape_vente.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the DataSet's name, namespace and constraint enforcement, then creates the single table
    ''' and adds it. The namespace set here is the one GetTypedDataSetSchema and GetTypedTableSchema
    ''' publish.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsEtapeVente0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsEtapeVente0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_etape_vente = New crmp_etape_venteDataTable()
        MyBase.Tables.Add(Me.tablecrmp_etape_vente)
    End Sub
    
    ''' <summary>
    ''' Returning False keeps the designer from serializing the table property separately.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_etape_vente() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals trigger re-binding. Adds are followed by explicit InitVars calls in the
    ''' constructors, Clone and ReadXmlSerializable.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Named by XmlSchemaProviderAttribute on the class. It puts the full DataSet schema into the
    ''' schema set and returns a type whose content is a single any-element in the DataSet's
    ''' namespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsEtapeVente0 = New dsEtapeVente0()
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
    ''' Handler signature for the four typed row events raised by the table.
    ''' </summary>
    Public Delegate Sub crmp_etape_venteRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_etape_venteRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_etape_venteDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column references used by the row accessors. InitClass creates them, and InitVars
        ''' re-binds them after cloning or deserialization.
        ''' </summary>
        Private columnid_etape_vente As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_etape_vente As Global.System.Data.DataColumn
        
        Private columnnb_jours_echeance As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Sets the table name before InitClass, so the table carries its name from the start.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_etape_vente"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies a scratch table's name and settings without its columns, which a later Merge
        ''' supplies. The source table must belong to a DataSet, because its DataSet is read at
        ''' once.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only when they differ from the
            ' owning DataSet's values; otherwise the table takes them from whichever DataSet it
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared through their string names rather than as objects.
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
        ''' The base restores the columns from serialized data, and InitVars then binds the cached
        ''' fields to them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Each column accessor returns the cached field as it stands, which is Nothing if InitVars
        ''' ran on a table lacking that column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etape_vente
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
        Public ReadOnly Property lib_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_jours_echeanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_jours_echeance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted but not yet accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The cast holds because NewRowFromBuilder makes every row of this table a
        ''' crmp_etape_venteRow; an index out of range is rejected by Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_etape_venteRow
            Get
                Return CType(Me.Rows(index),crmp_etape_venteRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the OnRow overrides below, after the base events.
        ''' </summary>
        Public Event crmp_etape_venteRowChanging As crmp_etape_venteRowChangeEventHandler
        
        Public Event crmp_etape_venteRowChanged As crmp_etape_venteRowChangeEventHandler
        
        Public Event crmp_etape_venteRowDeleting As crmp_etape_venteRowChangeEventHandler
        
        Public Event crmp_etape_venteRowDeleted As crmp_etape_venteRowChangeEventHandler
        
        ''' <summary>
        ''' The row must have come from this table's NewRow; Rows.Add rejects rows that belong to
        ''' another table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_etape_venteRow(ByVal row As crmp_etape_venteRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Array order must match the column order in InitClass. For example, (5, 1, False, "x",
        ''' 30, 2) gives id_etape_vente 5 and nb_jours_echeance 30; adding a second row with id 5
        ''' fails the unique key. This overload cannot leave nb_jours_echeance null; call
        ''' Setnb_jours_echeanceNull afterward.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_etape_venteRow(ByVal id_etape_vente As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_etape_vente As String, ByVal nb_jours_echeance As Short, ByVal num_ordre As Byte) As crmp_etape_venteRow
            Dim rowcrmp_etape_venteRow As crmp_etape_venteRow = CType(Me.NewRow,crmp_etape_venteRow)
            Dim columnValuesArray() As Object = New Object() {id_etape_vente, id_env, annule, lib_etape_vente, nb_jours_echeance, num_ordre}
            rowcrmp_etape_venteRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_etape_venteRow)
            Return rowcrmp_etape_venteRow
        End Function
        
        ''' <summary>
        ''' Rows.Find searches the primary key that InitClass declares on id_etape_vente, and
        ''' returns Nothing when no row matches.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_etape_vente(ByVal id_etape_vente As Integer) As crmp_etape_venteRow
            Return CType(Me.Rows.Find(New Object() {id_etape_vente}),crmp_etape_venteRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, so the items are typed as Object and need casting to
        ''' crmp_etape_venteRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' As with the DataSet, the clone's cached column fields must be re-bound after the base
        ''' copies the schema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_etape_venteDataTable = CType(MyBase.Clone,crmp_etape_venteDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Makes base operations that create new tables, such as Clone, produce this typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_etape_venteDataTable()
        End Function
        
        ''' <summary>
        ''' Looks columns up by name; any column missing from the current schema leaves its field as
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_etape_vente = MyBase.Columns("id_etape_vente")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_etape_vente = MyBase.Columns("lib_etape_vente")
            Me.columnnb_jours_echeance = MyBase.Columns("nb_jours_echeance")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
        End Sub
        
        ''' <summary>
        ''' Column order here sets the ItemArray order that Addcrmp_etape_venteRow relies on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_etape_vente = New Global.System.Data.DataColumn("id_etape_vente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etape_vente)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_etape_vente = New Global.System.Data.DataColumn("lib_etape_vente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etape_vente)
            Me.columnnb_jours_echeance = New Global.System.Data.DataColumn("nb_jours_echeance", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_jours_echeance)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            ' The final True argument makes id_etape_vente the primary key, which
            ' FindByid_etape_vente needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsEtapeVente0Key1", New Global.System.Data.DataColumn() {Me.columnid_etape_vente}, true))
            ' Every column except nb_jours_echeance rejects DBNull. That column's getter is the
            ' only one that handles a null value.
            Me.columnid_etape_vente.AllowDBNull = false
            Me.columnid_etape_vente.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_etape_vente.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Returns a detached row; it joins the table only when passed to Addcrmp_etape_venteRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_etape_venteRow() As crmp_etape_venteRow
            Return CType(Me.NewRow,crmp_etape_venteRow)
        End Function
        
        ''' <summary>
        ''' All row creation passes through here, which is what makes the casts in Item and in the
        ''' events hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_etape_venteRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_etape_venteRow)
        End Function
        
        ''' <summary>
        ''' The base handling runs first, and the typed event is raised only when a handler is
        ''' attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_etape_venteRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_etape_venteRowChanged(Me, New crmp_etape_venteRowChangeEvent(CType(e.Row,crmp_etape_venteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_etape_venteRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_etape_venteRowChanging(Me, New crmp_etape_venteRowChangeEvent(CType(e.Row,crmp_etape_venteRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_etape_venteRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_etape_venteRowDeleted(Me, New crmp_etape_venteRowChangeEvent(CType(e.Row,crmp_etape_venteRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before a deletion takes effect, with the row still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_etape_venteRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_etape_venteRowDeleting(Me, New crmp_etape_venteRowChangeEvent(CType(e.Row,crmp_etape_venteRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out entirely instead of marking it Deleted, so no deleted
        ''' state remains for later change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_etape_venteRow(ByVal row As crmp_etape_venteRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Named by XmlSchemaProviderAttribute on the table class. It adds the DataSet schema to
        ''' the set and returns a type allowing any number of schema elements and one diffgram
        ''' element. Fixed attributes name the namespace and the table type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsEtapeVente0 = New dsEtapeVente0()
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
            attribute2.FixedValue = "crmp_etape_venteDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_etape_venteRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning typed table, cached once at construction so each accessor can reach the typed
        ''' column fields.
        ''' </summary>
        Private tablecrmp_etape_vente As crmp_etape_venteDataTable
        
        ''' <summary>
        ''' Runs only through NewRowFromBuilder, so Me.Table is already the typed table when the
        ''' cast happens.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_etape_vente = CType(Me.Table,crmp_etape_venteDataTable)
        End Sub
        
        ''' <summary>
        ''' The non-null accessors cast directly, so reading a value that is still DBNull, as on a
        ''' fresh row, throws InvalidCastException rather than StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etape_vente() As Integer
            Get
                Return CType(Me(Me.tablecrmp_etape_vente.id_etape_venteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.id_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmp_etape_vente.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_etape_vente.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etape_vente() As String
            Get
                Return CType(Me(Me.tablecrmp_etape_vente.lib_etape_venteColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.lib_etape_venteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' nb_jours_echeance can be null, so the getter turns the failed cast from DBNull into a
        ''' StrongTypingException whose message says the value is DBNull. Check
        ''' Isnb_jours_echeanceNull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_jours_echeance() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_etape_vente.nb_jours_echeanceColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_jours_echeance' dans la table 'crmp_etape_vente' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.nb_jours_echeanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Byte
            Get
                Return CType(Me(Me.tablecrmp_etape_vente.num_ordreColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_etape_vente.num_ordreColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The way to test for null before reading nb_jours_echeance without an exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_jours_echeanceNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_etape_vente.nb_jours_echeanceColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, which this column accepts because it was left nullable in InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_jours_echeanceNull()
            Me(Me.tablecrmp_etape_vente.nb_jours_echeanceColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_etape_venteRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are fixed at construction and exposed read-only.
        ''' </summary>
        Private eventRow As crmp_etape_venteRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by the table's OnRow overrides from the base event's row, cast to the typed row,
        ''' and its action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_etape_venteRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_etape_venteRow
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
