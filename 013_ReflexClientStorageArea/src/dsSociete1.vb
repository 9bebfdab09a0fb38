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
 Global.System.Xml.Serialization.XmlRootAttribute("dsSociete1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsSociete1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle on the set's only table. It is assigned only in InitClass and in
    ''' InitVars(Boolean), and every other member only reads it. Loads, clones and removals
    ''' therefore each end with an InitVars call, which keeps it matched to the table actually held
    ''' under the name crmd_societe.
    ''' </summary>
    Private tablecrmd_societe As crmd_societeDataTable
    
    ''' <summary>
    ''' IncludeSchema is the default. Serialized output then carries its own schema, so a reader can
    ''' rebuild the typed table without prior knowledge of this class.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty set that is ready to use. Its single typed table already has its 34 columns,
    ''' its key on id_societe and its column defaults, so rows can be added at once through the
    ''' typed table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        ' The parameterless base constructor starts with no tables or relations, so on this path
        ' InitClass below is the only source of the schema.
        MyBase.New
        ' InitClass runs between BeginInit and EndInit so that the table and its constraint are
        ' added as one setup step, not one change at a time.
        Me.BeginInit
        ' InitClass assigns tablecrmd_societe itself while adding the table. This path therefore
        ' needs no InitVars call, unlike the deserialization, Clone and ReadXmlSerializable paths.
        Me.InitClass
        ' One handler watches both collections. If the table is removed, SchemaChanged rebinds the
        ' field, so crmd_societe stops returning the removed table.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' The set defines no relations. The same handler is attached here so that a relation
        ' removal also rebinds the table field; SchemaChanged does not look at which collection
        ' raised the event.
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        ' EndInit closes the initialization block opened before InitClass. Both handlers are
        ' attached by then, so any later change to either collection reaches SchemaChanged.
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Called by a formatter when a serialized dsSociete1 is read back. It handles two formats. In
    ''' the binary format the base class restores the tables. In the XML format this constructor
    ''' rebuilds the schema from text stored in the SerializationInfo and then loads the rows. Both
    ''' paths end with SchemaChanged attached to both collections.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing false stops the base constructor from rebuilding the schema from the
        ' serialization info. This constructor does that work itself below, so that the table it
        ' produces is the typed crmd_societeDataTable.
        MyBase.New(info, context, false)
        ' In the binary format the base constructor has already restored the tables, including the
        ' typed table. That table rebound its own column fields through its own deserialization
        ' constructor. So only the dataset's table field is refreshed here, with initTable set to
        ' False, and the XML path below is skipped.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            ' Same handler as in the default constructor. Here too both collections share one
            ' delegate instance.
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the XML schema branch and the handler attachment at the end of
            ' the constructor. In the binary format each collection therefore gets one
            ' SchemaChanged subscription from this constructor, not two.
            Return
        End If
        ' In the XML path the schema text is stored under the "XmlSchema" key. The row data is
        ' read separately by GetSerializationData once the schema is in place.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first read into a scratch DataSet. Its one table is
        ' then rebuilt as a typed table, so the typed properties and row class apply to the loaded
        ' data.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The scratch set is a plain DataSet, so the table it builds from the schema is an
            ' untyped DataTable. That table only supplies the name, settings and columns for the
            ' typed table added next.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ' Only the schema is read here: tables, columns and constraints, but no rows. The text
            ' is wrapped in a StringReader and an XmlTextReader because a string passed to
            ' ReadXmlSchema would be taken as a file name.
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema has no "crmd_societe" table, no typed table is added. InitVars then
            ' leaves the field Nothing, and the crmd_societe property returns Nothing.
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                ' The Friend constructor copies only table-level settings such as name, case
                ' sensitivity, locale, namespace, prefix and capacity. It adds no columns. Columns
                ' and rows come from the Merge below, which is why MissingSchemaAction.Add is
                ' passed there.
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            ' Set-level settings are copied before the Merge so that rows arrive under the same
            ' case sensitivity, locale and constraint enforcement as the source.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' With preserveChanges False, incoming values replace existing ones.
            ' MissingSchemaAction.Add makes the merge create each column that the scratch table
            ' has and the typed table lacks. The typed table starts with none, so all of its
            ' columns arrive this way.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The parameterless overload passes True. Besides setting the dataset field, it makes
            ' the new typed table bind its column fields by name. The Friend constructor left
            ' those fields Nothing, so without this call every typed row accessor would fail.
            Me.InitVars
        Else
            ' Otherwise the schema text is read into this instance directly, not through a scratch
            ' set, and no typed table is constructed on this branch.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data can only be loaded after the tables and columns exist. Moving this call above
        ' the schema branch would leave nowhere to put the rows.
        Me.GetSerializationData(info, context)
        ' The removal handlers are attached only once loading is finished. Later removals of a
        ' table or relation still rebind the typed field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' Me.Relations and MyBase.Relations reach the same collection, because the Shadows
        ' property below only forwards to the base one.
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field without a name lookup, so repeated reads give the same object until
    ''' an InitVars call rebinds it. Browsable False keeps the property out of property grids.
    ''' Content visibility tells the designer to look inside the table rather than at the reference.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_societe() As crmd_societeDataTable
        Get
            Return Me.tablecrmd_societe
        End Get
    End Property
    
    ''' <summary>
    ''' The mode is held in this class's own field and read through this override by serialization
    ''' and Clone. Setting ExcludeSchema makes the written output carry the data without the schema,
    ''' so the reading side must already know the schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            ' Any SchemaSerializationMode value is stored without a check. InitClass writes
            ' IncludeSchema through this setter, so rerunning InitClass resets the mode.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows is used only to give the collection Hidden designer visibility. The getter returns
    ''' the base collection itself, so tables added or removed through it raise the
    ''' CollectionChanged events that SchemaChanged receives.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same forwarding as Tables, with the same Hidden designer visibility. This set adds no
    ''' relations of its own.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base DataSet calls this override when it must build the typed schema on an existing
    ''' instance instead of reading it from the stream. It repeats the default constructor's
    ''' BeginInit, InitClass, EndInit sequence but attaches no handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        ' InitClass adds a fresh typed table and reassigns the field, so the rebuilt schema is
        ' bound without an InitVars call.
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies only the schema, into a new instance of this class. The typed
        ' fields on that instance must then be rebound to the tables it actually holds.
        Dim cln As dsSociete1 = CType(MyBase.Clone,dsSociete1)
        ' The default True also makes the clone's typed table bind its column fields to its own
        ' columns. Row accessors on the clone therefore never reach columns of the original.
        cln.InitVars
        ' The mode lives in a private field of this class, so it is copied explicitly. Without
        ' this line the clone would keep the IncludeSchema value that InitClass sets.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        ' The override must return DataSet. Callers cast the result back to dsSociete1 to reach
        ' the typed crmd_societe property.
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Tables are not persisted as property content. The table is recreated by InitClass, so
        ' writing it out as well would add it a second time.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Relations are likewise not persisted. This set defines no relations in InitClass.
        Return false
    End Function
    
    ''' <summary>
    ''' IXmlSerializable entry point, used when the set is read as XML content, for example by
    ''' XmlSerializer. With an inline schema in the document the whole set is rebuilt through a
    ''' scratch set. Otherwise the data is read into the schema this instance already has.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode is detected from the reader's content, not taken from this instance's
        ' SchemaSerializationMode property, so one instance accepts both kinds of document.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties the set, including the table made by InitClass. Only the typed table
            ' rebuilt from the incoming XML then remains under the name "crmd_societe".
            Me.Reset
            ' A plain DataSet keeps the untyped table that ReadXml builds away from this instance.
            ' Only the Merge below moves its data in.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ' The scratch set reads both the inline schema and the data, so the Merge below brings
            ' over columns and rows together.
            ds.ReadXml(reader)
            ' If the document holds no crmd_societe table, the set stays empty after Reset, and
            ' InitVars below sets the field to Nothing.
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            ' These settings come from the incoming document. They override the values this
            ' instance had, including the name and namespace that InitClass set.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Here the scratch set holds rows as well as schema, so this Merge is where the
            ' document's data enters the typed table. Any columns the typed table lacks come with
            ' it.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Binds the field and the new table's column fields, as at the end of the
            ' constructor's XML branch.
            Me.InitVars
        Else
            ' Without an inline schema, the XML is read straight into this instance against the
            ' schema it already has. InitVars then rebinds the typed fields.
            Me.ReadXml(reader)
            ' InitVars still runs on this branch, so the field and the column fields match
            ' whatever table and columns the set holds after ReadXml.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces the set's schema as an XmlSchema object. GetTypedDataSetSchema and
    ''' GetTypedTableSchema both add its result to the caller's schema set.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The memory stream is the buffer between the schema writer and the schema reader. Nothing
        ' is written outside the process.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        ' Writing the schema to memory and reading it back yields an XmlSchema object that
        ' describes exactly the current tables and columns.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The writer leaves the stream positioned at its end. Without rewinding, the reader would
        ' see no content and the schema read would fail.
        stream.Position = 0
        ' With Nothing as the validation handler, XmlSchema.Read reports a schema error by
        ' throwing an exception rather than through a callback.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebind: it sets the field and, when the table exists, its column fields. Every caller
    ''' in this class uses this overload except the binary deserialization path, which passes False.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by table name. If no table has that name, the field becomes Nothing. If
        ' the table with that name is a plain DataTable rather than the typed class, the CType
        ' throws InvalidCastException.
        Me.tablecrmd_societe = CType(MyBase.Tables("crmd_societe"),crmd_societeDataTable)
        ' False is passed only when the table has already bound its own column fields, as in the
        ' binary deserialization path.
        If (initTable = true) Then
            ' This check covers a set with no table of that name, where the field has just been
            ' set to Nothing.
            If (Not (Me.tablecrmd_societe) Is Nothing) Then
                ' Calls the table's Friend InitVars, which rebinds all 34 column fields by name.
                Me.tablecrmd_societe.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Defines the set's fixed schema: its name, prefix, namespace, constraint enforcement,
    ''' serialization mode and single typed table. The default constructor and
    ''' InitializeDerivedDataSet call it between BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' DataSetName becomes the root element name when the set is written as XML, matching the
        ' XmlRoot attribute on the class.
        Me.DataSetName = "dsSociete1"
        Me.Prefix = ""
        ' This namespace is written into every schema and XML document the set produces. Readers
        ' in IncludeSchema mode copy it back.
        Me.Namespace = "http://tempuri.org/dsSociete1.xsd"
        ' With constraints enforced, the id_societe key is checked on every add and change, not
        ' only when enforcement is later switched on.
        Me.EnforceConstraints = true
        ' This also resets the mode whenever InitializeDerivedDataSet reruns this method on an
        ' existing instance, overwriting a mode set earlier.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table's own constructor names it and builds its columns, key and defaults, so the
        ' table is complete before it joins the set.
        Me.tablecrmd_societe = New crmd_societeDataTable
        ' The add raises CollectionChanged with an Add action, which SchemaChanged ignores. The
        ' field was assigned on the line above, so no rebind is needed.
        MyBase.Tables.Add(Me.tablecrmd_societe)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_societe() As Boolean
        ' The typed table property is skipped for the same reason as Tables: InitClass already
        ' builds it.
        Return false
    End Function
    
    ''' <summary>
    ''' Shared handler for the Tables and Relations collections. The sender is not examined, so a
    ''' removal from either one triggers the same rebind.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. The code paths that add or replace the table here call
        ' InitVars themselves after the add, so the field does not keep pointing at a table that
        ' has left the set.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            ' The parameterless overload also rebinds the column fields of whatever table now
            ' carries the name crmd_societe. If no table does, the field is left Nothing.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Named by the XmlSchemaProvider attribute on the class, so XmlSerializer calls it to get the
    ''' set's XML type. It adds the full schema to the caller's schema set and returns a hand-built
    ''' complex type whose content is one sequence.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A new dsSociete1 is built only to produce the schema. Its namespace then limits the
        ' single any element in the returned type.
        Dim ds As dsSociete1 = New dsSociete1
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        ' The schema added here comes from a freshly built set. It describes the schema InitClass
        ' builds, not that of any instance loaded at run time.
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        ' The sequence becomes the type's whole content. Unlike the table-level type below, this
        ' type gets no name and no attributes.
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' All four typed row events share this one handler signature.
    ''' </summary>
    Public Delegate Sub crmd_societeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_societeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_societeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields are declared in the same order in which InitClass adds the columns,
        ''' but the declaration order has no effect. Only the Columns.Add calls fix column
        ''' positions.
        ''' </summary>
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnfiltre_equipe As Global.System.Data.DataColumn
        
        Private columnfiltre_mes As Global.System.Data.DataColumn
        
        Private columnfiltre_visible As Global.System.Data.DataColumn
        
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnfavori As Global.System.Data.DataColumn
        
        Private columnrecent As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' date_consultation is the only Date column. Apart from id_societe, it is the only column
        ''' given no DefaultValue in InitClass.
        ''' </summary>
        Private columndate_consultation As Global.System.Data.DataColumn
        
        Private columnsoundex As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' lib_societe is one of the two columns with AllowDBNull set to False; the other is
        ''' id_societe.
        ''' </summary>
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnlib_type_relation As Global.System.Data.DataColumn
        
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnlib_groupe As Global.System.Data.DataColumn
        
        Private columncode_postal As Global.System.Data.DataColumn
        
        Private columnville As Global.System.Data.DataColumn
        
        Private columncode_departem_fr As Global.System.Data.DataColumn
        
        Private columncode_region_fr As Global.System.Data.DataColumn
        
        Private columncod_pays As Global.System.Data.DataColumn
        
        Private columnid_sect_geo As Global.System.Data.DataColumn
        
        Private columnlib_sect_geo As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_potentiel has no matching lib_ column, and lib_sect_activite, which follows it, has
        ''' no matching id_ column.
        ''' </summary>
        Private columnid_potentiel As Global.System.Data.DataColumn
        
        Private columnlib_sect_activite As Global.System.Data.DataColumn
        
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columnlib_commercial As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Unlike id_commercial, id_commercial_2 and id_commercial_3 have no lib_ columns.
        ''' </summary>
        Private columnid_commercial_2 As Global.System.Data.DataColumn
        
        Private columnid_commercial_3 As Global.System.Data.DataColumn
        
        Private columnid_dern_etat As Global.System.Data.DataColumn
        
        Private columnlib_dern_etat As Global.System.Data.DataColumn
        
        Private columnid_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnlib_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnid_categorie As Global.System.Data.DataColumn
        
        Private columnlib_categorie As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds a standalone typed table: first its name, then its columns, key and defaults
        ''' inside BeginInit and EndInit. The dataset's InitClass and this table's CreateInstance
        ''' both use this constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name must stay "crmd_societe". The dataset looks the table up by this name in
            ' InitVars and during deserialization.
            Me.TableName = "crmd_societe"
            ' BeginInit and EndInit bracket the schema work, as in the dataset constructor.
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Used by the dataset when it rebuilds the typed table from the untyped table of a scratch
        ''' set. The source table must belong to a DataSet, because each comparison below reads
        ''' table.DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' The name is copied as is. The dataset passes only a table found under the name
            ' crmd_societe, so the copied name is the one InitVars looks up.
            Me.TableName = table.TableName
            ' A setting is copied only when the source table overrode its DataSet's value.
            ' Otherwise the typed table keeps inheriting the value from whatever set it joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by name, not by object identity. For example, two separate
            ' "fr-FR" culture objects count as equal and are not copied.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied without a comparison. MinimumCapacity only
            ' presizes row storage and limits nothing.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the serialized data. They are then
            ' bound to the typed fields by name.
            MyBase.New(info, context)
            ' InitVars is called rather than InitClass, because InitClass would add a second
            ' column of each name beside the restored ones. DataColumnCollection rejects a
            ' duplicate name.
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The column accessors expose the bound DataColumn objects for row indexers, DataView
        ''' sorts, Select expressions or Compute. Each getter returns its field as is, with no
        ''' lookup.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_equipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_equipe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_mesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_mes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_visibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_visible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property favoriColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfavori
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property recentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_consultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_departem_frColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_departem_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_region_frColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_region_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_paysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_geoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_geo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_sect_geoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_sect_geo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_potentielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_potentiel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_sect_activiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_sect_activite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_dern_etat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_dern_etat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_suivi_affaire
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_categorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_categorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' This counts every row in the collection, including rows marked Deleted but not
                ' yet accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_societeRow
            Get
                ' The cast cannot fail for rows created by this table. The index must lie between
                ' 0 and Count minus 1.
                Return CType(Me.Rows(index),crmd_societeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These four events mirror the table's own RowChanging, RowChanged, RowDeleting and
        ''' RowDeleted events, with a typed row in the argument.
        ''' </summary>
        Public Event crmd_societeRowChanging As crmd_societeRowChangeEventHandler
        
        ''' <summary>
        ''' Each event uses the shared delegate type, so one handler method can subscribe to all
        ''' four.
        ''' </summary>
        Public Event crmd_societeRowChanged As crmd_societeRowChangeEventHandler
        
        ''' <summary>
        ''' Deleting is raised before the row is marked Deleted and Deleted after it, through
        ''' OnRowDeleting and OnRowDeleted below.
        ''' </summary>
        Public Event crmd_societeRowDeleting As crmd_societeRowChangeEventHandler
        
        Public Event crmd_societeRowDeleted As crmd_societeRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row the caller built, normally through Newcrmd_societeRow and the typed setters.
        ''' Rows.Add rejects a row that belongs to another table or is already in this one. A row
        ''' whose id_societe was never set fails, because that column disallows DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_societeRow(ByVal row As crmd_societeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and adds a row in one call and returns it, so the caller keeps a reference. Every
        ''' parameter is a plain value type or a String, so this overload cannot itself store DBNull
        ''' in any column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_societeRow( _
                    ByVal id_societe As Integer,  _
                    ByVal filtre_equipe As Boolean,  _
                    ByVal filtre_mes As Boolean,  _
                    ByVal filtre_visible As Boolean,  _
                    ByVal rang As Integer,  _
                    ByVal favori As Boolean,  _
                    ByVal recent As Boolean,  _
                    ByVal date_consultation As Date,  _
                    ByVal soundex As String,  _
                    ByVal lib_societe As String,  _
                    ByVal id_type_relation As Integer,  _
                    ByVal lib_type_relation As String,  _
                    ByVal id_groupe As Integer,  _
                    ByVal lib_groupe As String,  _
                    ByVal code_postal As String,  _
                    ByVal ville As String,  _
                    ByVal code_departem_fr As String,  _
                    ByVal code_region_fr As String,  _
                    ByVal cod_pays As String,  _
                    ByVal id_sect_geo As Integer,  _
                    ByVal lib_sect_geo As String,  _
                    ByVal id_potentiel As Integer,  _
                    ByVal lib_sect_activite As String,  _
                    ByVal id_commercial As Integer,  _
                    ByVal lib_commercial As String,  _
                    ByVal id_commercial_2 As Integer,  _
                    ByVal id_commercial_3 As Integer,  _
                    ByVal id_dern_etat As Integer,  _
                    ByVal lib_dern_etat As String,  _
                    ByVal id_suivi_affaire As Integer,  _
                    ByVal lib_suivi_affaire As String,  _
                    ByVal id_categorie As Integer,  _
                    ByVal lib_categorie As String,  _
                    ByVal annule As Boolean) As crmd_societeRow
            ' Each positional value must line up with the column order built in InitClass: 34
            ' values, id_societe first and annule last. If a column is added, removed or moved
            ' there without the same change here, every later value lands in the wrong column. A
            ' value that cannot convert to its column type makes the ItemArray assignment throw,
            ' so the row is never added.
            Dim rowcrmd_societeRow As crmd_societeRow = CType(Me.NewRow,crmd_societeRow)
            ' Example: with id_societe 12 and a name as the tenth value, 12 lands in column 0 and
            ' the name in column 9. Those are the positions InitClass gave id_societe and
            ' lib_societe.
            Dim columnValuesArray() As Object = New Object() {id_societe, filtre_equipe, filtre_mes, filtre_visible, rang, favori, recent, date_consultation, soundex, lib_societe, id_type_relation, lib_type_relation, id_groupe, lib_groupe, code_postal, ville, code_departem_fr, code_region_fr, cod_pays, id_sect_geo, lib_sect_geo, id_potentiel, lib_sect_activite, id_commercial, lib_commercial, id_commercial_2, id_commercial_3, id_dern_etat, lib_dern_etat, id_suivi_affaire, lib_suivi_affaire, id_categorie, lib_categorie, annule}
            ' A Nothing passed for a string parameter leaves that column at the value the new row
            ' already holds, its DefaultValue. Every other argument overwrites the default.
            rowcrmd_societeRow.ItemArray = columnValuesArray
            ' The row joins the table only here. While constraints are enforced, a duplicate
            ' id_societe throws a ConstraintException and nothing is added.
            Me.Rows.Add(rowcrmd_societeRow)
            ' The returned row is the one now in Rows. It stays in the Added state until
            ' AcceptChanges is called.
            Return rowcrmd_societeRow
        End Function
        
        ''' <summary>
        ''' Example: after rows with ids 5 and 9 are added, FindByid_societe(9) returns the second
        ''' row and FindByid_societe(7) returns Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_societe(ByVal id_societe As Integer) As crmd_societeRow
            ' Find searches by the primary key set up in InitClass. It returns Nothing when no row
            ' has that id. It throws if the key has been removed from the table.
            Return CType(Me.Rows.Find(New Object() {id_societe}),crmd_societeRow)
        End Function
        
        ''' <summary>
        ''' This IEnumerable implementation lets For Each run over the table itself rather than over
        ''' Rows. It is Overridable, so a derived table can change what enumeration returns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerating the table yields its rows as crmd_societeRow objects typed as Object, in
            ' Rows order.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the columns. InitVars then points the clone's typed column
            ' fields at its own columns rather than leaving them unset.
            Dim cln As crmd_societeDataTable = CType(MyBase.Clone,crmd_societeDataTable)
            cln.InitVars
            ' The return type stays DataTable to match the base. Callers cast to
            ' crmd_societeDataTable for the typed members.
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base Clone and Copy call this to make a new table, so they return the typed
            ' class instead of a plain DataTable.
            Return New crmd_societeDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Columns are found by name. A column missing from the loaded schema leaves its field
            ' Nothing, and that column's row accessors fail.
            Me.columnid_societe = MyBase.Columns("id_societe")
            ' A name lookup in Columns falls back to a case-insensitive match, so a loaded column
            ' whose name differs only in case still binds.
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnfiltre_visible = MyBase.Columns("filtre_visible")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnfavori = MyBase.Columns("favori")
            Me.columnrecent = MyBase.Columns("recent")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnlib_type_relation = MyBase.Columns("lib_type_relation")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnlib_groupe = MyBase.Columns("lib_groupe")
            Me.columncode_postal = MyBase.Columns("code_postal")
            Me.columnville = MyBase.Columns("ville")
            Me.columncode_departem_fr = MyBase.Columns("code_departem_fr")
            Me.columncode_region_fr = MyBase.Columns("code_region_fr")
            Me.columncod_pays = MyBase.Columns("cod_pays")
            Me.columnid_sect_geo = MyBase.Columns("id_sect_geo")
            Me.columnlib_sect_geo = MyBase.Columns("lib_sect_geo")
            Me.columnid_potentiel = MyBase.Columns("id_potentiel")
            Me.columnlib_sect_activite = MyBase.Columns("lib_sect_activite")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnlib_commercial = MyBase.Columns("lib_commercial")
            Me.columnid_commercial_2 = MyBase.Columns("id_commercial_2")
            Me.columnid_commercial_3 = MyBase.Columns("id_commercial_3")
            Me.columnid_dern_etat = MyBase.Columns("id_dern_etat")
            Me.columnlib_dern_etat = MyBase.Columns("lib_dern_etat")
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
            Me.columnlib_suivi_affaire = MyBase.Columns("lib_suivi_affaire")
            Me.columnid_categorie = MyBase.Columns("id_categorie")
            Me.columnlib_categorie = MyBase.Columns("lib_categorie")
            Me.columnannule = MyBase.Columns("annule")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order in which columns are added here fixes the order of ItemArray and of the
            ' parameters of Addcrmd_societeRow.
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            ' Each column is created with no expression, the Nothing argument, and with
            ' MappingType.Element. In XML every value is therefore written as a child element, not
            ' as an attribute.
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnfiltre_equipe = New Global.System.Data.DataColumn("filtre_equipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_equipe)
            Me.columnfiltre_mes = New Global.System.Data.DataColumn("filtre_mes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_mes)
            Me.columnfiltre_visible = New Global.System.Data.DataColumn("filtre_visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_visible)
            Me.columnrang = New Global.System.Data.DataColumn("rang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnfavori = New Global.System.Data.DataColumn("favori", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfavori)
            Me.columnrecent = New Global.System.Data.DataColumn("recent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecent)
            Me.columndate_consultation = New Global.System.Data.DataColumn("date_consultation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_consultation)
            ' soundex is an ordinary String column; nothing in this class fills it from
            ' lib_societe or any other column.
            Me.columnsoundex = New Global.System.Data.DataColumn("soundex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnlib_type_relation = New Global.System.Data.DataColumn("lib_type_relation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_relation)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnlib_groupe = New Global.System.Data.DataColumn("lib_groupe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_groupe)
            Me.columncode_postal = New Global.System.Data.DataColumn("code_postal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal)
            Me.columnville = New Global.System.Data.DataColumn("ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columncode_departem_fr = New Global.System.Data.DataColumn("code_departem_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_departem_fr)
            Me.columncode_region_fr = New Global.System.Data.DataColumn("code_region_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_region_fr)
            Me.columncod_pays = New Global.System.Data.DataColumn("cod_pays", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pays)
            Me.columnid_sect_geo = New Global.System.Data.DataColumn("id_sect_geo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_geo)
            Me.columnlib_sect_geo = New Global.System.Data.DataColumn("lib_sect_geo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_sect_geo)
            Me.columnid_potentiel = New Global.System.Data.DataColumn("id_potentiel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_potentiel)
            Me.columnlib_sect_activite = New Global.System.Data.DataColumn("lib_sect_activite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_sect_activite)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnlib_commercial = New Global.System.Data.DataColumn("lib_commercial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_commercial)
            Me.columnid_commercial_2 = New Global.System.Data.DataColumn("id_commercial_2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2)
            Me.columnid_commercial_3 = New Global.System.Data.DataColumn("id_commercial_3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3)
            Me.columnid_dern_etat = New Global.System.Data.DataColumn("id_dern_etat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_dern_etat)
            Me.columnlib_dern_etat = New Global.System.Data.DataColumn("lib_dern_etat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_dern_etat)
            Me.columnid_suivi_affaire = New Global.System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.columnlib_suivi_affaire = New Global.System.Data.DataColumn("lib_suivi_affaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_suivi_affaire)
            Me.columnid_categorie = New Global.System.Data.DataColumn("id_categorie", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_categorie)
            Me.columnlib_categorie = New Global.System.Data.DataColumn("lib_categorie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_categorie)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            ' annule is added last, matching the last parameter of Addcrmd_societeRow and the last
            ' ItemArray slot, index 33.
            MyBase.Columns.Add(Me.columnannule)
            ' True makes id_societe the primary key as well as unique. FindByid_societe depends on
            ' that key, and the constraint name appears in the schema this set writes.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsSociete1Key1", New Global.System.Data.DataColumn() {Me.columnid_societe}, true))
            ' id_societe has no default value, so every new row must be given an id before it is
            ' added.
            Me.columnid_societe.AllowDBNull = false
            ' The constraint above already makes the column unique, so this setting finds it in
            ' place and adds no second constraint.
            Me.columnid_societe.Unique = true
            ' Defaults apply to rows created with Newcrmd_societeRow or NewRow. A fresh row can
            ' therefore be read through the typed getters without a StrongTypingException for
            ' every column except date_consultation, which has no default.
            Me.columnfiltre_equipe.DefaultValue = false
            Me.columnfiltre_mes.DefaultValue = false
            Me.columnfiltre_visible.DefaultValue = false
            ' rang, like every other Integer column except id_societe, defaults to 0.
            Me.columnrang.DefaultValue = 0
            Me.columnfavori.DefaultValue = false
            Me.columnrecent.DefaultValue = false
            Me.columnsoundex.DefaultValue = ""
            ' lib_societe may not be DBNull. The empty-string default below lets a new row pass
            ' this rule before a name is set.
            Me.columnlib_societe.AllowDBNull = false
            Me.columnlib_societe.DefaultValue = ""
            Me.columnid_type_relation.DefaultValue = 0
            Me.columnlib_type_relation.DefaultValue = ""
            Me.columnid_groupe.DefaultValue = 0
            Me.columnlib_groupe.DefaultValue = ""
            Me.columncode_postal.DefaultValue = ""
            Me.columnville.DefaultValue = ""
            Me.columncode_departem_fr.DefaultValue = ""
            Me.columncode_region_fr.DefaultValue = ""
            Me.columncod_pays.DefaultValue = ""
            Me.columnid_sect_geo.DefaultValue = 0
            Me.columnlib_sect_geo.DefaultValue = ""
            Me.columnid_potentiel.DefaultValue = 0
            Me.columnlib_sect_activite.DefaultValue = ""
            Me.columnid_commercial.DefaultValue = 0
            Me.columnlib_commercial.DefaultValue = ""
            Me.columnid_commercial_2.DefaultValue = 0
            Me.columnid_commercial_3.DefaultValue = 0
            Me.columnid_dern_etat.DefaultValue = 0
            Me.columnlib_dern_etat.DefaultValue = ""
            Me.columnid_suivi_affaire.DefaultValue = 0
            Me.columnlib_suivi_affaire.DefaultValue = ""
            Me.columnid_categorie.DefaultValue = 0
            Me.columnlib_categorie.DefaultValue = ""
            ' Every Boolean column, annule included, defaults to False, so a fresh row reads False
            ' from all six Boolean getters.
            Me.columnannule.DefaultValue = false
        End Sub
        
        ''' <summary>
        ''' The new row is Detached: it carries the schema and the defaults but is not in Rows.
        ''' Count and FindByid_societe do not see it until it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_societeRow() As crmd_societeRow
            Return CType(Me.NewRow,crmd_societeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Every row this table creates is a crmd_societeRow. The casts in Newcrmd_societeRow,
            ' Item and the event handlers rely on this.
            Return New crmd_societeRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports the row class to the base table, which uses it when it builds arrays of rows,
        ''' such as the result of Select.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_societeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first. The typed event then carries the same row, cast to
            ' crmd_societeRow, together with the same action.
            MyBase.OnRowChanged(e)
            ' Checking the event field first avoids creating an event argument when no handler is
            ' attached.
            If (Not (Me.crmd_societeRowChangedEvent) Is Nothing) Then
                ' Handlers run synchronously inside the row change, before control returns to the
                ' code that changed the row.
                RaiseEvent crmd_societeRowChanged(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as OnRowChanged. An exception thrown by a handler of the typed Changing
        ''' event propagates to the code that made the change, as it does for the base RowChanging
        ''' event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_societeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowChanging(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after the row is marked Deleted. The row's current values are then unavailable,
        ''' and the typed getters catch only InvalidCastException, so reading through them fails
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_societeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowDeleted(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised while the row is still readable. A handler that needs the row's values should
        ''' take them here rather than in the Deleted event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_societeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowDeleting(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_societeRow(ByVal row As crmd_societeRow)
            ' Rows.Remove deletes the row and accepts the change at once. No Deleted row is kept
            ' to be sent on as a deletion later. Calling Delete on the row keeps that state.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' The returned type admits any number of optional elements from the XML Schema
            ' namespace, an inline schema, followed by one required diffgram element. Two fixed
            ' attributes carry the set namespace and the table type name.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            ' A whole dsSociete1 is built, not just a table, because the schema comes from the
            ' set's GetSchemaSerializable.
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsSociete1 = New dsSociete1
            ' The full dataset schema is added to the caller's schema set, so the element
            ' described by the returned type can be resolved.
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded maximum occurrence.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates a matched element only where a schema for it is available,
            ' and skips it otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1, with MaxOccurs left at its default of 1, requires exactly one diffgram
            ' element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' The fixed value is read from the freshly built set, so it is the namespace InitClass
            ' assigns.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            ' The fixed value is the class name written as a literal. Renaming the class without
            ' changing it leaves the two out of step.
            attribute2.FixedValue = "crmd_societeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_societeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed owner table. All the properties and null helpers reach their columns through its
        ''' column fields, so they work only while that table's InitVars has bound them.
        ''' </summary>
        Private tablecrmd_societe As crmd_societeDataTable
        
        ''' <summary>
        ''' In this file NewRowFromBuilder is the only caller. The builder ties the row to its
        ''' table, so Me.Table is already set when the base constructor returns and the cast below
        ''' succeeds.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached once when the row is built. Every accessor reads its
            ' column objects through this reference.
            Me.tablecrmd_societe = CType(Me.Table,crmd_societeDataTable)
        End Sub
        
        ''' <summary>
        ''' Like lib_societe, this getter has no Try. On a row from Newcrmd_societeRow, before an id
        ''' is set, the value is DBNull and the caller receives InvalidCastException rather than
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                ' No null guard is needed: the column disallows DBNull, and the getter is read
                ' only on rows that hold an id.
                Return CType(Me(Me.tablecrmd_societe.id_societeColumn),Integer)
            End Get
            Set
                ' Example: setting 7 on an attached row while another row already holds 7 throws
                ' ConstraintException at once. On a detached row the duplicate is caught only when
                ' the row is added.
                Me(Me.tablecrmd_societe.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_equipe() As Boolean
            Get
                ' Casting DBNull to Boolean throws InvalidCastException. That error is rethrown as
                ' StrongTypingException with the original as inner exception. Callers that may
                ' meet a null value check Isfiltre_equipeNull before reading.
                Try 
                    Return CType(Me(Me.tablecrmd_societe.filtre_equipeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' Setters store the value as given and cannot write DBNull; Setfiltre_equipeNull
                ' does that.
                Me(Me.tablecrmd_societe.filtre_equipeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_mes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.filtre_mesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning a value raises the table's RowChanging and RowChanged events, and with
                ' them the typed Changing and Changed events. Inside BeginEdit those events wait
                ' until EndEdit.
                Me(Me.tablecrmd_societe.filtre_mesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_visible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.filtre_visibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_visible' dans la table 'crmd_societe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.filtre_visibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    ' CType from Object goes through the VB conversion helpers, which reject
                    ' DBNull with InvalidCastException. That is the case the Catch is written for.
                    Return CType(Me(Me.tablecrmd_societe.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property favori() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.favoriColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'favori' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' favori and recent are independent Boolean columns; nothing in this class keeps
                ' them consistent with rang or date_consultation.
                Me(Me.tablecrmd_societe.favoriColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property recent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.recentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'recent' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.recentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Because this column has no default, a new row holds DBNull here until a date is
        ''' assigned. Reading it before then throws StrongTypingException; check
        ''' Isdate_consultationNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_consultation() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.date_consultationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                ' Once a date is assigned, Isdate_consultationNull returns False for this row
                ' until Setdate_consultationNull clears it again.
                Me(Me.tablecrmd_societe.date_consultationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex() As String
            Get
                Try 
                    ' For a String column the cast of DBNull also throws InvalidCastException.
                    ' DBNull here is therefore reported as StrongTypingException, not returned as
                    ' Nothing.
                    Return CType(Me(Me.tablecrmd_societe.soundexColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.soundexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                ' This getter has no Try, because the column disallows DBNull. For the same reason
                ' there is no Islib_societeNull or Setlib_societeNull pair.
                Return CType(Me(Me.tablecrmd_societe.lib_societeColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_type_relationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_relation' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_type_relation() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_type_relationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_relation' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_groupeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' Each Integer id column and its lib_ column are independent: setting id_groupe
                ' does not change lib_groupe, and the two can disagree.
                Me(Me.tablecrmd_societe.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_groupe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_groupeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_groupe' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_postalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_postalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_departem_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_departem_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_departem_fr' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_departem_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_region_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_region_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_region_fr' dans la table 'crmd_societe' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_region_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_pays() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.cod_paysColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_pays' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' No MaxLength is set on cod_pays, code_departem_fr or code_region_fr in
                ' InitClass, so strings of any length are accepted.
                Me(Me.tablecrmd_societe.cod_paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_geo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_sect_geoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_sect_geo' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_sect_geo() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_sect_geoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_sect_geo' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_potentiel() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_potentielColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_potentiel' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_potentielColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_sect_activite() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_sect_activiteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_sect_activite' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_sect_activiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_commercialColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial' dans la table 'crmd_societe' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_commercial() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_commercialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_commercial' dans la table 'crmd_societe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_commercial_2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_2' dans la table 'crmd_societe' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_commercial_3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_3' dans la table 'crmd_societe' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_dern_etat() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_dern_etatColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_dern_etat' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_dern_etat() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_dern_etatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_dern_etat' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_suivi_affaireColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_suivi_affaire' dans la table 'crmd_societe' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_suivi_affaire() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_suivi_affaireColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_suivi_affaire' dans la table 'crmd_societe' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_categorie() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.id_categorieColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_categorie' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.id_categorieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_categorie() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.lib_categorieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_categorie' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_categorieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.annuleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annule' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                ' Setting annule changes only this column. The row stays in the table, and
                ' FindByid_societe still returns it.
                Me(Me.tablecrmd_societe.annuleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Null-test and null-setter pairs exist for every column except id_societe and
        ''' lib_societe, the two that disallow DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_equipeNull() As Boolean
            ' This is the check to make before reading the typed property when the value may be
            ' DBNull.
            Return Me.IsNull(Me.tablecrmd_societe.filtre_equipeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_equipeNull()
            ' Setting DBNull does not restore the column default. Afterwards the typed getter
            ' throws until a real value is assigned again. This holds for every SetXxxNull below.
            Me(Me.tablecrmd_societe.filtre_equipeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.filtre_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_mesNull()
            Me(Me.tablecrmd_societe.filtre_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_visibleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.filtre_visibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_visibleNull()
            Me(Me.tablecrmd_societe.filtre_visibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tablecrmd_societe.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfavoriNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.favoriColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfavoriNull()
            Me(Me.tablecrmd_societe.favoriColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrecentNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.recentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrecentNull()
            Me(Me.tablecrmd_societe.recentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_consultationNull() As Boolean
            ' Example: a row fresh from Newcrmd_societeRow returns True here but False from
            ' IsvilleNull, because ville starts at its default value.
            Return Me.IsNull(Me.tablecrmd_societe.date_consultationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_consultationNull()
            ' After this call the value is DBNull. When the set is written as XML, the element for
            ' this column is left out of the row.
            Me(Me.tablecrmd_societe.date_consultationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoundexNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.soundexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoundexNull()
            Me(Me.tablecrmd_societe.soundexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_relationNull()
            Me(Me.tablecrmd_societe.id_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_type_relationNull()
            Me(Me.tablecrmd_societe.lib_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_groupeNull()
            Me(Me.tablecrmd_societe.id_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_groupeNull()
            Me(Me.tablecrmd_societe.lib_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_postalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postalNull()
            Me(Me.tablecrmd_societe.code_postalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.villeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvilleNull()
            Me(Me.tablecrmd_societe.villeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_departem_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_departem_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_departem_frNull()
            Me(Me.tablecrmd_societe.code_departem_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_region_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_region_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_region_frNull()
            Me(Me.tablecrmd_societe.code_region_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_paysNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.cod_paysColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_paysNull()
            Me(Me.tablecrmd_societe.cod_paysColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_sect_geoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_sect_geoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_sect_geoNull()
            Me(Me.tablecrmd_societe.id_sect_geoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_sect_geoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_sect_geoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_sect_geoNull()
            Me(Me.tablecrmd_societe.lib_sect_geoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_potentielNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_potentielColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_potentielNull()
            Me(Me.tablecrmd_societe.id_potentielColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_sect_activiteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_sect_activiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_sect_activiteNull()
            Me(Me.tablecrmd_societe.lib_sect_activiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercialNull()
            Me(Me.tablecrmd_societe.id_commercialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_commercialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_commercialNull()
            Me(Me.tablecrmd_societe.lib_commercialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercial_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_2Null()
            Me(Me.tablecrmd_societe.id_commercial_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercial_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_3Null()
            Me(Me.tablecrmd_societe.id_commercial_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_dern_etatNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_dern_etatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_dern_etatNull()
            Me(Me.tablecrmd_societe.id_dern_etatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_dern_etatNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_dern_etatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_dern_etatNull()
            Me(Me.tablecrmd_societe.lib_dern_etatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_suivi_affaireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_suivi_affaireColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_suivi_affaireNull()
            Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_suivi_affaireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_suivi_affaireColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_suivi_affaireNull()
            Me(Me.tablecrmd_societe.lib_suivi_affaireColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_categorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_categorieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_categorieNull()
            Me(Me.tablecrmd_societe.id_categorieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_categorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.lib_categorieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_categorieNull()
            Me(Me.tablecrmd_societe.lib_categorieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsannuleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.annuleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetannuleNull()
            Me(Me.tablecrmd_societe.annuleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_societeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row reference is stored, not copied, so a handler sees the row's values as they are
        ''' at the moment it reads them.
        ''' </summary>
        Private eventRow As crmd_societeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by the table's four On overrides, each passing the base event's row cast to the
        ''' typed class and the base action unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_societeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' Row is the typed row from the table event, so handlers use its typed properties without
        ''' casting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_societeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The action reports what happened to the row, for example Add, Change, Delete or
                ' Commit.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
