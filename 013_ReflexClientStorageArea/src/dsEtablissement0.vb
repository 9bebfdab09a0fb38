' Keeps an in-memory, strongly typed copy of two tables, crmd_etablissement and complement, built
' on the DataSet, DataTable and DataRow classes of System.Data. The outer dataset creates both
' tables in InitClass and caches typed references to them in fields, which InitVars re-reads by
' table name after deserialization, cloning, XML loading and table or relation removal. Each
' nested table class defines its columns and rules, offers typed add, find and remove helpers, and
' re-raises the base row events as typed events carrying its own row class. The row classes read
' and write cells through the column references cached by their owning table, so that table's
' InitClass or InitVars must have run before any row property is used. The XML paths rebuild the
' typed tables from a scratch DataSet and merge the data back in, while the schema-provider
' methods publish the dataset schema into an XmlSchemaSet.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.Runtime.Serialization
Imports System.Xml
Imports System.Xml.Schema

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsEtablissement0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsEtablissement0
    Inherits DataSet
    
    ''' <summary>
    ''' Typed reference to the crmd_etablissement table in Tables, set by InitClass and refreshed by
    ''' InitVars; it becomes Nothing when no table of that name is present, for example after the
    ''' table has been removed and SchemaChanged has re-run InitVars.
    ''' </summary>
    Private tablecrmd_etablissement As crmd_etablissementDataTable
    
    ''' <summary>
    ''' Typed reference to the complement table, kept in step with Tables the same way as the field
    ''' above; the complement property returns it without any lookup.
    ''' </summary>
    Private tablecomplement As complementDataTable
    
    ''' <summary>
    ''' Backing store for the overridden SchemaSerializationMode property, starting at
    ''' IncludeSchema; Clone copies it by hand because the value lives in this field rather than in
    ''' the base class.
    ''' </summary>
    Private _schemaSerializationMode As SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' Builds both tables inside BeginInit/EndInit so their setup is one initialization batch, and
    ''' attaches the collection-change handler only afterwards, so later removals of a table or
    ''' relation make SchemaChanged re-run InitVars and clear the typed field of a removed table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One handler instance serves both the Tables and Relations collections; SchemaChanged
        ' ignores the sender and acts only on Remove actions, so either collection losing a member
        ' triggers the same rebinding.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor: passing False to the base constructor stops the base class from
    ''' building the schema itself, and this constructor then decides how to rebuild it depending on
    ''' whether the payload is binary or XML and whether it embeds its schema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context, false)
        ' For binary payloads the base constructor has already restored the tables, and each typed
        ' table's own deserialization constructor calls its InitVars, so only the dataset-level
        ' fields are rebound here with InitVars(False) and the method returns before reading any
        ' XmlSchema entry.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The XML path needs the schema text stored under the "XmlSchema" key;
        ' SerializationInfo.GetValue throws SerializationException when that key is missing.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an embedded schema, the text is parsed into a scratch DataSet first so that typed
        ' table classes, not plain DataTables, end up in Tables; each typed wrapper starts without
        ' columns and receives them from the Merge further down.
        If (Me.DetermineSchemaSerializationMode(info, context) = SchemaSerializationMode.IncludeSchema) Then
            Dim ds As DataSet = New DataSet()
            ds.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
            ' A typed table is added only if the incoming schema contains a table of that name; an
            ' absent table stays absent and its field is left Nothing by the InitVars call below.
            If (Not (ds.Tables("crmd_etablissement")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_etablissementDataTable(ds.Tables("crmd_etablissement")))
            End If
            If (Not (ds.Tables("complement")) Is Nothing) Then
                MyBase.Tables.Add(New complementDataTable(ds.Tables("complement")))
            End If
            ' Dataset-level settings are copied from the parsed schema so the rebuilt instance
            ' matches the sender, since InitClass does not run on this path and would otherwise
            ' leave base-class defaults in place.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings the columns and constraints of the scratch
            ' tables into the empty typed wrappers, with preserveChanges False; InitVars then
            ' binds both table fields and, through InitVars(True), each table's column fields,
            ' which had nothing to bind before the merge.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists on both paths, because
        ' GetSerializationData fills tables that must already carry their columns.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, after every table has been added, so only changes made
        ' once deserialization is complete can reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the crmd_etablissement table through the cached field, with no name lookup;
    ''' it returns Nothing after that table has been removed. Content visibility lets designer
    ''' serialization describe the table through this property while Tables itself is hidden.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(False),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_etablissement() As crmd_etablissementDataTable
        Get
            Return Me.tablecrmd_etablissement
        End Get
    End Property
    
    ''' <summary>
    ''' Typed access to the complement table through the cached field; like the property above it
    ''' can return Nothing once the table has been removed from Tables.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(False),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property complement() As complementDataTable
        Get
            Return Me.tablecomplement
        End Get
    End Property
    
    ''' <summary>
    ''' Reads and writes the private field instead of base storage; because the property is
    ''' overridable, serialization consults this value, which InitClass sets and Clone copies
    ''' across.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base Tables only to hide it from designer serialization; it returns the very
    ''' same base collection, so adding or removing through it still fires the handlers registered
    ''' in the constructors.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Returns the base Relations collection unchanged; InitClass defines no relations, but any
    ''' relation later removed through this collection still triggers SchemaChanged and a full
    ''' InitVars.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' Base-class hook that rebuilds the fixed schema by running InitClass inside
    ''' BeginInit/EndInit; InitClass adds two named tables, so a Tables collection that already
    ''' holds tables with those names would make Tables.Add throw DuplicateNameException.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' The base clone yields a new dsEtablissement0 holding copies of the structure but no rows;
    ''' InitVars points the copy's typed fields at its own tables, and the serialization mode is
    ''' copied because it lives in this class's field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As DataSet
        Dim cln As dsEtablissement0 = CType(MyBase.Clone,dsEtablissement0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' Returning False keeps designer code serialization from writing the Tables collection; the
    ''' typed table properties marked Content carry that information instead.
    ''' ShouldSerializeRelations below does the same for Relations.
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
    ''' Loads this instance during XML serialization. With an embedded schema, Reset first removes
    ''' existing tables, which fires SchemaChanged and leaves both typed fields Nothing until the
    ''' InitVars call at the end; the payload is then rebuilt into typed tables exactly as in the
    ''' XML deserialization constructor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As DataSet = New DataSet()
            ' ReadXml reads both schema and rows from the reader into the scratch DataSet, so the
            ' rows reach this instance through the Merge below rather than being read directly.
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_etablissement")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_etablissementDataTable(ds.Tables("crmd_etablissement")))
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
            ' preserveChanges False lets incoming values replace any existing values for matching
            ' rows; MissingSchemaAction.Add supplies the columns the empty typed wrappers still
            ' lack.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an embedded schema the XML is read into the existing tables, and InitVars
            ' then refreshes the typed table and column fields from whatever Tables now holds.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Writes the current schema to a memory stream and parses it back as an XmlSchema object for
    ''' the schema-provider methods.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing; left at its end, the reader would find no
        ' schema content to parse.
        stream.Position = 0
        Return XmlSchema.Read(New XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Rebinds the two table fields and also each table's column fields; used after any step that
    ''' replaces tables or their columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks up both tables by name and casts them to their typed classes; a missing name gives
    ''' Nothing, which is stored without error. initTable False skips the per-table column
    ''' rebinding, as after binary deserialization where the tables bound their own columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' If a table with this name exists but is a plain DataTable rather than the typed class,
        ' this cast throws InvalidCastException.
        Me.tablecrmd_etablissement = CType(MyBase.Tables("crmd_etablissement"),crmd_etablissementDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_etablissement) Is Nothing) Then
                Me.tablecrmd_etablissement.InitVars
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
    ''' Sets the fixed dataset identity (name, empty prefix, namespace, locale), turns constraint
    ''' checking on and creates both typed tables; each table's constructor runs its own InitClass,
    ''' so columns and constraints already exist when the table is added here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsEtablissement0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsEtablissement0.xsd"
        ' The fixed en-US locale governs culture-sensitive behaviour such as string comparison and
        ' sorting for tables that do not set their own locale, independent of the machine's
        ' current culture.
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        ' With EnforceConstraints True, the unique key on id_etablissement is checked as each row
        ' is added or changed rather than deferred until constraints are re-enabled.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_etablissement = New crmd_etablissementDataTable()
        MyBase.Tables.Add(Me.tablecrmd_etablissement)
        Me.tablecomplement = New complementDataTable()
        MyBase.Tables.Add(Me.tablecomplement)
    End Sub
    
    ''' <summary>
    ''' Returning False keeps designer serialization from writing the crmd_etablissement property on
    ''' its own; the component model finds ShouldSerialize methods by this naming pattern through
    ''' reflection, which is why a Private method still takes effect.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_etablissement() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecomplement() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' Reacts only to removals: InitVars re-reads both tables by name so a removed table's typed
    ''' field becomes Nothing instead of still pointing at the detached table. Additions are
    ''' ignored, so a table added later under one of these names is picked up only when InitVars
    ''' next runs for another reason.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' Supplies the XML schema type for this dataset to XmlSerializer, as named by the
    ''' XmlSchemaProvider attribute on the class. The returned type is a sequence holding one
    ''' wildcard element in the dataset's namespace, while the actual element definitions travel in
    ''' the dataset schema that is placed into xs.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
        ' A throwaway instance is built only to read its namespace and produce its complete
        ' schema.
        Dim ds As dsEtablissement0 = New dsEtablissement0()
        Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
        Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
        Dim any As XmlSchemaAny = New XmlSchemaAny()
        ' The wildcard names only the dataset namespace; validating the content relies on the
        ' dataset schema being present in xs, which the rest of the method ensures.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
        ' When xs already holds schemas for this target namespace, each is serialized and compared
        ' with this dataset's schema; on a match the type is returned without adding anything, so
        ' the same schema is not registered twice.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try 
                Dim schema As XmlSchema = Nothing
                ' s1 is written once and reused for every candidate, while s2 is rewritten for
                ' each candidate schema.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,XmlSchema)
                    ' Truncating s2 before each write ensures no trailing bytes remain from a
                    ' longer previous candidate, which would otherwise change its length and
                    ' contents.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Length is compared first as a cheap filter: with s1 at 1200 bytes and a
                    ' candidate at 1180 bytes, the byte loop is skipped and the next candidate is
                    ' tried.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads one byte from each stream per pass and stops at the end of s1 or
                        ' at the first differing pair; ReadByte advances both streams even on the
                        ' pair that differs.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Having read s1 to its end is taken as a match, and the type is returned
                        ' with xs left unchanged.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams whether the loop returns early, finishes
                ' without a match or throws.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when xs held no schema for the namespace or no candidate matched; the dataset
        ' schema is added so that the wildcard in the returned type can be resolved.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Handler signature for the four typed row events of crmd_etablissementDataTable; the argument
    ''' carries the typed row and the DataRowAction taken from the base event.
    ''' </summary>
    Public Delegate Sub crmd_etablissementRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_etablissementRowChangeEvent)
    
    ''' <summary>
    ''' Handler signature for the four typed row events of complementDataTable, built the same way
    ''' as the delegate above.
    ''' </summary>
    Public Delegate Sub complementRowChangeEventHandler(ByVal sender As Object, ByVal e As complementRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_etablissementDataTable
        Inherits DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column references, assigned by InitClass when the table builds its own schema and
        ''' by InitVars when columns arrive another way; the column properties and
        ''' crmd_etablissementRow read these fields instead of looking columns up by name.
        ''' </summary>
        Private columnid_etablissement As DataColumn
        
        Private columnid_env As DataColumn
        
        Private columnid_societe As DataColumn
        
        Private columnannule As DataColumn
        
        Private columncod_etablis_erp As DataColumn
        
        Private columnlib_etablis As DataColumn
        
        Private columnid_type_etablis As DataColumn
        
        Private columnadresse_1 As DataColumn
        
        Private columnadresse_2 As DataColumn
        
        Private columnadresse_3 As DataColumn
        
        Private columncode_postal As DataColumn
        
        Private columncode_departem_fr As DataColumn
        
        Private columncode_region_fr As DataColumn
        
        Private columnville As DataColumn
        
        Private columnetat_province As DataColumn
        
        Private columncod_pays As DataColumn
        
        Private columnteleph_princip As DataColumn
        
        Private columnteleph_second As DataColumn
        
        Private columnfax As DataColumn
        
        Private columnemail As DataColumn
        
        Private columnid_ambiance As DataColumn
        
        Private columnid_sect_geo As DataColumn
        
        Private columncod_fin_siret As DataColumn
        
        Private columneffectif As DataColumn
        
        Private columnid_mode_reglem As DataColumn
        
        Private columnid_echeance As DataColumn
        
        ''' <summary>
        ''' Builds a self-contained table: it sets the fixed table name, then creates all 26 columns
        ''' and their rules in InitClass inside BeginInit/EndInit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_etablissement"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' Wraps a table read into a scratch DataSet on the XML deserialization and
        ''' ReadXmlSerializable paths. Only table-level settings are copied here, not columns or
        ''' rows, which arrive later through Merge. The source table must belong to a DataSet,
        ''' because each comparison reads table.DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' its DataSet's value; for example a source table set to fr-FR inside an en-US DataSet
            ' gets fr-FR set explicitly, while an en-US table in an en-US DataSet is left to
            ' inherit from its new DataSet. Locales are compared by their ToString names.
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
        ''' Deserialization constructor: the base class restores columns, constraints and rows, and
        ''' InitVars then binds the column fields by name, which is why the dataset can call
        ''' InitVars(False) after binary deserialization.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' Typed handle to the primary-key column; like every column property here it returns the
        ''' cached field, which is Nothing if InitVars ran on a table lacking a column of that name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etablissementColumn() As DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_etablis_erpColumn() As DataColumn
            Get
                Return Me.columncod_etablis_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etablisColumn() As DataColumn
            Get
                Return Me.columnlib_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_etablisColumn() As DataColumn
            Get
                Return Me.columnid_type_etablis
            End Get
        End Property
        
        ''' <summary>
        ''' The three address columns are optional and each limited to 50 characters by InitClass;
        ''' the row class pairs each with Is...Null and Set...Null helpers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_1Column() As DataColumn
            Get
                Return Me.columnadresse_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_2Column() As DataColumn
            Get
                Return Me.columnadresse_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_3Column() As DataColumn
            Get
                Return Me.columnadresse_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postalColumn() As DataColumn
            Get
                Return Me.columncode_postal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_departem_frColumn() As DataColumn
            Get
                Return Me.columncode_departem_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_region_frColumn() As DataColumn
            Get
                Return Me.columncode_region_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property villeColumn() As DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property etat_provinceColumn() As DataColumn
            Get
                Return Me.columnetat_province
            End Get
        End Property
        
        ''' <summary>
        ''' cod_pays is a required text column limited to 3 characters, so its row getter uses a
        ''' plain cast without a DBNull guard.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_paysColumn() As DataColumn
            Get
                Return Me.columncod_pays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property teleph_principColumn() As DataColumn
            Get
                Return Me.columnteleph_princip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property teleph_secondColumn() As DataColumn
            Get
                Return Me.columnteleph_second
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property faxColumn() As DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emailColumn() As DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_ambianceColumn() As DataColumn
            Get
                Return Me.columnid_ambiance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_geoColumn() As DataColumn
            Get
                Return Me.columnid_sect_geo
            End Get
        End Property
        
        ''' <summary>
        ''' cod_fin_siret is optional and limited to 5 characters by InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_fin_siretColumn() As DataColumn
            Get
                Return Me.columncod_fin_siret
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property effectifColumn() As DataColumn
            Get
                Return Me.columneffectif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_mode_reglemColumn() As DataColumn
            Get
                Return Me.columnid_mode_reglem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_echeanceColumn() As DataColumn
            Get
                Return Me.columnid_echeance
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in the Rows collection, including rows marked Deleted that are still
        ''' present until AcceptChanges removes them; Browsable(False) hides it from property grids.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Indexes Rows by position and casts to the typed row; valid positions run from 0 to Count
        ''' - 1, and the cast holds because NewRowFromBuilder creates every row of this table as
        ''' crmd_etablissementRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_etablissementRow
            Get
                Return CType(Me.Rows(index),crmd_etablissementRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events mirror the base RowChanging, RowChanged, RowDeleting and
        ''' RowDeleted events and are raised immediately after them by the On... overrides further
        ''' down.
        ''' </summary>
        Public Event crmd_etablissementRowChanging As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowChanged As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowDeleting As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowDeleted As crmd_etablissementRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row created by NewRow or Newcrmd_etablissementRow on this table; Rows.Add throws
        ''' if the row already belongs to a table, and the unique key and required-column checks run
        ''' at this point.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_etablissementRow(ByVal row As crmd_etablissementRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Creates, fills and adds a row in one call. Values are placed by position through
        ''' ItemArray, so the array order must match the column order created in InitClass exactly,
        ''' and the 26 parameters follow that order. A duplicate id_etablissement makes Rows.Add
        ''' throw ConstraintException, and a string longer than its column's MaxLength, such as a
        ''' four-character cod_pays, is refused with an exception.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_etablissementRow( _
                    ByVal id_etablissement As Integer,  _
                    ByVal id_env As Byte,  _
                    ByVal id_societe As Integer,  _
                    ByVal annule As Boolean,  _
                    ByVal cod_etablis_erp As String,  _
                    ByVal lib_etablis As String,  _
                    ByVal id_type_etablis As Byte,  _
                    ByVal adresse_1 As String,  _
                    ByVal adresse_2 As String,  _
                    ByVal adresse_3 As String,  _
                    ByVal code_postal As String,  _
                    ByVal code_departem_fr As String,  _
                    ByVal code_region_fr As String,  _
                    ByVal ville As String,  _
                    ByVal etat_province As String,  _
                    ByVal cod_pays As String,  _
                    ByVal teleph_princip As String,  _
                    ByVal teleph_second As String,  _
                    ByVal fax As String,  _
                    ByVal email As String,  _
                    ByVal id_ambiance As Byte,  _
                    ByVal id_sect_geo As Integer,  _
                    ByVal cod_fin_siret As String,  _
                    ByVal effectif As Integer,  _
                    ByVal id_mode_reglem As Integer,  _
                    ByVal id_echeance As Integer) As crmd_etablissementRow
            ' NewRow goes through the NewRowFromBuilder override, so this cast to the typed row
            ' succeeds.
            Dim rowcrmd_etablissementRow As crmd_etablissementRow = CType(Me.NewRow,crmd_etablissementRow)
            Dim columnValuesArray() As Object = New Object() {id_etablissement, id_env, id_societe, annule, cod_etablis_erp, lib_etablis, id_type_etablis, adresse_1, adresse_2, adresse_3, code_postal, code_departem_fr, code_region_fr, ville, etat_province, cod_pays, teleph_princip, teleph_second, fax, email, id_ambiance, id_sect_geo, cod_fin_siret, effectif, id_mode_reglem, id_echeance}
            rowcrmd_etablissementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_etablissementRow)
            Return rowcrmd_etablissementRow
        End Function
        
        ''' <summary>
        ''' Finds a row by the primary key that the UniqueConstraint in InitClass declares; returns
        ''' Nothing when no row carries that id, and Rows.Find throws MissingPrimaryKeyException if
        ''' the key has since been removed from the table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_etablissement(ByVal id_etablissement As Integer) As crmd_etablissementRow
            Return CType(Me.Rows.Find(New Object() {id_etablissement}),crmd_etablissementRow)
        End Function
        
        ''' <summary>
        ''' Lets the table be used directly in a For Each; items are returned as Object but are
        ''' crmd_etablissementRow instances.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base clone copies structure without rows and creates the new instance through
        ''' CreateInstance; InitVars then points the copy's column fields at the copy's own columns
        ''' rather than leaving them unset.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataTable
            Dim cln As crmd_etablissementDataTable = CType(MyBase.Clone,crmd_etablissementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' Makes base-class copies such as Clone and Copy produce this typed class instead of a
        ''' plain DataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As DataTable
            Return New crmd_etablissementDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds each of the 26 column fields by name after the column set was built outside
        ''' InitClass, such as by deserialization, Merge or Clone; a missing name leaves its field
        ''' Nothing, and any row property that uses that field then fails when called.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnannule = MyBase.Columns("annule")
            Me.columncod_etablis_erp = MyBase.Columns("cod_etablis_erp")
            Me.columnlib_etablis = MyBase.Columns("lib_etablis")
            Me.columnid_type_etablis = MyBase.Columns("id_type_etablis")
            Me.columnadresse_1 = MyBase.Columns("adresse_1")
            Me.columnadresse_2 = MyBase.Columns("adresse_2")
            Me.columnadresse_3 = MyBase.Columns("adresse_3")
            Me.columncode_postal = MyBase.Columns("code_postal")
            Me.columncode_departem_fr = MyBase.Columns("code_departem_fr")
            Me.columncode_region_fr = MyBase.Columns("code_region_fr")
            Me.columnville = MyBase.Columns("ville")
            Me.columnetat_province = MyBase.Columns("etat_province")
            Me.columncod_pays = MyBase.Columns("cod_pays")
            Me.columnteleph_princip = MyBase.Columns("teleph_princip")
            Me.columnteleph_second = MyBase.Columns("teleph_second")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnemail = MyBase.Columns("email")
            Me.columnid_ambiance = MyBase.Columns("id_ambiance")
            Me.columnid_sect_geo = MyBase.Columns("id_sect_geo")
            Me.columncod_fin_siret = MyBase.Columns("cod_fin_siret")
            Me.columneffectif = MyBase.Columns("effectif")
            Me.columnid_mode_reglem = MyBase.Columns("id_mode_reglem")
            Me.columnid_echeance = MyBase.Columns("id_echeance")
        End Sub
        
        ''' <summary>
        ''' Creates the 26 columns in the fixed order that Addcrmd_etablissementRow relies on, each
        ''' mapped to an XML element, then applies the rules: id_etablissement is the primary key,
        ''' ten further columns are required, and each of the 16 text columns gets a maximum length.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_etablissement = New DataColumn("id_etablissement", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_env = New DataColumn("id_env", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnid_societe = New DataColumn("id_societe", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnannule = New DataColumn("annule", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columncod_etablis_erp = New DataColumn("cod_etablis_erp", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_etablis_erp)
            Me.columnlib_etablis = New DataColumn("lib_etablis", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etablis)
            Me.columnid_type_etablis = New DataColumn("id_type_etablis", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_etablis)
            Me.columnadresse_1 = New DataColumn("adresse_1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_1)
            Me.columnadresse_2 = New DataColumn("adresse_2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_2)
            Me.columnadresse_3 = New DataColumn("adresse_3", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_3)
            Me.columncode_postal = New DataColumn("code_postal", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal)
            Me.columncode_departem_fr = New DataColumn("code_departem_fr", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_departem_fr)
            Me.columncode_region_fr = New DataColumn("code_region_fr", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_region_fr)
            Me.columnville = New DataColumn("ville", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columnetat_province = New DataColumn("etat_province", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnetat_province)
            Me.columncod_pays = New DataColumn("cod_pays", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pays)
            Me.columnteleph_princip = New DataColumn("teleph_princip", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnteleph_princip)
            Me.columnteleph_second = New DataColumn("teleph_second", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnteleph_second)
            Me.columnfax = New DataColumn("fax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columnemail = New DataColumn("email", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnid_ambiance = New DataColumn("id_ambiance", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_ambiance)
            Me.columnid_sect_geo = New DataColumn("id_sect_geo", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_geo)
            Me.columncod_fin_siret = New DataColumn("cod_fin_siret", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_fin_siret)
            Me.columneffectif = New DataColumn("effectif", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneffectif)
            Me.columnid_mode_reglem = New DataColumn("id_mode_reglem", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_mode_reglem)
            Me.columnid_echeance = New DataColumn("id_echeance", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_echeance)
            ' The final argument True makes this constraint the table's primary key, which
            ' FindByid_etablissement depends on; the Unique and AllowDBNull settings below state
            ' the same rule on the column itself.
            Me.Constraints.Add(New UniqueConstraint("Constraint1", New DataColumn() {Me.columnid_etablissement}, true))
            ' Required columns: a row holding DBNull in any of the columns marked AllowDBNull
            ' False is refused when it is added to the table or changed while attached. The other
            ' columns accept DBNull and get Is...Null and Set...Null helpers in the row class.
            Me.columnid_etablissement.AllowDBNull = false
            Me.columnid_etablissement.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnid_societe.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            ' MaxLength counts characters: cod_etablis_erp accepts a value such as "ABC" but
            ' refuses a four-character value.
            Me.columncod_etablis_erp.MaxLength = 3
            Me.columnlib_etablis.AllowDBNull = false
            Me.columnlib_etablis.MaxLength = 100
            Me.columnid_type_etablis.AllowDBNull = false
            Me.columnadresse_1.MaxLength = 50
            Me.columnadresse_2.MaxLength = 50
            Me.columnadresse_3.MaxLength = 50
            Me.columncode_postal.MaxLength = 20
            Me.columncode_departem_fr.MaxLength = 10
            Me.columncode_region_fr.MaxLength = 10
            Me.columnville.MaxLength = 50
            Me.columnetat_province.MaxLength = 50
            Me.columncod_pays.AllowDBNull = false
            Me.columncod_pays.MaxLength = 3
            Me.columnteleph_princip.MaxLength = 25
            Me.columnteleph_second.MaxLength = 25
            Me.columnfax.MaxLength = 25
            Me.columnemail.MaxLength = 100
            Me.columnid_ambiance.AllowDBNull = false
            Me.columnid_sect_geo.AllowDBNull = false
            Me.columncod_fin_siret.MaxLength = 5
            Me.columnid_mode_reglem.AllowDBNull = false
            Me.columnid_echeance.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' Returns a detached typed row in which every column is DBNull, since no column here
        ''' defines a default; set the required columns before passing it to
        ''' Addcrmd_etablissementRow, and read nothing from it before then, because the plain
        ''' getters throw InvalidCastException on DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_etablissementRow() As crmd_etablissementRow
            Return CType(Me.NewRow,crmd_etablissementRow)
        End Function
        
        ''' <summary>
        ''' Hook through which NewRow, cloning and loading create rows; returning the typed row here
        ''' is what makes the casts to crmd_etablissementRow in this class valid.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New crmd_etablissementRow(builder)
        End Function
        
        ''' <summary>
        ''' Tells the base class which row type this table produces, which it uses when it builds
        ''' arrays of rows.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(crmd_etablissementRow)
        End Function
        
        ''' <summary>
        ''' Calls the base handler first so the untyped RowChanged event fires, then raises the
        ''' typed event with the same row cast to crmd_etablissementRow and the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_etablissementRowChanged(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before a change is committed; an exception thrown by a handler of the base or
        ''' typed event propagates to the caller and the change is not applied.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_etablissementRowChanging(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised after a row has been marked deleted; its current values can no longer be read, so
        ''' the typed getters on e.Row throw DeletedRowInaccessibleException, and only the Original
        ''' version remains readable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmd_etablissementRowDeleted(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Raised before the delete is applied, with the row values still readable through the
        ''' typed properties.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_etablissementRowDeleting(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright instead of marking it Deleted, so no
        ''' pending delete remains to be reported later, unlike calling Delete on the row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_etablissementRow(ByVal row As crmd_etablissementRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Describes one table for XmlSerializer: any number of elements in the XML Schema
        ''' namespace followed by exactly one diffgram element, both processed laxly, plus fixed
        ''' namespace and tableTypeName attributes carrying the dataset namespace and this class's
        ''' name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            Dim ds As dsEtablissement0 = New dsEtablissement0()
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how an unbounded MaxOccurs is expressed on an XmlSchemaParticle.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 with the default MaxOccurs of 1 requires exactly one diffgram element.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_etablissementDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The full dataset schema, not a schema of this table alone, is what gets registered
            ' in xs, using the same length and byte comparison as GetTypedDataSetSchema to avoid
            ' adding it twice.
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,XmlSchema)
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
        ''' Tags each of the 26 columns with an "id_column" extended property holding a fixed number
        ''' that other code can read back from ExtendedProperties. Each Add throws ArgumentException
        ''' when the key is already present, so the method can run only once per table instance, and
        ''' a name with no matching column makes Columns(name) return Nothing and the call fail.
        ''' </summary>
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_etablissement").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("id_societe").ExtendedProperties.Add("id_column", 1)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("cod_etablis_erp").ExtendedProperties.Add("id_column", 2)
                .Columns("lib_etablis").ExtendedProperties.Add("id_column", 3)
                .Columns("id_type_etablis").ExtendedProperties.Add("id_column", 4)
                .Columns("adresse_1").ExtendedProperties.Add("id_column", 5)
                .Columns("adresse_2").ExtendedProperties.Add("id_column", 6)
                .Columns("adresse_3").ExtendedProperties.Add("id_column", 7)
                .Columns("code_postal").ExtendedProperties.Add("id_column", 8)
                .Columns("code_departem_fr").ExtendedProperties.Add("id_column", 9)
                .Columns("code_region_fr").ExtendedProperties.Add("id_column", 10)
                .Columns("ville").ExtendedProperties.Add("id_column", 11)
                .Columns("etat_province").ExtendedProperties.Add("id_column", 12)
                .Columns("cod_pays").ExtendedProperties.Add("id_column", 13)
                .Columns("teleph_princip").ExtendedProperties.Add("id_column", 14)
                .Columns("teleph_second").ExtendedProperties.Add("id_column", 15)
                .Columns("fax").ExtendedProperties.Add("id_column", 16)
                .Columns("email").ExtendedProperties.Add("id_column", 17)
                .Columns("id_ambiance").ExtendedProperties.Add("id_column", 18)
                .Columns("id_sect_geo").ExtendedProperties.Add("id_column", 19)
                .Columns("cod_fin_siret").ExtendedProperties.Add("id_column", 20)
                .Columns("effectif").ExtendedProperties.Add("id_column", 21)
                ' The last two columns are reached through the cached typed properties rather than
                ' by name, so they depend on InitClass or InitVars having bound those fields.
                .id_mode_reglemColumn.ExtendedProperties.Add("id_column", 22)
                .id_echeanceColumn.ExtendedProperties.Add("id_column", 23)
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
        Inherits DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Cached column references for the complement table, assigned by InitClass and rebound by
        ''' InitVars; this table declares no primary key, so unlike crmd_etablissement it has no
        ''' Find method.
        ''' </summary>
        Private columnid_contact_societe As DataColumn
        
        Private columnnom_prenom_contact_societe As DataColumn
        
        Private columnid_contact_etablis As DataColumn
        
        Private columnnom_prenom_contact_etablis As DataColumn
        
        Private columnlib_societe As DataColumn
        
        Private columncod_societe_erp As DataColumn
        
        Private columncod_siren As DataColumn
        
        ''' <summary>
        ''' Sets the fixed table name, then builds the seven columns and their defaults in InitClass
        ''' inside BeginInit/EndInit.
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
        ''' Wraps a table from a scratch DataSet the same way as the crmd_etablissementDataTable
        ''' constructor: only table-level settings are copied, and only where they differ from the
        ''' source DataSet, while columns and rows arrive later through Merge; the source must
        ''' belong to a DataSet.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As DataTable)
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
        ''' Deserialization constructor: the base class restores columns and rows, then InitVars
        ''' binds the column fields by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contact_societeColumn() As DataColumn
            Get
                Return Me.columnid_contact_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_prenom_contact_societeColumn() As DataColumn
            Get
                Return Me.columnnom_prenom_contact_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contact_etablisColumn() As DataColumn
            Get
                Return Me.columnid_contact_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_prenom_contact_etablisColumn() As DataColumn
            Get
                Return Me.columnnom_prenom_contact_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_societe_erpColumn() As DataColumn
            Get
                Return Me.columncod_societe_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_sirenColumn() As DataColumn
            Get
                Return Me.columncod_siren
            End Get
        End Property
        
        ''' <summary>
        ''' Counts every row in Rows, including rows marked Deleted that AcceptChanges has not yet
        ''' removed.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Positional typed access to Rows, valid from 0 to Count - 1; the cast holds because
        ''' NewRowFromBuilder creates every row as complementRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As complementRow
            Get
                Return CType(Me.Rows(index),complementRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four typed events are raised right after their base counterparts by the On...
        ''' overrides below.
        ''' </summary>
        Public Event complementRowChanging As complementRowChangeEventHandler
        
        Public Event complementRowChanged As complementRowChangeEventHandler
        
        Public Event complementRowDeleting As complementRowChangeEventHandler
        
        Public Event complementRowDeleted As complementRowChangeEventHandler
        
        ''' <summary>
        ''' Adds a row created by this table; since the table declares no constraints, the checks
        ''' here are only those of the base collection, such as refusing a row that already belongs
        ''' to a table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddcomplementRow(ByVal row As complementRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Fills the seven columns by position in InitClass order. Because every value is passed
        ''' explicitly, the column defaults set in InitClass do not apply to rows made this way;
        ''' they only fill rows started with NewcomplementRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddcomplementRow(ByVal id_contact_societe As Integer, ByVal nom_prenom_contact_societe As String, ByVal id_contact_etablis As Integer, ByVal nom_prenom_contact_etablis As String, ByVal lib_societe As String, ByVal cod_societe_erp As String, ByVal cod_siren As String) As complementRow
            Dim rowcomplementRow As complementRow = CType(Me.NewRow,complementRow)
            Dim columnValuesArray() As Object = New Object() {id_contact_societe, nom_prenom_contact_societe, id_contact_etablis, nom_prenom_contact_etablis, lib_societe, cod_societe_erp, cod_siren}
            rowcomplementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcomplementRow)
            Return rowcomplementRow
        End Function
        
        ''' <summary>
        ''' Supports For Each over the table; each item is a complementRow returned as Object.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' The base clone copies the structure without rows via CreateInstance; InitVars binds the
        ''' copy's column fields to its own columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As DataTable
            Dim cln As complementDataTable = CType(MyBase.Clone,complementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As DataTable
            Return New complementDataTable()
        End Function
        
        ''' <summary>
        ''' Rebinds the seven column fields by name; a missing name leaves its field Nothing, and
        ''' the matching row property then fails when used.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_contact_societe = MyBase.Columns("id_contact_societe")
            Me.columnnom_prenom_contact_societe = MyBase.Columns("nom_prenom_contact_societe")
            Me.columnid_contact_etablis = MyBase.Columns("id_contact_etablis")
            Me.columnnom_prenom_contact_etablis = MyBase.Columns("nom_prenom_contact_etablis")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columncod_societe_erp = MyBase.Columns("cod_societe_erp")
            Me.columncod_siren = MyBase.Columns("cod_siren")
        End Sub
        
        ''' <summary>
        ''' Creates seven columns with no uniqueness rules, no required columns and no length
        ''' limits, and gives each a default: 0 for the two integer columns and an empty string for
        ''' the five text columns. A row from NewcomplementRow therefore reads 0 or "" rather than
        ''' raising StrongTypingException, until a column is explicitly set to DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_contact_societe = New DataColumn("id_contact_societe", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact_societe)
            Me.columnnom_prenom_contact_societe = New DataColumn("nom_prenom_contact_societe", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_contact_societe)
            Me.columnid_contact_etablis = New DataColumn("id_contact_etablis", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact_etablis)
            Me.columnnom_prenom_contact_etablis = New DataColumn("nom_prenom_contact_etablis", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_contact_etablis)
            Me.columnlib_societe = New DataColumn("lib_societe", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columncod_societe_erp = New DataColumn("cod_societe_erp", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_societe_erp)
            Me.columncod_siren = New DataColumn("cod_siren", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_siren)
            Me.columnid_contact_societe.DefaultValue = CType(0,Integer)
            Me.columnnom_prenom_contact_societe.DefaultValue = CType("",String)
            Me.columnid_contact_etablis.DefaultValue = CType(0,Integer)
            Me.columnnom_prenom_contact_etablis.DefaultValue = CType("",String)
            Me.columnlib_societe.DefaultValue = CType("",String)
            Me.columncod_societe_erp.DefaultValue = CType("",String)
            Me.columncod_siren.DefaultValue = CType("",String)
        End Sub
        
        ''' <summary>
        ''' Returns a detached row already holding the InitClass defaults; it joins the table only
        ''' when passed to AddcomplementRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewcomplementRow() As complementRow
            Return CType(Me.NewRow,complementRow)
        End Function
        
        ''' <summary>
        ''' Makes NewRow and loading produce complementRow instances, which the casts in the indexer
        ''' and event overrides rely on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            Return New complementRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(complementRow)
        End Function
        
        ''' <summary>
        ''' Calls the base handler first so the untyped RowChanged event fires, then raises
        ''' complementRowChanged with the typed row and the same action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent complementRowChanged(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            ' A handler of either RowChanging event that throws stops the change from being
            ' applied.
            MyBase.OnRowChanging(e)
            RaiseEvent complementRowChanging(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            ' After a delete the row's current values cannot be read, so typed getters on e.Row
            ' throw DeletedRowInaccessibleException.
            MyBase.OnRowDeleted(e)
            RaiseEvent complementRowDeleted(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent complementRowDeleting(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Removes the row from the collection outright rather than marking it Deleted, so no
        ''' pending delete is kept.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovecomplementRow(ByVal row As complementRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' Same schema shape and de-duplication as crmd_etablissementDataTable.GetTypedTableSchema;
        ''' only the fixed tableTypeName value differs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As XmlSchemaSet) As XmlSchemaComplexType
            Dim type As XmlSchemaComplexType = New XmlSchemaComplexType()
            Dim sequence As XmlSchemaSequence = New XmlSchemaSequence()
            Dim ds As dsEtablissement0 = New dsEtablissement0()
            Dim any1 As XmlSchemaAny = New XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As XmlSchemaAny = New XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As XmlSchemaAttribute = New XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "complementDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try 
                    Dim schema As XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,XmlSchema)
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
    Public Class crmd_etablissementRow
        Inherits DataRow
        
        ''' <summary>
        ''' Owning typed table, cast once in the constructor; every property reads its cached column
        ''' fields, so those fields must be bound for the accessors to work.
        ''' </summary>
        Private tablecrmd_etablissement As crmd_etablissementDataTable
        
        ''' <summary>
        ''' Reached through NewRowFromBuilder; MyBase.New(rb) attaches the row to its table, which
        ''' is why Me.Table can be cast on the next line.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_etablissement = CType(Me.Table,crmd_etablissementDataTable)
        End Sub
        
        ''' <summary>
        ''' Required columns are read with a plain cast: on a detached row where this column was
        ''' never set, DBNull makes the cast throw InvalidCastException directly rather than
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_etablissementColumn),Integer)
            End Get
            Set
                ' On an attached row, setting an id that another row already uses throws
                ' ConstraintException, because id_etablissement is the unique primary key and
                ' constraints are enforced.
                Me(Me.tablecrmd_etablissement.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_societeColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' annule is a required Boolean with no default, so a new row holds DBNull here until it is
        ''' set, and reading it first throws InvalidCastException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_etablissement.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.annuleColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional column: the getter turns the InvalidCastException caused by DBNull into a
        ''' StrongTypingException naming the column and table, so call Iscod_etablis_erpNull before
        ''' reading; the setter is bound by the 3-character limit from InitClass.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_etablis_erp() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.cod_etablis_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_etablis_erp' dans la table 'crmd_etablissement' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.cod_etablis_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etablis() As String
            Get
                Return CType(Me(Me.tablecrmd_etablissement.lib_etablisColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_etablis() As Byte
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_type_etablisColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_type_etablisColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional, limited to 50 characters; the getter raises StrongTypingException on DBNull,
        ''' so check Isadresse_1Null first. adresse_2 and adresse_3 below follow the same pattern
        ''' and limit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_1() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.adresse_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_1' dans la table 'crmd_etablissement' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.adresse_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_2() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.adresse_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_2' dans la table 'crmd_etablissement' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.adresse_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_3() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.adresse_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_3' dans la table 'crmd_etablissement' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.adresse_3Column) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional, limited to 20 characters; reading DBNull raises StrongTypingException, so use
        ''' Iscode_postalNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_postalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal' dans la table 'crmd_etablissement' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_postalColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' code_departem_fr and code_region_fr are optional and each limited to 10 characters; both
        ''' getters use the same DBNull guard.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_departem_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_departem_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_departem_fr' dans la table 'crmd_etablissement' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_departem_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_region_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_region_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_region_fr' dans la table 'crmd_etablissement' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_region_frColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Optional, limited to 50 characters, with the same guard against DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property etat_province() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.etat_provinceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etat_province' dans la table 'crmd_etablissement' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.etat_provinceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required and limited to 3 characters, so the getter casts without a guard; a new row
        ''' that has not been given a value throws InvalidCastException here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_pays() As String
            Get
                Return CType(Me(Me.tablecrmd_etablissement.cod_paysColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.cod_paysColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' teleph_princip, teleph_second and fax are optional and limited to 25 characters each;
        ''' email below allows 100.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property teleph_princip() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.teleph_principColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'teleph_princip' dans la table 'crmd_etablissement' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.teleph_principColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property teleph_second() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.teleph_secondColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'teleph_second' dans la table 'crmd_etablissement' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.teleph_secondColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'fax' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.emailColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' id_ambiance is a required Byte column; the setter takes a Byte, so only values from 0 to
        ''' 255 can be stored.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_ambiance() As Byte
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_ambianceColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_ambianceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_geo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_sect_geoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_fin_siret() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.cod_fin_siretColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_fin_siret' dans la table 'crmd_etablissement' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.cod_fin_siretColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The only Integer column that allows DBNull, so unlike the other Integer properties its
        ''' getter is guarded and raises StrongTypingException; check IseffectifNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property effectif() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.effectifColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'effectif' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.effectifColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Required Integer read with a plain cast; it must be set before the row is added, because
        ''' the column has no default and refuses DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_mode_reglem() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_mode_reglemColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_mode_reglemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_echeance() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_echeanceColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_echeanceColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tests the current value for DBNull without casting, which makes it the check to run
        ''' before the guarded getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_etablis_erpNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.cod_etablis_erpColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is the DBNull.Value singleton; on an attached row this assignment raises
        ''' the row change events like any other setter. Required columns have no such helpers, so
        ''' the 15 pairs here cover exactly the optional columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_etablis_erpNull()
            Me(Me.tablecrmd_etablissement.cod_etablis_erpColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_1Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.adresse_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_1Null()
            Me(Me.tablecrmd_etablissement.adresse_1Column) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.adresse_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_2Null()
            Me(Me.tablecrmd_etablissement.adresse_2Column) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.adresse_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_3Null()
            Me(Me.tablecrmd_etablissement.adresse_3Column) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_postalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postalNull()
            Me(Me.tablecrmd_etablissement.code_postalColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_departem_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_departem_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_departem_frNull()
            Me(Me.tablecrmd_etablissement.code_departem_frColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_region_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_region_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_region_frNull()
            Me(Me.tablecrmd_etablissement.code_region_frColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.villeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvilleNull()
            Me(Me.tablecrmd_etablissement.villeColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isetat_provinceNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.etat_provinceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setetat_provinceNull()
            Me(Me.tablecrmd_etablissement.etat_provinceColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isteleph_principNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.teleph_principColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setteleph_principNull()
            Me(Me.tablecrmd_etablissement.teleph_principColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isteleph_secondNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.teleph_secondColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setteleph_secondNull()
            Me(Me.tablecrmd_etablissement.teleph_secondColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.faxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfaxNull()
            Me(Me.tablecrmd_etablissement.faxColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetemailNull()
            Me(Me.tablecrmd_etablissement.emailColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_fin_siretNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.cod_fin_siretColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_fin_siretNull()
            Me(Me.tablecrmd_etablissement.cod_fin_siretColumn) = System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' IseffectifNull and SeteffectifNull are the only null helpers for a numeric column in
        ''' this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IseffectifNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.effectifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SeteffectifNull()
            Me(Me.tablecrmd_etablissement.effectifColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class complementRow
        Inherits DataRow
        
        ''' <summary>
        ''' Owning typed table, cast once in the constructor; the properties read its cached column
        ''' fields.
        ''' </summary>
        Private tablecomplement As complementDataTable
        
        ''' <summary>
        ''' Reached through complementDataTable.NewRowFromBuilder; the base constructor has attached
        ''' the row to its table before the cast.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.tablecomplement = CType(Me.Table,complementDataTable)
        End Sub
        
        ''' <summary>
        ''' Every column of complement allows DBNull, so every getter here is guarded, including the
        ''' integer ones; on a row started with NewcomplementRow the InitClass defaults, 0 or "",
        ''' are returned until a Set...Null call stores DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact_societe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.id_contact_societeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_contact_societe' dans la table 'complement' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                ' No length or uniqueness rules apply to complement columns, so the setter is
                ' checked only against the column type.
                Me(Me.tablecomplement.id_contact_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_contact_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.nom_prenom_contact_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_contact_societe' dans la table 'complement' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.nom_prenom_contact_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact_etablis() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.id_contact_etablisColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_contact_etablis' dans la table 'complement' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.id_contact_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_contact_etablis() As String
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.nom_prenom_contact_etablisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_contact_etablis' dans la table 'complement' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.nom_prenom_contact_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.lib_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'complement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_societe_erp() As String
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.cod_societe_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_societe_erp' dans la table 'complement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.cod_societe_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_siren() As String
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.cod_sirenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_siren' dans la table 'complement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.cod_sirenColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Tests for DBNull without casting; useful before the guarded getter, since the default 0
        ''' is replaced only by an explicit Setid_contact_societeNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_contact_societeNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.id_contact_societeColumn)
        End Function
        
        ''' <summary>
        ''' Stores DBNull, after which the id_contact_societe getter raises StrongTypingException
        ''' until a value is assigned again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_contact_societeNull()
            Me(Me.tablecomplement.id_contact_societeColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_prenom_contact_societeNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.nom_prenom_contact_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_prenom_contact_societeNull()
            Me(Me.tablecomplement.nom_prenom_contact_societeColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_contact_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.id_contact_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_contact_etablisNull()
            Me(Me.tablecomplement.id_contact_etablisColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnom_prenom_contact_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.nom_prenom_contact_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnom_prenom_contact_etablisNull()
            Me(Me.tablecomplement.nom_prenom_contact_etablisColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.lib_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_societeNull()
            Me(Me.tablecomplement.lib_societeColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_societe_erpNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.cod_societe_erpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_societe_erpNull()
            Me(Me.tablecomplement.cod_societe_erpColumn) = System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_sirenNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.cod_sirenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_sirenNull()
            Me(Me.tablecomplement.cod_sirenColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_etablissementRowChangeEvent
        Inherits EventArgs
        
        ''' <summary>
        ''' Row and action passed to the typed crmd_etablissement events, fixed at construction and
        ''' exposed read-only.
        ''' </summary>
        Private eventRow As crmd_etablissementRow
        
        Private eventAction As DataRowAction
        
        ''' <summary>
        ''' Built by the On... overrides of crmd_etablissementDataTable from the base event's row
        ''' and action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_etablissementRow, ByVal action As DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_etablissementRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        ''' <summary>
        ''' The DataRowAction copied from the base event, such as Add, Change, Delete or Commit.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As DataRowAction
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
        Inherits EventArgs
        
        ''' <summary>
        ''' Row and action passed to the typed complement events, fixed at construction and exposed
        ''' read-only.
        ''' </summary>
        Private eventRow As complementRow
        
        Private eventAction As DataRowAction
        
        ''' <summary>
        ''' Built by the On... overrides of complementDataTable from the base event's row and
        ''' action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As complementRow, ByVal action As DataRowAction)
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
        ''' The DataRowAction copied from the base event for the complement row.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
