' Holds one in-memory table, crmd_opport_info, of nineteen typed columns keyed by the integer
' id_opport, inside a typed DataSet, with typed table, row and row-event classes nested in it. The
' DataSet builds the table in InitClass and keeps a cached reference to it that InitVars re-reads
' by name from Tables whenever the table may have been replaced: after deserialization, Clone, XML
' reading, or a table removal reported through SchemaChanged. The table in turn caches its
' DataColumn objects, and every typed row property indexes the row through those cached columns,
' so they must be bound before rows are read or written. Serialization either carries the schema
' with the data or rebuilds it from this class. The static schema methods add this DataSet's XSD
' to a caller's schema set unless the comparison loop finds a matching schema already in that
' namespace.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsOpport0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsOpport0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the typed table, filled by InitClass and refreshed by InitVars; it
    ''' becomes Nothing if Tables no longer holds a table named crmd_opport_info, so callers of the
    ''' crmd_opport_info property must allow for that after a table removal.
    ''' </summary>
    Private tablecrmd_opport_info As crmd_opport_infoDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema and InitClass sets it again; this field, not the base class, is what
    ''' the overriding property reads and what Clone copies.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In binary form the tables are taken as already in place, so InitVars(False) only
        ' re-reads the table reference without rebinding the column fields, and the method returns
        ' before any XML schema is parsed.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' Reads the schema text stored under the "XmlSchema" entry; if the entry is absent,
        ' GetValue throws a SerializationException and construction fails.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The schema is first loaded into a plain DataSet so that its table can be wrapped in
            ' the typed class before any data arrives.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                ' The Friend table constructor copies only names and settings and creates no
                ' columns; the typed table stays empty of columns until the Merge below adds them.
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
            End If
            ' DataSet-level settings are copied from the parsed schema so that the restored object
            ' matches what was serialized rather than the values InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add makes Merge create in the typed table every column of the
            ' parsed schema; InitVars must run only after this, or the column fields would stay
            ' Nothing.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' When the schema is not included, it is read straight into this DataSet instead of
            ' going through the wrap-and-merge path.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only now, after the schema is in place, because the data needs
        ' matching tables and columns to land in.
        Me.GetSerializationData(info, context)
        ' The handler is attached last, so the schema work above cannot trigger InitVars midway
        ' through a restore.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_opport_info() As crmd_opport_infoDataTable
        Get
            ' Returns the cached field rather than looking the table up by name on each call.
            Return Me.tablecrmd_opport_info
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Getter and setter work on the private field, so this value survives Clone only
            ' because Clone copies it explicitly.
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadows the base property only to hide it from designer serialization; it returns
            ' the very same collection.
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            ' Same as Tables: the collection is unchanged, only its designer visibility differs.
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone copies structure but not the cached fields of this class, so InitVars
        ' points the copy's table and column fields at the copy's own objects; without it they
        ' would be Nothing.
        Dim cln As dsOpport0 = CType(MyBase.Clone,dsOpport0)
        cln.InitVars
        ' Copied by hand because it lives in a field of this class.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' False keeps the designer from writing out Tables; InitClass recreates the table anyway.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Relations are likewise left out of designer serialization.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The XML path mirrors the deserialization constructor: with an embedded schema the
        ' document is read into a plain DataSet, wrapped and merged; otherwise it is read directly
        ' into this DataSet.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the existing tables first so the table re-added below does not clash
            ' by name; the removal fires SchemaChanged, which briefly sets the cached table to
            ' Nothing.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml on the plain DataSet takes the inline schema and the rows together from the
            ' reader.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' As in the constructor, Merge with MissingSchemaAction.Add supplies the typed table's
            ' columns and rows before InitVars binds them.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an embedded schema, the rows are read into the tables this DataSet already
            ' has, and InitVars then rebinds the cached fields.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required, since the writer leaves the stream at its end and the reader
        ' would otherwise see no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_opport_info = CType(MyBase.Tables("crmd_opport_info"),crmd_opport_infoDataTable)
        ' Callers pass False when only the table reference needs refreshing, as in the binary
        ' deserialization path.
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_info) Is Nothing) Then
                Me.tablecrmd_opport_info.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsOpport0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsOpport0.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        ' With EnforceConstraints on, the primary key and AllowDBNull rules set in the table's
        ' InitClass are checked as rows are added or edited.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The field is assigned before the table is added, so the cached reference is valid as
        ' soon as InitClass returns.
        Me.tablecrmd_opport_info = New crmd_opport_infoDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_info)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_info() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance is built only to obtain the namespace and the serialized schema.
        Dim ds As dsOpport0 = New dsOpport0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only when the set already holds schemas for this target namespace is there anything to
        ' compare; otherwise the schema is added directly below.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' The candidate schema is serialized once; each existing schema in the namespace
                ' is serialized into the second stream for comparison.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' Clearing the second stream lets it be reused for every schema in the
                    ' namespace.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Streams of unequal length are skipped without a byte comparison.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads both streams in step, stopping as soon as a byte pair differs or
                        ' the first stream runs out.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Returning here means a match was accepted and the set is left unchanged.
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
        ' Reached when the namespace was absent or no stored schema passed the comparison.
        xs.Add(dsSchema)
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crmd_opport_infoRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_opport_infoRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmd_opport_infoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field caches a DataColumn of this table: InitClass creates and adds the
        ''' columns, while InitVars rebinds the fields by name when the columns came from elsewhere,
        ''' such as a merge, deserialization or Clone.
        ''' </summary>
        Private columnid_opport As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnobjet As Global.System.Data.DataColumn
        
        Private columnid_scenario_vente As Global.System.Data.DataColumn
        
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnid_etat_opport As Global.System.Data.DataColumn
        
        Private columnid_priorite As Global.System.Data.DataColumn
        
        Private columnid_etape_courante As Global.System.Data.DataColumn
        
        Private columnid_origine As Global.System.Data.DataColumn
        
        Private columnmemo_origine As Global.System.Data.DataColumn
        
        Private columndate_creation As Global.System.Data.DataColumn
        
        Private columndate_cloture As Global.System.Data.DataColumn
        
        Private columnid_motif_cloture As Global.System.Data.DataColumn
        
        Private columnid_projet As Global.System.Data.DataColumn
        
        Private columnid_fam_opport As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_opport_info"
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
            ' Locales are compared by their string form, so two CultureInfo objects with the same
            ' name count as equal.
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
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                ' Every column accessor returns the cached field, which is Nothing until InitClass
                ' or InitVars has run.
                Return Me.columnid_opport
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
        Public ReadOnly Property objetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_scenario_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_scenario_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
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
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etat_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etat_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_prioriteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_priorite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etape_couranteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etape_courante
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_origineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_origine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_origineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_origine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_cloture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_motif_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_motif_cloture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_projetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_projet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_fam_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_fam_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, which includes rows marked Deleted until changes are
                ' accepted.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_opport_infoRow
            Get
                ' Casts the row at the given position to the typed row; an index outside 0 to
                ' Count - 1 throws from Rows.
                Return CType(Me.Rows(index),crmd_opport_infoRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised from the matching On overrides, each after the base
        ''' handler has run.
        ''' </summary>
        Public Event crmd_opport_infoRowChanging As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowChanged As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowDeleting As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowDeleted As crmd_opport_infoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_opport_infoRow(ByVal row As crmd_opport_infoRow)
            ' Adds a row created by Newcrmd_opport_infoRow; Rows.Add throws if the row already
            ' belongs to a table or breaks the key or null rules.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_opport_infoRow( _
                    ByVal id_opport As Integer,  _
                    ByVal id_env As Byte,  _
                    ByVal annule As Boolean,  _
                    ByVal objet As String,  _
                    ByVal id_scenario_vente As Integer,  _
                    ByVal id_commercial As Integer,  _
                    ByVal id_societe As Integer,  _
                    ByVal id_etablissement As Integer,  _
                    ByVal id_contact As Integer,  _
                    ByVal id_etat_opport As Byte,  _
                    ByVal id_priorite As Byte,  _
                    ByVal id_etape_courante As Integer,  _
                    ByVal id_origine As Integer,  _
                    ByVal memo_origine As String,  _
                    ByVal date_creation As Date,  _
                    ByVal date_cloture As Date,  _
                    ByVal id_motif_cloture As Byte,  _
                    ByVal id_projet As Integer,  _
                    ByVal id_fam_opport As Integer) As crmd_opport_infoRow
            ' NewRow goes through NewRowFromBuilder, so the cast to the typed row always succeeds
            ' here.
            Dim rowcrmd_opport_infoRow As crmd_opport_infoRow = CType(Me.NewRow,crmd_opport_infoRow)
            ' The array order must match the column order in InitClass, because ItemArray assigns
            ' values by position; for example the fourth value, objet, lands in the fourth column.
            Dim columnValuesArray() As Object = New Object() {id_opport, id_env, annule, objet, id_scenario_vente, id_commercial, id_societe, id_etablissement, id_contact, id_etat_opport, id_priorite, id_etape_courante, id_origine, memo_origine, date_creation, date_cloture, id_motif_cloture, id_projet, id_fam_opport}
            rowcrmd_opport_infoRow.ItemArray = columnValuesArray
            ' Adding enforces the unique key on id_opport: adding id_opport 5 twice makes the
            ' second call throw ConstraintException, and the row is not returned.
            Me.Rows.Add(rowcrmd_opport_infoRow)
            Return rowcrmd_opport_infoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_opport(ByVal id_opport As Integer) As crmd_opport_infoRow
            ' Rows.Find relies on the primary key set by Constraint1 in InitClass;
            ' FindByid_opport(5) returns the row whose id_opport is 5, or Nothing when none
            ' exists.
            Return CType(Me.Rows.Find(New Object() {id_opport}),crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Lets the table be used in For Each; items come from Rows, so each one can be cast to
            ' the typed row.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone builds the copy through CreateInstance and copies the columns;
            ' InitVars then points the copy's column fields at its own columns.
            Dim cln As crmd_opport_infoDataTable = CType(MyBase.Clone,crmd_opport_infoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this whenever it needs a fresh table of the same type, as in
            ' Clone.
            Return New crmd_opport_infoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Lookups are by column name; a missing column leaves its field Nothing, and every
            ' typed row property using that field will then fail.
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnobjet = MyBase.Columns("objet")
            Me.columnid_scenario_vente = MyBase.Columns("id_scenario_vente")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnid_etat_opport = MyBase.Columns("id_etat_opport")
            Me.columnid_priorite = MyBase.Columns("id_priorite")
            Me.columnid_etape_courante = MyBase.Columns("id_etape_courante")
            Me.columnid_origine = MyBase.Columns("id_origine")
            Me.columnmemo_origine = MyBase.Columns("memo_origine")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columndate_cloture = MyBase.Columns("date_cloture")
            Me.columnid_motif_cloture = MyBase.Columns("id_motif_cloture")
            Me.columnid_projet = MyBase.Columns("id_projet")
            Me.columnid_fam_opport = MyBase.Columns("id_fam_opport")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order in which columns are added here fixes their positions, which the value
            ' array in Addcrmd_opport_infoRow depends on.
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnobjet = New Global.System.Data.DataColumn("objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet)
            Me.columnid_scenario_vente = New Global.System.Data.DataColumn("id_scenario_vente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_scenario_vente)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnid_etat_opport = New Global.System.Data.DataColumn("id_etat_opport", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etat_opport)
            Me.columnid_priorite = New Global.System.Data.DataColumn("id_priorite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_priorite)
            Me.columnid_etape_courante = New Global.System.Data.DataColumn("id_etape_courante", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etape_courante)
            Me.columnid_origine = New Global.System.Data.DataColumn("id_origine", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_origine)
            Me.columnmemo_origine = New Global.System.Data.DataColumn("memo_origine", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_origine)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columndate_cloture = New Global.System.Data.DataColumn("date_cloture", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_cloture)
            Me.columnid_motif_cloture = New Global.System.Data.DataColumn("id_motif_cloture", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_motif_cloture)
            Me.columnid_projet = New Global.System.Data.DataColumn("id_projet", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_projet)
            Me.columnid_fam_opport = New Global.System.Data.DataColumn("id_fam_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_fam_opport)
            ' The True argument makes Constraint1 the primary key on id_opport, which is what
            ' Rows.Find and FindByid_opport use.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_opport}, true))
            ' id_opport may never be null and must be unique, as the key requires.
            Me.columnid_opport.AllowDBNull = false
            Me.columnid_opport.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            ' objet is required and limited to 100 characters; a longer string is rejected when
            ' assigned.
            Me.columnobjet.AllowDBNull = false
            Me.columnobjet.MaxLength = 100
            ' Columns not marked here (id_scenario_vente, id_etape_courante, memo_origine,
            ' date_cloture and id_motif_cloture) accept DBNull, and only they have Is...Null and
            ' Set...Null helpers on the row.
            Me.columnid_commercial.AllowDBNull = false
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_etablissement.AllowDBNull = false
            Me.columnid_contact.AllowDBNull = false
            Me.columnid_etat_opport.AllowDBNull = false
            Me.columnid_priorite.AllowDBNull = false
            Me.columnid_origine.AllowDBNull = false
            ' Integer.MaxValue is used as the length limit, so memo_origine is effectively
            ' unbounded.
            Me.columnmemo_origine.MaxLength = 2147483647
            Me.columndate_creation.AllowDBNull = false
            Me.columnid_projet.AllowDBNull = false
            Me.columnid_fam_opport.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_opport_infoRow() As crmd_opport_infoRow
            ' Returns a detached row filled with column defaults; it joins the table only through
            ' Addcrmd_opport_infoRow(row).
            Return CType(Me.NewRow,crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Makes every row the table creates a crmd_opport_infoRow, which the casts in Item,
            ' NewRow and the event overrides rely on.
            Return New crmd_opport_infoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Reports the typed row class to the base DataTable.
            Return GetType(crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first; the typed event is raised only when it has subscribers,
            ' so no event-args object is built otherwise.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_opport_infoRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowChanged(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before a change is committed; an exception thrown by a handler cancels the
            ' change.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_opport_infoRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowChanging(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' By the time this is raised the row is marked Deleted, so reading its current values
            ' may throw.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_opport_infoRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowDeleted(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion, while the row's values can still be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_opport_infoRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowDeleting(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_opport_infoRow(ByVal row As crmd_opport_infoRow)
            ' Rows.Remove takes the row out of the table immediately instead of marking it
            ' Deleted, so an adapter update will not see it as a deletion.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsOpport0 = New dsOpport0()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaParticle marks maxOccurs as unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' The diffgram namespace is the one DataTable uses when writing rows with their change
            ' state.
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
            attribute2.FixedValue = "crmd_opport_infoDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' From here on the method repeats the DataSet provider: it compares serialized bytes
            ' against schemas already stored under the target namespace and adds this schema
            ' unless the loop accepts a match.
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
        ''' Tags each column with an "id_column" extended property holding a fixed integer.
        ''' ExtendedProperties works like a Hashtable, so calling this twice on the same table
        ''' throws ArgumentException because the key already exists; a column missing by name causes
        ''' a NullReferenceException.
        ''' </summary>
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_opport").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("objet").ExtendedProperties.Add("id_column", 1)
                .Columns("id_scenario_vente").ExtendedProperties.Add("id_column", 2)
                .Columns("id_commercial").ExtendedProperties.Add("id_column", 3)
                .Columns("id_societe").ExtendedProperties.Add("id_column", 4)
                .Columns("id_etablissement").ExtendedProperties.Add("id_column", 5)
                .Columns("id_contact").ExtendedProperties.Add("id_column", 6)
                .Columns("id_etat_opport").ExtendedProperties.Add("id_column", 7)
                .Columns("id_priorite").ExtendedProperties.Add("id_column", 8)
                .Columns("id_etape_courante").ExtendedProperties.Add("id_column", 9)
                .Columns("id_origine").ExtendedProperties.Add("id_column", 10)
                .Columns("memo_origine").ExtendedProperties.Add("id_column", 11)
                .Columns("date_creation").ExtendedProperties.Add("id_column", 13)
                .Columns("date_cloture").ExtendedProperties.Add("id_column", 14)
                .Columns("id_motif_cloture").ExtendedProperties.Add("id_column", 15)
                ' The typed accessors used here return the same DataColumn objects that the name
                ' lookups above return, provided InitClass or InitVars has run.
                .id_projetColumn.ExtendedProperties.Add("id_column", 16)
                .id_fam_opportColumn.ExtendedProperties.Add("id_column", 17)
            End With
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmd_opport_infoRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed parent table, taken from Me.Table when the row is built, so each property
        ''' can reach its column without a name lookup.
        ''' </summary>
        Private tablecrmd_opport_info As crmd_opport_infoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' Rows are created only through the table's NewRowFromBuilder, so Me.Table is always
            ' the typed table and the cast holds.
            MyBase.New(rb)
            Me.tablecrmd_opport_info = CType(Me.Table,crmd_opport_infoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                ' Required columns are cast directly: if the value is DBNull, as in a fresh row
                ' not yet filled, the cast throws InvalidCastException, which is not translated
                ' here.
                Return CType(Me(Me.tablecrmd_opport_info.id_opportColumn),Integer)
            End Get
            Set
                ' Setters go through the DataRow indexer, so the column's type, null rules and key
                ' constraint apply and the row events fire.
                Me(Me.tablecrmd_opport_info.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_opport_info.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet() As String
            Get
                ' A DBNull objet makes this cast throw InvalidCastException; the column rejects
                ' null only once the row is added to the table.
                Return CType(Me(Me.tablecrmd_opport_info.objetColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_scenario_vente() As Integer
            Get
                ' Nullable columns catch the failed cast of DBNull and rethrow
                ' StrongTypingException with the column named; call Isid_scenario_venteNull first
                ' to avoid it.
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_scenario_venteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_scenario_vente' dans la table 'crmd_opport_info' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                ' The Integer parameter cannot carry DBNull, so clearing the value needs
                ' Setid_scenario_venteNull.
                Me(Me.tablecrmd_opport_info.id_scenario_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_commercialColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_etablissementColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_contactColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etat_opport() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_etat_opportColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_etat_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_priorite() As Byte
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_prioriteColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_prioriteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etape_courante() As Integer
            Get
                Try 
                    ' Same guard as id_scenario_vente: a DBNull value surfaces as
                    ' StrongTypingException, so check Isid_etape_couranteNull first.
                    Return CType(Me(Me.tablecrmd_opport_info.id_etape_couranteColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_etape_courante' dans la table 'crmd_opport_info' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_etape_couranteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_origine() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_origineColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_origineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_origine() As String
            Get
                Try 
                    ' String-typed, but DBNull still fails the cast, so a null memo throws instead
                    ' of returning Nothing.
                    Return CType(Me(Me.tablecrmd_opport_info.memo_origineColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_origine' dans la table 'crmd_opport_info' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.memo_origineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_creation() As Date
            Get
                Return CType(Me(Me.tablecrmd_opport_info.date_creationColumn),Date)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.date_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_cloture() As Date
            Get
                Try 
                    ' A missing closing date throws StrongTypingException; Isdate_clotureNull
                    ' tells whether a value is set.
                    Return CType(Me(Me.tablecrmd_opport_info.date_clotureColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_cloture' dans la table 'crmd_opport_info' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.date_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_motif_cloture() As Byte
            Get
                Try 
                    ' Same DBNull guard, for a Byte column.
                    Return CType(Me(Me.tablecrmd_opport_info.id_motif_clotureColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_motif_cloture' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_motif_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_projet() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_projetColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_projetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_fam_opport() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_fam_opportColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_fam_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_scenario_venteNull() As Boolean
            ' True when the stored value is DBNull; this is the check to make before reading the
            ' matching property.
            Return Me.IsNull(Me.tablecrmd_opport_info.id_scenario_venteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_scenario_venteNull()
            ' Convert.DBNull is DBNull.Value, which the column accepts because AllowDBNull was
            ' left True for it.
            Me(Me.tablecrmd_opport_info.id_scenario_venteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_etape_couranteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_etape_couranteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_etape_couranteNull()
            ' Clears id_etape_courante the same way; reading the property afterwards throws until
            ' a value is set again.
            Me(Me.tablecrmd_opport_info.id_etape_couranteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_origineNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.memo_origineColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_origineNull()
            ' Stores DBNull rather than an empty string, so Ismemo_origineNull then returns True.
            Me(Me.tablecrmd_opport_info.memo_origineColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.date_clotureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_clotureNull()
            ' Clears date_cloture; the property has no Date value that would mean none.
            Me(Me.tablecrmd_opport_info.date_clotureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_motif_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_motif_clotureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_motif_clotureNull()
            ' Clears id_motif_cloture; the column accepts DBNull since it was not marked as
            ' required.
            Me(Me.tablecrmd_opport_info.id_motif_clotureColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_infoRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The affected row, passed in by the table's On overrides after being cast from the
        ''' untyped event arguments.
        ''' </summary>
        Private eventRow As crmd_opport_infoRow
        
        ''' <summary>
        ''' The action reported by the base DataTable event, such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_opport_infoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_opport_infoRow
            Get
                ' Gives handlers the typed row, so they can read columns without casting.
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' The same action value the base event carried, passed through unchanged.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
