'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsContact0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsContact0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached typed reference to the single table in the base Tables collection, so callers get a
    ''' crmd_contactDataTable without casting. InitClass assigns it for a fresh instance. InitVars
    ''' refreshes it after deserialization, XML reads, cloning and table removal. It is Nothing
    ''' whenever no table named crmd_contact is present.
    ''' </summary>
    Private tablecrmd_contact As crmd_contactDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property. The value lives here
    ''' rather than in the base class, which is why Clone copies it across explicitly. It starts as
    ''' IncludeSchema, and InitClass sets it to that value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema setup, so the fixed table and its columns are
        ' built as one initialization step before any handler is attached.
        Me.BeginInit
        Me.InitClass
        ' One handler serves both the Tables and Relations collections and is attached after
        ' InitClass has added the table. SchemaChanged reacts only to removals: it re-runs
        ' InitVars so the cached table field does not keep pointing at a table that has left the
        ' collection.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The False argument asks the base not to construct the schema itself, leaving this
        ' constructor to choose between the binary and XML restore paths below.
        MyBase.New(info, context, false)
        ' In the binary format the base has already rebuilt the tables, so only the table field is
        ' rebound. InitVars(False) skips the column rebind because the table's own deserialization
        ' constructor already calls its InitVars.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the XML path. The CollectionChanged handlers are attached on
            ' both paths: just above for binary, and at the end of the constructor for XML.
            Return
        End If
        ' The XML path reads the schema text stored under the key XmlSchema in the serialization
        ' info. The row data is read later, by GetSerializationData.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is loaded into a scratch DataSet and a typed table is
        ' built from it. Otherwise the schema is read straight into this instance and no typed
        ' table is created here.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema holds no table named crmd_contact, none is added, and InitVars below
            ' leaves the table field as Nothing.
            If (Not (ds.Tables("crmd_contact")) Is Nothing) Then
                ' The copy constructor carries over only the name and settings, not columns. The
                ' columns arrive through the Merge a few steps below, which is why InitVars must
                ' run after Merge and not before it.
                MyBase.Tables.Add(New crmd_contactDataTable(ds.Tables("crmd_contact")))
            End If
            ' Dataset-level settings are copied from the scratch DataSet before merging. This way
            ' the merged schema and the typed instance agree on name, prefix, namespace, locale,
            ' case sensitivity and constraint enforcement.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add brings in the columns,
            ' constraints and data that exist only in the scratch DataSet. This fills the empty
            ' typed table created above.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' The parameterless overload rebinds both the table field and every column field;
            ' skipping it would leave the table's column accessors returning Nothing.
            Me.InitVars
        Else
            ' In this mode the tables come from the schema text as read by the base, and nothing
            ' here rebinds the cached fields.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data into the schema that was just restored, before the
        ' handlers are attached.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_contact() As crmd_contactDataTable
        Get
            ' Returns the cached field as is. After deserialization or an XML read whose schema
            ' lacked the table, this can be Nothing, so callers on those paths should check it.
            Return Me.tablecrmd_contact
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the mode is visible and settable in the property grid, with the value kept in
    ''' _schemaSerializationMode. When reading, the serialization paths call
    ''' DetermineSchemaSerializationMode on the incoming data instead of consulting this property.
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
    ''' Shadowed only to mark the collection Hidden for designer serialization. Both Tables and
    ''' Relations return the base collections unchanged, so adds and removes made through them still
    ''' fire the handlers that drive SchemaChanged.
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
    ''' Rebuilds the fixed schema with the same BeginInit, InitClass, EndInit sequence as the public
    ''' constructor, for when the base class asks a derived dataset to initialize itself. It does
    ''' not attach the SchemaChanged handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies the schema into a new instance of this class, but the copy's
        ' private fields are not yet bound to its own table. InitVars rebinds them, and the
        ' serialization mode is copied by hand because it lives in a private field.
        Dim cln As dsContact0 = CType(MyBase.Clone,dsContact0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False for both Tables and Relations keeps designers from writing out the
    ''' collections; the single table is recreated by InitClass instead.
    ''' </summary>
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
        ' Used when the dataset is read as XML-serializable content, with the mode detected from
        ' the reader itself rather than from this instance's property.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset empties this instance, including its fixed table and cached field, so the read
            ' schema fully replaces the current one. If the XML lacks the table, the field ends up
            ' as Nothing.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ' Schema and data are read together into a scratch DataSet. The steps that follow
            ' mirror the deserialization constructor: build the typed table, copy the settings,
            ' merge, then rebind.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_contact")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_contactDataTable(ds.Tables("crmd_contact")))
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
            ' Without an inline schema, the data is read into the existing schema, and the cached
            ' fields are refreshed afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to an in-memory stream and parsed back as an XmlSchema object; the
        ' Nothing passed to the writer is its encoding argument.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinds the stream: after writing, the position sits at the end, and reading from there
        ' would find no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Shorthand for the full rebind of the table field and its column fields. It is used after
    ''' cloning, merging, XML reads and table removal.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks up the table by name; Tables(name) gives Nothing when the table is absent. A table
        ' under that name that is not a crmd_contactDataTable makes the CType throw
        ' InvalidCastException, so only the typed class may use this name.
        Me.tablecrmd_contact = CType(MyBase.Tables("crmd_contact"),crmd_contactDataTable)
        ' initTable is False only on the binary deserialization path, where the table has already
        ' bound its own columns.
        If (initTable = true) Then
            ' This check covers the case where the table is missing, for example after it was
            ' removed from Tables.
            If (Not (Me.tablecrmd_contact) Is Nothing) Then
                Me.tablecrmd_contact.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Fixed settings for a fresh instance: dataset name, empty prefix, a fixed XML namespace,
        ' and the en-US culture for comparisons and formatting. Constraint enforcement is switched
        ' on, so the unique key on id_contact is checked on every add and change.
        Me.DataSetName = "dsContact0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsContact0.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The table is created with all 29 columns and its key constraint before it joins Tables.
        ' It is the only table, and no relations are defined.
        Me.tablecrmd_contact = New crmd_contactDataTable
        MyBase.Tables.Add(Me.tablecrmd_contact)
    End Sub
    
    ''' <summary>
    ''' A False result keeps the crmd_contact property out of designer serialization, in the same
    ''' way as Tables and Relations.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_contact() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: afterwards InitVars sets the field to whatever table now carries
        ' the name, or to Nothing. Additions are ignored, so a table added later under that name
        ' is not picked up until something calls InitVars.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' The class's XmlSchemaProvider attribute names this method. It returns the XML type for the
    ''' dataset: a sequence holding one wildcard element in the dataset's namespace. As a side
    ''' effect, it adds the dataset schema to xs unless a byte-identical schema for the same target
    ''' namespace is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and, through GetSchemaSerializable, the full
        ' schema text.
        Dim ds As dsContact0 = New dsContact0
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' A comparison is needed only when the set already holds schemas for this target
        ' namespace; otherwise the schema is added directly at the end.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The dataset schema is serialized once into s1, and each candidate is serialized
                ' into s2 so the two can be compared byte for byte.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) discards the previous candidate's bytes, so s2 holds only the
                    ' current candidate.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Equal length acts as a cheap first filter; candidates of a different byte
                    ' length are never compared byte by byte.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads both streams in step until s1 is exhausted or a pair of bytes
                        ' differs. For example, two 5-byte streams that differ at the third byte
                        ' stop with s1.Position at 3, not 5, so that candidate is rejected and the
                        ' search moves on.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 counts as a match, so the type is returned
                        ' without adding the schema a second time.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both memory streams are closed whether the loop returns early, finishes or
                ' throws.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no candidate matched or the namespace was not yet in the set; the schema is
        ' added and the type returned.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of crmd_contactDataTable; the argument carries
    ''' the typed row and the DataRowAction.
    ''' </summary>
    Public Delegate Sub crmd_contactRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_contactRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_contactDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field caches one DataColumn so the row properties avoid lookups by name.
        ''' InitClass sets them when the table builds its own columns. InitVars re-reads them by
        ''' name when the columns come from elsewhere, such as cloning, merging or deserialization.
        ''' A field stays Nothing if its column is absent.
        ''' </summary>
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnnom As Global.System.Data.DataColumn
        
        Private columnprenom As Global.System.Data.DataColumn
        
        Private columnsoundex As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnid_civilite As Global.System.Data.DataColumn
        
        Private columnid_titre As Global.System.Data.DataColumn
        
        Private columnid_service As Global.System.Data.DataColumn
        
        Private columnprincipal As Global.System.Data.DataColumn
        
        Private columnprincipal_etablis As Global.System.Data.DataColumn
        
        Private columndecideur As Global.System.Data.DataColumn
        
        Private columnsignataire As Global.System.Data.DataColumn
        
        Private columntelephone_1 As Global.System.Data.DataColumn
        
        Private columntelephone_2 As Global.System.Data.DataColumn
        
        Private columntelephone_perso As Global.System.Data.DataColumn
        
        Private columnportable_pro As Global.System.Data.DataColumn
        
        Private columnportable_perso As Global.System.Data.DataColumn
        
        Private columnfax As Global.System.Data.DataColumn
        
        Private columnemail_pro As Global.System.Data.DataColumn
        
        Private columnemail_perso As Global.System.Data.DataColumn
        
        Private columnpager As Global.System.Data.DataColumn
        
        Private columndate_naissance As Global.System.Data.DataColumn
        
        Private columnid_nationalite As Global.System.Data.DataColumn
        
        Private columnnom_assistant As Global.System.Data.DataColumn
        
        Private columnprenom_assistant As Global.System.Data.DataColumn
        
        Private columnmemo_titre As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_contact"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Case sensitivity, locale and namespace are copied only when the source table
            ' overrides its dataset's value; otherwise they keep following the dataset. The source
            ' table must belong to a DataSet, since table.DataSet is dereferenced here.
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
            ' Prefix and MinimumCapacity are copied unconditionally, unlike the three settings
            ' above.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base restores columns, rows and constraints from the serialized data, and
            ' InitVars then binds the column fields so the typed row properties work.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The column accessors return the cached fields unchanged, for indexing rows by column,
        ''' building expressions or binding. Each returns Nothing if InitVars could not find its
        ''' column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        ''' <summary>
        ''' Boolean column that rejects DBNull; IdentifyColumns tags it with 200, outside the 0 to
        ''' 26 range used for the other columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property prenomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprenom
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etablissementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_civiliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_civilite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_titreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_titre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_serviceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_service
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property principalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprincipal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property principal_etablisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprincipal_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property decideurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndecideur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property signataireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsignataire
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telephone_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntelephone_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telephone_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntelephone_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telephone_persoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntelephone_perso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property portable_proColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnportable_pro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property portable_persoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnportable_perso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property email_proColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_pro
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property email_persoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_perso
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pagerColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpager
            End Get
        End Property
        
        ''' <summary>
        ''' The only Date column. It accepts DBNull, and the row exposes Isdate_naissanceNull and
        ''' Setdate_naissanceNull for it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_naissanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_naissance
            End Get
        End Property
        
        ''' <summary>
        ''' Typed as Short, while most id columns are Integer and id_env is Byte; it rejects DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_nationaliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_nationalite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_assistantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_assistant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property prenom_assistantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprenom_assistant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_titreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_titre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted but not yet accepted,
                ' so it can exceed the number of rows whose values can be read.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Default Public ReadOnly Property Item(ByVal index As Integer) As crmd_contactRow
            Get
                ' Indexes Rows by position: an index outside 0 to Count - 1 throws, and a row
                ' marked Deleted is returned even though its current values cannot be read.
                Return CType(Me.Rows(index),crmd_contactRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four events are raised by the OnRow overrides below, each one after the base
        ''' DataTable event for the same change.
        ''' </summary>
        Public Event crmd_contactRowChanging As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowChanged As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowDeleting As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowDeleted As crmd_contactRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_contactRow(ByVal row As crmd_contactRow)
            ' The row must come from this table's NewRow or Newcrmd_contactRow and must not
            ' already belong to a table. Adding it checks the id_contact key and the columns that
            ' reject DBNull.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_contactRow( _
                    ByVal id_contact As Integer,  _
                    ByVal id_env As Byte,  _
                    ByVal annule As Boolean,  _
                    ByVal nom As String,  _
                    ByVal prenom As String,  _
                    ByVal soundex As String,  _
                    ByVal id_societe As Integer,  _
                    ByVal id_etablissement As Integer,  _
                    ByVal id_civilite As Integer,  _
                    ByVal id_titre As Integer,  _
                    ByVal id_service As Integer,  _
                    ByVal principal As Boolean,  _
                    ByVal principal_etablis As Boolean,  _
                    ByVal decideur As Boolean,  _
                    ByVal signataire As Boolean,  _
                    ByVal telephone_1 As String,  _
                    ByVal telephone_2 As String,  _
                    ByVal telephone_perso As String,  _
                    ByVal portable_pro As String,  _
                    ByVal portable_perso As String,  _
                    ByVal fax As String,  _
                    ByVal email_pro As String,  _
                    ByVal email_perso As String,  _
                    ByVal pager As String,  _
                    ByVal date_naissance As Date,  _
                    ByVal id_nationalite As Short,  _
                    ByVal nom_assistant As String,  _
                    ByVal prenom_assistant As String,  _
                    ByVal memo_titre As String) As crmd_contactRow
            ' NewRow goes through NewRowFromBuilder, so the cast always sees a crmd_contactRow.
            Dim rowcrmd_contactRow As crmd_contactRow = CType(Me.NewRow,crmd_contactRow)
            ' The values must follow the column order set in InitClass: 29 values for 29 columns.
            ' For example, nom is the fourth value and lands at ordinal 3, the nom column.
            ' Reordering columns in InitClass without changing this array would put values in the
            ' wrong columns or fail their type conversion.
            Dim columnValuesArray() As Object = New Object() {id_contact, id_env, annule, nom, prenom, soundex, id_societe, id_etablissement, id_civilite, id_titre, id_service, principal, principal_etablis, decideur, signataire, telephone_1, telephone_2, telephone_perso, portable_pro, portable_perso, fax, email_pro, email_perso, pager, date_naissance, id_nationalite, nom_assistant, prenom_assistant, memo_titre}
            ' All columns are assigned at once on the still-detached row. Because date_naissance
            ' arrives as a Date value, this overload cannot leave that column DBNull; use
            ' Newcrmd_contactRow with Setdate_naissanceNull for that.
            rowcrmd_contactRow.ItemArray = columnValuesArray
            ' Adding to Rows enforces the primary key, so a second row with an existing id_contact
            ' throws ConstraintException and is not added.
            Me.Rows.Add(rowcrmd_contactRow)
            Return rowcrmd_contactRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_contact(ByVal id_contact As Integer) As crmd_contactRow
            ' Find searches by the primary key created by the constraint in InitClass. It returns
            ' Nothing when no row has that key, for example FindByid_contact(7) on a table without
            ' id_contact 7. It throws if the table has no primary key.
            Return CType(Me.Rows.Find(New Object() {id_contact}),crmd_contactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Yields the rows as DataRow objects, including rows marked Deleted; a For Each loop
            ' whose variable is typed as crmd_contactRow casts each one.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds the copy through CreateInstance and copies the schema.
            ' InitVars then points the copy's column fields at the columns the copy actually
            ' holds.
            Dim cln As crmd_contactDataTable = CType(MyBase.Clone,crmd_contactDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Returns the typed class, so tables the base creates for copies hold typed rows and
            ' raise the typed events.
            Return New crmd_contactDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each lookup is by column name, and Columns(name) yields Nothing for a missing
            ' column. A schema lacking one of these names therefore leaves that field Nothing, and
            ' the matching row property fails.
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnnom = MyBase.Columns("nom")
            Me.columnprenom = MyBase.Columns("prenom")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_civilite = MyBase.Columns("id_civilite")
            Me.columnid_titre = MyBase.Columns("id_titre")
            Me.columnid_service = MyBase.Columns("id_service")
            Me.columnprincipal = MyBase.Columns("principal")
            Me.columnprincipal_etablis = MyBase.Columns("principal_etablis")
            Me.columndecideur = MyBase.Columns("decideur")
            Me.columnsignataire = MyBase.Columns("signataire")
            Me.columntelephone_1 = MyBase.Columns("telephone_1")
            Me.columntelephone_2 = MyBase.Columns("telephone_2")
            Me.columntelephone_perso = MyBase.Columns("telephone_perso")
            Me.columnportable_pro = MyBase.Columns("portable_pro")
            Me.columnportable_perso = MyBase.Columns("portable_perso")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnemail_pro = MyBase.Columns("email_pro")
            Me.columnemail_perso = MyBase.Columns("email_perso")
            Me.columnpager = MyBase.Columns("pager")
            Me.columndate_naissance = MyBase.Columns("date_naissance")
            Me.columnid_nationalite = MyBase.Columns("id_nationalite")
            Me.columnnom_assistant = MyBase.Columns("nom_assistant")
            Me.columnprenom_assistant = MyBase.Columns("prenom_assistant")
            Me.columnmemo_titre = MyBase.Columns("memo_titre")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order of these adds fixes each column's ordinal, from 0 for id_contact through
            ' 28 for memo_titre. Addcrmd_contactRow's value array and any code reading ItemArray
            ' rely on that order.
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnnom = New Global.System.Data.DataColumn("nom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom)
            Me.columnprenom = New Global.System.Data.DataColumn("prenom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprenom)
            Me.columnsoundex = New Global.System.Data.DataColumn("soundex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_civilite = New Global.System.Data.DataColumn("id_civilite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_civilite)
            Me.columnid_titre = New Global.System.Data.DataColumn("id_titre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_titre)
            Me.columnid_service = New Global.System.Data.DataColumn("id_service", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_service)
            Me.columnprincipal = New Global.System.Data.DataColumn("principal", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal)
            Me.columnprincipal_etablis = New Global.System.Data.DataColumn("principal_etablis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal_etablis)
            Me.columndecideur = New Global.System.Data.DataColumn("decideur", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndecideur)
            Me.columnsignataire = New Global.System.Data.DataColumn("signataire", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsignataire)
            Me.columntelephone_1 = New Global.System.Data.DataColumn("telephone_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelephone_1)
            Me.columntelephone_2 = New Global.System.Data.DataColumn("telephone_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelephone_2)
            Me.columntelephone_perso = New Global.System.Data.DataColumn("telephone_perso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelephone_perso)
            Me.columnportable_pro = New Global.System.Data.DataColumn("portable_pro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnportable_pro)
            Me.columnportable_perso = New Global.System.Data.DataColumn("portable_perso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnportable_perso)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columnemail_pro = New Global.System.Data.DataColumn("email_pro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_pro)
            Me.columnemail_perso = New Global.System.Data.DataColumn("email_perso", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_perso)
            Me.columnpager = New Global.System.Data.DataColumn("pager", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpager)
            Me.columndate_naissance = New Global.System.Data.DataColumn("date_naissance", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_naissance)
            Me.columnid_nationalite = New Global.System.Data.DataColumn("id_nationalite", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_nationalite)
            Me.columnnom_assistant = New Global.System.Data.DataColumn("nom_assistant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_assistant)
            Me.columnprenom_assistant = New Global.System.Data.DataColumn("prenom_assistant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprenom_assistant)
            Me.columnmemo_titre = New Global.System.Data.DataColumn("memo_titre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_titre)
            ' The True argument makes id_contact the primary key, which FindByid_contact and
            ' Rows.Find depend on; with EnforceConstraints on, duplicate keys are refused.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_contact}, true))
            ' Fourteen columns reject DBNull: id_contact, id_env, annule, nom, the five id columns
            ' from id_societe to id_service, the four Boolean flags and id_nationalite. The other
            ' fifteen accept it and have Is...Null and Set...Null helpers on the row.
            Me.columnid_contact.AllowDBNull = false
            Me.columnid_contact.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnnom.AllowDBNull = false
            ' MaxLength is a character limit: 50 for the name, first-name and soundex columns, 25
            ' for the phone, mobile, fax and pager columns, and 100 for the two email columns.
            Me.columnnom.MaxLength = 50
            Me.columnprenom.MaxLength = 50
            Me.columnsoundex.MaxLength = 50
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_etablissement.AllowDBNull = false
            Me.columnid_civilite.AllowDBNull = false
            Me.columnid_titre.AllowDBNull = false
            Me.columnid_service.AllowDBNull = false
            Me.columnprincipal.AllowDBNull = false
            Me.columnprincipal_etablis.AllowDBNull = false
            Me.columndecideur.AllowDBNull = false
            Me.columnsignataire.AllowDBNull = false
            Me.columntelephone_1.MaxLength = 25
            Me.columntelephone_2.MaxLength = 25
            Me.columntelephone_perso.MaxLength = 25
            Me.columnportable_pro.MaxLength = 25
            Me.columnportable_perso.MaxLength = 25
            Me.columnfax.MaxLength = 25
            Me.columnemail_pro.MaxLength = 100
            Me.columnemail_perso.MaxLength = 100
            Me.columnpager.MaxLength = 25
            Me.columnid_nationalite.AllowDBNull = false
            Me.columnnom_assistant.MaxLength = 50
            Me.columnprenom_assistant.MaxLength = 50
            ' This is Integer.MaxValue, the largest value MaxLength can hold, so memo_titre is in
            ' practice unbounded.
            Me.columnmemo_titre.MaxLength = 2147483647
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_contactRow() As crmd_contactRow
            ' The new row is detached: it has the table's schema but sits in no collection until
            ' it is passed to Addcrmd_contactRow or Rows.Add. Its columns that reject DBNull must
            ' be set before that.
            Return CType(Me.NewRow,crmd_contactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base calls this whenever it creates a row, which is what makes every row in this
            ' table a crmd_contactRow.
            Return New crmd_contactRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base which row type this table produces, consistent with
            ' NewRowFromBuilder.
            Return GetType(crmd_contactRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base runs first, so untyped RowChanged subscribers are notified before the typed
            ' event; the cast holds because every row here is typed.
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_contactRowChanged(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same ordering as OnRowChanged, for the notification raised before a change is
            ' committed.
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_contactRowChanging(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' By the time this fires the row is marked Deleted, so subscribers can inspect its
            ' RowState but not its current values.
            MyBase.OnRowDeleted(e)
            RaiseEvent crmd_contactRowDeleted(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before the deletion, while the row's current values are still readable.
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_contactRowDeleting(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_contactRow(ByVal row As crmd_contactRow)
            ' Rows.Remove takes the row out of the collection at once instead of marking it
            ' Deleted, so no pending deletion remains for later processing. The row must belong to
            ' this table.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsContact0 = New dsContact0
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            ' MinOccurs 0 with MaxOccurs Decimal.MaxValue lets this wildcard appear any number of
            ' times or not at all.
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            ' The second wildcard needs at least one occurrence and keeps the default MaxOccurs.
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            ' Fixed attribute values tie the XML type to this dataset's namespace and to the table
            ' class name.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_contactDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' From here on the steps match the dataset version: serialize the schema, compare it
            ' byte by byte against any schemas already in the set for its namespace, and add it
            ' only when none matches.
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Attaches an id_column number to each column's ExtendedProperties: 0 for both id_contact
        ''' and id_env, 200 for annule, and 1 through 26 for the rest in column order, so fax gets
        ''' 18. Nothing in this class calls it, so a table built by the constructor lacks these tags
        ''' until a caller runs it. Add rejects a key that is already present, so a second call on
        ''' the same table throws ArgumentException.
        ''' </summary>
        Public Sub IdentifyColumns()

            ' Each line looks a column up by name, and a missing name makes the lookup Nothing, so
            ' the Add call would then throw; all 29 names must exist.
            With Me
                .Columns("id_contact").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("nom").ExtendedProperties.Add("id_column", 1)
                .Columns("prenom").ExtendedProperties.Add("id_column", 2)
                .Columns("soundex").ExtendedProperties.Add("id_column", 3)
                .Columns("id_societe").ExtendedProperties.Add("id_column", 4)
                .Columns("id_etablissement").ExtendedProperties.Add("id_column", 5)
                .Columns("id_civilite").ExtendedProperties.Add("id_column", 6)
                .Columns("id_titre").ExtendedProperties.Add("id_column", 7)
                .Columns("id_service").ExtendedProperties.Add("id_column", 8)
                .Columns("principal").ExtendedProperties.Add("id_column", 9)
                .Columns("principal_etablis").ExtendedProperties.Add("id_column", 10)
                .Columns("decideur").ExtendedProperties.Add("id_column", 11)
                .Columns("signataire").ExtendedProperties.Add("id_column", 12)
                .Columns("telephone_1").ExtendedProperties.Add("id_column", 13)
                .Columns("telephone_2").ExtendedProperties.Add("id_column", 14)
                .Columns("telephone_perso").ExtendedProperties.Add("id_column", 15)
                .Columns("portable_pro").ExtendedProperties.Add("id_column", 16)
                .Columns("portable_perso").ExtendedProperties.Add("id_column", 17)
                .Columns("fax").ExtendedProperties.Add("id_column", 18)
                .Columns("email_pro").ExtendedProperties.Add("id_column", 19)
                .Columns("email_perso").ExtendedProperties.Add("id_column", 20)
                .Columns("pager").ExtendedProperties.Add("id_column", 21)
                .Columns("date_naissance").ExtendedProperties.Add("id_column", 22)
                .Columns("id_nationalite").ExtendedProperties.Add("id_column", 23)
                .Columns("nom_assistant").ExtendedProperties.Add("id_column", 24)
                .Columns("prenom_assistant").ExtendedProperties.Add("id_column", 25)
                .Columns("memo_titre").ExtendedProperties.Add("id_column", 26)
            End With

        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_contactRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table, so each property reaches its column without casting Table every
        ''' time. It is set once in the constructor and can be replaced through crmd_contactTable.
        ''' </summary>
        Private tablecrmd_contact As crmd_contactDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Rows are built only from the builder that the table supplies in NewRowFromBuilder,
            ' so Me.Table is already a crmd_contactDataTable and the cast succeeds.
            MyBase.New(rb)
            Me.tablecrmd_contact = CType(Me.Table,crmd_contactDataTable)
        End Sub
        
        ''' <summary>
        ''' Columns that reject DBNull are read with a plain CType, so reading one that still holds
        ''' DBNull (for example on a new row that has not been filled in) throws
        ''' InvalidCastException, not StrongTypingException. Setting id_contact to a value another
        ''' row already has fails under the unique key once the row is in the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_contactColumn),Integer)
            End Get
            Set
                ' Writing through the indexer records the change in the row's versions. For a row
                ' already in the table, it also raises the changing and changed notifications that
                ' OnRowChanging and OnRowChanged turn into the typed events.
                Me(Me.tablecrmd_contact.id_contactColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Byte column, so values run from 0 to 255; out-of-range numbers fail in the caller's
        ''' conversion to Byte before they reach the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_contact.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_contact.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_contact.annuleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' nom is required and limited to 50 characters; its getter has no StrongTypingException
        ''' wrapper because the column rejects DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom() As String
            Get
                Return CType(Me(Me.tablecrmd_contact.nomColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_contact.nomColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' For a column that accepts DBNull, a DBNull value makes CType throw InvalidCastException.
        ''' This is rethrown as StrongTypingException with a message naming the column and table.
        ''' Checking IsprenomNull first avoids it, and every other nullable property below follows
        ''' the same pattern.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prenom() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.prenomColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'prenom' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.prenomColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex() As String
            Get
                Try 
                    ' soundex holds up to 50 characters; nothing in these classes computes it, so
                    ' callers set it like any other column.
                    Return CType(Me(Me.tablecrmd_contact.soundexColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.soundexColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The five id columns from id_societe to id_service are Integer and reject DBNull, so they
        ''' have no Is...Null helpers and must be set before the row is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_etablissementColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_civilite() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_civiliteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_civiliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_titre() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_titreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_titreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_service() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_serviceColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_serviceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The four flags principal, principal_etablis, decideur and signataire reject DBNull, so
        ''' each must hold True or False before the row is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_contact.principalColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_contact.principalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal_etablis() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_contact.principal_etablisColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_contact.principal_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property decideur() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_contact.decideurColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_contact.decideurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property signataire() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_contact.signataireColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_contact.signataireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telephone_1() As String
            Get
                ' The phone, mobile, fax and pager columns each allow up to 25 characters and may
                ' be DBNull; check the matching Is...Null method before reading.
                Try 
                    Return CType(Me(Me.tablecrmd_contact.telephone_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'telephone_1' dans la table 'crmd_contact' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.telephone_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telephone_2() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.telephone_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'telephone_2' dans la table 'crmd_contact' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.telephone_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telephone_perso() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.telephone_persoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'telephone_perso' dans la table 'crmd_contact' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.telephone_persoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property portable_pro() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.portable_proColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'portable_pro' dans la table 'crmd_contact' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.portable_proColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property portable_perso() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.portable_persoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'portable_perso' dans la table 'crmd_contact' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.portable_persoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'fax' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email_pro() As String
            Get
                Try 
                    ' The two email columns allow up to 100 characters and, like the phone
                    ' columns, throw StrongTypingException when read while DBNull.
                    Return CType(Me(Me.tablecrmd_contact.email_proColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email_pro' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.email_proColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email_perso() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.email_persoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email_perso' dans la table 'crmd_contact' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.email_persoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pager() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.pagerColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pager' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.pagerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_naissance() As Date
            Get
                Try 
                    ' Date is a value type, so there is no Nothing to return for a missing birth
                    ' date. Callers use Isdate_naissanceNull to tell a missing date apart from a
                    ' real one.
                    Return CType(Me(Me.tablecrmd_contact.date_naissanceColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_naissance' dans la table 'crmd_contact' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.date_naissanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_nationalite() As Short
            Get
                ' Short column that rejects DBNull, so it has no wrapper, and reading DBNull
                ' throws InvalidCastException.
                Return CType(Me(Me.tablecrmd_contact.id_nationaliteColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_nationaliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_assistant() As String
            Get
                Try 
                    ' The assistant name columns allow up to 50 characters each and accept DBNull.
                    Return CType(Me(Me.tablecrmd_contact.nom_assistantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_assistant' dans la table 'crmd_contact' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.nom_assistantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property prenom_assistant() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.prenom_assistantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'prenom_assistant' dans la table 'crmd_contact' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.prenom_assistantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_titre() As String
            Get
                Try 
                    ' memo_titre has no practical length limit but otherwise behaves like the
                    ' other nullable string properties.
                    Return CType(Me(Me.tablecrmd_contact.memo_titreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_titre' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.memo_titreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprenomNull() As Boolean
            ' IsNull compares the stored value with DBNull without casting, so it never throws
            ' StrongTypingException; call it before the matching getter.
            Return Me.IsNull(Me.tablecrmd_contact.prenomColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprenomNull()
            ' Convert.DBNull is DBNull.Value; the typed setters take typed values, so these
            ' Set...Null methods are how this class clears a nullable column. Only the fifteen
            ' columns that accept DBNull have them.
            Me(Me.tablecrmd_contact.prenomColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoundexNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.soundexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoundexNull()
            Me(Me.tablecrmd_contact.soundexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istelephone_1Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.telephone_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settelephone_1Null()
            Me(Me.tablecrmd_contact.telephone_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istelephone_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.telephone_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settelephone_2Null()
            Me(Me.tablecrmd_contact.telephone_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istelephone_persoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.telephone_persoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settelephone_persoNull()
            Me(Me.tablecrmd_contact.telephone_persoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isportable_proNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.portable_proColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setportable_proNull()
            Me(Me.tablecrmd_contact.portable_proColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isportable_persoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.portable_persoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setportable_persoNull()
            Me(Me.tablecrmd_contact.portable_persoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.faxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfaxNull()
            Me(Me.tablecrmd_contact.faxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemail_proNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.email_proColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemail_proNull()
            Me(Me.tablecrmd_contact.email_proColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemail_persoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.email_persoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemail_persoNull()
            Me(Me.tablecrmd_contact.email_persoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspagerNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.pagerColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpagerNull()
            Me(Me.tablecrmd_contact.pagerColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_naissanceNull() As Boolean
            ' The check to make before reading date_naissance, since a missing date cannot be
            ' shown as a Date value.
            Return Me.IsNull(Me.tablecrmd_contact.date_naissanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_naissanceNull()
            Me(Me.tablecrmd_contact.date_naissanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_assistantNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.nom_assistantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_assistantNull()
            Me(Me.tablecrmd_contact.nom_assistantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isprenom_assistantNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.prenom_assistantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setprenom_assistantNull()
            Me(Me.tablecrmd_contact.prenom_assistantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_titreNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.memo_titreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_titreNull()
            Me(Me.tablecrmd_contact.memo_titreColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Exposes the cached table that every property uses to find its column. Assigning another
        ''' table makes the properties use that table's column objects, and indexing this row with a
        ''' column from a different table throws ArgumentException. Until it is reassigned, it is
        ''' the same object as Me.Table.
        ''' </summary>
        Public Property crmd_contactTable() As crmd_contactDataTable
            Get
                Return tablecrmd_contact
            End Get
            Set(ByVal value As crmd_contactDataTable)
                tablecrmd_contact = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_contactRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_contactRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_contactRow, ByVal action As Global.System.Data.DataRowAction)
            ' The action is the DataRowAction from the base event, for example Add when a row
            ' joins the table, Change for an edit, or Delete for a deletion.
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_contactRow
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
