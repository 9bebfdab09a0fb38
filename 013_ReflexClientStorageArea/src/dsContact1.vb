' Holds contact records in a typed ADO.NET DataSet with one table, crmd_contact, whose 31 columns
' hold integer keys, Boolean flags, one date and several text fields. dsContact1 owns the table
' and keeps tablecrmd_contact pointed at whatever table of that name its Tables collection holds.
' crmd_contactDataTable likewise caches one DataColumn per column, rebuilt by name in InitVars
' after a load, clone or merge. crmd_contactRow reads and writes through those cached columns and
' turns DBNull into StrongTypingException. Binary, XML and XmlSerializer loads all rebuild or
' rebind the table and then call InitVars, so the typed members work only after that rebinding.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsContact1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsContact1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the crmd_contact table inside Tables. InitClass sets it, and InitVars
    ''' resets it by name after deserialization, cloning or a table removal, so it becomes Nothing
    ''' once that table is removed from the collection.
    ''' </summary>
    Private tablecrmd_contact As crmd_contactDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode. It starts at IncludeSchema, so
    ''' serialization writes the schema alongside the data unless a caller switches it to
    ''' ExcludeSchema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty dataset with its single crmd_contact table, bracketing InitClass with
    ''' BeginInit/EndInit so the setup completes as one initialization. The handlers are attached
    ''' after InitClass. From then on, removing a table or relation makes SchemaChanged rebind the
    ''' table field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' One handler serves both collections, so any removal, whether of a table or of a
        ' relation, runs InitVars and rebinds tablecrmd_contact.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Rebuilds the dataset from ISerializable data. Passing False to the base constructor stops it
    ''' from constructing the schema itself, so this method chooses the path. The binary branch only
    ''' rebinds. The XML branch reads the schema string stored under XmlSchema, rebuilds the tables,
    ''' and then loads the rows.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary branch: InitVars(False) looks the table up by name but leaves its column fields
        ' as they are. The early Return skips the schema string and GetSerializationData, which
        ' apply only to the XML form.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML form requires this entry; SerializationInfo.GetValue throws
        ' SerializationException when no XmlSchema value was stored.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema path: the schema is parsed into a plain DataSet first, so the typed
        ' crmd_contactDataTable can be inserted before Merge gives it columns.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the schema declares no crmd_contact table, nothing is added here, and InitVars
            ' below leaves tablecrmd_contact as Nothing.
            If (Not (ds.Tables("crmd_contact")) Is Nothing) Then
                ' The copy constructor takes only table-level settings and creates no columns. The
                ' typed table therefore starts empty, and the Merge below supplies its columns
                ' because MissingSchemaAction.Add is used.
                MyBase.Tables.Add(New crmd_contactDataTable(ds.Tables("crmd_contact")))
            End If
            ' Dataset-level settings are copied before Merge, so the rebuilt dataset takes the
            ' source's name, prefix, namespace, locale, case rule and constraint setting instead
            ' of the plain DataSet defaults the base constructor left.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge adds ds's columns and constraints to the typed table created above. InitVars
            ' then binds the column fields by name; without it, every cached column field would
            ' stay Nothing.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' ExcludeSchema path: the schema string is read straight into this dataset rather than
            ' through a temporary DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are restored only after the schema exists, because GetSerializationData loads data
        ' into the tables and columns built above.
        Me.GetSerializationData(info, context)
        ' As in the public constructor, later table or relation removals from this point rebind
        ' tablecrmd_contact.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the table, returning the cached field rather than a lookup. After
    ''' crmd_contact is removed from Tables, SchemaChanged rebinds the field and this returns
    ''' Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_contact() As crmd_contactDataTable
        Get
            Return Me.tablecrmd_contact
        End Get
    End Property
    
    ''' <summary>
    ''' Overridden so the value lives in _schemaSerializationMode. Clone copies it to the new
    ''' instance, and InitClass resets it to IncludeSchema.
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
    ''' Shadows the base collection only to change its designer serialization visibility. It returns
    ''' the same collection, so tables removed through it still reach SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same pattern as Tables: it returns the base relation collection, hidden from designer
    ''' serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Builds the schema the same way as the public constructor, inside BeginInit/EndInit, but
    ''' attaches no SchemaChanged handlers. Running it on a dataset that already holds crmd_contact
    ''' would add a second table of that name, which the table collection rejects with
    ''' DuplicateNameException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone copies structure but not rows and yields a dsContact1. InitVars then makes
    ''' the clone's crmd_contact property and column fields refer to the clone's own table.
    ''' SchemaSerializationMode is carried over so the clone serializes the same way as the source.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsContact1 = CType(MyBase.Clone,dsContact1)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False for Tables and Relations keeps designer code serialization from writing them
    ''' out; InitClass rebuilds the table on construction instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' InitClass defines no relations, so there is nothing for designer serialization to emit here
    ''' either.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' IXmlSerializable read path. With an inline schema, it clears this dataset, reads schema and
    ''' rows into a plain DataSet, then wraps and merges crmd_contact as the XML deserialization
    ''' constructor does, this time with data. Without an inline schema it reads into the tables
    ''' already present.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the table InitClass created. Without it, adding the rebuilt crmd_contact
            ' table below would clash with an existing table of the same name.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Unlike the serialization constructor, this reads the whole document, schema and rows
            ' together, into the temporary DataSet.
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
            ' Here Merge brings across both the columns and ds's rows into the freshly added typed
            ' table; InitVars then rebinds every field.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' ExcludeSchema path: the reader's data is loaded against the existing crmd_contact
            ' table, and InitVars then refreshes the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Returns this dataset's schema as an XmlSchema object by writing it to a memory stream and
    ''' parsing it back. Both schema-provider methods use it on a fresh instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The rewind is required; after writing, the stream sits at its end and XmlSchema.Read
        ' would find no content.
        stream.Position = 0
        ' Passing Nothing as the validation handler means schema errors surface as an
        ' XmlSchemaException instead of handler callbacks.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebind: the table reference plus every cached column field of that table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' With initTable False only the table reference is rebound, as the binary deserialization
    ''' branch uses it; with True, the table's own InitVars also runs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by name and returns Nothing when no such table exists. CType throws
        ' InvalidCastException if a table named crmd_contact exists but is a plain DataTable
        ' rather than crmd_contactDataTable.
        Me.tablecrmd_contact = CType(MyBase.Tables("crmd_contact"),crmd_contactDataTable)
        If (initTable = true) Then
            ' Guards the case where the table was removed or never loaded, so the column rebind is
            ' skipped instead of failing.
            If (Not (Me.tablecrmd_contact) Is Nothing) Then
                Me.tablecrmd_contact.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Sets the dataset defaults and adds a new crmd_contact table. It is called from the public
    ''' constructor and from InitializeDerivedDataSet, each time inside BeginInit/EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsContact1"
        Me.Prefix = ""
        ' This namespace becomes the target namespace of the schema from GetSchemaSerializable,
        ' and the two schema-provider methods use it for the any particle and the fixed namespace
        ' attribute.
        Me.Namespace = "http://tempuri.org/dsContact1.xsd"
        ' The locale is fixed to en-US whatever the machine culture, so string comparison and
        ' sorting inside the table follow that culture's rules. The table copy constructor
        ' compares against this value.
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        ' With EnforceConstraints True, the unique key on id_contact is checked on every add or
        ' edit. For example, adding a second row with id_contact 7 throws ConstraintException.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The parameterless table constructor runs the table's own InitClass, so the table arrives
        ' with all 31 columns, their defaults and the id_contact key already defined.
        Me.tablecrmd_contact = New crmd_contactDataTable()
        MyBase.Tables.Add(Me.tablecrmd_contact)
    End Sub
    
    ''' <summary>
    ''' Follows the ShouldSerialize naming convention that designer serialization looks up for the
    ''' crmd_contact property; returning False keeps the table out of designer-written code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_contact() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reacts only to removals. For example, Tables.Remove("crmd_contact") fires this handler,
    ''' InitVars finds no table by that name, and crmd_contact then returns Nothing. Adding a table
    ''' or relation does nothing here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider named by the XmlSchemaProviderAttribute on dsContact1, so XmlSerializer
    ''' calls it to describe this type. It returns a complex type whose only content is an any
    ''' particle in the dataset namespace. It also adds the dataset's full schema to xs, unless the
    ''' byte comparison below finds one already registered.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A temporary instance supplies the namespace and, through GetSchemaSerializable, the
        ' schema; its constructor runs the full InitClass.
        Dim ds As dsContact1 = New dsContact1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas with the same target namespace are candidates. If xs has none, the
        ' comparison is skipped and the schema is added directly.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' This schema is serialized once into s1. Each candidate is rewritten into s2,
                ' which SetLength(0) empties before every reuse, so leftovers from a longer
                ' earlier candidate cannot linger.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first as a cheap filter; for example, 1480 bytes
                    ' against 1512 skips the byte loop for that candidate entirely.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads both streams in step and stops at the first unequal pair or at the
                        ' end of s1. Example: if the bytes at index 36 differ, s1.Position is 37
                        ' after that read, which is not s1.Length, so this candidate is passed
                        ' over.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' When s1's position has reached its end, the schema is treated as already
                        ' present, and type is returned without adding anything to xs.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' Both streams are closed on every exit path, including the early Return from
                ' inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace was absent or no candidate passed the comparison; the dataset
        ' schema is then registered in xs before the type is returned.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Typed table for contact rows. It is keyed on id_contact through a primary unique constraint,
    ''' caches one DataColumn per column, and raises typed events after the base row events. It
    ''' implements IEnumerable over Rows, so For Each yields DataRow objects that are
    ''' crmd_contactRow instances.
    ''' </summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_contactDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are set directly by InitClass when the table is built from scratch, or
        ''' looked up by name in InitVars after a clone, merge or deserialization. A name missing
        ''' from Columns leaves its field Nothing.
        ''' </summary>
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnfiltre_equipe As Global.System.Data.DataColumn
        
        Private columnfiltre_mes As Global.System.Data.DataColumn
        
        Private columnfiltre_visible As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Integer column defaulting to 0 in InitClass, like the id_ columns other than the key.
        ''' </summary>
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnfavori As Global.System.Data.DataColumn
        
        Private columnrecent As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' One of two columns given no DefaultValue in InitClass, so every new row holds DBNull
        ''' here until a date is assigned.
        ''' </summary>
        Private columndate_consultation As Global.System.Data.DataColumn
        
        Private columnsoundex As Global.System.Data.DataColumn
        
        Private columnnom_prenom_contact As Global.System.Data.DataColumn
        
        Private columnlib_civilite As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnlib_etablis As Global.System.Data.DataColumn
        
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnlib_type_relation As Global.System.Data.DataColumn
        
        Private columnid_titre As Global.System.Data.DataColumn
        
        Private columnlib_titre As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' String column defaulting like the other text columns; its values are not validated by
        ''' the table.
        ''' </summary>
        Private columntelephone_1 As Global.System.Data.DataColumn
        
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columnid_commercial_2 As Global.System.Data.DataColumn
        
        Private columnid_commercial_3 As Global.System.Data.DataColumn
        
        Private columnid_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnprincipal As Global.System.Data.DataColumn
        
        Private columnprincipal_etablis As Global.System.Data.DataColumn
        
        Private columndecideur As Global.System.Data.DataColumn
        
        Private columnsignataire As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' The other column without a DefaultValue, so new rows start with DBNull in it.
        ''' </summary>
        Private columnemail_pro As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Builds the table with all 31 columns, their defaults and the id_contact key. The name is
        ''' set first, and the column and constraint setup is bracketed by BeginInit/EndInit so it
        ''' completes as one initialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_contact"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copies table-level settings from a table that belongs to a DataSet, but no columns or
        ''' rows; callers merge the columns in afterwards. Precondition: table.DataSet must not be
        ''' Nothing, since its properties are read directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' its dataset's value, so a setting that merely follows the dataset keeps following
            ' the new owner.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name. For example, a source table at fr-FR inside a
            ' dataset at en-US passes fr-FR on, while matching names leave Locale to follow the
            ' owning dataset.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        ''' <summary>
        ''' The base constructor restores the table from serialized state; InitVars then binds the
        ''' private column fields by name, since the base class cannot set them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The column accessors return the cached fields, not a fresh lookup, so they are current
        ''' only after InitClass or InitVars has run. This one is the key column that
        ''' FindByid_contact searches.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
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
        
        ''' <summary>
        ''' The only Date column; the row property casts its value to Date and has no fallback for
        ''' DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_consultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property
        
        ''' <summary>
        ''' The column holds whatever text is stored; the table computes nothing into it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_prenom_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_prenom_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_civiliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_civilite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etablissementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etablisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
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
        Public ReadOnly Property id_titreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_titre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_titreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_titre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property telephone_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columntelephone_1
            End Get
        End Property
        
        ''' <summary>
        ''' The first of three id_commercial columns. All three are separate Integer columns
        ''' defaulting to 0, with no constraint linking them.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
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
        Public ReadOnly Property id_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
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
        
        ''' <summary>
        ''' Boolean column defaulting to False; the table filters nothing on it, so rows stay
        ''' visible in Rows, Count and enumeration whatever the value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        ''' <summary>
        ''' The last column in InitClass order; it is also the last element of the ItemArray built
        ''' by Addcrmd_contactRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property email_proColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail_pro
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every entry in Rows, including rows marked Deleted that await AcceptChanges. For
        ''' example, 5 rows with one of them Delete()d still gives 5 until AcceptChanges runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index is a position in Rows, not an id_contact value, and a position outside 0 to
        ''' Count-1 throws from the Rows collection; FindByid_contact looks a row up by key instead.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_contactRow
            Get
                Return CType(Me.Rows(index),crmd_contactRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of RowChanging, RowChanged, RowDeleting and RowDeleted. Each is
        ''' raised by the matching On override below, after the base handlers have run.
        ''' </summary>
        Public Event crmd_contactRowChanging As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowChanged As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowDeleting As crmd_contactRowChangeEventHandler
        
        Public Event crmd_contactRowDeleted As crmd_contactRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row made by Newcrmd_contactRow. The row must come from this table and must not be
        ''' attached already, and the id_contact key is checked as it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_contactRow(ByVal row As crmd_contactRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one step. Values are assigned through ItemArray, which
        ''' is positional, so the argument list must stay in the column order of InitClass.
        ''' Inserting a column there without updating this array shifts every later value into the
        ''' wrong column or breaks its type conversion.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_contactRow(ByVal id_contact As Integer, ByVal filtre_equipe As Boolean, ByVal filtre_mes As Boolean, ByVal filtre_visible As Boolean, ByVal rang As Integer, ByVal favori As Boolean, ByVal recent As Boolean, ByVal date_consultation As Date, ByVal soundex As String, ByVal nom_prenom_contact As String, ByVal lib_civilite As String, ByVal id_societe As Integer, ByVal lib_societe As String, ByVal id_etablissement As Integer, ByVal lib_etablis As String, ByVal id_groupe As Integer, ByVal id_type_relation As Integer, ByVal lib_type_relation As String, ByVal id_titre As Integer, ByVal lib_titre As String, ByVal telephone_1 As String, ByVal id_commercial As Integer, ByVal id_commercial_2 As Integer, ByVal id_commercial_3 As Integer, ByVal id_suivi_affaire As Integer, ByVal principal As Boolean, ByVal principal_etablis As Boolean, ByVal decideur As Boolean, ByVal signataire As Boolean, ByVal annule As Boolean, ByVal email_pro As String) As crmd_contactRow
            Dim rowcrmd_contactRow As crmd_contactRow = CType(Me.NewRow,crmd_contactRow)
            ' Example: passing id_contact 12 and rang 3 places 12 at index 0 and 3 at index 4,
            ' which are the positions of the id_contact and rang columns in InitClass.
            Dim columnValuesArray() As Object = New Object() {id_contact, filtre_equipe, filtre_mes, filtre_visible, rang, favori, recent, date_consultation, soundex, nom_prenom_contact, lib_civilite, id_societe, lib_societe, id_etablissement, lib_etablis, id_groupe, id_type_relation, lib_type_relation, id_titre, lib_titre, telephone_1, id_commercial, id_commercial_2, id_commercial_3, id_suivi_affaire, principal, principal_etablis, decideur, signataire, annule, email_pro}
            ' All 31 values are stored at once. A value that cannot convert to its column type
            ' throws here, before the row is added.
            rowcrmd_contactRow.ItemArray = columnValuesArray
            ' Adding runs the unique check; a duplicate id_contact throws ConstraintException, and
            ' the new row is not added to the table.
            Me.Rows.Add(rowcrmd_contactRow)
            Return rowcrmd_contactRow
        End Function
        
        ''' <summary>
        ''' Uses the primary key set by the dsContact1Key0 constraint and returns Nothing when no
        ''' row carries that id. For example, FindByid_contact(42) returns the row whose id_contact
        ''' is 42, or Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_contact(ByVal id_contact As Integer) As crmd_contactRow
            Return CType(Me.Rows.Find(New Object() {id_contact}),crmd_contactRow)
        End Function
        
        ''' <summary>
        ''' Enumerates Rows directly, so rows marked Deleted appear as well, and each item must be
        ''' cast to crmd_contactRow for typed access.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies structure only and obtains its instance through CreateInstance;
        ''' InitVars then binds the column fields to the clone's own columns by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_contactDataTable = CType(MyBase.Clone,crmd_contactDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base operations such as Clone and Copy produce a crmd_contactDataTable instead of a
        ''' plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_contactDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds all 31 column fields by looking up each name in Columns; a missing name yields
        ''' Nothing for that field. It runs after a merge, clone or deserialization, and when
        ''' dsContact1 sees a table or relation removed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnfiltre_visible = MyBase.Columns("filtre_visible")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnfavori = MyBase.Columns("favori")
            Me.columnrecent = MyBase.Columns("recent")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnnom_prenom_contact = MyBase.Columns("nom_prenom_contact")
            Me.columnlib_civilite = MyBase.Columns("lib_civilite")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnlib_etablis = MyBase.Columns("lib_etablis")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnlib_type_relation = MyBase.Columns("lib_type_relation")
            Me.columnid_titre = MyBase.Columns("id_titre")
            Me.columnlib_titre = MyBase.Columns("lib_titre")
            Me.columntelephone_1 = MyBase.Columns("telephone_1")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnid_commercial_2 = MyBase.Columns("id_commercial_2")
            Me.columnid_commercial_3 = MyBase.Columns("id_commercial_3")
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
            Me.columnprincipal = MyBase.Columns("principal")
            Me.columnprincipal_etablis = MyBase.Columns("principal_etablis")
            Me.columndecideur = MyBase.Columns("decideur")
            Me.columnsignataire = MyBase.Columns("signataire")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnemail_pro = MyBase.Columns("email_pro")
        End Sub
        
        ''' <summary>
        ''' Defines the columns in the fixed order that Addcrmd_contactRow's ItemArray relies on,
        ''' then adds the key constraint and the default values.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' MappingType.Element makes each column a child element rather than an attribute when
            ' the table is written or read as XML.
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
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
            Me.columnsoundex = New Global.System.Data.DataColumn("soundex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnnom_prenom_contact = New Global.System.Data.DataColumn("nom_prenom_contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_contact)
            Me.columnlib_civilite = New Global.System.Data.DataColumn("lib_civilite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_civilite)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnlib_etablis = New Global.System.Data.DataColumn("lib_etablis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etablis)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnlib_type_relation = New Global.System.Data.DataColumn("lib_type_relation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_relation)
            Me.columnid_titre = New Global.System.Data.DataColumn("id_titre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_titre)
            Me.columnlib_titre = New Global.System.Data.DataColumn("lib_titre", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_titre)
            Me.columntelephone_1 = New Global.System.Data.DataColumn("telephone_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntelephone_1)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnid_commercial_2 = New Global.System.Data.DataColumn("id_commercial_2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2)
            Me.columnid_commercial_3 = New Global.System.Data.DataColumn("id_commercial_3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3)
            Me.columnid_suivi_affaire = New Global.System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.columnprincipal = New Global.System.Data.DataColumn("principal", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal)
            Me.columnprincipal_etablis = New Global.System.Data.DataColumn("principal_etablis", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprincipal_etablis)
            Me.columndecideur = New Global.System.Data.DataColumn("decideur", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndecideur)
            Me.columnsignataire = New Global.System.Data.DataColumn("signataire", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsignataire)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnemail_pro = New Global.System.Data.DataColumn("email_pro", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail_pro)
            ' The True argument makes id_contact the table's primary key, which FindByid_contact
            ' and Rows.Find depend on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsContact1Key0", New Global.System.Data.DataColumn() {Me.columnid_contact}, true))
            ' id_contact cannot hold DBNull. This is why its row property does no DBNull handling
            ' and why it has no Is/Set Null helpers.
            Me.columnid_contact.AllowDBNull = false
            Me.columnid_contact.Unique = true
            ' Defaulting to 0 gives every new row a key value, but two new rows left at 0 clash.
            ' For example, adding two fresh rows without setting id_contact makes the second add
            ' throw ConstraintException.
            Me.columnid_contact.DefaultValue = CType(0,Integer)
            ' Booleans default to False and integers to 0, so new rows can read these columns
            ' without a StrongTypingException.
            Me.columnfiltre_equipe.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_mes.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_visible.DefaultValue = CType(false,Boolean)
            Me.columnrang.DefaultValue = CType(0,Integer)
            Me.columnfavori.DefaultValue = CType(false,Boolean)
            Me.columnrecent.DefaultValue = CType(false,Boolean)
            ' The text columns get defaults too, so a new row reads them back as String values
            ' rather than DBNull.
            Me.columnsoundex.DefaultValue = CType("",String)
            Me.columnnom_prenom_contact.DefaultValue = CType("",String)
            Me.columnlib_civilite.DefaultValue = CType("",String)
            Me.columnid_societe.DefaultValue = CType(0,Integer)
            Me.columnlib_societe.DefaultValue = CType("",String)
            Me.columnid_etablissement.DefaultValue = CType(0,Integer)
            Me.columnlib_etablis.DefaultValue = CType("",String)
            Me.columnid_groupe.DefaultValue = CType(0,Integer)
            Me.columnid_type_relation.DefaultValue = CType(0,Integer)
            Me.columnlib_type_relation.DefaultValue = CType("",String)
            Me.columnid_titre.DefaultValue = CType(0,Integer)
            Me.columnlib_titre.DefaultValue = CType("",String)
            Me.columntelephone_1.DefaultValue = CType("",String)
            Me.columnid_commercial.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_2.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_3.DefaultValue = CType(0,Integer)
            Me.columnid_suivi_affaire.DefaultValue = CType(0,Integer)
            Me.columnprincipal.DefaultValue = CType(false,Boolean)
            Me.columnprincipal_etablis.DefaultValue = CType(false,Boolean)
            Me.columndecideur.DefaultValue = CType(false,Boolean)
            Me.columnsignataire.DefaultValue = CType(false,Boolean)
            ' This is the last default set here. date_consultation and email_pro get none, so they
            ' start as DBNull on every new row, and reading them through the row properties before
            ' assigning throws StrongTypingException.
            Me.columnannule.DefaultValue = CType(false,Boolean)
        End Sub
        
        ''' <summary>
        ''' Creates a detached row holding the defaults above; it joins the table only through
        ''' Addcrmd_contactRow or Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_contactRow() As crmd_contactRow
            Return CType(Me.NewRow,crmd_contactRow)
        End Function
        
        ''' <summary>
        ''' NewRow creates every row through here, which is what lets the CType casts on NewRow
        ''' results elsewhere in this class succeed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_contactRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports crmd_contactRow as this table's row type, consistent with NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_contactRow)
        End Function
        
        ''' <summary>
        ''' Base handlers run first, so plain RowChanged subscribers see the change before typed
        ''' crmd_contactRowChanged subscribers. The row is cast back to crmd_contactRow and paired
        ''' with its action, such as Add, Change or Commit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_contactRowChanged(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before a change is applied. An exception thrown by any subscriber propagates out
        ''' of the edit, and the change does not take effect.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_contactRowChanging(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised once a Delete has marked the row; the event row is still the same
        ''' crmd_contactRow, but its column values can no longer be read in the usual way.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmd_contactRowDeleted(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before the row is marked Deleted, while its values are still readable; an
        ''' exception here stops the delete.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_contactRowDeleting(Me, New crmd_contactRowChangeEvent(CType(e.Row,crmd_contactRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Removes the row from Rows immediately instead of marking it Deleted, so no pending
        ''' delete is recorded; calling Delete on the row keeps that record.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_contactRow(ByVal row As crmd_contactRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for the table alone, named by the table class's
        ''' XmlSchemaProviderAttribute. The returned type allows any number of XML Schema elements,
        ''' for the inline schema, followed by one DiffGram element. Two fixed attributes identify
        ''' the dataset namespace and the table type. The dataset schema is added to xs with the
        ''' same comparison as in GetTypedDataSetSchema.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A temporary dataset supplies both the namespace for the fixed attribute and the
            ' schema checked against xs.
            Dim ds As dsContact1 = New dsContact1()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue stands for an unbounded maximum on an XmlSchemaParticle.
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates these elements only where a matching declaration is known
            ' to the schema set.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs means exactly one DiffGram element must
            ' follow the schema elements.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed value ties this attribute to dsContact1's namespace, so a reader can tell
            ' which dataset schema the table belongs to.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' The second fixed attribute names the typed table class, so the serialized form
            ' records which table type it holds.
            attribute2.FixedValue = "crmd_contactDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same check as in GetTypedDataSetSchema: when a candidate under the target namespace
            ' passes the byte comparison, xs is left unchanged and only type is returned.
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
                            
                            ' Example: two schemas of 1480 bytes that first differ at index 100
                            ' leave s1.Position at 101, so that candidate is skipped and the next
                            ' one is tried.
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    ' Both streams are closed whether the loop returns early, finishes or throws.
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            ' Reached when the namespace was absent or no candidate passed the comparison; the
            ' schema is registered before the type is returned.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_contactRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached at construction so every property can reach its cached
        ''' columns. The cast below assumes the row was built for a crmd_contactDataTable, as
        ''' NewRowFromBuilder does.
        ''' </summary>
        Private tablecrmd_contact As crmd_contactDataTable
        
        ''' <summary>
        ''' The constructor is only reachable inside the assembly, so rows come from the table's
        ''' NewRow path rather than from callers constructing them directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_contact = CType(Me.Table,crmd_contactDataTable)
        End Sub
        
        ''' <summary>
        ''' Unlike the other properties, the cast here is not wrapped, since the column disallows
        ''' DBNull and defaults to 0. Setting a value already used by another row of the table
        ''' throws ConstraintException while EnforceConstraints is on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Return CType(Me(Me.tablecrmd_contact.id_contactColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_contact.id_contactColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Getter pattern shared by every remaining property: casting DBNull to the value type
        ''' raises InvalidCastException, which is rethrown as StrongTypingException with a French
        ''' message naming the column and table and the original as inner exception. Check
        ''' Isfiltre_equipeNull first when the value may be null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_equipe() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.filtre_equipeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                ' The setter goes through the row indexer, so for a row already in the table it
                ' raises RowChanging and RowChanged with action Change.
                Me(Me.tablecrmd_contact.filtre_equipeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_mes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.filtre_mesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.filtre_mesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_visible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.filtre_visibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_visible' dans la table 'crmd_contact' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.filtre_visibleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to 0 on new rows, so the getter throws only after SetrangNull or after a null
        ''' arrives through a load or merge.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property favori() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.favoriColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'favori' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.favoriColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property recent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.recentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'recent' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.recentColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no column default, a fresh row throws StrongTypingException here until a date is
        ''' assigned; test with Isdate_consultationNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_consultation() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.date_consultationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmd_contact' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.date_consultationColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' String columns fail on DBNull as well: converting DBNull to String with CType throws
        ''' InvalidCastException instead of returning Nothing, so the same StrongTypingException
        ''' applies.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.soundexColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.soundexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_contact() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.nom_prenom_contactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_contact' dans la table 'crmd_contact' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.nom_prenom_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_civilite() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.lib_civiliteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_civilite' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.lib_civiliteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The setter accepts any Integer. The table enforces no range or cross-table check on this
        ''' column, and 0, the default, is stored like any other value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_societeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_societe' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.lib_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_etablissementColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_etablissement' dans la table 'crmd_contact' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_etablissementColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Text properties return the stored String as is; no trimming or case folding happens here
        ''' or in the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etablis() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.lib_etablisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_etablis' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.lib_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_groupeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_type_relationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_relation' dans la table 'crmd_contact' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_type_relation() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.lib_type_relationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_relation' dans la table 'crmd_contact' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.lib_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_titre() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_titreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_titre' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_titreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_titre() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.lib_titreColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_titre' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.lib_titreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property telephone_1() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.telephone_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'telephone_1' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.telephone_1Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The three id_commercial properties are independent, so setting one leaves the other two
        ''' unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_commercialColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_2() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_commercial_2Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_2' dans la table 'crmd_contact' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_commercial_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_3() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_commercial_3Column),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_3' dans la table 'crmd_contact' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_commercial_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.id_suivi_affaireColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_suivi_affaire' dans la table 'crmd_contact' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.id_suivi_affaireColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean flag defaulting to False. Reading it throws only when the stored value is
        ''' DBNull, for example after SetprincipalNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.principalColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'principal' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.principalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property principal_etablis() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.principal_etablisColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'principal_etablis' dans la table 'crmd_contact' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.principal_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property decideur() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.decideurColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'decideur' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.decideurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property signataire() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.signataireColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'signataire' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.signataireColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to False. Nothing in the table reacts to its value: a row with annule True is
        ''' still counted, enumerated and found by key.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.annuleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annule' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.annuleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Like date_consultation, this column has no default, so new rows start as DBNull and this
        ''' getter throws until a value is set.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email_pro() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_contact.email_proColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email_pro' dans la table 'crmd_contact' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_contact.email_proColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The Is...Null/Set...Null pairs cover every column except id_contact. Is...Null checks
        ''' the stored value directly and does not throw for a null, unlike the property getters.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_equipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.filtre_equipeColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull through the same indexer as the property setter, so an attached row raises
        ''' the usual change events. The matching getter then throws StrongTypingException until a
        ''' value is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_equipeNull()
            Me(Me.tablecrmd_contact.filtre_equipeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.filtre_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_mesNull()
            Me(Me.tablecrmd_contact.filtre_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_visibleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.filtre_visibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_visibleNull()
            Me(Me.tablecrmd_contact.filtre_visibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns False on a new row, because rang defaults to 0; it turns True only after
        ''' SetrangNull or when a null is loaded.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tablecrmd_contact.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfavoriNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.favoriColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfavoriNull()
            Me(Me.tablecrmd_contact.favoriColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrecentNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.recentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrecentNull()
            Me(Me.tablecrmd_contact.recentColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns True on every new row until date_consultation is assigned, since the column has
        ''' no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_consultationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.date_consultationColumn)
        End Function
        
        ''' <summary>
        ''' Clearing the date brings the row back to the state of a fresh row for this column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_consultationNull()
            Me(Me.tablecrmd_contact.date_consultationColumn) = Global.System.Convert.DBNull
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
        Public Function Isnom_prenom_contactNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.nom_prenom_contactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_prenom_contactNull()
            Me(Me.tablecrmd_contact.nom_prenom_contactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_civiliteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.lib_civiliteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_civiliteNull()
            Me(Me.tablecrmd_contact.lib_civiliteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_societeNull()
            Me(Me.tablecrmd_contact.id_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.lib_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_societeNull()
            Me(Me.tablecrmd_contact.lib_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_etablissementNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_etablissementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_etablissementNull()
            Me(Me.tablecrmd_contact.id_etablissementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.lib_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_etablisNull()
            Me(Me.tablecrmd_contact.lib_etablisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_groupeNull()
            Me(Me.tablecrmd_contact.id_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_relationNull()
            Me(Me.tablecrmd_contact.id_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.lib_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_type_relationNull()
            Me(Me.tablecrmd_contact.lib_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_titreNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_titreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_titreNull()
            Me(Me.tablecrmd_contact.id_titreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_titreNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.lib_titreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_titreNull()
            Me(Me.tablecrmd_contact.lib_titreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istelephone_1Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.telephone_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settelephone_1Null()
            Me(Me.tablecrmd_contact.telephone_1Column) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Checks only id_commercial; the _2 and _3 columns have their own helpers, and each can be
        ''' null independently.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_commercialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercialNull()
            Me(Me.tablecrmd_contact.id_commercialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_commercial_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_2Null()
            Me(Me.tablecrmd_contact.id_commercial_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_commercial_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_3Null()
            Me(Me.tablecrmd_contact.id_commercial_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_suivi_affaireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.id_suivi_affaireColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_suivi_affaireNull()
            Me(Me.tablecrmd_contact.id_suivi_affaireColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprincipalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.principalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprincipalNull()
            Me(Me.tablecrmd_contact.principalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isprincipal_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.principal_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setprincipal_etablisNull()
            Me(Me.tablecrmd_contact.principal_etablisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsdecideurNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.decideurColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetdecideurNull()
            Me(Me.tablecrmd_contact.decideurColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssignataireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.signataireColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsignataireNull()
            Me(Me.tablecrmd_contact.signataireColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' A row whose annule is DBNull reads as neither True nor False; the getter throws, so
        ''' callers must test here first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsannuleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.annuleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetannuleNull()
            Me(Me.tablecrmd_contact.annuleColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Returns True on every new row until email_pro is assigned, since the column has no
        ''' default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isemail_proNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_contact.email_proColumn)
        End Function
        
        ''' <summary>
        ''' The setter stores DBNull, so the column reads as null again through Isemail_proNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setemail_proNull()
            Me(Me.tablecrmd_contact.email_proColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_contactRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are captured at construction and exposed read-only; each On override
        ''' in crmd_contactDataTable builds a new instance per event.
        ''' </summary>
        Private eventRow As crmd_contactRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' The row arrives already cast to crmd_contactRow by the raising table, so subscribers get
        ''' typed access without casting.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_contactRow, ByVal action As Global.System.Data.DataRowAction)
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
        
        ''' <summary>
        ''' Mirrors the base event's action, for example Delete for the deleting and deleted events,
        ''' or Add when a new row joins the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Signature shared by the four typed row events; sender is the crmd_contactDataTable that
    ''' raises them.
    ''' </summary>
    Public Delegate Sub crmd_contactRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_contactRowChangeEvent)
End Class
