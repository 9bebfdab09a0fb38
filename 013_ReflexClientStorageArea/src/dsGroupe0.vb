' Holds one typed table, crmd_groupe, with nine columns keyed by a unique integer id_groupe,
' inside a DataSet that can round-trip through binary, XML and schema serialization. The outer
' data set builds the table in InitClass and keeps its cached table reference current through
' InitVars. InitVars runs after deserialization, cloning and XML reading, and again whenever a
' table or relation is removed. The table class owns the column objects, fixes the null and length
' rules, and turns generic row events into typed ones. The row class reads and writes each value
' through the table's cached column fields, so those fields must be bound before row properties
' are used. The two shared schema methods add this data set's XML schema to a caller's schema set
' unless a byte-identical copy is already registered there.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsGroupe0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsGroupe0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the typed table; set by InitClass, refreshed by InitVars, and Nothing
    ''' once the table has been removed from Tables.
    ''' </summary>
    Private tablecrmd_groupe As crmd_groupeDataTable
    
    ''' <summary>
    ''' Backing store for SchemaSerializationMode. IncludeSchema makes serialization carry the XML
    ''' schema that the deserializing constructor and ReadXmlSerializable rebuild from.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the table and constraint setup so the data set treats it
        ' as one initialization step.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added the table, and SchemaChanged
        ' reacts only to removals, so later removals from Tables or Relations rebind the cached
        ' table field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' Passing False tells the base constructor not to build the schema itself; the branches
        ' below restore it either from binary data or from the serialized XML schema string.
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            ' In the binary case only the cached field is bound; InitVars(False) leaves the
            ' table's column fields as they are, and the handlers are attached before the early
            ' return.
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema string is read before the mode check because both branches below parse it.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The schema is parsed into a plain DataSet first, then a typed table is built from
            ' its crmd_groupe table with the Friend constructor, which copies table-level settings
            ' but no columns.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
            ' Data-set-level settings are taken from the parsed schema so this instance matches
            ' the one that was serialized.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add supplies the columns and constraints the empty
            ' typed table lacks, and InitVars then binds the column fields to them; without it
            ' every row accessor would index with a Nothing column.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' With ExcludeSchema the schema is read straight into this instance instead of through
            ' a plain DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized rows into the schema just built, so it has to follow either branch.
        Me.GetSerializationData(info, context)
        ' As in the public constructor, removals from Tables or Relations after deserialization
        ' rebind the cached table field.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_groupe() As crmd_groupeDataTable
        Get
            ' Returns the cached field rather than looking the table up, so it reflects the last
            ' InitVars call and is Nothing after the table is removed.
            Return Me.tablecrmd_groupe
        End Get
    End Property
    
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            ' Shadowed only to hide Tables from designer serialization; it returns the same
            ' collection as the base.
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' Repeats the constructor's schema setup without attaching the SchemaChanged handler.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies structure, not rows; InitVars points the clone's cached field and
        ' column fields at its own table.
        Dim cln As dsGroupe0 = CType(MyBase.Clone,dsGroupe0)
        cln.InitVars
        ' The mode is kept in a field of this class, so it is copied explicitly to make the clone
        ' serialize the same way.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps designers from writing out Tables and Relations, since InitClass
        ' recreates them in code.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Mirrors the deserializing constructor: with IncludeSchema the whole XML, schema and
        ' rows, is read into a plain DataSet and then merged into a reset, typed copy.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears existing tables, relations and rows so the incoming document fully
            ' replaces the current contents; InitVars rebinds the field at the end.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Unlike the constructor path, ds holds rows as well as schema here, so Merge brings
            ' both into the typed table.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an embedded schema the XML is read against the schema this instance already
            ' has, and the field is then rebound.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' The schema is written to a memory stream and parsed back to obtain an XmlSchema object;
        ' Nothing as the encoding leaves the writer's default.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required: after writing, the position sits at the end and the reader would
        ' see no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form rebinds both the data set field and the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType throws InvalidCastException if a table named crmd_groupe exists but is not a
        ' crmd_groupeDataTable; when no such table exists the field becomes Nothing.
        Me.tablecrmd_groupe = CType(MyBase.Tables("crmd_groupe"),crmd_groupeDataTable)
        ' With initTable False only the data set field is rebound and the table's column fields
        ' keep their current values.
        If (initTable = true) Then
            If (Not (Me.tablecrmd_groupe) Is Nothing) Then
                Me.tablecrmd_groupe.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' The data set name and namespace set here are what the XML schema publishes; the
        ' namespace also becomes the fixed namespace attribute in GetTypedTableSchema.
        Me.DataSetName = "dsGroupe0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsGroupe0.xsd"
        ' The locale is fixed to en-US rather than the machine culture, so string comparison,
        ' sorting and case rules in this data set are the same on every machine.
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        ' With constraints enforced, the unique key and non-null rules of the table are checked as
        ' rows are added or changed.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' The parameterless table constructor runs the table's own InitClass, so all nine columns
        ' exist before the table is added.
        Me.tablecrmd_groupe = New crmd_groupeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_groupe)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_groupe() As Boolean
        ' Returning False keeps the crmd_groupe property out of designer serialization.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind: after Tables.Remove of crmd_groupe, InitVars sets the
        ' cached field to Nothing; additions are ignored, so a table added later is not picked up
        ' until InitVars runs again.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A throwaway instance supplies the namespace and the schema text.
        Dim ds As dsGroupe0 = New dsGroupe0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The returned complex type only wraps a wildcard in this data set's namespace; the
        ' element definitions themselves live in the schema that ends up in xs.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Before adding, each schema already registered under the same target namespace is
        ' compared byte for byte with this one, so a repeated call does not add a second copy.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' SetLength(0) empties s2, so each candidate is written from position 0 and
                    ' its length can be compared with that of s1.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Schemas of different lengths are skipped without reading their bytes.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Each test reads one byte from both streams, so both positions advance
                        ' together; the loop stops at the first unequal pair or when s1 is used
                        ' up. Example: two 10-byte streams that first differ at the fourth byte
                        ' stop at position 4, not 10, and the next candidate is tried.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Reaching the end of s1 counts as a match: xs is left unchanged and only
                        ' the wrapper type is returned.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams whether a match returns early or the
                ' candidates run out.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when no registered schema matched or none exists for the namespace; the schema
        ' is added to xs before the wrapper type is returned.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events raised from the table's row-change overrides.
    ''' </summary>
    Public Delegate Sub crmd_groupeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_groupeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_groupeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields are assigned in InitClass for a new table and re-read by name in InitVars
        ''' after cloning or deserialization; the typed row accessors index through them.
        ''' </summary>
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_groupe As Global.System.Data.DataColumn
        
        Private columnsoundex As Global.System.Data.DataColumn
        
        Private columnsite_web As Global.System.Data.DataColumn
        
        Private columnnb_sites As Global.System.Data.DataColumn
        
        Private columnnb_salaries As Global.System.Data.DataColumn
        
        Private columnid_nationalite As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass because the data set and InitVars find the table by
            ' this exact name.
            Me.TableName = "crmd_groupe"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            ' Builds an empty typed shell from a table parsed out of a schema; it copies
            ' table-level settings only and leaves the columns to be merged in by the caller.
            Me.TableName = table.TableName
            ' Settings are copied only where the source differs from its data set, so otherwise
            ' the shell takes them from the data set it joins; table.DataSet must not be Nothing
            ' here.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by name; for example en-US on both table and data set leaves
            ' this table's Locale unset.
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
            ' After the base deserialization restores the columns, InitVars binds the column
            ' fields to them by name.
            Me.InitVars
        End Sub
        
        ''' <summary>
        ''' The column properties return the cached fields, so they are Nothing until InitClass or
        ''' InitVars has run.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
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
        Public ReadOnly Property lib_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property site_webColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsite_web
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_sitesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_sites
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_salariesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_salaries
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_nationaliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_nationalite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Counts every entry in Rows, including rows marked Deleted whose deletion has not
                ' been accepted yet.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_groupeRow
            Get
                ' The cast holds for rows created through this table, which NewRowFromBuilder
                ' makes crmd_groupeRow instances; an out-of-range index throws from Rows.
                Return CType(Me.Rows(index),crmd_groupeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Each typed event is raised after the base class has raised its matching untyped event;
        ''' see the OnRow overrides below.
        ''' </summary>
        Public Event crmd_groupeRowChanging As crmd_groupeRowChangeEventHandler
        
        Public Event crmd_groupeRowChanged As crmd_groupeRowChangeEventHandler
        
        Public Event crmd_groupeRowDeleting As crmd_groupeRowChangeEventHandler
        
        Public Event crmd_groupeRowDeleted As crmd_groupeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_groupeRow(ByVal row As crmd_groupeRow)
            ' The row should come from this table's NewRow or Newcrmd_groupeRow; adding it
            ' enforces the key, non-null and length rules.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_groupeRow(ByVal id_groupe As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_groupe As String, ByVal soundex As String, ByVal site_web As String, ByVal nb_sites As Integer, ByVal nb_salaries As Integer, ByVal id_nationalite As Short) As crmd_groupeRow
            Dim rowcrmd_groupeRow As crmd_groupeRow = CType(Me.NewRow,crmd_groupeRow)
            ' Values are placed by position, so the array order must match the column order from
            ' InitClass: id_groupe, id_env, annule, lib_groupe, soundex, site_web, nb_sites,
            ' nb_salaries, id_nationalite. This overload gives a value to every column, including
            ' the four that accept DBNull.
            Dim columnValuesArray() As Object = New Object() {id_groupe, id_env, annule, lib_groupe, soundex, site_web, nb_sites, nb_salaries, id_nationalite}
            rowcrmd_groupeRow.ItemArray = columnValuesArray
            ' Adding checks the constraints, so a second row with id_groupe 5 fails Constraint1
            ' when a row with 5 is already in the table.
            Me.Rows.Add(rowcrmd_groupeRow)
            Return rowcrmd_groupeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_groupe(ByVal id_groupe As Integer) As crmd_groupeRow
            ' Rows.Find needs a primary key, which Constraint1 provides on id_groupe; it returns
            ' Nothing when no row has that key.
            Return CType(Me.Rows.Find(New Object() {id_groupe}),crmd_groupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows directly, so For Each over the table yields the crmd_groupeRow
            ' objects in row order.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone creates the copy through CreateInstance, so it is typed; InitVars
            ' then binds its column fields to its own columns.
            Dim cln As crmd_groupeDataTable = CType(MyBase.Clone,crmd_groupeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Used by the base class whenever it needs a new table of this type, so copies stay
            ' typed; the new table runs InitClass and starts with the full column set.
            Return New crmd_groupeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Columns are looked up by name, so a missing column leaves its field Nothing instead
            ' of throwing here.
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_groupe = MyBase.Columns("lib_groupe")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnsite_web = MyBase.Columns("site_web")
            Me.columnnb_sites = MyBase.Columns("nb_sites")
            Me.columnnb_salaries = MyBase.Columns("nb_salaries")
            Me.columnid_nationalite = MyBase.Columns("id_nationalite")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Columns are created in this order, which fixes the ItemArray positions used by
            ' Addcrmd_groupeRow.
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_groupe = New Global.System.Data.DataColumn("lib_groupe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_groupe)
            Me.columnsoundex = New Global.System.Data.DataColumn("soundex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnsite_web = New Global.System.Data.DataColumn("site_web", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsite_web)
            Me.columnnb_sites = New Global.System.Data.DataColumn("nb_sites", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_sites)
            Me.columnnb_salaries = New Global.System.Data.DataColumn("nb_salaries", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_salaries)
            Me.columnid_nationalite = New Global.System.Data.DataColumn("id_nationalite", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_nationalite)
            ' The last argument makes Constraint1 the primary key, which FindByid_groupe relies
            ' on.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_groupe}, true))
            ' id_groupe, id_env, annule, lib_groupe and id_nationalite reject DBNull; soundex,
            ' site_web, nb_sites and nb_salaries accept it, and only those four get Is...Null and
            ' Set...Null helpers on the row.
            Me.columnid_groupe.AllowDBNull = false
            Me.columnid_groupe.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_groupe.AllowDBNull = false
            ' MaxLength 100 applies to the three string columns, so longer values are rejected
            ' when assigned.
            Me.columnlib_groupe.MaxLength = 100
            Me.columnsoundex.MaxLength = 100
            Me.columnsite_web.MaxLength = 100
            Me.columnid_nationalite.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_groupeRow() As crmd_groupeRow
            ' NewRow creates a detached row with column defaults; it joins Rows only when added.
            Return CType(Me.NewRow,crmd_groupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Makes the base NewRow produce crmd_groupeRow instances, which the casts in Item,
            ' Newcrmd_groupeRow and the typed events depend on.
            Return New crmd_groupeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_groupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base call comes first, so untyped RowChanged handlers run before typed
            ' crmd_groupeRowChanged handlers, with the same row and action.
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_groupeRowChanged(Me, New crmd_groupeRowChangeEvent(CType(e.Row,crmd_groupeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_groupeRowChanging(Me, New crmd_groupeRowChangeEvent(CType(e.Row,crmd_groupeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' The row passed to deleted handlers may be Deleted or Detached, so its current values
            ' cannot be read there.
            RaiseEvent crmd_groupeRowDeleted(Me, New crmd_groupeRowChangeEvent(CType(e.Row,crmd_groupeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_groupeRowDeleting(Me, New crmd_groupeRowChangeEvent(CType(e.Row,crmd_groupeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_groupeRow(ByVal row As crmd_groupeRow)
            ' Rows.Remove deletes and then accepts the change, so the row is detached at once
            ' instead of staying in Rows as Deleted.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsGroupe0 = New dsGroupe0()
            ' The table element allows any number of elements from the XML Schema namespace
            ' followed by one required diffgram element, both validated laxly.
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how an unbounded maxOccurs is written on an XmlSchemaAny.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            ' Two fixed attributes carry the data set namespace and the typed table's class name.
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_groupeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Same duplicate check as GetTypedDataSetSchema: the full data set schema is added to
            ' xs only if no byte-identical schema is already registered under its namespace.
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
        ''' Tags each of the nine columns with an id_column extended property; id_groupe and id_env
        ''' both get 0, and reading Columns("nb_sites").ExtendedProperties("id_column") afterwards
        ''' gives 4. ExtendedProperties.Add throws on an existing key, so a second call on the same
        ''' table fails, and a missing column name fails on the Nothing returned by Columns.Item.
        ''' </summary>
        Public Sub IdentifyColumns()
            With Me
                .Columns.Item("id_groupe").ExtendedProperties.Add("id_column", 0)
                .Columns.Item("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns.Item("annule").ExtendedProperties.Add("id_column", 200)
                .Columns.Item("lib_groupe").ExtendedProperties.Add("id_column", 1)
                .Columns.Item("soundex").ExtendedProperties.Add("id_column", 2)
                .Columns.Item("site_web").ExtendedProperties.Add("id_column", 3)
                .Columns.Item("nb_sites").ExtendedProperties.Add("id_column", 4)
                .Columns.Item("nb_salaries").ExtendedProperties.Add("id_column", 5)
                .Columns.Item("id_nationalite").ExtendedProperties.Add("id_column", 6)
            End With
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_groupeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached once in the constructor; every typed accessor reaches its column through this
        ''' table's column fields.
        ''' </summary>
        Private tablecrmd_groupe As crmd_groupeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Table is already set by the builder, and the cast holds for rows built by
            ' crmd_groupeDataTable.NewRowFromBuilder.
            Me.tablecrmd_groupe = CType(Me.Table,crmd_groupeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                ' Columns that reject DBNull are read with a plain cast; on a new row whose
                ' id_groupe was never set the value is DBNull and the cast throws
                ' InvalidCastException.
                Return CType(Me(Me.tablecrmd_groupe.id_groupeColumn),Integer)
            End Get
            Set
                ' Setting id_groupe to a value another row of the table already holds violates the
                ' unique key.
                Me(Me.tablecrmd_groupe.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_groupe.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_groupe.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_groupe.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_groupe.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_groupe() As String
            Get
                Return CType(Me(Me.tablecrmd_groupe.lib_groupeColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_groupe.lib_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex() As String
            Get
                ' Nullable columns wrap the failed cast: a DBNull value raises
                ' StrongTypingException naming the column and table, with the InvalidCastException
                ' as its inner exception, so call IssoundexNull first.
                Try 
                    Return CType(Me(Me.tablecrmd_groupe.soundexColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set
                ' Values longer than 100 characters are rejected by the column's MaxLength.
                Me(Me.tablecrmd_groupe.soundexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property site_web() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_groupe.site_webColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'site_web' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_groupe.site_webColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_sites() As Integer
            Get
                Try 
                    ' Same pattern for the Integer columns: DBNull cannot become an Integer, so
                    ' the cast fails and is rethrown as StrongTypingException.
                    Return CType(Me(Me.tablecrmd_groupe.nb_sitesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_sites' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_groupe.nb_sitesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_salaries() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_groupe.nb_salariesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_salaries' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_groupe.nb_salariesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_nationalite() As Short
            Get
                ' id_nationalite rejects DBNull in the table, so the getter has no null wrapper;
                ' it fails only on a row whose value was never set.
                Return CType(Me(Me.tablecrmd_groupe.id_nationaliteColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_groupe.id_nationaliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoundexNull() As Boolean
            ' IsNull compares the current value with DBNull; check it before reading soundex.
            Return Me.IsNull(Me.tablecrmd_groupe.soundexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoundexNull()
            ' Accepted only because soundex allows DBNull; the non-null columns have no such
            ' helper.
            Me(Me.tablecrmd_groupe.soundexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issite_webNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.site_webColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsite_webNull()
            Me(Me.tablecrmd_groupe.site_webColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_sitesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.nb_sitesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_sitesNull()
            ' After this, reading nb_sites throws StrongTypingException until a value is assigned
            ' again.
            Me(Me.tablecrmd_groupe.nb_sitesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_salariesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.nb_salariesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_salariesNull()
            Me(Me.tablecrmd_groupe.nb_salariesColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Every accessor goes through this reference, so after the setter it must point at a
        ''' crmd_groupeDataTable whose column fields belong to this row's own table.
        ''' </summary>
        Public Property crmd_groupeTable() As crmd_groupeDataTable
            Get
                Return Me.tablecrmd_groupe
            End Get
            Set
                Me.tablecrmd_groupe = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_groupeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are captured when the event is raised and exposed read-only.
        ''' </summary>
        Private eventRow As crmd_groupeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_groupeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_groupeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                ' Action carries the base event's DataRowAction, such as Add when a new row joins
                ' Rows, Change after an edit, or Delete for a deletion.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
