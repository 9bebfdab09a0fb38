' Holds one typed table, crmp_suivi_affaire, inside a DataSet subclass, with six columns and a
' unique primary key on id_suivi_affaire, plus nested typed row and row-change event classes. The
' normal constructor builds the schema with InitClass. Deserialization and XML reading instead
' rebuild the table from an incoming schema and then call InitVars. Three sets of cached
' references depend on this: the dataset's table field, the table's column fields and each row's
' table field. Any path that replaces tables or columns must refresh them, and SchemaChanged does
' so when a table or relation is removed. Rows read and write through the cached columns, and the
' table re-raises each row change as a typed event.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsSuiviAffaire0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsSuiviAffaire0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the table held in MyBase.Tables. InitClass or InitVars sets it, and
    ''' after deserialization it is Nothing if the incoming schema had no table of that name.
    ''' </summary>
    Private tablecrmp_suivi_affaire As crmp_suivi_affaireDataTable
    
    ''' <summary>
    ''' Backing field for SchemaSerializationMode. It starts at IncludeSchema, so serialized output
    ''' carries the schema unless a caller changes it.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        ' The schema is built between BeginInit and EndInit. The removal handlers are attached
        ' only after InitClass has added the table, so they are not yet listening during that
        ' first Add.
        MyBase.New
        Me.BeginInit
        Me.InitClass
        ' One handler serves both collections, so removing either a table or a relation refreshes
        ' the cached references through InitVars.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The false argument asks the base not to build the schema itself, because the branches
        ' below rebuild it from the stored data.
        MyBase.New(info, context, false)
        ' In the binary path the base has already restored the tables, so only the dataset field
        ' is re-pointed. InitVars(false) leaves the columns alone because the table's own
        ' serialization constructor caches them.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In the XML path the schema arrives as a string stored under the "XmlSchema" key.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With an included schema, the schema is parsed into a plain DataSet and its table is
        ' wrapped in the typed class. Adding the typed table first means Merge fills it by name
        ' instead of creating a plain DataTable. MissingSchemaAction.Add brings the columns
        ' across, and InitVars then caches them.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmp_suivi_affaire")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_suivi_affaireDataTable(ds.Tables("crmp_suivi_affaire")))
            End If
            ' Dataset-level settings are copied from the parsed schema so the instance matches
            ' what was serialized, not what InitClass would set.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' In the schema-excluded mode the schema string is read straight into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists, so every value has a column to land in.
        Me.GetSerializationData(info, context)
        ' Handlers are attached last, after the table has been added, so that addition does not
        ' reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_suivi_affaire() As crmp_suivi_affaireDataTable
        Get
            ' Can return Nothing after deserialization or schema removal, when no table named
            ' crmp_suivi_affaire is present.
            Return Me.tablecrmp_suivi_affaire
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' Stored locally rather than in the base; Clone copies it across explicitly.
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
            ' Returns the base collection unchanged; the Hidden attribute keeps designers from
            ' persisting it.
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
        ' Runs the same schema build as the public constructor but attaches no SchemaChanged
        ' handlers.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies the schema into a new typed instance. InitVars then looks the
        ' table and columns up by name so the clone's cached fields refer to its own objects. The
        ' serialization mode is copied by hand because it lives in a private field.
        Dim cln As dsSuiviAffaire0 = CType(MyBase.Clone,dsSuiviAffaire0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning false keeps designer code serialization from writing the table collection,
        ' since InitClass recreates it.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' Reset drops the current tables first. ReadXml then reads both schema and data into a
        ' scratch DataSet, and Merge copies them into the typed table, as the deserialization
        ' constructor does.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_suivi_affaire")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_suivi_affaireDataTable(ds.Tables("crmp_suivi_affaire")))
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
            ' Without an included schema, the XML is read directly, and InitVars then re-points
            ' the cached fields to whatever tables and columns it produced.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Writes the current schema into memory and parses it back as an XmlSchema object for the
        ' XML serializer.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' Rewinding is required; without it the reader would start at the end of the stream and
        ' find nothing to parse.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The default form also refreshes the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' Looks the table up by name. The result is Nothing if the table is absent, and the cast
        ' throws if a table of that name is not the typed class.
        Me.tablecrmp_suivi_affaire = CType(MyBase.Tables("crmp_suivi_affaire"),crmp_suivi_affaireDataTable)
        ' Passing false skips the column refresh, which the binary path relies on because the
        ' table has already cached its columns.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_suivi_affaire) Is Nothing) Then
                Me.tablecrmp_suivi_affaire.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Fixes the dataset's XML identity; serialized data and schema use this name and
        ' namespace.
        Me.DataSetName = "dsSuiviAffaire0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsSuiviAffaire0.xsd"
        ' Keeping constraints enforced makes the unique key and non-null rules fail at the moment
        ' a row is added or changed.
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Table and field are set together so the property never lags behind the collection right
        ' after construction.
        Me.tablecrmp_suivi_affaire = New crmp_suivi_affaireDataTable()
        MyBase.Tables.Add(Me.tablecrmp_suivi_affaire)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_suivi_affaire() As Boolean
        ' Returning false keeps designers from persisting the table property's contents.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter, because a removed table leaves the cached field pointing at an
        ' object that is no longer in the dataset. Additions are ignored, so a table added later
        ' by hand is not cached until InitVars runs.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsSuiviAffaire0 = New dsSuiviAffaire0()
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
    ''' Signature shared by all four typed row events the table raises.
    ''' </summary>
    Public Delegate Sub crmp_suivi_affaireRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_suivi_affaireRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmp_suivi_affaireDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The six column fields cache the DataColumn objects so row accessors avoid a lookup by
        ''' name. InitClass or InitVars sets them.
        ''' </summary>
        Private columnid_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        Private columncod_erp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The table name is set before InitClass because the dataset and InitVars find the
            ' table by this exact name.
            Me.TableName = "crmp_suivi_affaire"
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
            ' The base restores the columns from the stored data, and InitVars caches them by
            ' name.
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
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
        Public ReadOnly Property lib_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_suivi_affaire
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_erpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_suivi_affaireRow
            Get
                ' The cast succeeds because NewRowFromBuilder makes every row in this table a
                ' crmp_suivi_affaireRow; an index outside 0 to Count-1 fails in Rows.
                Return CType(Me.Rows(index),crmp_suivi_affaireRow)
            End Get
        End Property
        
        Public Event crmp_suivi_affaireRowChanging As crmp_suivi_affaireRowChangeEventHandler
        
        Public Event crmp_suivi_affaireRowChanged As crmp_suivi_affaireRowChangeEventHandler
        
        Public Event crmp_suivi_affaireRowDeleting As crmp_suivi_affaireRowChangeEventHandler
        
        Public Event crmp_suivi_affaireRowDeleted As crmp_suivi_affaireRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_suivi_affaireRow(ByVal row As crmp_suivi_affaireRow)
            ' The row must come from this table's NewRow; adding a row with a duplicate
            ' id_suivi_affaire throws under the unique key.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_suivi_affaireRow(ByVal id_suivi_affaire As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal lib_suivi_affaire As String, ByVal num_ordre As Integer, ByVal cod_erp As String) As crmp_suivi_affaireRow
            Dim rowcrmp_suivi_affaireRow As crmp_suivi_affaireRow = CType(Me.NewRow,crmp_suivi_affaireRow)
            rowcrmp_suivi_affaireRow.ItemArray = New Object() {id_suivi_affaire, id_env, annule, lib_suivi_affaire, num_ordre, cod_erp}
            Me.Rows.Add(rowcrmp_suivi_affaireRow)
            Return rowcrmp_suivi_affaireRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_suivi_affaire(ByVal id_suivi_affaire As Integer) As crmp_suivi_affaireRow
            ' Rows.Find works only because InitClass marks the id_suivi_affaire constraint as the
            ' primary key. It returns Nothing when no row has the given id.
            Return CType(Me.Rows.Find(New Object() {id_suivi_affaire}),crmp_suivi_affaireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates the underlying rows as Object, which lets For Each run directly over the
            ' table.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' As in the dataset's Clone, the column fields are re-read by name so they refer to
            ' the clone's own columns.
            Dim cln As crmp_suivi_affaireDataTable = CType(MyBase.Clone,crmp_suivi_affaireDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Lets the base Clone and Copy create a typed table instead of a plain DataTable.
            Return New crmp_suivi_affaireDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each lookup is by name and yields Nothing if that column is absent, so a partial
            ' schema leaves some fields unset.
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_suivi_affaire = MyBase.Columns("lib_suivi_affaire")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
            Me.columncod_erp = MyBase.Columns("cod_erp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Columns are added in the order that Addcrmp_suivi_affaireRow's ItemArray relies on.
            Me.columnid_suivi_affaire = New Global.System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_suivi_affaire = New Global.System.Data.DataColumn("lib_suivi_affaire", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_suivi_affaire)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.columncod_erp = New Global.System.Data.DataColumn("cod_erp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_erp)
            ' The true argument makes this constraint the table's primary key, which
            ' FindByid_suivi_affaire requires.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsSuiviAffaire0Key1", New Global.System.Data.DataColumn() {Me.columnid_suivi_affaire}, true))
            ' Every column except cod_erp rejects DBNull, so cod_erp is the only one given null
            ' helpers on the row class.
            Me.columnid_suivi_affaire.AllowDBNull = false
            Me.columnid_suivi_affaire.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnlib_suivi_affaire.AllowDBNull = false
            Me.columnnum_ordre.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_suivi_affaireRow() As crmp_suivi_affaireRow
            ' The row is detached until it is passed to an Add method, so constraints are not
            ' checked before then.
            Return CType(Me.NewRow,crmp_suivi_affaireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, which is what makes every row typed and lets the casts
            ' elsewhere succeed.
            Return New crmp_suivi_affaireRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_suivi_affaireRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handlers run first, then the typed event carries the same row cast to the
            ' typed class and the same action.
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_suivi_affaireRowChanged(Me, New crmp_suivi_affaireRowChangeEvent(CType(e.Row,crmp_suivi_affaireRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_suivi_affaireRowChanging(Me, New crmp_suivi_affaireRowChangeEvent(CType(e.Row,crmp_suivi_affaireRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_suivi_affaireRowDeleted(Me, New crmp_suivi_affaireRowChangeEvent(CType(e.Row,crmp_suivi_affaireRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_suivi_affaireRowDeleting(Me, New crmp_suivi_affaireRowChangeEvent(CType(e.Row,crmp_suivi_affaireRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_suivi_affaireRow(ByVal row As crmp_suivi_affaireRow)
            ' Rows.Remove takes the row out of the collection outright, so it is not left behind
            ' with a Deleted row state.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsSuiviAffaire0 = New dsSuiviAffaire0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is the schema object model's way of expressing an unbounded
            ' maximum.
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
            attribute2.FixedValue = "crmp_suivi_affaireDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_suivi_affaireRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached owning table so each property can reach its column without a lookup by name.
        ''' </summary>
        Private tablecrmp_suivi_affaire As crmp_suivi_affaireDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The base constructor attaches the row to the table that built it, so this cast holds
            ' for rows made through NewRow.
            Me.tablecrmp_suivi_affaire = CType(Me.Table,crmp_suivi_affaireDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire() As Integer
            Get
                ' A new row's columns start at their default, DBNull, so reading this before a
                ' value is set fails the cast with InvalidCastException.
                Return CType(Me(Me.tablecrmp_suivi_affaire.id_suivi_affaireColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_suivi_affaire.id_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmp_suivi_affaire.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_suivi_affaire.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_suivi_affaire.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_suivi_affaire.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_suivi_affaire() As String
            Get
                Return CType(Me(Me.tablecrmp_suivi_affaire.lib_suivi_affaireColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_suivi_affaire.lib_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Return CType(Me(Me.tablecrmp_suivi_affaire.num_ordreColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_suivi_affaire.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_erp() As String
            Get
                ' cod_erp may be DBNull, so the failed cast is rethrown as a StrongTypingException
                ' naming the column; check Iscod_erpNull before reading.
                Try 
                    Return CType(Me(Me.tablecrmp_suivi_affaire.cod_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_erp' dans la table 'crmp_suivi_affaire' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                ' Assigning Nothing through this setter does not go through Setcod_erpNull;
                ' Setcod_erpNull is the explicit way to store DBNull.
                Me(Me.tablecrmp_suivi_affaire.cod_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_erpNull() As Boolean
            ' Reports whether cod_erp holds DBNull, which is the only case where the getter
            ' throws.
            Return Me.IsNull(Me.tablecrmp_suivi_affaire.cod_erpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_erpNull()
            ' Stores DBNull explicitly; afterwards Iscod_erpNull returns True and reading cod_erp
            ' throws.
            Me(Me.tablecrmp_suivi_affaire.cod_erpColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_suivi_affaireRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row is stored already cast, so handlers can use typed properties without casting.
        ''' </summary>
        Private eventRow As crmp_suivi_affaireRow
        
        ''' <summary>
        ''' Tells handlers which change happened, for example Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_suivi_affaireRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_suivi_affaireRow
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
