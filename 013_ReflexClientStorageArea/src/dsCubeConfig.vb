' Defines a DataSet with four fixed tables: dtCubeCategorie, dtCubeMesure and dtCubeAxeTemporel,
' each keyed by FieldName, and dtCubeZoom, keyed by the CatParent and CatEnfant pair. Each table
' has a class with column accessors, key lookups and typed change events, and a row class with
' typed properties that check for nulls. The DataSet caches its tables in fields and each table
' caches its columns. InitClass builds these objects on fresh construction, and the InitVars
' methods rebind the fields by name after cloning, XML reading, deserialization or table removal.
' Reads from XML or a serialization stream pass through a plain DataSet whose tables are rewrapped
' in the typed classes and merged in before InitVars runs. The static schema providers give
' XmlSerializer a wrapper type and add the DataSet schema to the caller's schema set unless the
' byte comparison finds a matching copy there.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsCubeConfig"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsCubeConfig
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the dtCubeCategorie table held in Tables. InitClass creates it, InitVars
    ''' looks it up again by name, and it becomes Nothing once that table is no longer in the
    ''' collection. The dtCubeCategorie property returns this field as it stands.
    ''' </summary>
    Private tabledtCubeCategorie As dtCubeCategorieDataTable
    
    ''' <summary>
    ''' Cached reference to the dtCubeMesure table. It is kept in step with Tables by InitClass and
    ''' InitVars in the same way as the dtCubeCategorie field.
    ''' </summary>
    Private tabledtCubeMesure As dtCubeMesureDataTable
    
    ''' <summary>
    ''' Cached reference to the dtCubeAxeTemporel table. It is refreshed by name in InitVars and can
    ''' be Nothing when a read or deserialization produced no table with that name.
    ''' </summary>
    Private tabledtCubeAxeTemporel As dtCubeAxeTemporelDataTable
    
    ''' <summary>
    ''' Cached reference to the dtCubeZoom table. Like the other three, it is rebound by InitVars
    ''' after anything that replaces the tables.
    ''' </summary>
    Private tabledtCubeZoom As dtCubeZoomDataTable
    
    ''' <summary>
    ''' Backing store for the SchemaSerializationMode override, starting as IncludeSchema. The value
    ''' lives only here, not in the base class, so Clone copies it by hand onto the new instance.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty instance. InitClass creates the four tables between BeginInit and EndInit.
    ''' SchemaChanged is then attached to both the table and relation collections so that a later
    ''' table removal rebinds the cached fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One handler instance serves both collections. SchemaChanged looks only at the action,
        ' not at which collection fired.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' Adding a table later fires this handler too, but SchemaChanged ignores Add events, so
        ' the cached fields follow only removals.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Restores an instance from a serialization stream. The binary format and the XML format take
    ''' separate paths, and both end with SchemaChanged attached to the table and relation
    ''' collections.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' False tells the base constructor not to build the schema itself. The branches below
        ' supply it, so the base must not create the tables first.
        MyBase.New(info, context, false)
        ' In the binary format the tables are expected to be in Tables already. The fields are
        ' bound to them by name, and the False argument skips each table's own column rebinding.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            ' The handler is attached inside this branch because the Return below skips the
            ' attachment at the end of the constructor.
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as XML text under the "XmlSchema" key, and the XML branch cannot
        ' rebuild the tables without it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema the stream schema drives the tables. Otherwise the schema text is
        ' loaded straight into this instance in the Else branch.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' A plain scratch DataSet parses the schema, so the tables it yields are untyped and
            ' must be rewrapped before they reach Tables.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' Each known table name is rewrapped in its typed class through the Friend
            ' constructor, which copies the name and table-level settings but no columns. A name
            ' absent from the schema is skipped, and its cached field ends up Nothing after
            ' InitVars.
            If (Not (ds.Tables("dtCubeCategorie")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeCategorieDataTable(ds.Tables("dtCubeCategorie")))
            End If
            If (Not (ds.Tables("dtCubeMesure")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeMesureDataTable(ds.Tables("dtCubeMesure")))
            End If
            If (Not (ds.Tables("dtCubeAxeTemporel")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeAxeTemporelDataTable(ds.Tables("dtCubeAxeTemporel")))
            End If
            If (Not (ds.Tables("dtCubeZoom")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeZoomDataTable(ds.Tables("dtCubeZoom")))
            End If
            ' DataSet-level settings are copied before Merge, so that case sensitivity, locale and
            ' constraint enforcement apply while the merged schema is attached.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add adds the scratch DataSet's columns and
            ' constraints to the empty typed tables of the same name. With False for
            ' preserveChanges, incoming values are not held back in favour of current ones.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars must follow Merge, because the column fields are found by name and the
            ' columns exist only after the merge.
            Me.InitVars
        Else
            ' Without an included schema, the schema text is applied directly to this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' The row data is read only after the schema above is in place, so the values land in
        ' existing columns.
        Me.GetSerializationData(info, context)
        ' The handler attaches last, so the table additions made during restoration do not reach
        ' SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the dtCubeCategorie table. It is hidden from property browsers, but its
    ''' content is persisted by designer serialization. It returns Nothing if the table was removed
    ''' or was missing from a read schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeCategorie() As dtCubeCategorieDataTable
        Get
            Return Me.tabledtCubeCategorie
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the dtCubeMesure table. It returns the cached field, which InitVars may have
    ''' set to Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeMesure() As dtCubeMesureDataTable
        Get
            Return Me.tabledtCubeMesure
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the dtCubeAxeTemporel table, read from the cached field without a lookup.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeAxeTemporel() As dtCubeAxeTemporelDataTable
        Get
            Return Me.tabledtCubeAxeTemporel
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the dtCubeZoom table, read from the cached field without a lookup.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeZoom() As dtCubeZoomDataTable
        Get
            Return Me.tabledtCubeZoom
        End Get
    End Property
    
    ''' <summary>
    ''' Overrides the base property so the chosen mode is kept in this class's own field. The base
    ''' serialization code reads it to decide whether the schema text is written alongside the data.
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
    ''' Shadows the base Tables only to hide it from designer serialization. It returns the same
    ''' collection, so changes made through it still fire SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Shadows the base Relations only to hide it from designer serialization. InitClass defines no
    ''' relations, so it is empty unless a read or a caller adds some.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Hook the base DataSet calls when the derived class must build its own schema. It runs the
    ''' same InitClass as the default constructor, inside BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the schema into a new instance of this type. InitVars then rebinds the
    ''' cached table and column fields to the clone's objects, since they would otherwise be unset
    ''' or point at this instance's tables. The schema mode is copied because it lives in a private
    ''' field the base does not know.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsCubeConfig = CType(MyBase.Clone,dsCubeConfig)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps designers from persisting the Tables collection. The tables come from
    ''' InitClass, not from persisted code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False keeps designers from persisting the Relations collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reads this DataSet from an XmlReader when it is deserialized through XML serialization. The
    ''' included-schema path mirrors the XML branch of the deserialization constructor, but also
    ''' brings the rows in through Merge.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties Tables first. Adding a typed wrapper under a name that is still
            ' present would otherwise fail on the duplicate table name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' A single ReadXml call loads both the schema and the data into the scratch DataSet.
            ds.ReadXml(reader)
            ' As in the deserialization constructor, each table found by name gets an empty typed
            ' wrapper, and any missing name is skipped.
            If (Not (ds.Tables("dtCubeCategorie")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeCategorieDataTable(ds.Tables("dtCubeCategorie")))
            End If
            If (Not (ds.Tables("dtCubeMesure")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeMesureDataTable(ds.Tables("dtCubeMesure")))
            End If
            If (Not (ds.Tables("dtCubeAxeTemporel")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeAxeTemporelDataTable(ds.Tables("dtCubeAxeTemporel")))
            End If
            If (Not (ds.Tables("dtCubeZoom")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeZoomDataTable(ds.Tables("dtCubeZoom")))
            End If
            ' Settings are copied from the scratch DataSet before Merge, for the same ordering
            ' reason as in the deserialization constructor.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' This Merge brings in the columns, constraints and the rows read from the XML,
            ' because the scratch DataSet here holds data as well as schema.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Rebinding follows the merge so that the column fields point at the merged columns.
            Me.InitVars
        Else
            ' Without an included schema, the XML is read into the typed tables that already
            ' exist, and InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Serializes this DataSet's schema and parses it back into an XmlSchema object.
    ''' GetTypedDataSetSchema and the four GetTypedTableSchema methods use it to obtain the schema
    ''' they compare and register.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' The writer's encoding argument is Nothing, so the writer uses its default encoding.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required, because the writer leaves the position at the end and the reader
        ' would otherwise see an empty stream.
        stream.Position = 0
        ' With no validation handler passed, errors in the schema text surface as exceptions
        ' rather than callbacks.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebind used after Clone, reads and table removal. It refreshes the table fields and
    ''' each table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Refreshes the four cached table fields by name. With initTable True, it also asks each table
    ''' that exists to refresh its column fields. With False, only the table references are
    ''' reassigned.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' A missing table yields Nothing through the name lookup, and the cast passes Nothing
        ' through. A table of that name that is a plain DataTable instead of the typed class would
        ' fail this cast.
        Me.tabledtCubeCategorie = CType(MyBase.Tables("dtCubeCategorie"),dtCubeCategorieDataTable)
        ' The Nothing check below matters, since a table missing from a read schema would
        ' otherwise cause a call on a null reference.
        If (initTable = true) Then
            If (Not (Me.tabledtCubeCategorie) Is Nothing) Then
                Me.tabledtCubeCategorie.InitVars
            End If
        End If
        ' The same lookup-and-rebind steps are applied to dtCubeMesure.
        Me.tabledtCubeMesure = CType(MyBase.Tables("dtCubeMesure"),dtCubeMesureDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeMesure) Is Nothing) Then
                Me.tabledtCubeMesure.InitVars
            End If
        End If
        ' The same lookup-and-rebind steps are applied to dtCubeAxeTemporel.
        Me.tabledtCubeAxeTemporel = CType(MyBase.Tables("dtCubeAxeTemporel"),dtCubeAxeTemporelDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeAxeTemporel) Is Nothing) Then
                Me.tabledtCubeAxeTemporel.InitVars
            End If
        End If
        ' The same lookup-and-rebind steps are applied to dtCubeZoom.
        Me.tabledtCubeZoom = CType(MyBase.Tables("dtCubeZoom"),dtCubeZoomDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeZoom) Is Nothing) Then
                Me.tabledtCubeZoom.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Builds the fixed schema: DataSet-level settings first, then one new typed table for each of
    ''' the four names, each added to Tables and cached in its field. The constructor and
    ''' InitializeDerivedDataSet both call it inside BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' DataSetName becomes the root element name when the DataSet is written as XML, matching
        ' the XmlRoot attribute on the class.
        Me.DataSetName = "dsCubeConfig"
        Me.Prefix = ""
        ' This namespace is what GetTypedDataSetSchema places on its wildcard and what the table
        ' schema providers give as the fixed "namespace" attribute.
        Me.Namespace = "http://tempuri.org/ds_CubeCategorie.xsd"
        ' With constraints enforced, the primary keys and non-null rules set in each table's
        ' InitClass are checked as rows are added or changed.
        Me.EnforceConstraints = true
        ' The setter stores into the private field, resetting the mode for instances built through
        ' InitializeDerivedDataSet.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table is created first, which runs its own InitClass and defines its columns, and
        ' only then added. The order of the Add calls fixes the tables' index order in the
        ' collection.
        Me.tabledtCubeCategorie = New dtCubeCategorieDataTable()
        MyBase.Tables.Add(Me.tabledtCubeCategorie)
        Me.tabledtCubeMesure = New dtCubeMesureDataTable()
        MyBase.Tables.Add(Me.tabledtCubeMesure)
        Me.tabledtCubeAxeTemporel = New dtCubeAxeTemporelDataTable()
        MyBase.Tables.Add(Me.tabledtCubeAxeTemporel)
        Me.tabledtCubeZoom = New dtCubeZoomDataTable()
        MyBase.Tables.Add(Me.tabledtCubeZoom)
    End Sub
    
    ''' <summary>
    ''' Found by the ShouldSerialize naming pattern for the dtCubeCategorie property. Returning
    ''' False keeps designers from writing that property's value out.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeCategorie() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' ShouldSerialize hook for the dtCubeMesure property, which is never persisted.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeMesure() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' ShouldSerialize hook for the dtCubeAxeTemporel property, which is never persisted.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeAxeTemporel() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' ShouldSerialize hook for the dtCubeZoom property, which is never persisted.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeZoom() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Handles collection changes on Tables and Relations. After a removal it rebinds every cached
    ''' field, so that a removed table's field becomes Nothing instead of pointing at a table no
    ''' longer in the DataSet.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named in the class's XmlSchemaProvider attribute. It returns a complex type
    ''' whose content is a single wildcard element in this DataSet's namespace. It also makes sure
    ''' the DataSet schema is in the caller's set, adding it unless a copy compares equal byte by
    ''' byte.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only to read its namespace and produce its schema. The
        ' shared method has no instance of its own.
        Dim ds As dsCubeConfig = New dsCubeConfig()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The wildcard limits the content to elements in this DataSet's namespace. The real
        ' element definitions come from the schema added to the set below.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' The freshly built schema is serialized and reparsed, so its bytes can be compared with
        ' schemas already in the set.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only a set that already holds schemas for this target namespace needs the duplicate
        ' check. Otherwise the schema is added directly below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The DataSet schema is written once to s1, and each candidate is then written to
                ' s2 and compared with it.
                dsSchema.Write(s1)
                ' Several schemas can share one target namespace, so every one of them is tried in
                ' turn.
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Truncating s2 before each write stops leftover bytes from a longer earlier
                    ' candidate from tailing the new one.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal lengths are checked first, and streams of different length are never
                    ' compared byte by byte.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Steps through both streams together and stops at the first unequal byte
                        ' pair or at the end of s1. Example with 5-byte streams: if bytes 0 and 1
                        ' match and byte 2 differs, the third read leaves s1.Position at 3 and the
                        ' loop ends. Since 3 is not 5, the next candidate is tried. If all five
                        ' match, Position reaches 5.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' A position equal to the length is taken as a match, so the wrapper type
                        ' is returned without adding the schema a second time.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Runs on the early Return as well, so both memory streams are closed whichever
                ' way the method leaves.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace is new or no candidate matched. The schema is then added,
        ' even beside other schemas with the same namespace.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature of the four typed change events on dtCubeCategorieDataTable. The argument carries
    ''' the row already cast to dtCubeCategorieRow.
    ''' </summary>
    Public Delegate Sub dtCubeCategorieRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeCategorieRowChangeEvent)
    
    ''' <summary>
    ''' Signature of the typed change events on dtCubeMesureDataTable.
    ''' </summary>
    Public Delegate Sub dtCubeMesureRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeMesureRowChangeEvent)
    
    ''' <summary>
    ''' Signature of the typed change events on dtCubeAxeTemporelDataTable.
    ''' </summary>
    Public Delegate Sub dtCubeAxeTemporelRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeAxeTemporelRowChangeEvent)
    
    ''' <summary>
    ''' Signature of the typed change events on dtCubeZoomDataTable.
    ''' </summary>
    Public Delegate Sub dtCubeZoomRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeZoomRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtCubeCategorieDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references are cached by InitClass and rebound by name in InitVars; the row class
        ''' reads them through the Column properties. FieldName is a required String and is the
        ''' table's primary key.
        ''' </summary>
        Private columnFieldName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DisplayName: String, required, with the empty string as default, so a new row satisfies
        ''' the non-null rule without being set.
        ''' </summary>
        Private columnDisplayName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' LongName: String, nullable, with no default, so a new row holds DBNull here until it is
        ''' set.
        ''' </summary>
        Private columnLongName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' RowAxis: Boolean, required, defaulting to True.
        ''' </summary>
        Private columnRowAxis As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' ColumnAxis: Boolean, required, defaulting to True.
        ''' </summary>
        Private columnColumnAxis As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' IsFiltered: Boolean, nullable, defaulting to False.
        ''' </summary>
        Private columnIsFiltered As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Position: Integer, nullable, with no default, so it is DBNull on a new row.
        ''' </summary>
        Private columnPosition As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' IsFilterable: Boolean, nullable, defaulting to False.
        ''' </summary>
        Private columnIsFilterable As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' AutoFilterOld: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnAutoFilterOld As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' AutoFilterNew: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnAutoFilterNew As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' FilterContainsOneValue: Boolean, nullable, defaulting to False.
        ''' </summary>
        Private columnFilterContainsOneValue As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' IsZoomable: Boolean, nullable, defaulting to False.
        ''' </summary>
        Private columnIsZoomable As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' TitleDisplay: Byte, required, defaulting to 0, so values are limited to 0 through 255.
        ''' </summary>
        Private columnTitleDisplay As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' GroupName: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnGroupName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DisplayTable: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnDisplayTable As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' ColumnType: Short, nullable, defaulting to 0.
        ''' </summary>
        Private columnColumnType As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' ParentFieldName: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnParentFieldName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' JoinParent: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnJoinParent As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' JoinAlias: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnJoinAlias As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' SQLSelect: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnSQLSelect As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Typ_Generique: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnTyp_Generique As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DisplayAlias: String, required, defaulting to the empty string.
        ''' </summary>
        Private columnDisplayAlias As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' CodColumn: String, required, defaulting to the empty string. It is the last of the 23
        ''' columns, at index 22.
        ''' </summary>
        Private columnCodColumn As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates a standalone table named dtCubeCategorie with its full column set and key. The
        ''' DataSet's InitClass uses it when building a fresh schema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeCategorie"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Creates an empty wrapper that copies only the name and the table-level settings of an
        ''' untyped table; the columns arrive later through Merge. CaseSensitive, Locale and
        ''' Namespace are copied only when they differ from the source's DataSet, so otherwise this
        ''' table takes them from the DataSet it joins. Example: a source table with Locale fr-FR
        ''' inside a DataSet with en-US keeps fr-FR here. The source table must belong to a DataSet.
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
        ''' Restores the table from a serialization stream through the base class, then binds the
        ''' column fields by name to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The key column, used by the row's FieldName property and searched by FindByFieldName
        ''' through the primary key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's DisplayName property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind LongName and the IsLongNameNull and SetLongNameNull pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's RowAxis flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RowAxisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRowAxis
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's ColumnAxis flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnAxisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnAxis
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind IsFiltered and its IsIsFilteredNull and SetIsFilteredNull helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsFilteredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsFiltered
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind Position and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind IsFilterable and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsFilterableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsFilterable
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind AutoFilterOld and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AutoFilterOldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoFilterOld
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind AutoFilterNew and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AutoFilterNewColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAutoFilterNew
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind FilterContainsOneValue and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilterContainsOneValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilterContainsOneValue
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind IsZoomable and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsZoomableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsZoomable
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's TitleDisplay property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitleDisplayColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitleDisplay
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind GroupName and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind DisplayTable and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayTable
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind ColumnType and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnTypeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnType
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's ParentFieldName property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentFieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentFieldName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's JoinParent property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinParent
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's JoinAlias property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinAlias
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's SQLSelect property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLSelect
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's Typ_Generique property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Typ_GeneriqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp_Generique
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's DisplayAlias property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayAlias
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the row's CodColumn property.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodColumn
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that have not yet been
        ''' accepted, so it can exceed the number of live rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexed access that casts the stored row to dtCubeCategorieRow. An index outside 0 to
        ''' Count minus 1 fails in the Rows indexer.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeCategorieRow
            Get
                Return CType(Me.Rows(index),dtCubeCategorieRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging, after the base RowChanging event, with the row and action
        ''' wrapped in dtCubeCategorieRowChangeEvent.
        ''' </summary>
        Public Event dtCubeCategorieRowChanging As dtCubeCategorieRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the base RowChanged event.
        ''' </summary>
        Public Event dtCubeCategorieRowChanged As dtCubeCategorieRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting after the base RowDeleting event.
        ''' </summary>
        Public Event dtCubeCategorieRowDeleting As dtCubeCategorieRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the base RowDeleted event.
        ''' </summary>
        Public Event dtCubeCategorieRowDeleted As dtCubeCategorieRowChangeEventHandler
        
        ''' <summary>
        ''' Appends a row obtained from NewdtCubeCategorieRow. Rows.Add applies the key and non-null
        ''' rules at this point, so a duplicate or DBNull FieldName is rejected here. A row already
        ''' attached to a table cannot be added again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeCategorieRow(ByVal row As dtCubeCategorieRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and appends a row in one call. The argument order must match the column order in
        ''' InitClass, because ItemArray assigns by position. Example: FieldName goes to index 0,
        ''' Position (the seventh argument) to index 6, and CodColumn to index 22. Since every
        ''' Boolean and numeric argument is a value type, none of those columns ends up DBNull
        ''' through this overload.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeCategorieRow( _
                    ByVal FieldName As String,  _
                    ByVal DisplayName As String,  _
                    ByVal LongName As String,  _
                    ByVal RowAxis As Boolean,  _
                    ByVal ColumnAxis As Boolean,  _
                    ByVal IsFiltered As Boolean,  _
                    ByVal Position As Integer,  _
                    ByVal IsFilterable As Boolean,  _
                    ByVal AutoFilterOld As String,  _
                    ByVal AutoFilterNew As String,  _
                    ByVal FilterContainsOneValue As Boolean,  _
                    ByVal IsZoomable As Boolean,  _
                    ByVal TitleDisplay As Byte,  _
                    ByVal GroupName As String,  _
                    ByVal DisplayTable As String,  _
                    ByVal ColumnType As Short,  _
                    ByVal ParentFieldName As String,  _
                    ByVal JoinParent As String,  _
                    ByVal JoinAlias As String,  _
                    ByVal SQLSelect As String,  _
                    ByVal Typ_Generique As String,  _
                    ByVal DisplayAlias As String,  _
                    ByVal CodColumn As String) As dtCubeCategorieRow
            ' NewRow goes through NewRowFromBuilder, so the row is already a dtCubeCategorieRow
            ' carrying the column defaults.
            Dim rowdtCubeCategorieRow As dtCubeCategorieRow = CType(Me.NewRow,dtCubeCategorieRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, DisplayName, LongName, RowAxis, ColumnAxis, IsFiltered, Position, IsFilterable, AutoFilterOld, AutoFilterNew, FilterContainsOneValue, IsZoomable, TitleDisplay, GroupName, DisplayTable, ColumnType, ParentFieldName, JoinParent, JoinAlias, SQLSelect, Typ_Generique, DisplayAlias, CodColumn}
            ' Assigning the whole array replaces the defaults column by column before the row is
            ' added.
            rowdtCubeCategorieRow.ItemArray = columnValuesArray
            ' Constraint checks run during this Add, so a duplicate FieldName throws and the row
            ' is not returned.
            Me.Rows.Add(rowdtCubeCategorieRow)
            Return rowdtCubeCategorieRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtCubeCategorieRow
            ' Rows.Find searches the primary key set by the UniqueConstraint in InitClass and
            ' returns Nothing when no row has this FieldName. Key comparison follows the table's
            ' CaseSensitive setting. Example: after a row with FieldName "A" is added,
            ' FindByFieldName("A") returns it and FindByFieldName("B") returns Nothing.
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtCubeCategorieRow)
        End Function
        
        ''' <summary>
        ''' Lets For Each run over the table itself. It yields the rows as stored, deleted ones
        ''' included, and each must be cast to dtCubeCategorieRow by the caller.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the schema without data. InitVars then points the clone's column
        ''' fields at its own columns instead of leaving them unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeCategorieDataTable = CType(MyBase.Clone,dtCubeCategorieDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class calls this whenever it needs a new table of the same kind, so copies and
        ''' clones come back as this typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeCategorieDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds the 23 column fields by name. A name missing from Columns leaves its field
        ''' Nothing, so renaming a column in InitClass means renaming it here too.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnDisplayName = MyBase.Columns("DisplayName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnRowAxis = MyBase.Columns("RowAxis")
            Me.columnColumnAxis = MyBase.Columns("ColumnAxis")
            Me.columnIsFiltered = MyBase.Columns("IsFiltered")
            Me.columnPosition = MyBase.Columns("Position")
            Me.columnIsFilterable = MyBase.Columns("IsFilterable")
            Me.columnAutoFilterOld = MyBase.Columns("AutoFilterOld")
            Me.columnAutoFilterNew = MyBase.Columns("AutoFilterNew")
            Me.columnFilterContainsOneValue = MyBase.Columns("FilterContainsOneValue")
            Me.columnIsZoomable = MyBase.Columns("IsZoomable")
            Me.columnTitleDisplay = MyBase.Columns("TitleDisplay")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnDisplayTable = MyBase.Columns("DisplayTable")
            Me.columnColumnType = MyBase.Columns("ColumnType")
            Me.columnParentFieldName = MyBase.Columns("ParentFieldName")
            Me.columnJoinParent = MyBase.Columns("JoinParent")
            Me.columnJoinAlias = MyBase.Columns("JoinAlias")
            Me.columnSQLSelect = MyBase.Columns("SQLSelect")
            Me.columnTyp_Generique = MyBase.Columns("Typ_Generique")
            Me.columnDisplayAlias = MyBase.Columns("DisplayAlias")
            Me.columnCodColumn = MyBase.Columns("CodColumn")
        End Sub
        
        ''' <summary>
        ''' Creates the 23 columns in the order that AdddtCubeCategorieRow and ItemArray rely on. It
        ''' then sets the primary key on FieldName and the non-null rules and defaults listed on the
        ''' column fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnDisplayName = New Global.System.Data.DataColumn("DisplayName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnRowAxis = New Global.System.Data.DataColumn("RowAxis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRowAxis)
            Me.columnColumnAxis = New Global.System.Data.DataColumn("ColumnAxis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnAxis)
            Me.columnIsFiltered = New Global.System.Data.DataColumn("IsFiltered", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsFiltered)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnIsFilterable = New Global.System.Data.DataColumn("IsFilterable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsFilterable)
            Me.columnAutoFilterOld = New Global.System.Data.DataColumn("AutoFilterOld", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoFilterOld)
            Me.columnAutoFilterNew = New Global.System.Data.DataColumn("AutoFilterNew", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAutoFilterNew)
            Me.columnFilterContainsOneValue = New Global.System.Data.DataColumn("FilterContainsOneValue", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilterContainsOneValue)
            Me.columnIsZoomable = New Global.System.Data.DataColumn("IsZoomable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsZoomable)
            Me.columnTitleDisplay = New Global.System.Data.DataColumn("TitleDisplay", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitleDisplay)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnDisplayTable = New Global.System.Data.DataColumn("DisplayTable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayTable)
            Me.columnColumnType = New Global.System.Data.DataColumn("ColumnType", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnType)
            Me.columnParentFieldName = New Global.System.Data.DataColumn("ParentFieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentFieldName)
            Me.columnJoinParent = New Global.System.Data.DataColumn("JoinParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinParent)
            Me.columnJoinAlias = New Global.System.Data.DataColumn("JoinAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinAlias)
            Me.columnSQLSelect = New Global.System.Data.DataColumn("SQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSQLSelect)
            Me.columnTyp_Generique = New Global.System.Data.DataColumn("Typ_Generique", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTyp_Generique)
            Me.columnDisplayAlias = New Global.System.Data.DataColumn("DisplayAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayAlias)
            Me.columnCodColumn = New Global.System.Data.DataColumn("CodColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodColumn)
            ' The True argument makes this constraint the primary key, which FindByFieldName and
            ' Rows.Find require.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtCubeCategorieKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            ' These two lines restate the key rules on the column itself: FieldName can be neither
            ' DBNull nor repeated.
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            ' From here, each required column gets AllowDBNull False, usually with a default, so a
            ' freshly made row can still be added. FieldName, the key column, has no default and
            ' must be set first.
            Me.columnDisplayName.AllowDBNull = false
            Me.columnDisplayName.DefaultValue = CType("",String)
            Me.columnRowAxis.AllowDBNull = false
            Me.columnRowAxis.DefaultValue = CType(true,Boolean)
            Me.columnColumnAxis.AllowDBNull = false
            Me.columnColumnAxis.DefaultValue = CType(true,Boolean)
            ' Nullable columns with defaults start with a value on a new row but can still be set
            ' to DBNull through the Set...Null helpers.
            Me.columnIsFiltered.DefaultValue = CType(false,Boolean)
            Me.columnIsFilterable.DefaultValue = CType(false,Boolean)
            Me.columnAutoFilterOld.DefaultValue = CType("",String)
            Me.columnAutoFilterNew.DefaultValue = CType("",String)
            Me.columnFilterContainsOneValue.DefaultValue = CType(false,Boolean)
            Me.columnIsZoomable.DefaultValue = CType(false,Boolean)
            Me.columnTitleDisplay.AllowDBNull = false
            Me.columnTitleDisplay.DefaultValue = CType(0,Byte)
            Me.columnGroupName.DefaultValue = CType("",String)
            Me.columnDisplayTable.DefaultValue = CType("",String)
            Me.columnColumnType.DefaultValue = CType(0,Short)
            Me.columnParentFieldName.AllowDBNull = false
            Me.columnParentFieldName.DefaultValue = CType("",String)
            Me.columnJoinParent.AllowDBNull = false
            Me.columnJoinParent.DefaultValue = CType("",String)
            Me.columnJoinAlias.AllowDBNull = false
            Me.columnJoinAlias.DefaultValue = CType("",String)
            Me.columnSQLSelect.AllowDBNull = false
            Me.columnSQLSelect.DefaultValue = CType("",String)
            Me.columnTyp_Generique.AllowDBNull = false
            Me.columnTyp_Generique.DefaultValue = CType("",String)
            Me.columnDisplayAlias.AllowDBNull = false
            Me.columnDisplayAlias.DefaultValue = CType("",String)
            Me.columnCodColumn.AllowDBNull = false
            Me.columnCodColumn.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' Creates a detached row of the typed class with the column defaults applied. It is not in
        ''' the table until AdddtCubeCategorieRow or Rows.Add is called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeCategorieRow() As dtCubeCategorieRow
            Return CType(Me.NewRow,dtCubeCategorieRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this factory, which is how every row in this table becomes a
        ''' dtCubeCategorieRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeCategorieRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class the row type, for the places where it creates typed row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeCategorieRow)
        End Function
        
        ''' <summary>
        ''' Runs the base handler first so the untyped RowChanged subscribers are notified first. It
        ''' then raises the typed event only when someone has subscribed, avoiding the wrapper
        ''' allocation otherwise.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The generated backing field of the event is Nothing while there are no subscribers.
            If (Not (Me.dtCubeCategorieRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeCategorieRowChanged(Me, New dtCubeCategorieRowChangeEvent(CType(e.Row,dtCubeCategorieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowChanging. An exception thrown by a handler here propagates out
        ''' of the row change, just like with the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeCategorieRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeCategorieRowChanging(Me, New dtCubeCategorieRowChangeEvent(CType(e.Row,dtCubeCategorieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleted. The row passed is in the Deleted state, so reading its
        ''' current values through the typed properties fails.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeCategorieRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeCategorieRowDeleted(Me, New dtCubeCategorieRowChangeEvent(CType(e.Row,dtCubeCategorieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleting, raised while the row can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeCategorieRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeCategorieRowDeleting(Me, New dtCubeCategorieRowChangeEvent(CType(e.Row,dtCubeCategorieRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once. Unlike Delete, it leaves no
        ''' Deleted row for a later change-tracking pass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeCategorieRow(ByVal row As dtCubeCategorieRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for this table type alone. It describes content as optional elements
        ''' from the XML Schema namespace followed by one diffgram element, with fixed attributes
        ''' naming the DataSet namespace and the table type. It registers the whole DataSet schema
        ''' in the set, using the same byte-comparison check as GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A temporary DataSet supplies the namespace and the full schema. The table's schema
            ' lives inside the DataSet's schema, not on its own.
            Dim ds As dsCubeConfig = New dsCubeConfig()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The first wildcard admits inline schema elements, from none up to an unlimited
            ' count, since Decimal.MaxValue stands for unbounded.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires exactly one element from the diffgram namespace, the
            ' form in which the table's rows are carried.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            ' The fixed "namespace" and "tableTypeName" attributes tie the XML to the DataSet
            ' namespace and to this table class by name.
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "dtCubeCategorieDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' From here on the steps match GetTypedDataSetSchema: serialize the schema, compare it
            ' byte by byte with any schemas already in the set for the same namespace, and add it
            ' only when none compares equal.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Stops at the first unequal byte pair or at the end of s1. Only a
                            ' position equal to the length counts as a match, and it returns the
                            ' type without adding the schema.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both streams are closed on every exit path, the early Return included.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' A new namespace, or no matching candidate, leads here and the DataSet schema is
            ' added to the set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeCategorieRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning table, cast once in the constructor so every property can reach its column
        ''' object directly instead of looking it up by name.
        ''' </summary>
        Private tabledtCubeCategorie As dtCubeCategorieDataTable
        
        ''' <summary>
        ''' Called only through the table's NewRowFromBuilder. The builder ties the row to its
        ''' table, so Me.Table is already the dtCubeCategorieDataTable that made it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeCategorie = CType(Me.Table,dtCubeCategorieDataTable)
        End Sub
        
        ''' <summary>
        ''' FieldName is the primary key and may not be DBNull, so there is no null helper pair. On
        ''' a new row it reads as DBNull until assigned, and reading it then fails with a plain
        ''' InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.FieldNameColumn),String)
            End Get
            Set
                ' Changing the key on a row already in the table is checked against the primary
                ' key and fails if another row holds the new value.
                Me(Me.tabledtCubeCategorie.FieldNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DisplayName is required with an empty-string default, so it holds a value from the
        ''' moment the row is created.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayName() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.DisplayNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.DisplayNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' LongName is nullable with no default. A DBNull value makes the cast throw
        ''' InvalidCastException, which is rethrown as StrongTypingException naming the column and
        ''' table; call IsLongNameNull first to avoid it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.LongNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LongName' dans la table 'dtCubeCategorie' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.LongNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' RowAxis is required with a default of True, so the plain cast has no DBNull case to
        ''' guard against.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RowAxis() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeCategorie.RowAxisColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.RowAxisColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ColumnAxis is required with a default of True, like RowAxis.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnAxis() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeCategorie.ColumnAxisColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.ColumnAxisColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsFiltered starts as False but can be set to DBNull with SetIsFilteredNull, after which
        ''' this getter throws StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsFiltered() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.IsFilteredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IsFiltered' dans la table 'dtCubeCategorie' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.IsFilteredColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Position has no default, so on a row built by NewRow it stays DBNull and this getter
        ''' throws until a value is set. The parameter overload of AdddtCubeCategorieRow always
        ''' supplies one.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtCubeCategorie' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.PositionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsFilterable defaults to False. It is DBNull only after SetIsFilterableNull or when a
        ''' read supplies no value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsFilterable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.IsFilterableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IsFilterable' dans la table 'dtCubeCategorie' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.IsFilterableColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' AutoFilterOld defaults to the empty string and throws StrongTypingException only when
        ''' DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AutoFilterOld() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.AutoFilterOldColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AutoFilterOld' dans la table 'dtCubeCategorie' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.AutoFilterOldColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' AutoFilterNew defaults to the empty string and follows the same DBNull rule as
        ''' AutoFilterOld.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AutoFilterNew() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.AutoFilterNewColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AutoFilterNew' dans la table 'dtCubeCategorie' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.AutoFilterNewColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' FilterContainsOneValue defaults to False and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilterContainsOneValue() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.FilterContainsOneValueColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FilterContainsOneValue' dans la table 'dtCubeCategor"& _ 
                            "ie' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.FilterContainsOneValueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsZoomable defaults to False and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsZoomable() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.IsZoomableColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IsZoomable' dans la table 'dtCubeCategorie' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.IsZoomableColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' TitleDisplay is a required Byte defaulting to 0. Values outside 0 to 255 cannot be
        ''' passed to this setter at all.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TitleDisplay() As Byte
            Get
                Return CType(Me(Me.tabledtCubeCategorie.TitleDisplayColumn),Byte)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.TitleDisplayColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' GroupName defaults to the empty string and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.GroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GroupName' dans la table 'dtCubeCategorie' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.GroupNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DisplayTable defaults to the empty string and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayTable() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.DisplayTableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DisplayTable' dans la table 'dtCubeCategorie' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.DisplayTableColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ColumnType is a Short defaulting to 0 and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnType() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeCategorie.ColumnTypeColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ColumnType' dans la table 'dtCubeCategorie' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeCategorie.ColumnTypeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' ParentFieldName through CodColumn are required strings with empty-string defaults, so
        ''' their getters use a plain cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentFieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.ParentFieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.ParentFieldNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' JoinParent is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinParent() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.JoinParentColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.JoinParentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' JoinAlias is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinAlias() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.JoinAliasColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.JoinAliasColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SQLSelect is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SQLSelect() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.SQLSelectColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.SQLSelectColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Typ_Generique is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Typ_Generique() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.Typ_GeneriqueColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.Typ_GeneriqueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DisplayAlias is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayAlias() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.DisplayAliasColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.DisplayAliasColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CodColumn is a required string with an empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodColumn() As String
            Get
                Return CType(Me(Me.tabledtCubeCategorie.CodColumnColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeCategorie.CodColumnColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Safe check before reading LongName. It tests the row's current value for DBNull without
        ''' casting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLongNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.LongNameColumn)
        End Function
        
        ''' <summary>
        ''' Writing DBNull is allowed here because LongName accepts nulls. The matching getter
        ''' throws afterwards until a value is set again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLongNameNull()
            Me(Me.tabledtCubeCategorie.LongNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the IsFiltered getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsFilteredNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.IsFilteredColumn)
        End Function
        
        ''' <summary>
        ''' Clears IsFiltered to DBNull, replacing its default or current value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsFilteredNull()
            Me(Me.tabledtCubeCategorie.IsFilteredColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Position getter, which is DBNull on any row whose Position was never set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.PositionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Position to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtCubeCategorie.PositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the IsFilterable getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsFilterableNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.IsFilterableColumn)
        End Function
        
        ''' <summary>
        ''' Clears IsFilterable to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsFilterableNull()
            Me(Me.tabledtCubeCategorie.IsFilterableColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the AutoFilterOld getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAutoFilterOldNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.AutoFilterOldColumn)
        End Function
        
        ''' <summary>
        ''' Clears AutoFilterOld to DBNull, which differs from the empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAutoFilterOldNull()
            Me(Me.tabledtCubeCategorie.AutoFilterOldColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the AutoFilterNew getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAutoFilterNewNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.AutoFilterNewColumn)
        End Function
        
        ''' <summary>
        ''' Clears AutoFilterNew to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAutoFilterNewNull()
            Me(Me.tabledtCubeCategorie.AutoFilterNewColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the FilterContainsOneValue getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFilterContainsOneValueNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.FilterContainsOneValueColumn)
        End Function
        
        ''' <summary>
        ''' Clears FilterContainsOneValue to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFilterContainsOneValueNull()
            Me(Me.tabledtCubeCategorie.FilterContainsOneValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the IsZoomable getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsZoomableNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.IsZoomableColumn)
        End Function
        
        ''' <summary>
        ''' Clears IsZoomable to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsZoomableNull()
            Me(Me.tabledtCubeCategorie.IsZoomableColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the GroupName getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.GroupNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears GroupName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupNameNull()
            Me(Me.tabledtCubeCategorie.GroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the DisplayTable getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplayTableNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.DisplayTableColumn)
        End Function
        
        ''' <summary>
        ''' Clears DisplayTable to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplayTableNull()
            Me(Me.tabledtCubeCategorie.DisplayTableColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the ColumnType getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumnTypeNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeCategorie.ColumnTypeColumn)
        End Function
        
        ''' <summary>
        ''' Clears ColumnType to DBNull, the last of the eleven nullable columns that have a helper
        ''' pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumnTypeNull()
            Me(Me.tabledtCubeCategorie.ColumnTypeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeMesureRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning measure table, cast once so each property reaches its column object directly.
        ''' </summary>
        Private tabledtCubeMesure As dtCubeMesureDataTable
        
        ''' <summary>
        ''' Created only through dtCubeMesureDataTable.NewRowFromBuilder, so the cast to the typed
        ''' table cannot fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeMesure = CType(Me.Table,dtCubeMesureDataTable)
        End Sub
        
        ''' <summary>
        ''' FieldName is the required primary key. Reading it on a new row before assignment fails
        ''' with a plain InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeMesure.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeMesure.FieldNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' MeasureName is nullable with no default, so it is DBNull on a new row. The getter then
        ''' throws StrongTypingException; check IsMeasureNameNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MeasureName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.MeasureNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MeasureName' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.MeasureNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CubeName defaults to the empty string and throws StrongTypingException only after being
        ''' set to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CubeName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.CubeNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CubeName' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.CubeNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' LongName defaults to the empty string in this table, unlike dtCubeCategorie where it has
        ''' no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.LongNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LongName' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.LongNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' id_Style is a nullable Short with no default, so it stays DBNull until assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_Style() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.id_StyleColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_Style' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.id_StyleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PositionDispo is a nullable Integer with no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PositionDispo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.PositionDispoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PositionDispo' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.PositionDispoColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Operat defaults to the empty string and throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Operat() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.OperatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Operat' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.OperatColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' OperandA defaults to the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OperandA() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.OperandAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OperandA' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.OperandAColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' OperandB defaults to the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OperandB() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.OperandBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OperandB' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.OperandBColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Expression defaults to the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Expression() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.ExpressionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Expression' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.ExpressionColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repart_N, Repart_N1 and Repart_N2 are nullable Booleans defaulting to True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repart_N() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Repart_NColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Repart_N' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Repart_NColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True. It throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repart_N1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Repart_N1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Repart_N1' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Repart_N1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True. It throws StrongTypingException when DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Repart_N2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Repart_N2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Repart_N2' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Repart_N2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The six Prog_ columns are nullable Booleans, all defaulting to True.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N_N1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N_N1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N_N1' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N_N1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True, guarded by IsProg_N_N1_pourcentNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N_N1_pourcent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N_N1_pourcentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N_N1_pourcent' dans la table 'dtCubeMesure' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N_N1_pourcentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True, guarded by IsProg_N_N2Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N_N2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N_N2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N_N2' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N_N2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True, guarded by IsProg_N_N2_pourcentNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N_N2_pourcent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N_N2_pourcentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N_N2_pourcent' dans la table 'dtCubeMesure' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N_N2_pourcentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True, guarded by IsProg_N1_N2Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N1_N2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N1_N2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N1_N2' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N1_N2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to True, guarded by IsProg_N1_N2_pourcentNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Prog_N1_N2_pourcent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Prog_N1_N2_pourcentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Prog_N1_N2_pourcent' dans la table 'dtCubeMesure' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Prog_N1_N2_pourcentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Colorization is a required Integer defaulting to 1. With no DBNull case, the getter uses
        ''' a plain cast and there is no null helper pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colorization() As Integer
            Get
                Return CType(Me(Me.tabledtCubeMesure.ColorizationColumn),Integer)
            End Get
            Set
                Me(Me.tabledtCubeMesure.ColorizationColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' GroupName is nullable with no default here, so it is DBNull on a new row. In
        ''' dtCubeCategorie it defaults to the empty string.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.GroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GroupName' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.GroupNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DecimalDigits is a nullable SByte defaulting to 0, so it holds values from -128 to 127.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DecimalDigits() As SByte
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.DecimalDigitsColumn),SByte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DecimalDigits' dans la table 'dtCubeMesure' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.DecimalDigitsColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Cumul_ and RepartCumul_ columns are nullable Booleans, all defaulting to False.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cumul_N() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Cumul_NColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cumul_N' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Cumul_NColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to False, guarded by IsRepartCumul_NNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RepartCumul_N() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.RepartCumul_NColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RepartCumul_N' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.RepartCumul_NColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to False, guarded by IsCumul_N1Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cumul_N1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Cumul_N1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cumul_N1' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Cumul_N1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to False, guarded by IsRepartCumul_N1Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RepartCumul_N1() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.RepartCumul_N1Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RepartCumul_N1' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.RepartCumul_N1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to False, guarded by IsCumul_N2Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cumul_N2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.Cumul_N2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cumul_N2' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.Cumul_N2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable Boolean defaulting to False, guarded by IsRepartCumul_N2Null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RepartCumul_N2() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.RepartCumul_N2Column),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RepartCumul_N2' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.RepartCumul_N2Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' PositionSelect is a nullable Integer defaulting to 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PositionSelect() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.PositionSelectColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PositionSelect' dans la table 'dtCubeMesure' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.PositionSelectColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Standard is a required Boolean defaulting to True, read with a plain cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Standard() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeMesure.StandardColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeMesure.StandardColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Generic is required but has no default, so a row from NewdtCubeMesureRow holds DBNull
        ''' here. Reading it then fails with InvalidCastException, and the row must have Generic set
        ''' before it can be added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Generic() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeMesure.GenericColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeMesure.GenericColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' SQLSelect is nullable with no default in this table, whereas dtCubeCategorie requires
        ''' it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SQLSelect() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeMesure.SQLSelectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SQLSelect' dans la table 'dtCubeMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeMesure.SQLSelectColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guard for MeasureName, which is DBNull on any row where it was never set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMeasureNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.MeasureNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears MeasureName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMeasureNameNull()
            Me(Me.tabledtCubeMesure.MeasureNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the CubeName getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCubeNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.CubeNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears CubeName to DBNull, which differs from its empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCubeNameNull()
            Me(Me.tabledtCubeMesure.CubeNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the LongName getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLongNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.LongNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears LongName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLongNameNull()
            Me(Me.tabledtCubeMesure.LongNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for id_Style, which has no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_StyleNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.id_StyleColumn)
        End Function
        
        ''' <summary>
        ''' Clears id_Style to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_StyleNull()
            Me(Me.tabledtCubeMesure.id_StyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for PositionDispo, which has no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionDispoNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.PositionDispoColumn)
        End Function
        
        ''' <summary>
        ''' Clears PositionDispo to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionDispoNull()
            Me(Me.tabledtCubeMesure.PositionDispoColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Operat getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperatNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.OperatColumn)
        End Function
        
        ''' <summary>
        ''' Clears Operat to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperatNull()
            Me(Me.tabledtCubeMesure.OperatColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the OperandA getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperandANull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.OperandAColumn)
        End Function
        
        ''' <summary>
        ''' Clears OperandA to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperandANull()
            Me(Me.tabledtCubeMesure.OperandAColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the OperandB getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperandBNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.OperandBColumn)
        End Function
        
        ''' <summary>
        ''' Clears OperandB to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperandBNull()
            Me(Me.tabledtCubeMesure.OperandBColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Expression getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpressionNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.ExpressionColumn)
        End Function
        
        ''' <summary>
        ''' Clears Expression to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpressionNull()
            Me(Me.tabledtCubeMesure.ExpressionColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Repart_N getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepart_NNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Repart_NColumn)
        End Function
        
        ''' <summary>
        ''' Clears Repart_N to DBNull, replacing its True default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepart_NNull()
            Me(Me.tabledtCubeMesure.Repart_NColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Repart_N1 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepart_N1Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Repart_N1Column)
        End Function
        
        ''' <summary>
        ''' Clears Repart_N1 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepart_N1Null()
            Me(Me.tabledtCubeMesure.Repart_N1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Repart_N2 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepart_N2Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Repart_N2Column)
        End Function
        
        ''' <summary>
        ''' Clears Repart_N2 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepart_N2Null()
            Me(Me.tabledtCubeMesure.Repart_N2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N_N1 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N_N1Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N_N1Column)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N_N1 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N_N1Null()
            Me(Me.tabledtCubeMesure.Prog_N_N1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N_N1_pourcent getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N_N1_pourcentNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N_N1_pourcentColumn)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N_N1_pourcent to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N_N1_pourcentNull()
            Me(Me.tabledtCubeMesure.Prog_N_N1_pourcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N_N2 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N_N2Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N_N2Column)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N_N2 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N_N2Null()
            Me(Me.tabledtCubeMesure.Prog_N_N2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N_N2_pourcent getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N_N2_pourcentNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N_N2_pourcentColumn)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N_N2_pourcent to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N_N2_pourcentNull()
            Me(Me.tabledtCubeMesure.Prog_N_N2_pourcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N1_N2 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N1_N2Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N1_N2Column)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N1_N2 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N1_N2Null()
            Me(Me.tabledtCubeMesure.Prog_N1_N2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Prog_N1_N2_pourcent getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProg_N1_N2_pourcentNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Prog_N1_N2_pourcentColumn)
        End Function
        
        ''' <summary>
        ''' Clears Prog_N1_N2_pourcent to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProg_N1_N2_pourcentNull()
            Me(Me.tabledtCubeMesure.Prog_N1_N2_pourcentColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for GroupName, which has no default in this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.GroupNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears GroupName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupNameNull()
            Me(Me.tabledtCubeMesure.GroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the DecimalDigits getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDecimalDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.DecimalDigitsColumn)
        End Function
        
        ''' <summary>
        ''' Clears DecimalDigits to DBNull, replacing its 0 default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDecimalDigitsNull()
            Me(Me.tabledtCubeMesure.DecimalDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Cumul_N getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCumul_NNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Cumul_NColumn)
        End Function
        
        ''' <summary>
        ''' Clears Cumul_N to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCumul_NNull()
            Me(Me.tabledtCubeMesure.Cumul_NColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the RepartCumul_N getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepartCumul_NNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.RepartCumul_NColumn)
        End Function
        
        ''' <summary>
        ''' Clears RepartCumul_N to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepartCumul_NNull()
            Me(Me.tabledtCubeMesure.RepartCumul_NColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Cumul_N1 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCumul_N1Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Cumul_N1Column)
        End Function
        
        ''' <summary>
        ''' Clears Cumul_N1 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCumul_N1Null()
            Me(Me.tabledtCubeMesure.Cumul_N1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the RepartCumul_N1 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepartCumul_N1Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.RepartCumul_N1Column)
        End Function
        
        ''' <summary>
        ''' Clears RepartCumul_N1 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepartCumul_N1Null()
            Me(Me.tabledtCubeMesure.RepartCumul_N1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Cumul_N2 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCumul_N2Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.Cumul_N2Column)
        End Function
        
        ''' <summary>
        ''' Clears Cumul_N2 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCumul_N2Null()
            Me(Me.tabledtCubeMesure.Cumul_N2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the RepartCumul_N2 getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRepartCumul_N2Null() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.RepartCumul_N2Column)
        End Function
        
        ''' <summary>
        ''' Clears RepartCumul_N2 to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRepartCumul_N2Null()
            Me(Me.tabledtCubeMesure.RepartCumul_N2Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the PositionSelect getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionSelectNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.PositionSelectColumn)
        End Function
        
        ''' <summary>
        ''' Clears PositionSelect to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionSelectNull()
            Me(Me.tabledtCubeMesure.PositionSelectColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for SQLSelect, which has no default in this table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSQLSelectNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeMesure.SQLSelectColumn)
        End Function
        
        ''' <summary>
        ''' Clears SQLSelect to DBNull. Colorization, Standard and Generic are required, so they
        ''' have no helper pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSQLSelectNull()
            Me(Me.tabledtCubeMesure.SQLSelectColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeAxeTemporelRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning dtCubeAxeTemporel table, cast once in the constructor.
        ''' </summary>
        Private tabledtCubeAxeTemporel As dtCubeAxeTemporelDataTable
        
        ''' <summary>
        ''' Reached only through dtCubeAxeTemporelDataTable.NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeAxeTemporel = CType(Me.Table,dtCubeAxeTemporelDataTable)
        End Sub
        
        ''' <summary>
        ''' FieldName is the required primary key of this table, read with a plain cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeAxeTemporel.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeAxeTemporel.FieldNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DisplayName is nullable with no default, so on a new row it is DBNull and this getter
        ''' throws StrongTypingException until it is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeAxeTemporel.DisplayNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DisplayName' dans la table 'dtCubeAxeTemporel' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeAxeTemporel.DisplayNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' JoinAlias is nullable with an empty-string default. It throws only after
        ''' SetJoinAliasNull or a read that left it empty.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinAlias() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeAxeTemporel.JoinAliasColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'JoinAlias' dans la table 'dtCubeAxeTemporel' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeAxeTemporel.JoinAliasColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guard for DisplayName, which is DBNull until set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDisplayNameNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeAxeTemporel.DisplayNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears DisplayName to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDisplayNameNull()
            Me(Me.tabledtCubeAxeTemporel.DisplayNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the JoinAlias getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJoinAliasNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeAxeTemporel.JoinAliasColumn)
        End Function
        
        ''' <summary>
        ''' Clears JoinAlias to DBNull, which differs from its empty-string default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJoinAliasNull()
            Me(Me.tabledtCubeAxeTemporel.JoinAliasColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeZoomRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning dtCubeZoom table, cast once in the constructor.
        ''' </summary>
        Private tabledtCubeZoom As dtCubeZoomDataTable
        
        ''' <summary>
        ''' Reached only through dtCubeZoomDataTable.NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeZoom = CType(Me.Table,dtCubeZoomDataTable)
        End Sub
        
        ''' <summary>
        ''' CatParent is the first half of the two-column primary key and may not be DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CatParent() As String
            Get
                Return CType(Me(Me.tabledtCubeZoom.CatParentColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeZoom.CatParentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' CatEnfant is the second half of the key. The pair, not either value alone, must be
        ''' unique in the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CatEnfant() As String
            Get
                Return CType(Me(Me.tabledtCubeZoom.CatEnfantColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeZoom.CatEnfantColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DateClic is a nullable Date with no default, so it reads as DBNull and throws
        ''' StrongTypingException on any row where it was never set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateClic() As Date
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeZoom.DateClicColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DateClic' dans la table 'dtCubeZoom' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeZoom.DateClicColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guard for the DateClic getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateClicNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeZoom.DateClicColumn)
        End Function
        
        ''' <summary>
        ''' Clears DateClic to DBNull. The key columns have no such helper because they are
        ''' required.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateClicNull()
            Me(Me.tabledtCubeZoom.DateClicColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeCategorieRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the change concerns, as given by the table's On... override. Neither field
        ''' changes after construction.
        ''' </summary>
        Private eventRow As dtCubeCategorieRow
        
        ''' <summary>
        ''' The DataRowAction copied from the base event, for example Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by dtCubeCategorieDataTable for each typed row event, with the row already cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeCategorieRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The affected row. In the Deleted event its current values can no longer be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeCategorieRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' What happened to the row, passed through unchanged from the base event arguments.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeMesureRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The affected measure row. Like the action, it is fixed at construction.
        ''' </summary>
        Private eventRow As dtCubeMesureRow
        
        ''' <summary>
        ''' The DataRowAction taken from the base event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by dtCubeMesureDataTable for each typed row event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeMesureRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The measure row the event is about.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeMesureRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action copied from the base event arguments.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeAxeTemporelRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The affected dtCubeAxeTemporel row.
        ''' </summary>
        Private eventRow As dtCubeAxeTemporelRow
        
        ''' <summary>
        ''' The DataRowAction taken from the base event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by dtCubeAxeTemporelDataTable for each typed row event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeAxeTemporelRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The row the event is about.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeAxeTemporelRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action copied from the base event arguments.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeZoomRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The affected zoom row.
        ''' </summary>
        Private eventRow As dtCubeZoomRow
        
        ''' <summary>
        ''' The DataRowAction taken from the base event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Built by dtCubeZoomDataTable for each typed row event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeZoomRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        ''' <summary>
        ''' The row the event is about.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeZoomRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The action copied from the base event arguments.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtCubeMesureDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references for the 32 measure columns, created in InitClass and rebound by name
        ''' in InitVars. FieldName is a required String and the primary key.
        ''' </summary>
        Private columnFieldName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' MeasureName: String, nullable, with no default.
        ''' </summary>
        Private columnMeasureName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' CubeName: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnCubeName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' LongName: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnLongName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_Style: Short, nullable, with no default.
        ''' </summary>
        Private columnid_Style As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' PositionDispo: Integer, nullable, with no default.
        ''' </summary>
        Private columnPositionDispo As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Operat, OperandA, OperandB and Expression: nullable Strings defaulting to the empty
        ''' string.
        ''' </summary>
        Private columnOperat As Global.System.Data.DataColumn
        
        Private columnOperandA As Global.System.Data.DataColumn
        
        Private columnOperandB As Global.System.Data.DataColumn
        
        Private columnExpression As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The three Repart_ columns: nullable Booleans defaulting to True.
        ''' </summary>
        Private columnRepart_N As Global.System.Data.DataColumn
        
        Private columnRepart_N1 As Global.System.Data.DataColumn
        
        Private columnRepart_N2 As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The six Prog_ columns, from here to Prog_N1_N2_pourcent: nullable Booleans defaulting to
        ''' True.
        ''' </summary>
        Private columnProg_N_N1 As Global.System.Data.DataColumn
        
        Private columnProg_N_N1_pourcent As Global.System.Data.DataColumn
        
        Private columnProg_N_N2 As Global.System.Data.DataColumn
        
        Private columnProg_N_N2_pourcent As Global.System.Data.DataColumn
        
        Private columnProg_N1_N2 As Global.System.Data.DataColumn
        
        Private columnProg_N1_N2_pourcent As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Colorization: Integer, required, defaulting to 1.
        ''' </summary>
        Private columnColorization As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' GroupName: String, nullable, with no default.
        ''' </summary>
        Private columnGroupName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DecimalDigits: SByte, nullable, defaulting to 0.
        ''' </summary>
        Private columnDecimalDigits As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The six Cumul_ and RepartCumul_ columns: nullable Booleans defaulting to False.
        ''' </summary>
        Private columnCumul_N As Global.System.Data.DataColumn
        
        Private columnRepartCumul_N As Global.System.Data.DataColumn
        
        Private columnCumul_N1 As Global.System.Data.DataColumn
        
        Private columnRepartCumul_N1 As Global.System.Data.DataColumn
        
        Private columnCumul_N2 As Global.System.Data.DataColumn
        
        Private columnRepartCumul_N2 As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' PositionSelect: Integer, nullable, defaulting to 0.
        ''' </summary>
        Private columnPositionSelect As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Standard: Boolean, required, defaulting to True.
        ''' </summary>
        Private columnStandard As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Generic: Boolean, required, with no default, so every new row must have it set before it
        ''' is added.
        ''' </summary>
        Private columnGeneric As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' SQLSelect: String, nullable, with no default. It is the last column, at index 31.
        ''' </summary>
        Private columnSQLSelect As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates a standalone dtCubeMesure table with all 32 columns and the FieldName key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeMesure"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Creates an empty wrapper for an untyped table during a read, copying only name and
        ''' settings and leaving the columns to Merge. CaseSensitive, Locale and Namespace are
        ''' copied only where they differ from the source's DataSet. The source table must belong to
        ''' a DataSet.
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
        ''' Restores through the base serialization constructor, then binds the column fields to the
        ''' restored columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The key column, searched by FindByFieldName and ExistsFieldName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind MeasureName and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MeasureNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMeasureName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind CubeName and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CubeNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCubeName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind LongName and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind id_Style and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_StyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_Style
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind PositionDispo and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionDispoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPositionDispo
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind Operat and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperat
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind OperandA and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperandAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperandA
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind OperandB and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperandBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperandB
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind Expression and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpressionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpression
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Repart_N flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Repart_NColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepart_N
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Repart_N1 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Repart_N1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepart_N1
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Repart_N2 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Repart_N2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepart_N2
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N_N1 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N_N1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N_N1
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N_N1_pourcent flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N_N1_pourcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N_N1_pourcent
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N_N2 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N_N2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N_N2
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N_N2_pourcent flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N_N2_pourcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N_N2_pourcent
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N1_N2 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N1_N2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N1_N2
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Prog_N1_N2_pourcent flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Prog_N1_N2_pourcentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProg_N1_N2_pourcent
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the required Colorization value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColorizationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColorization
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind GroupName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind DecimalDigits.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecimalDigits
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Cumul_N flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cumul_NColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCumul_N
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the RepartCumul_N flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RepartCumul_NColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepartCumul_N
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Cumul_N1 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cumul_N1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCumul_N1
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the RepartCumul_N1 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RepartCumul_N1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepartCumul_N1
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the Cumul_N2 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cumul_N2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnCumul_N2
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the RepartCumul_N2 flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RepartCumul_N2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnRepartCumul_N2
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind PositionSelect.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPositionSelect
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the required Standard flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandard
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind the required Generic flag.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGeneric
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind SQLSelect.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSQLSelect
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, rows marked Deleted but not yet accepted included.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexed access that casts the stored row to dtCubeMesureRow. The Rows indexer rejects an
        ''' out-of-range index.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeMesureRow
            Get
                Return CType(Me.Rows(index),dtCubeMesureRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base event, with the row cast to dtCubeMesureRow.
        ''' </summary>
        Public Event dtCubeMesureRowChanging As dtCubeMesureRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the base event.
        ''' </summary>
        Public Event dtCubeMesureRowChanged As dtCubeMesureRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting after the base event.
        ''' </summary>
        Public Event dtCubeMesureRowDeleting As dtCubeMesureRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the base event.
        ''' </summary>
        Public Event dtCubeMesureRowDeleted As dtCubeMesureRowChangeEventHandler
        
        ''' <summary>
        ''' Appends a row from NewdtCubeMesureRow. A duplicate or DBNull FieldName is rejected here,
        ''' and so is a DBNull Generic, since that column is required and has no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeMesureRow(ByVal row As dtCubeMesureRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and appends a row in one call. The 32 arguments are stored by position, so their
        ''' order must match InitClass. Example: FieldName goes to index 0, Colorization to 19,
        ''' DecimalDigits to 21, Generic to 30 and SQLSelect to 31. Because Generic is passed as a
        ''' Boolean, this overload always satisfies its non-null rule.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeMesureRow( _
                    ByVal FieldName As String,  _
                    ByVal MeasureName As String,  _
                    ByVal CubeName As String,  _
                    ByVal LongName As String,  _
                    ByVal id_Style As Short,  _
                    ByVal PositionDispo As Integer,  _
                    ByVal Operat As String,  _
                    ByVal OperandA As String,  _
                    ByVal OperandB As String,  _
                    ByVal Expression As String,  _
                    ByVal Repart_N As Boolean,  _
                    ByVal Repart_N1 As Boolean,  _
                    ByVal Repart_N2 As Boolean,  _
                    ByVal Prog_N_N1 As Boolean,  _
                    ByVal Prog_N_N1_pourcent As Boolean,  _
                    ByVal Prog_N_N2 As Boolean,  _
                    ByVal Prog_N_N2_pourcent As Boolean,  _
                    ByVal Prog_N1_N2 As Boolean,  _
                    ByVal Prog_N1_N2_pourcent As Boolean,  _
                    ByVal Colorization As Integer,  _
                    ByVal GroupName As String,  _
                    ByVal DecimalDigits As SByte,  _
                    ByVal Cumul_N As Boolean,  _
                    ByVal RepartCumul_N As Boolean,  _
                    ByVal Cumul_N1 As Boolean,  _
                    ByVal RepartCumul_N1 As Boolean,  _
                    ByVal Cumul_N2 As Boolean,  _
                    ByVal RepartCumul_N2 As Boolean,  _
                    ByVal PositionSelect As Integer,  _
                    ByVal Standard As Boolean,  _
                    ByVal Generic As Boolean,  _
                    ByVal SQLSelect As String) As dtCubeMesureRow
            ' NewRow returns a typed row already holding every column default.
            Dim rowdtCubeMesureRow As dtCubeMesureRow = CType(Me.NewRow,dtCubeMesureRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, MeasureName, CubeName, LongName, id_Style, PositionDispo, Operat, OperandA, OperandB, Expression, Repart_N, Repart_N1, Repart_N2, Prog_N_N1, Prog_N_N1_pourcent, Prog_N_N2, Prog_N_N2_pourcent, Prog_N1_N2, Prog_N1_N2_pourcent, Colorization, GroupName, DecimalDigits, Cumul_N, RepartCumul_N, Cumul_N1, RepartCumul_N1, Cumul_N2, RepartCumul_N2, PositionSelect, Standard, Generic, SQLSelect}
            ' The array overwrites every column, defaults included, before the row is added.
            rowdtCubeMesureRow.ItemArray = columnValuesArray
            ' The primary key and non-null checks run here, so a duplicate FieldName throws and
            ' nothing is returned.
            Me.Rows.Add(rowdtCubeMesureRow)
            Return rowdtCubeMesureRow
        End Function
        
        ''' <summary>
        ''' Searches the FieldName primary key through Rows.Find and returns Nothing when no row
        ''' matches.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtCubeMesureRow
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtCubeMesureRow)
        End Function
        
        ''' <summary>
        ''' Lets For Each run over the table. It yields DataRow objects, deleted rows included, that
        ''' the caller casts to dtCubeMesureRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' After the base Clone, InitVars binds the copy's column fields to its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeMesureDataTable = CType(MyBase.Clone,dtCubeMesureDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class creates copies and clones through this, so they keep the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeMesureDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds all 32 column fields by name. A missing name leaves its field Nothing, and the
        ''' row properties that use it then fail.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnMeasureName = MyBase.Columns("MeasureName")
            Me.columnCubeName = MyBase.Columns("CubeName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnid_Style = MyBase.Columns("id_Style")
            Me.columnPositionDispo = MyBase.Columns("PositionDispo")
            Me.columnOperat = MyBase.Columns("Operat")
            Me.columnOperandA = MyBase.Columns("OperandA")
            Me.columnOperandB = MyBase.Columns("OperandB")
            Me.columnExpression = MyBase.Columns("Expression")
            Me.columnRepart_N = MyBase.Columns("Repart_N")
            Me.columnRepart_N1 = MyBase.Columns("Repart_N1")
            Me.columnRepart_N2 = MyBase.Columns("Repart_N2")
            Me.columnProg_N_N1 = MyBase.Columns("Prog_N_N1")
            Me.columnProg_N_N1_pourcent = MyBase.Columns("Prog_N_N1_pourcent")
            Me.columnProg_N_N2 = MyBase.Columns("Prog_N_N2")
            Me.columnProg_N_N2_pourcent = MyBase.Columns("Prog_N_N2_pourcent")
            Me.columnProg_N1_N2 = MyBase.Columns("Prog_N1_N2")
            Me.columnProg_N1_N2_pourcent = MyBase.Columns("Prog_N1_N2_pourcent")
            Me.columnColorization = MyBase.Columns("Colorization")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnDecimalDigits = MyBase.Columns("DecimalDigits")
            Me.columnCumul_N = MyBase.Columns("Cumul_N")
            Me.columnRepartCumul_N = MyBase.Columns("RepartCumul_N")
            Me.columnCumul_N1 = MyBase.Columns("Cumul_N1")
            Me.columnRepartCumul_N1 = MyBase.Columns("RepartCumul_N1")
            Me.columnCumul_N2 = MyBase.Columns("Cumul_N2")
            Me.columnRepartCumul_N2 = MyBase.Columns("RepartCumul_N2")
            Me.columnPositionSelect = MyBase.Columns("PositionSelect")
            Me.columnStandard = MyBase.Columns("Standard")
            Me.columnGeneric = MyBase.Columns("Generic")
            Me.columnSQLSelect = MyBase.Columns("SQLSelect")
        End Sub
        
        ''' <summary>
        ''' Creates the 32 columns in the order the parameter overload of AdddtCubeMesureRow depends
        ''' on. It then sets the FieldName primary key and the null rules and defaults listed on the
        ''' column fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnMeasureName = New Global.System.Data.DataColumn("MeasureName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMeasureName)
            Me.columnCubeName = New Global.System.Data.DataColumn("CubeName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCubeName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnid_Style = New Global.System.Data.DataColumn("id_Style", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_Style)
            Me.columnPositionDispo = New Global.System.Data.DataColumn("PositionDispo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPositionDispo)
            Me.columnOperat = New Global.System.Data.DataColumn("Operat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperat)
            Me.columnOperandA = New Global.System.Data.DataColumn("OperandA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperandA)
            Me.columnOperandB = New Global.System.Data.DataColumn("OperandB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperandB)
            Me.columnExpression = New Global.System.Data.DataColumn("Expression", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpression)
            Me.columnRepart_N = New Global.System.Data.DataColumn("Repart_N", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepart_N)
            Me.columnRepart_N1 = New Global.System.Data.DataColumn("Repart_N1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepart_N1)
            Me.columnRepart_N2 = New Global.System.Data.DataColumn("Repart_N2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepart_N2)
            Me.columnProg_N_N1 = New Global.System.Data.DataColumn("Prog_N_N1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N_N1)
            Me.columnProg_N_N1_pourcent = New Global.System.Data.DataColumn("Prog_N_N1_pourcent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N_N1_pourcent)
            Me.columnProg_N_N2 = New Global.System.Data.DataColumn("Prog_N_N2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N_N2)
            Me.columnProg_N_N2_pourcent = New Global.System.Data.DataColumn("Prog_N_N2_pourcent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N_N2_pourcent)
            Me.columnProg_N1_N2 = New Global.System.Data.DataColumn("Prog_N1_N2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N1_N2)
            Me.columnProg_N1_N2_pourcent = New Global.System.Data.DataColumn("Prog_N1_N2_pourcent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnProg_N1_N2_pourcent)
            Me.columnColorization = New Global.System.Data.DataColumn("Colorization", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColorization)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnDecimalDigits = New Global.System.Data.DataColumn("DecimalDigits", GetType(SByte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecimalDigits)
            Me.columnCumul_N = New Global.System.Data.DataColumn("Cumul_N", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCumul_N)
            Me.columnRepartCumul_N = New Global.System.Data.DataColumn("RepartCumul_N", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepartCumul_N)
            Me.columnCumul_N1 = New Global.System.Data.DataColumn("Cumul_N1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCumul_N1)
            Me.columnRepartCumul_N1 = New Global.System.Data.DataColumn("RepartCumul_N1", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepartCumul_N1)
            Me.columnCumul_N2 = New Global.System.Data.DataColumn("Cumul_N2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCumul_N2)
            Me.columnRepartCumul_N2 = New Global.System.Data.DataColumn("RepartCumul_N2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRepartCumul_N2)
            Me.columnPositionSelect = New Global.System.Data.DataColumn("PositionSelect", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPositionSelect)
            Me.columnStandard = New Global.System.Data.DataColumn("Standard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandard)
            Me.columnGeneric = New Global.System.Data.DataColumn("Generic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeneric)
            Me.columnSQLSelect = New Global.System.Data.DataColumn("SQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSQLSelect)
            ' True marks this constraint as the primary key that Rows.Find needs. Key comparison
            ' follows the table's CaseSensitive setting.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtCubeMesureKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            ' Nullable columns with defaults hold these values on a new row but can be cleared
            ' with the Set...Null helpers.
            Me.columnCubeName.DefaultValue = CType("",String)
            Me.columnLongName.DefaultValue = CType("",String)
            Me.columnOperat.DefaultValue = CType("",String)
            Me.columnOperandA.DefaultValue = CType("",String)
            Me.columnOperandB.DefaultValue = CType("",String)
            Me.columnExpression.DefaultValue = CType("",String)
            Me.columnRepart_N.DefaultValue = CType(true,Boolean)
            Me.columnRepart_N1.DefaultValue = CType(true,Boolean)
            Me.columnRepart_N2.DefaultValue = CType(true,Boolean)
            Me.columnProg_N_N1.DefaultValue = CType(true,Boolean)
            Me.columnProg_N_N1_pourcent.DefaultValue = CType(true,Boolean)
            Me.columnProg_N_N2.DefaultValue = CType(true,Boolean)
            Me.columnProg_N_N2_pourcent.DefaultValue = CType(true,Boolean)
            Me.columnProg_N1_N2.DefaultValue = CType(true,Boolean)
            Me.columnProg_N1_N2_pourcent.DefaultValue = CType(true,Boolean)
            ' Colorization is one of three required columns besides the key. It defaults to 1, so
            ' a new row passes the non-null check without it being set.
            Me.columnColorization.AllowDBNull = false
            Me.columnColorization.DefaultValue = CType(1,Integer)
            Me.columnDecimalDigits.DefaultValue = CType(0,SByte)
            Me.columnCumul_N.DefaultValue = CType(false,Boolean)
            Me.columnRepartCumul_N.DefaultValue = CType(false,Boolean)
            Me.columnCumul_N1.DefaultValue = CType(false,Boolean)
            Me.columnRepartCumul_N1.DefaultValue = CType(false,Boolean)
            Me.columnCumul_N2.DefaultValue = CType(false,Boolean)
            Me.columnRepartCumul_N2.DefaultValue = CType(false,Boolean)
            Me.columnPositionSelect.DefaultValue = CType(0,Integer)
            ' Standard is required with a default of True.
            Me.columnStandard.AllowDBNull = false
            Me.columnStandard.DefaultValue = CType(true,Boolean)
            ' Generic is required but has no default, so the caller must set it on each row before
            ' adding.
            Me.columnGeneric.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Creates a detached typed row with column defaults. It joins the table only through
        ''' AdddtCubeMesureRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeMesureRow() As dtCubeMesureRow
            Return CType(Me.NewRow,dtCubeMesureRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this factory, making every row of the table a dtCubeMesureRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeMesureRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class the row type for typed row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeMesureRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first. The typed event is raised only when it has subscribers, with
        ''' the row cast to dtCubeMesureRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeMesureRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeMesureRowChanged(Me, New dtCubeMesureRowChangeEvent(CType(e.Row,dtCubeMesureRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowChanging. A handler exception propagates out of the row change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeMesureRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeMesureRowChanging(Me, New dtCubeMesureRowChangeEvent(CType(e.Row,dtCubeMesureRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleted. The row's current values are gone by then.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeMesureRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeMesureRowDeleted(Me, New dtCubeMesureRowChangeEvent(CType(e.Row,dtCubeMesureRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleting, raised while the row can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeMesureRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeMesureRowDeleting(Me, New dtCubeMesureRowChangeEvent(CType(e.Row,dtCubeMesureRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeMesureRow(ByVal row As dtCubeMesureRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for dtCubeMesureDataTable. It builds the same wildcard sequence and
        ''' fixed attributes as the dtCubeCategorie provider, with this class's name as
        ''' tableTypeName, and registers the DataSet schema unless the byte comparison finds a
        ''' matching copy.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A temporary DataSet supplies the namespace and the full schema that contains this
            ' table.
            Dim ds As dsCubeConfig = New dsCubeConfig()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Optional, unbounded inline-schema elements, with Decimal.MaxValue standing for
            ' unbounded.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Exactly one diffgram element carrying the rows.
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
            attribute2.FixedValue = "dtCubeMesureDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' From here the steps match GetTypedDataSetSchema: serialize, compare with the set's
            ' schemas for the same namespace, and add only when none matches.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Stops at the first unequal byte pair or at the end of s1. A final
                            ' position equal to the length is treated as a match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The streams are closed on every exit path, the early Return included.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No match was found, or the namespace was new, so the DataSet schema is added.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Reports whether a row with this FieldName is in the table by testing the FindByFieldName
        ''' result for Nothing. Example: with a row "M1" present, ExistsFieldName("M1") finds the
        ''' row and returns True, while ExistsFieldName("M2") gets Nothing and returns False. Rows
        ''' marked Deleted but not yet accepted are not found by Find.
        ''' </summary>
        Public Function ExistsFieldName(ByVal p_FieldName As String) As Boolean
            Dim aRow As dtCubeMesureRow
            ' The lookup goes through the primary key, so the table must still have its FieldName
            ' key for this to work.
            aRow = Me.FindByFieldName(p_FieldName)
            Return (aRow Is Nothing) = False
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtCubeAxeTemporelDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references for the three dtCubeAxeTemporel columns. FieldName is a required
        ''' String and the primary key.
        ''' </summary>
        Private columnFieldName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DisplayName: String, nullable, with no default.
        ''' </summary>
        Private columnDisplayName As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' JoinAlias: String, nullable, defaulting to the empty string.
        ''' </summary>
        Private columnJoinAlias As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates a standalone dtCubeAxeTemporel table with its three columns and key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeAxeTemporel"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Empty wrapper around an untyped table's name and settings, used while reading; the
        ''' columns come later through Merge. Settings equal to those of the source's DataSet are
        ''' not copied, and the source table must belong to a DataSet.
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
        ''' Restores through the base serialization constructor, then binds the three column fields
        ''' by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The key column, searched by FindByFieldName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind DisplayName and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayName
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind JoinAlias and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinAlias
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, deleted rows not yet accepted included.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexed access returning the row cast to dtCubeAxeTemporelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeAxeTemporelRow
            Get
                Return CType(Me.Rows(index),dtCubeAxeTemporelRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base event.
        ''' </summary>
        Public Event dtCubeAxeTemporelRowChanging As dtCubeAxeTemporelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the base event.
        ''' </summary>
        Public Event dtCubeAxeTemporelRowChanged As dtCubeAxeTemporelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting after the base event.
        ''' </summary>
        Public Event dtCubeAxeTemporelRowDeleting As dtCubeAxeTemporelRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the base event.
        ''' </summary>
        Public Event dtCubeAxeTemporelRowDeleted As dtCubeAxeTemporelRowChangeEventHandler
        
        ''' <summary>
        ''' Appends a row from NewdtCubeAxeTemporelRow. A duplicate or DBNull FieldName is rejected
        ''' here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeAxeTemporelRow(ByVal row As dtCubeAxeTemporelRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and appends a row. The three arguments map by position to FieldName (0),
        ''' DisplayName (1) and JoinAlias (2), so their order must follow InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeAxeTemporelRow(ByVal FieldName As String, ByVal DisplayName As String, ByVal JoinAlias As String) As dtCubeAxeTemporelRow
            ' The row starts with JoinAlias already at its empty-string default, which the array
            ' then overwrites.
            Dim rowdtCubeAxeTemporelRow As dtCubeAxeTemporelRow = CType(Me.NewRow,dtCubeAxeTemporelRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, DisplayName, JoinAlias}
            rowdtCubeAxeTemporelRow.ItemArray = columnValuesArray
            ' Key checks run during this Add, so a duplicate FieldName throws before the row is
            ' returned.
            Me.Rows.Add(rowdtCubeAxeTemporelRow)
            Return rowdtCubeAxeTemporelRow
        End Function
        
        ''' <summary>
        ''' Searches the FieldName primary key and returns Nothing when no row matches.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtCubeAxeTemporelRow
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtCubeAxeTemporelRow)
        End Function
        
        ''' <summary>
        ''' Lets For Each run over the table, yielding rows that the caller casts to
        ''' dtCubeAxeTemporelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Binds the clone's column fields to its own columns after the base Clone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeAxeTemporelDataTable = CType(MyBase.Clone,dtCubeAxeTemporelDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class creates copies and clones through this, so they keep the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeAxeTemporelDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds the three column fields by name, and leaves a field Nothing if its column is
        ''' missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnDisplayName = MyBase.Columns("DisplayName")
            Me.columnJoinAlias = MyBase.Columns("JoinAlias")
        End Sub
        
        ''' <summary>
        ''' Creates the three columns in argument order, then sets the FieldName primary key and the
        ''' JoinAlias default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnDisplayName = New Global.System.Data.DataColumn("DisplayName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayName)
            Me.columnJoinAlias = New Global.System.Data.DataColumn("JoinAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinAlias)
            ' The constraint name differs from the table name, but lookups use the column, not the
            ' name. True makes it the primary key used by Rows.Find.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtCubeDateKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            ' DisplayName gets no default, so it is DBNull on every new row until set.
            Me.columnJoinAlias.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' Creates a detached typed row that joins the table only when it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeAxeTemporelRow() As dtCubeAxeTemporelRow
            Return CType(Me.NewRow,dtCubeAxeTemporelRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this factory, making every row of the table a
        ''' dtCubeAxeTemporelRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeAxeTemporelRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class the row type for typed row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeAxeTemporelRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed event is raised if anyone is subscribed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeAxeTemporelRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeAxeTemporelRowChanged(Me, New dtCubeAxeTemporelRowChangeEvent(CType(e.Row,dtCubeAxeTemporelRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowChanging. A handler exception stops the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeAxeTemporelRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeAxeTemporelRowChanging(Me, New dtCubeAxeTemporelRowChangeEvent(CType(e.Row,dtCubeAxeTemporelRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleted, raised once the row's current values are gone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeAxeTemporelRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeAxeTemporelRowDeleted(Me, New dtCubeAxeTemporelRowChangeEvent(CType(e.Row,dtCubeAxeTemporelRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleting, raised while the row can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeAxeTemporelRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeAxeTemporelRowDeleting(Me, New dtCubeAxeTemporelRowChangeEvent(CType(e.Row,dtCubeAxeTemporelRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeAxeTemporelRow(ByVal row As dtCubeAxeTemporelRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for dtCubeAxeTemporelDataTable. It uses the same wildcard sequence and
        ''' fixed attributes as the other table providers, and the same add-unless-matched step for
        ''' the DataSet schema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' The temporary DataSet supplies the namespace and the full schema.
            Dim ds As dsCubeConfig = New dsCubeConfig()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Optional, unbounded elements from the XML Schema namespace.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' One required diffgram element.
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
            attribute2.FixedValue = "dtCubeAxeTemporelDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The schema is serialized for the byte comparison against schemas already in the set.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Compares byte pairs until one differs or s1 runs out. A final
                            ' position equal to the length counts as a match.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The streams are closed on every exit path.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when nothing matched or the namespace was new.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtCubeZoomDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references for the three dtCubeZoom columns. CatParent and CatEnfant are required
        ''' Strings that together form the primary key.
        ''' </summary>
        Private columnCatParent As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' CatEnfant: String, required, the second key column.
        ''' </summary>
        Private columnCatEnfant As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' DateClic: Date, nullable, with no default.
        ''' </summary>
        Private columnDateClic As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Creates a standalone dtCubeZoom table with its columns and composite key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeZoom"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Empty wrapper around an untyped table's name and settings, used while reading; the
        ''' columns arrive through Merge. Settings equal to those of the source's DataSet are not
        ''' copied, and the source table must belong to a DataSet.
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
        ''' Restores through the base serialization constructor, then binds the column fields by
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' First key column, also the first value FindByCatParentCatEnfant passes to Rows.Find.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CatParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCatParent
            End Get
        End Property
        
        ''' <summary>
        ''' Second key column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CatEnfantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCatEnfant
            End Get
        End Property
        
        ''' <summary>
        ''' The column behind DateClic and its null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DateClicColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDateClic
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, deleted rows not yet accepted included.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexed access returning the row cast to dtCubeZoomRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeZoomRow
            Get
                Return CType(Me.Rows(index),dtCubeZoomRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Raised from OnRowChanging after the base event.
        ''' </summary>
        Public Event dtCubeZoomRowChanging As dtCubeZoomRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowChanged after the base event.
        ''' </summary>
        Public Event dtCubeZoomRowChanged As dtCubeZoomRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleting after the base event.
        ''' </summary>
        Public Event dtCubeZoomRowDeleting As dtCubeZoomRowChangeEventHandler
        
        ''' <summary>
        ''' Raised from OnRowDeleted after the base event.
        ''' </summary>
        Public Event dtCubeZoomRowDeleted As dtCubeZoomRowChangeEventHandler
        
        ''' <summary>
        ''' Appends a row from NewdtCubeZoomRow. It is rejected if either key column is DBNull or if
        ''' the CatParent and CatEnfant pair is already in the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeZoomRow(ByVal row As dtCubeZoomRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds and appends a row with CatParent at index 0, CatEnfant at 1 and DateClic at 2.
        ''' Example: rows ("A","B") and ("A","C") can coexist, but adding ("A","B") a second time
        ''' throws a constraint error.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeZoomRow(ByVal CatParent As String, ByVal CatEnfant As String, ByVal DateClic As Date) As dtCubeZoomRow
            ' The new row starts with all three columns DBNull, since none of them has a default.
            Dim rowdtCubeZoomRow As dtCubeZoomRow = CType(Me.NewRow,dtCubeZoomRow)
            Dim columnValuesArray() As Object = New Object() {CatParent, CatEnfant, DateClic}
            rowdtCubeZoomRow.ItemArray = columnValuesArray
            ' The composite key check runs during this Add.
            Me.Rows.Add(rowdtCubeZoomRow)
            Return rowdtCubeZoomRow
        End Function
        
        ''' <summary>
        ''' The two values must be passed in key order, CatParent first, because Rows.Find matches
        ''' them against the primary key columns by position. It returns Nothing when the pair is
        ''' absent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByCatParentCatEnfant(ByVal CatParent As String, ByVal CatEnfant As String) As dtCubeZoomRow
            Return CType(Me.Rows.Find(New Object() {CatParent, CatEnfant}),dtCubeZoomRow)
        End Function
        
        ''' <summary>
        ''' Lets For Each run over the table, yielding rows that the caller casts to dtCubeZoomRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Binds the clone's column fields to its own columns after the base Clone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeZoomDataTable = CType(MyBase.Clone,dtCubeZoomDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' The base class creates copies and clones through this, so they keep the typed class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeZoomDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds the three column fields by name, and leaves a field Nothing if its column is
        ''' missing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCatParent = MyBase.Columns("CatParent")
            Me.columnCatEnfant = MyBase.Columns("CatEnfant")
            Me.columnDateClic = MyBase.Columns("DateClic")
        End Sub
        
        ''' <summary>
        ''' Creates the three columns, then a primary key spanning CatParent and CatEnfant, so
        ''' uniqueness applies to the pair.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCatParent = New Global.System.Data.DataColumn("CatParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatParent)
            Me.columnCatEnfant = New Global.System.Data.DataColumn("CatEnfant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCatEnfant)
            Me.columnDateClic = New Global.System.Data.DataColumn("DateClic", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDateClic)
            ' The column order in the array fixes the order of the key values expected by
            ' Rows.Find.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtCubeZoomKey1", New Global.System.Data.DataColumn() {Me.columnCatParent, Me.columnCatEnfant}, true))
            ' Both key columns reject DBNull, and neither has a default, so each must be set
            ' before the row is added.
            Me.columnCatParent.AllowDBNull = false
            Me.columnCatEnfant.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Creates a detached typed row whose columns all start as DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeZoomRow() As dtCubeZoomRow
            Return CType(Me.NewRow,dtCubeZoomRow)
        End Function
        
        ''' <summary>
        ''' The base NewRow calls this factory, making every row of the table a dtCubeZoomRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeZoomRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class the row type for typed row arrays.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeZoomRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, then the typed event is raised if anyone is subscribed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeZoomRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeZoomRowChanged(Me, New dtCubeZoomRowChangeEvent(CType(e.Row,dtCubeZoomRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowChanging. A handler exception stops the change.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeZoomRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeZoomRowChanging(Me, New dtCubeZoomRowChangeEvent(CType(e.Row,dtCubeZoomRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleted, raised once the row's current values are gone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeZoomRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeZoomRowDeleted(Me, New dtCubeZoomRowChangeEvent(CType(e.Row,dtCubeZoomRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Typed wrapper around RowDeleting, raised while the row can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeZoomRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeZoomRowDeleting(Me, New dtCubeZoomRowChangeEvent(CType(e.Row,dtCubeZoomRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeZoomRow(ByVal row As dtCubeZoomRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for dtCubeZoomDataTable. It builds the same wildcard sequence and fixed
        ''' attributes as the other table providers, with this class's name as tableTypeName.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' The temporary DataSet supplies the namespace and the full schema that contains this
            ' table.
            Dim ds As dsCubeConfig = New dsCubeConfig()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' Optional, unbounded elements from the XML Schema namespace.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' One required diffgram element.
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
            attribute2.FixedValue = "dtCubeZoomDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The schema is serialized for comparison against schemas already in the set under the
            ' same namespace.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            ' Compares byte pairs until one differs or s1 runs out. A final
                            ' position equal to the length is taken as a match, and the type is
                            ' returned without adding.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' The streams are closed on every exit path, the early Return included.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' No matching copy was found, so the DataSet schema is added to the caller's set.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
End Class
