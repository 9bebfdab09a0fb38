' Holds two typed tables in memory: crmd_opport_etape, with fourteen typed columns keyed by
' id_opport_etape, and complement, with a single non-null string column and no key. Each table
' caches its DataColumn objects in fields, and the typed row classes read and write values through
' those cached columns. Every path that rebuilds tables (binary or XML deserialization, Clone,
' ReadXmlSerializable, table removal) therefore ends by calling InitVars to rebind the caches.
' Base row events are re-raised as typed events carrying typed rows. The shared schema-provider
' functions add the DataSet schema to an XmlSchemaSet only when no byte-matching schema for that
' namespace is already registered.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsOpportEtape0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsOpportEtape0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the crmd_opport_etape table in MyBase.Tables. InitClass sets it on
    ''' construction and InitVars re-reads it after any rebuild; it is Nothing when a deserialized
    ''' schema carried no table of that name.
    ''' </summary>
    Private tablecrmd_opport_etape As crmd_opport_etapeDataTable
    
    ''' <summary>
    ''' Same caching for the complement table; the complement property returns this field, so it is
    ''' only as current as the last InitVars or InitClass call.
    ''' </summary>
    Private tablecomplement As complementDataTable
    
    ''' <summary>
    ''' Kept in a private field because the property below overrides the base one. It starts as
    ''' IncludeSchema, InitClass sets the same value again, and Clone copies it by hand because the
    ''' base class cannot see this field.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds an empty typed DataSet: InitClass creates both tables and their columns between
    ''' BeginInit and EndInit. SchemaChanged is then attached to the Tables and Relations
    ''' collections so that a later removal rebinds the cached table fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One delegate instance serves both collections; SchemaChanged ignores which collection
        ' raised the event and looks only at the action.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor. Passing False to the base constructor leaves schema
    ''' construction to this body, which picks one of three routes: binary content, an XML schema
    ''' embedded with the data, or a schema read straight into this instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary route: the tables are taken as already present in MyBase.Tables. InitVars(False)
        ' rebinds only the two table fields and skips the per-table column caches, then
        ' SchemaChanged is hooked and the constructor returns before any XML schema is read.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as XML text under the "XmlSchema" key; both remaining routes parse it
        ' with an XmlTextReader over a StringReader.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema route: the schema is loaded into a plain DataSet, and each table found by
        ' name is wrapped in a typed table through the Friend copy constructor, which copies table
        ' settings but no columns. The later Merge with MissingSchemaAction.Add fills in the
        ' columns. A table absent from the schema is not added, so its field is Nothing after
        ' InitVars.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_opport_etape")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_etapeDataTable(ds.Tables("crmd_opport_etape")))
            End If
            If (Not (ds.Tables("complement")) Is Nothing) Then
                MyBase.Tables.Add(New complementDataTable(ds.Tables("complement")))
            End If
            ' Dataset-level settings come from the parsed schema rather than from InitClass, which
            ' this constructor never calls.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False brings the parsed structure into the typed tables
            ' and adds any missing columns. InitVars then binds the column caches to the columns
            ' that Merge created.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' ExcludeSchema route: the schema text is read directly into this instance, with no
            ' typed-table wrapping step here.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, because the values need existing
        ' columns to land in.
        Me.GetSerializationData(info, context)
        ' Hooked last in both XML routes, so table additions made during the rebuild never reach
        ' SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the crmd_opport_etape table through the cached field. Callers should expect
    ''' Nothing after a deserialization whose schema lacked that table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property crmd_opport_etape() As crmd_opport_etapeDataTable
        Get
            Return Me.tablecrmd_opport_etape
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to complement. It returns the cached field rather than looking the table up in
    ''' Tables again, so it reflects the last InitVars.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property complement() As complementDataTable
        Get
            Return Me.tablecomplement
        End Get
    End Property
    
    ''' <summary>
    ''' Visible, browsable override that reads and writes the private field instead of base storage.
    ''' InitClass and Clone both set it through this property.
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
    ''' Shadows the base property only to hide it from designer serialization; it returns the same
    ''' collection object as the base.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Same hiding as Tables, for relations. InitClass defines no relations, so this collection
    ''' stays empty unless callers add some.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Override that the base DataSet calls when a derived class must construct its own schema. It
    ''' repeats the constructor's InitClass step but does not attach SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base Clone copies the structure into a new instance of this class. InitVars then rebinds
    ''' the clone's table and column fields to the tables the clone actually holds.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsOpportEtape0 = CType(MyBase.Clone,dsOpportEtape0)
        cln.InitVars
        ' Copied by hand because the value lives in this class's private field, not in base
        ' storage.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps designer code serialization from writing out the Tables collection;
    ''' the typed table properties are marked for content serialization instead.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False likewise keeps the Relations collection out of designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' XML read path used through IXmlSerializable. With an embedded schema, Reset empties this
    ''' DataSet, the whole document is read into a plain DataSet, and the typed tables are rebuilt
    ''' and merged as in the deserialization constructor. Otherwise the XML is read into the
    ''' existing typed tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset drops the tables that InitClass created, so the rebuilt typed tables can be
            ' added under the same names without a duplicate-name error.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' Unlike the constructor, which reads only a schema, ds reads schema and data here, so
            ' the later Merge brings in rows as well as columns.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_opport_etape")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_etapeDataTable(ds.Tables("crmd_opport_etape")))
            End If
            If (Not (ds.Tables("complement")) Is Nothing) Then
                MyBase.Tables.Add(New complementDataTable(ds.Tables("complement")))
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
            ' Rebinds the cached table and column fields in case ReadXml altered the tables or
            ' their columns.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Produces an XmlSchema object for this DataSet by writing its schema into a memory stream and
    ''' parsing it back. Both schema-provider functions depend on it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewind is required: after writing, the position is at the end of the stream, and reading
        ' from there would find no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Full rebind of the table fields plus each table's own column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks each table up by name. If a table is absent, its field becomes Nothing and its column
    ''' refresh is skipped; if a table of that name is a plain DataTable rather than the typed
    ''' class, CType throws InvalidCastException. initTable False skips the per-table column
    ''' rebinding.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_opport_etape = CType(MyBase.Tables("crmd_opport_etape"),crmd_opport_etapeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_etape) Is Nothing) Then
                Me.tablecrmd_opport_etape.InitVars
            End If
        End If
        Me.tablecomplement = CType(MyBase.Tables("complement"),complementDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecomplement) Is Nothing) Then
                Me.tablecomplement.InitVars
            End If
        End If
    End Sub
    
    ''' <summary>
    ''' Builds the fixed schema: dataset name, namespace, en-US locale, constraint enforcement on,
    ''' and the two tables with no relation between them. The table fields are assigned as each
    ''' table is created, so the typed properties work immediately after construction.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsOpportEtape0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsOpportEtape0.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_opport_etape = New crmd_opport_etapeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_etape)
        Me.tablecomplement = New complementDataTable()
        MyBase.Tables.Add(Me.tablecomplement)
    End Sub
    
    ''' <summary>
    ''' Returning False keeps designer serialization from writing the crmd_opport_etape property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_etape() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Returning False keeps designer serialization from writing the complement property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecomplement() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Only removals trigger a rebind. For example, Tables.Remove("complement") raises a Remove
    ''' action, InitVars runs, and complement then returns Nothing. Additions are ignored, so a
    ''' table added later by name is not picked up until InitVars runs for another reason.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Schema provider for XML serialization of the whole DataSet. It returns a complex type whose
    ''' content is a single xs:any in this DataSet's namespace. As a side effect it adds this
    ''' DataSet's own schema to xs, unless a schema that compares equal is already registered for
    ''' the same target namespace.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies both the namespace and the serialized schema.
        Dim ds As dsOpportEtape0 = New dsOpportEtape0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas under the same target namespace are candidates; when there are none,
        ' control goes straight to xs.Add.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' dsSchema is written into s1 once; each candidate is written into s2 and compared
                ' against it.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Truncating s2 lets one stream be reused for every candidate without leftover
                    ' bytes from a longer earlier schema.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first, so a byte scan runs only on texts of equal size.
                    ' For two 500-byte schemas, the loop reads byte pairs until a pair differs or
                    ' s1 reaches position 500.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' s1 reaching its end counts as a match, and the function returns type
                        ' without adding a second copy of the schema.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams on every exit, including the early Return
                ' inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when the namespace is new to xs or no candidate matched.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Handler type shared by the four typed crmd_opport_etape row events.
    ''' </summary>
    Public Delegate Sub crmd_opport_etapeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_opport_etapeRowChangeEvent)
    
    ''' <summary>
    ''' Handler type shared by the four typed complement row events.
    ''' </summary>
    Public Delegate Sub complementRowChangeEventHandler(ByVal sender As Object, ByVal e As complementRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_opport_etapeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' InitClass fills these column fields for a new table, and InitVars fills them after
        ''' cloning or deserialization. Each typed row accessor reads its field instead of looking
        ''' the column up by name.
        ''' </summary>
        Private columnid_opport_etape As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnid_opport As Global.System.Data.DataColumn
        
        Private columnid_etape_vente As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columndate_deb_etape As Global.System.Data.DataColumn
        
        Private columndate_echean_etape As Global.System.Data.DataColumn
        
        Private columnmontant As Global.System.Data.DataColumn
        
        Private columnprobabilite As Global.System.Data.DataColumn
        
        Private columnmontant_pondere As Global.System.Data.DataColumn
        
        Private columndate_sign_prevue As Global.System.Data.DataColumn
        
        Private columnmemo_etape As Global.System.Data.DataColumn
        
        Private columnindicateur As Global.System.Data.DataColumn
        
        Private columnindicateur_pondere As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Standalone constructor: names the table, then creates all fourteen columns and the key
        ''' inside BeginInit/EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_opport_etape"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Copy constructor used while rebuilding from a plain DataSet. It copies case sensitivity,
        ''' locale and namespace only where they differ from the source DataSet's values, leaving
        ''' the rest inherited from the new owner. Columns are not copied, and table.DataSet must
        ''' not be Nothing.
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
        ''' Restores the table from serialized data through the base, then binds the column fields
        ''' to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Column accessors return the cached fields; each one is Nothing if InitVars ran on a
        ''' table lacking that column name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opport_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_deb_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_deb_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_echean_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_echean_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property probabiliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprobabilite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montant_pondereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant_pondere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_sign_prevueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_sign_prevue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property indicateurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnindicateur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property indicateur_pondereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnindicateur_pondere
            End Get
        End Property
        
        ''' <summary>
        ''' Hidden from the property browser. It equals Rows.Count, which includes rows marked
        ''' Deleted but not yet accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Positional access into Rows, cast to the typed row; an index outside 0 to Count - 1
        ''' throws from Rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_opport_etapeRow
            Get
                Return CType(Me.Rows(index),crmd_opport_etapeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' These events fire from the OnRow overrides below, after the base handlers run and only
        ''' when at least one handler is attached.
        ''' </summary>
        Public Event crmd_opport_etapeRowChanging As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowChanged As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowDeleting As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowDeleted As crmd_opport_etapeRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from this table's NewRow or Newcrmd_opport_etapeRow. Rows.Add applies
        ''' the key and non-null rules.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_opport_etapeRow(ByVal row As crmd_opport_etapeRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Builds a row from all fourteen values in column order and adds it. All parameters except
        ''' memo_etape are value types, so the three date columns cannot be left DBNull through this
        ''' overload. For that, use Newcrmd_opport_etapeRow with the Set...Null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_opport_etapeRow( _
                    ByVal id_opport_etape As Integer,  _
                    ByVal id_env As Byte,  _
                    ByVal id_opport As Integer,  _
                    ByVal id_etape_vente As Integer,  _
                    ByVal annule As Boolean,  _
                    ByVal date_deb_etape As Date,  _
                    ByVal date_echean_etape As Date,  _
                    ByVal montant As Integer,  _
                    ByVal probabilite As Byte,  _
                    ByVal montant_pondere As Integer,  _
                    ByVal date_sign_prevue As Date,  _
                    ByVal memo_etape As String,  _
                    ByVal indicateur As Integer,  _
                    ByVal indicateur_pondere As Integer) As crmd_opport_etapeRow
            Dim rowcrmd_opport_etapeRow As crmd_opport_etapeRow = CType(Me.NewRow,crmd_opport_etapeRow)
            ' The array order must match the column creation order in InitClass, because ItemArray
            ' assigns by position: element 0 goes to id_opport_etape, element 4 to annule, element
            ' 13 to indicateur_pondere.
            Dim columnValuesArray() As Object = New Object() {id_opport_etape, id_env, id_opport, id_etape_vente, annule, date_deb_etape, date_echean_etape, montant, probabilite, montant_pondere, date_sign_prevue, memo_etape, indicateur, indicateur_pondere}
            rowcrmd_opport_etapeRow.ItemArray = columnValuesArray
            ' Throws ConstraintException here when id_opport_etape repeats an existing row's
            ' value; the row is then not added.
            Me.Rows.Add(rowcrmd_opport_etapeRow)
            Return rowcrmd_opport_etapeRow
        End Function
        
        ''' <summary>
        ''' Rows.Find works because Constraint1 was created as the primary key on id_opport_etape.
        ''' It returns Nothing when no row matches, for example FindByid_opport_etape(42) on a table
        ''' holding no row with id 42.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_opport_etape(ByVal id_opport_etape As Integer) As crmd_opport_etapeRow
            Return CType(Me.Rows.Find(New Object() {id_opport_etape}),crmd_opport_etapeRow)
        End Function
        
        ''' <summary>
        ''' Enumerates the base rows collection, so items come out typed as Object and need a cast
        ''' to crmd_opport_etapeRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base Clone copies the structure into an instance made by CreateInstance. InitVars
        ''' then points the clone's column fields at its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_opport_etapeDataTable = CType(MyBase.Clone,crmd_opport_etapeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base operations that create a new table of the same kind, such as Clone, produce
        ''' this typed class instead of a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_opport_etapeDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds each field by column name; a column missing from the table leaves its field
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_opport_etape = MyBase.Columns("id_opport_etape")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnid_etape_vente = MyBase.Columns("id_etape_vente")
            Me.columnannule = MyBase.Columns("annule")
            Me.columndate_deb_etape = MyBase.Columns("date_deb_etape")
            Me.columndate_echean_etape = MyBase.Columns("date_echean_etape")
            Me.columnmontant = MyBase.Columns("montant")
            Me.columnprobabilite = MyBase.Columns("probabilite")
            Me.columnmontant_pondere = MyBase.Columns("montant_pondere")
            Me.columndate_sign_prevue = MyBase.Columns("date_sign_prevue")
            Me.columnmemo_etape = MyBase.Columns("memo_etape")
            Me.columnindicateur = MyBase.Columns("indicateur")
            Me.columnindicateur_pondere = MyBase.Columns("indicateur_pondere")
        End Sub
        
        ''' <summary>
        ''' Creates the columns in the order that Addcrmd_opport_etapeRow and ItemArray use, then
        ''' sets the rules. id_opport_etape is a unique primary key and ten columns reject DBNull.
        ''' Only date_deb_etape, date_echean_etape, date_sign_prevue and memo_etape may be null,
        ''' which is why only those four get Is...Null and Set...Null helpers in the row class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_opport_etape = New Global.System.Data.DataColumn("id_opport_etape", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport_etape)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnid_etape_vente = New Global.System.Data.DataColumn("id_etape_vente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etape_vente)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columndate_deb_etape = New Global.System.Data.DataColumn("date_deb_etape", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_deb_etape)
            Me.columndate_echean_etape = New Global.System.Data.DataColumn("date_echean_etape", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_echean_etape)
            Me.columnmontant = New Global.System.Data.DataColumn("montant", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant)
            Me.columnprobabilite = New Global.System.Data.DataColumn("probabilite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprobabilite)
            Me.columnmontant_pondere = New Global.System.Data.DataColumn("montant_pondere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_pondere)
            Me.columndate_sign_prevue = New Global.System.Data.DataColumn("date_sign_prevue", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_sign_prevue)
            Me.columnmemo_etape = New Global.System.Data.DataColumn("memo_etape", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_etape)
            Me.columnindicateur = New Global.System.Data.DataColumn("indicateur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnindicateur)
            Me.columnindicateur_pondere = New Global.System.Data.DataColumn("indicateur_pondere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnindicateur_pondere)
            ' The True argument makes this constraint the table's primary key, which
            ' FindByid_opport_etape and Rows.Find rely on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_opport_etape}, true))
            Me.columnid_opport_etape.AllowDBNull = false
            Me.columnid_opport_etape.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnid_opport.AllowDBNull = false
            Me.columnid_etape_vente.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnmontant.AllowDBNull = false
            Me.columnprobabilite.AllowDBNull = false
            Me.columnmontant_pondere.AllowDBNull = false
            ' Set to Int32.MaxValue, so memo_etape has no practical length cap.
            Me.columnmemo_etape.MaxLength = 2147483647
            Me.columnindicateur.AllowDBNull = false
            Me.columnindicateur_pondere.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Returns a detached row with every column DBNull. The ten non-null columns must be set
        ''' before the row is added, or Rows.Add throws NoNullAllowedException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_opport_etapeRow() As crmd_opport_etapeRow
            Return CType(Me.NewRow,crmd_opport_etapeRow)
        End Function
        
        ''' <summary>
        ''' Every NewRow call passes through here, so all rows in this table are
        ''' crmd_opport_etapeRow instances and the casts in Item and the event overrides hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_opport_etapeRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base which row class this table uses, matching the type that NewRowFromBuilder
        ''' creates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_opport_etapeRow)
        End Function
        
        ''' <summary>
        ''' Base processing runs first, then the typed event is raised with the row cast to
        ''' crmd_opport_etapeRow and the same DataRowAction. The check reads the event's backing
        ''' delegate, so no argument object is built when nobody is listening.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_opport_etapeRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowChanged(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same base-first pattern for the event raised before a change is applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_opport_etapeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowChanging(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern after deletion. The row is in Deleted state by then, so reading its current
        ''' values through the typed properties throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_opport_etapeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowDeleted(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern before deletion, while the row's values are still readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_opport_etapeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowDeleting(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Rows.Remove takes the row out of the table entirely instead of marking it Deleted, so no
        ''' pending deletion remains for a later update.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_opport_etapeRow(ByVal row As crmd_opport_etapeRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Schema provider for serializing this table alone. The complex type allows any number of
        ''' lax XSD elements followed by a required diffgram element, and fixes attributes naming
        ''' the DataSet namespace and this table's type name. Like the DataSet version, it adds the
        ''' full DataSet schema to xs unless a matching schema for the namespace is already
        ''' registered.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A full dsOpportEtape0 is built only to read its namespace and serialize its schema.
            Dim ds As dsOpportEtape0 = New dsOpportEtape0()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle expresses unbounded occurrences.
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
            attribute2.FixedValue = "crmd_opport_etapeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same length-then-byte comparison as GetTypedDataSetSchema; a match returns type
            ' without changing xs.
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
            ' Adds the schema when the namespace is new or no candidate matched.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Tags each column with an integer under the extended-property key "id_column". The
        ''' numbering does not follow column order: date_echean_etape, the seventh column, gets 9,
        ''' annule gets 200, and id_opport_etape and id_env both get 0. ExtendedProperties.Add
        ''' refuses an existing key, so a second call on the same table throws ArgumentException.
        ''' </summary>
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_opport_etape").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("id_opport").ExtendedProperties.Add("id_column", 1)
                .Columns("id_etape_vente").ExtendedProperties.Add("id_column", 2)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("date_deb_etape").ExtendedProperties.Add("id_column", 3)
                .Columns("montant").ExtendedProperties.Add("id_column", 4)
                .Columns("probabilite").ExtendedProperties.Add("id_column", 5)
                .Columns("montant_pondere").ExtendedProperties.Add("id_column", 6)
                .Columns("date_sign_prevue").ExtendedProperties.Add("id_column", 7)
                .Columns("memo_etape").ExtendedProperties.Add("id_column", 8)
                .Columns("date_echean_etape").ExtendedProperties.Add("id_column", 9)
                ' The last two lines use the cached column properties instead of name lookups.
                ' They reach the same columns provided InitClass or InitVars has run.
                .indicateurColumn.ExtendedProperties.Add("id_column", 10)
                .indicateur_pondereColumn.ExtendedProperties.Add("id_column", 11)
            End With
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class complementDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cache for the only column of complement, filled by InitClass or InitVars.
        ''' </summary>
        Private columnlib_etape_vente As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' Names the table and creates its single column inside BeginInit/EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "complement"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Same copy constructor as in crmd_opport_etapeDataTable: table settings only, no columns,
        ''' and table.DataSet must be set.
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
        ''' Restores the table from serialized data, then rebinds the column field.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Returns the cached column; it is Nothing if InitVars found no lib_etape_vente column.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etape_vente
            End Get
        End Property
        
        ''' <summary>
        ''' Equals Rows.Count, which includes rows marked Deleted but not yet accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' The index must be within 0 to Count - 1; otherwise Rows throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As complementRow
            Get
                Return CType(Me.Rows(index),complementRow)
            End Get
        End Property
        
        Public Event complementRowChanging As complementRowChangeEventHandler
        
        Public Event complementRowChanged As complementRowChangeEventHandler
        
        Public Event complementRowDeleting As complementRowChangeEventHandler
        
        Public Event complementRowDeleted As complementRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from this table. complement declares no key, so rows with duplicate
        ''' values are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddcomplementRow(ByVal row As complementRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call; the single array element lands in
        ''' lib_etape_vente by position.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddcomplementRow(ByVal lib_etape_vente As String) As complementRow
            Dim rowcomplementRow As complementRow = CType(Me.NewRow,complementRow)
            Dim columnValuesArray() As Object = New Object() {lib_etape_vente}
            rowcomplementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcomplementRow)
            Return rowcomplementRow
        End Function
        
        ''' <summary>
        ''' Enumerates rows as Object items, as in the other table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Rebinds the clone's column field after the base copies the structure.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As complementDataTable = CType(MyBase.Clone,complementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Lets base clone operations produce complementDataTable rather than a plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New complementDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnlib_etape_vente = MyBase.Columns("lib_etape_vente")
        End Sub
        
        ''' <summary>
        ''' lib_etape_vente rejects DBNull but has a default value, so a row from NewcomplementRow
        ''' can be added without assigning it. No key or unique constraint is declared, which is why
        ''' this table has no Find method.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnlib_etape_vente = New Global.System.Data.DataColumn("lib_etape_vente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etape_vente)
            Me.columnlib_etape_vente.AllowDBNull = false
            Me.columnlib_etape_vente.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row already holding the column default; the row joins the table only
        ''' through AddcomplementRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewcomplementRow() As complementRow
            Return CType(Me.NewRow,complementRow)
        End Function
        
        ''' <summary>
        ''' Ensures every row is a complementRow, so the casts in Item and in the event overrides
        ''' hold.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New complementRow(builder)
        End Function
        
        ''' <summary>
        ''' Reports complementRow as the row class, matching NewRowFromBuilder.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(complementRow)
        End Function
        
        ''' <summary>
        ''' Base first, then the typed event, and only when a handler is attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.complementRowChangedEvent) Is Nothing) Then
                RaiseEvent complementRowChanged(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern for the event raised before a change is applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.complementRowChangingEvent) Is Nothing) Then
                RaiseEvent complementRowChanging(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised after deletion, when the row's values are no longer readable through
        ''' lib_etape_vente.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.complementRowDeletedEvent) Is Nothing) Then
                RaiseEvent complementRowDeleted(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Raised before deletion, while the value can still be read.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.complementRowDeletingEvent) Is Nothing) Then
                RaiseEvent complementRowDeleting(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes the row outright rather than marking it Deleted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovecomplementRow(ByVal row As complementRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema provider as in crmd_opport_etapeDataTable, differing only in the fixed
        ''' tableTypeName attribute. It too adds the whole DataSet schema, not a schema for this
        ''' table alone.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsOpportEtape0 = New dsOpportEtape0()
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
            attribute2.FixedValue = "complementDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same length-then-byte comparison; a match returns type without adding to xs.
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
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_etapeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning typed table, captured once at construction so each property can reach the cached
        ''' column objects without a lookup by name.
        ''' </summary>
        Private tablecrmd_opport_etape As crmd_opport_etapeDataTable
        
        ''' <summary>
        ''' Reached only through NewRowFromBuilder, since the DataRowBuilder comes from the table.
        ''' Me.Table is already set when the base constructor returns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_opport_etape = CType(Me.Table,crmd_opport_etapeDataTable)
        End Sub
        
        ''' <summary>
        ''' Non-null columns have no guard: reading one that still holds DBNull, as on a fresh
        ''' detached row, throws InvalidCastException directly from CType.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport_etape() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.id_opport_etapeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_opport_etapeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Byte column, so values set through this property are limited to 0 to 255.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.id_opportColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etape_vente() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.id_etape_venteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_etape_venteColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' New rows start with DBNull here, so annule must be assigned before the row is added to
        ''' the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.annuleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Nullable column: a DBNull value makes CType throw InvalidCastException, which the getter
        ''' rethrows as StrongTypingException naming the column. Call Isdate_deb_etapeNull first to
        ''' avoid it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_deb_etape() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_deb_etape' dans la table 'crmd_opport_etape' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull guard as date_deb_etape.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_echean_etape() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_echean_etape' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.montantColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.montantColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Byte column, so probabilite holds 0 to 255; no code here narrows the range further.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property probabilite() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.probabiliteColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.probabiliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_pondere() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.montant_pondereColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.montant_pondereColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same DBNull guard as the other nullable dates.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_sign_prevue() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_sign_prevue' dans la table 'crmd_opport_etape' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same guard for the only nullable string column: DBNull is reported as
        ''' StrongTypingException rather than returned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_etape() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.memo_etapeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_etape' dans la table 'crmd_opport_etape' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.memo_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property indicateur() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.indicateurColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.indicateurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property indicateur_pondere() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.indicateur_pondereColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.indicateur_pondereColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tests the stored value for DBNull without casting, so it never throws the
        ''' StrongTypingException that the getter would.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_deb_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_deb_etapeColumn)
        End Function
        
        ''' <summary>
        ''' Allowed because date_deb_etape accepts DBNull; the same assignment to one of the ten
        ''' non-null columns throws NoNullAllowedException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_deb_etapeNull()
            Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check this before reading date_echean_etape to avoid the getter's exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_echean_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_echean_etapeColumn)
        End Function
        
        ''' <summary>
        ''' Permitted because this column accepts DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_echean_etapeNull()
            Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check this before reading date_sign_prevue to avoid the getter's exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_sign_prevueNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_sign_prevueColumn)
        End Function
        
        ''' <summary>
        ''' Permitted because this column accepts DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_sign_prevueNull()
            Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Check this before reading memo_etape to avoid the getter's exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.memo_etapeColumn)
        End Function
        
        ''' <summary>
        ''' Permitted because memo_etape accepts DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_etapeNull()
            Me(Me.tablecrmd_opport_etape.memo_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class complementRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Owning table captured at construction, as in crmd_opport_etapeRow.
        ''' </summary>
        Private tablecomplement As complementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecomplement = CType(Me.Table,complementDataTable)
        End Sub
        
        ''' <summary>
        ''' No DBNull guard: the column has a default and a not-null rule, so a row in the table
        ''' holds a value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etape_vente() As String
            Get
                Return CType(Me(Me.tablecomplement.lib_etape_venteColumn),String)
            End Get
            Set
                Me(Me.tablecomplement.lib_etape_venteColumn) = value
            End Set
        End Property
        
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_etapeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are fixed at construction; the class only exposes them.
        ''' </summary>
        Private eventRow As crmd_opport_etapeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Receives the row already cast by the table's OnRow overrides, together with the base
        ''' event's action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_opport_etapeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_opport_etapeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' DataRowAction passed through from the base event, such as Add, Change or Delete.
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
    Public Class complementRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Same immutable pair of row and action, for complement rows.
        ''' </summary>
        Private eventRow As complementRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Filled by complementDataTable's OnRow overrides.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As complementRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As complementRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' DataRowAction passed through unchanged from the base event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
        
    End Class
    
End Class
