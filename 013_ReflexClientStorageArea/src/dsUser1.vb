' Holds user records in memory as a typed DataSet with one table, crmp_user, whose eight columns
' are read and written through typed row properties instead of name lookups. dsUser1 builds that
' table on construction and rebuilds it on deserialization, cloning and XML reads. After each of
' these it calls InitVars, so its cached table field and the table's cached column fields point at
' the objects now in the Tables and Columns collections. crmp_userDataTable handles row creation,
' lookup by id_user and typed row events, and crmp_userRow reads fields through the table's cached
' columns. crmp_userRowChangeEvent carries the affected row and action to handlers, so any path
' that replaces tables or columns must end with InitVars.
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
 Global.System.Xml.Serialization.XmlRootAttribute("dsUser1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsUser1
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the crmp_user table. InitClass sets it for new instances and InitVars
    ''' sets it after deserialization, cloning or XML reads. It is Nothing when no table of that
    ''' name is present.
    ''' </summary>
    Private tablecrmp_user As crmp_userDataTable

    ''' <summary>
    ''' Backing field for SchemaSerializationMode. It starts at IncludeSchema, so serialized output
    ''' carries its own XSD unless a caller switches the mode.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    ''' <summary>
    ''' Builds a fresh instance with the crmp_user table and its columns. InitClass runs inside
    ''' BeginInit/EndInit so the schema is set up as one initialization. The change handlers are
    ''' attached afterwards and are not involved in that setup.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' One handler serves both collections. It only reacts to removals (see SchemaChanged),
        ' which keeps tablecrmp_user from pointing at a table that has left the dataset.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' Deserialization constructor. Passing False to the base means the base does not build the
    ''' schema. Each branch below restores the schema, then the cached fields, then the data.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In binary format the table arrives as a crmp_userDataTable whose own serialization
        ' constructor already calls InitVars. InitVars(False) therefore only re-reads the
        ' dataset's table field.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' In XML format the schema travels as a string stored under the "XmlSchema" key and must
        ' be applied before any row data.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema the XSD is first loaded into a plain DataSet. A typed table shell is
        ' created from it, and Merge with MissingSchemaAction.Add brings in the columns and
        ' constraints. InitVars then binds the cached fields to them.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the XSD has no crmp_user table, no typed table is added and tablecrmp_user stays
            ' Nothing after InitVars.
            If (Not (ds.Tables("crmp_user")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_userDataTable(ds.Tables("crmp_user")))
            End If
            ' These dataset-level settings are copied one by one because Merge transfers tables,
            ' columns and rows but not the dataset's own name, prefix, namespace, locale or case
            ' rules.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            ' Otherwise the schema text is read straight into this instance.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Rows are restored from info only now, because they need the columns built above.
        Me.GetSerializationData(info, context)
        ' Handlers are attached only after schema and data are restored, the same order as in the
        ' parameterless constructor.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    ''' <summary>
    ''' Typed access to the single table. It returns the cached field, so it reflects the last
    ''' InitVars call and is Nothing if the table is absent. Browsable(False) hides it from property
    ''' grids.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property crmp_user() As crmp_userDataTable
        Get
            Return Me.tablecrmp_user
        End Get
    End Property

    ''' <summary>
    ''' The override keeps the mode in its own field. Clone copies it to the new instance, and
    ''' InitClass sets it to IncludeSchema.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    ''' <summary>
    ''' Shadows the base collection only to hide it from designer serialization. It returns the same
    ''' collection object.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    ''' <summary>
    ''' Same as Tables: the base Relations collection, hidden from designer serialization.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    ''' <summary>
    ''' Base DataSet hook for building the derived schema. It runs the same InitClass sequence as
    ''' the parameterless constructor but attaches no change handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    ''' <summary>
    ''' The base Clone fills a new dsUser1 with copies of the tables. The clone's cached fields must
    ''' be re-bound with InitVars, or they would not point at its own table and columns.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsUser1 = CType(MyBase.Clone, dsUser1)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    ''' <summary>
    ''' Returning False keeps designers from writing the Tables collection into code, because
    ''' InitClass already creates the table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Same reasoning for Relations. The schema defines none beyond what InitClass sets up.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' XML read path used when the dataset is read through XmlSerializer. With IncludeSchema, Reset
    ''' clears the current tables first. Schema and data are then read into a plain DataSet and
    ''' merged in, as in the deserialization constructor. Otherwise ReadXml reads into this
    ''' instance. Either way, InitVars re-binds the cached fields afterwards.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            ' A document without a crmp_user table adds nothing here. After InitVars the crmp_user
            ' property then returns Nothing.
            If (Not (ds.Tables("crmp_user")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_userDataTable(ds.Tables("crmp_user")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Produces this instance's XSD as an XmlSchema object. It writes the schema into memory,
    ''' rewinds, and parses it back. Without the Position = 0 step, XmlSchema.Read would start at
    ''' the end of the stream and find no content.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    ''' <summary>
    ''' Default overload. It also refreshes the table's cached column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    ''' <summary>
    ''' Re-reads the table by name from the base collection. If the table is missing the field
    ''' becomes Nothing and the column refresh is skipped. If a table with that name exists but is
    ''' not a crmp_userDataTable, CType throws InvalidCastException. Pass False only when the
    ''' table's columns are already bound.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmp_user = CType(MyBase.Tables("crmp_user"), crmp_userDataTable)
        If (initTable = True) Then
            If (Not (Me.tablecrmp_user) Is Nothing) Then
                Me.tablecrmp_user.InitVars()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the dataset identity and adds the one typed table. EnforceConstraints is True, so the
    ''' unique key on id_user is checked whenever rows are added or changed.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dsUser1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsUser1.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_user = New crmp_userDataTable()
        MyBase.Tables.Add(Me.tablecrmp_user)
    End Sub

    ''' <summary>
    ''' Returning False keeps designers from persisting the crmp_user property, because the table is
    ''' created in InitClass.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializecrmp_user() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Only removals trigger a refresh, because every path that adds tables calls InitVars itself.
    ''' For example, removing crmp_user from Tables runs InitVars, which sets tablecrmp_user to
    ''' Nothing and keeps it from pointing at a table outside the dataset.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    ''' <summary>
    ''' Schema provider named by the XmlSchemaProvider attribute on the class. It adds a fresh
    ''' instance's full XSD to xs. It returns a complex type holding a single xs:any limited to the
    ''' dataset's namespace, so the element's content is described by the schema just added.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsUser1 = New dsUser1()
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
    ''' Handler signature shared by the four typed row events of crmp_userDataTable.
    ''' </summary>
    Public Delegate Sub crmp_userRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_userRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class crmp_userDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields are cached so that row accessors do not look columns up by name on every
        ''' call. InitClass fills them for new tables, and InitVars fills them after deserialization
        ''' or cloning.
        ''' </summary>
        Private columnid_user As Global.System.Data.DataColumn

        Private columnlogin As Global.System.Data.DataColumn

        Private columnnom As Global.System.Data.DataColumn

        Private columnprenom As Global.System.Data.DataColumn

        Private columnnom_prenom_user As Global.System.Data.DataColumn

        Private columnemail As Global.System.Data.DataColumn

        Private columnactif As Global.System.Data.DataColumn

        Private columnid_env As Global.System.Data.DataColumn

        ''' <summary>
        ''' TableName is set before InitClass, so the columns and the dsUser1Key1 constraint are
        ''' created on a table that already has its final name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "crmp_user"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        ''' <summary>
        ''' Builds a shell from a schema-only table, without columns or rows; dsUser1's Merge
        ''' supplies those. CaseSensitive, Locale and Namespace are copied only when they differ
        ''' from the owning DataSet, so matching values keep following the dataset. The locales are
        ''' compared by name, for example "fr-FR" against "en-US". table.DataSet must not be
        ''' Nothing.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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
        ''' The base restores columns and rows from info. InitVars then binds the cached column
        ''' fields to the restored columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property loginColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlogin
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property prenomColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprenom
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nom_prenom_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_prenom_user
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property actifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnactif
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property

        ''' <summary>
        ''' Same as Rows.Count, which also counts rows marked Deleted until changes are accepted.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        ''' <summary>
        ''' Casts the row at the given position. An index outside 0 to Count - 1 fails in the Rows
        ''' lookup.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_userRow
            Get
                Return CType(Me.Rows(index), crmp_userRow)
            End Get
        End Property

        ''' <summary>
        ''' The four typed events are raised from the On* overrides below, after the matching base
        ''' events.
        ''' </summary>
        Public Event crmp_userRowChanging As crmp_userRowChangeEventHandler

        Public Event crmp_userRowChanged As crmp_userRowChangeEventHandler

        Public Event crmp_userRowDeleting As crmp_userRowChangeEventHandler

        Public Event crmp_userRowDeleted As crmp_userRowChangeEventHandler

        ''' <summary>
        ''' The row should come from Newcrmp_userRow. Adding a row whose id_user is already present
        ''' fails on the dsUser1Key1 constraint and the row is not added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addcrmp_userRow(ByVal row As crmp_userRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Values are placed by position, so the array order must match the column order in
        ''' InitClass. For example, Addcrmp_userRow(5, "a", "b", "c", "b c", "", True, 2) gives
        ''' id_user 5, login "a" and id_env 2. A second call with id_user 5 throws
        ''' ConstraintException at Rows.Add.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addcrmp_userRow( _
                    ByVal id_user As Short, _
                    ByVal login As String, _
                    ByVal nom As String, _
                    ByVal prenom As String, _
                    ByVal nom_prenom_user As String, _
                    ByVal email As String, _
                    ByVal actif As Boolean, _
                    ByVal id_env As Short) As crmp_userRow
            Dim rowcrmp_userRow As crmp_userRow = CType(Me.NewRow, crmp_userRow)
            Dim columnValuesArray() As Object = New Object() {id_user, login, nom, prenom, nom_prenom_user, email, actif, id_env}
            rowcrmp_userRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_userRow)
            Return rowcrmp_userRow
        End Function

        ''' <summary>
        ''' Uses the primary key that the dsUser1Key1 constraint sets up on id_user. It returns
        ''' Nothing when no row has that id.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid_user(ByVal id_user As Short) As crmp_userRow
            Return CType(Me.Rows.Find(New Object() {id_user}), crmp_userRow)
        End Function

        ''' <summary>
        ''' Yields rows from the Rows collection typed as Object, so For Each callers cast each item
        ''' to crmp_userRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        ''' <summary>
        ''' The base clone has its own copied columns. InitVars re-binds the cached fields to those
        ''' copies, so the clone does not keep the original table's columns.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_userDataTable = CType(MyBase.Clone, crmp_userDataTable)
            cln.InitVars()
            Return cln
        End Function

        ''' <summary>
        ''' The base table calls this when it needs a new instance of the same kind, for example in
        ''' Clone, so copies stay crmp_userDataTable.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_userDataTable()
        End Function

        ''' <summary>
        ''' Looks each column up by name. A column missing from the table leaves its field Nothing,
        ''' and the matching row property then fails when used.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnid_user = MyBase.Columns("id_user")
            Me.columnlogin = MyBase.Columns("login")
            Me.columnnom = MyBase.Columns("nom")
            Me.columnprenom = MyBase.Columns("prenom")
            Me.columnnom_prenom_user = MyBase.Columns("nom_prenom_user")
            Me.columnemail = MyBase.Columns("email")
            Me.columnactif = MyBase.Columns("actif")
            Me.columnid_env = MyBase.Columns("id_env")
        End Sub

        ''' <summary>
        ''' Defines the columns in the same order as the value array in Addcrmp_userRow. Types are
        ''' Short for both ids, Boolean for actif and String for the rest.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnid_user = New Global.System.Data.DataColumn("id_user", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user)
            Me.columnlogin = New Global.System.Data.DataColumn("login", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlogin)
            Me.columnnom = New Global.System.Data.DataColumn("nom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom)
            Me.columnprenom = New Global.System.Data.DataColumn("prenom", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprenom)
            Me.columnnom_prenom_user = New Global.System.Data.DataColumn("nom_prenom_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_user)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnactif = New Global.System.Data.DataColumn("actif", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnactif)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            ' The constraint is flagged as primary key, which makes id_user the key that Rows.Find
            ' and FindByid_user rely on. With AllowDBNull False and Unique True, each row must
            ' carry a distinct, non-null id_user.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsUser1Key1", New Global.System.Data.DataColumn() {Me.columnid_user}, True))
            Me.columnid_user.AllowDBNull = False
            Me.columnid_user.Unique = True
            ' String columns default to "", so on a new row their properties return "" instead of
            ' throwing. actif and id_env get no default and stay DBNull until assigned, so their
            ' getters throw StrongTypingException until then.
            Me.columnlogin.DefaultValue = CType("", String)
            Me.columnnom.DefaultValue = CType("", String)
            Me.columnprenom.DefaultValue = CType("", String)
            Me.columnnom_prenom_user.DefaultValue = CType("", String)
            Me.columnemail.DefaultValue = CType("", String)
        End Sub

        ''' <summary>
        ''' The row is detached, with defaults applied, until it is passed to Addcrmp_userRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newcrmp_userRow() As crmp_userRow
            Return CType(Me.NewRow, crmp_userRow)
        End Function

        ''' <summary>
        ''' This override makes NewRow produce crmp_userRow instances, which the casts in Item, Find
        ''' and the event overrides depend on.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_userRow(builder)
        End Function

        ''' <summary>
        ''' Reports the typed row class to the base table for places that need the row type.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_userRow)
        End Function

        ''' <summary>
        ''' The base handlers run first, then typed subscribers receive the same row and action. The
        ''' backing event field is checked first so the argument object is only created when someone
        ''' is listening.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_userRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_userRowChanged(Me, New crmp_userRowChangeEvent(CType(e.Row, crmp_userRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a change is committed. The base handlers run first, then typed subscribers
        ''' get the same row and proposed action.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_userRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_userRowChanging(Me, New crmp_userRowChangeEvent(CType(e.Row, crmp_userRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised after a row has been deleted. It follows the same base-first, listener-checked
        ''' pattern as OnRowChanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_userRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_userRowDeleted(Me, New crmp_userRowChangeEvent(CType(e.Row, crmp_userRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Raised before a deletion, after the base handlers, and only when a typed subscriber
        ''' exists.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_userRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_userRowDeleting(Me, New crmp_userRowChangeEvent(CType(e.Row, crmp_userRow), e.Action))
            End If
        End Sub

        ''' <summary>
        ''' Rows.Remove takes the row out of the collection at once instead of marking it Deleted,
        ''' so no Deleted row remains for change tracking.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removecrmp_userRow(ByVal row As crmp_userRow)
            Me.Rows.Remove(row)
        End Sub

        ''' <summary>
        ''' Schema provider for the table type. It adds the dataset's XSD to xs and describes the
        ''' table as any number of XML Schema elements, with Decimal.MaxValue standing for
        ''' unbounded, followed by one required diffgram element. Both are processed laxly. The
        ''' fixed attributes namespace and tableTypeName identify the owning dataset namespace and
        ''' the typed table class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsUser1 = New dsUser1()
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
            attribute2.FixedValue = "crmp_userDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmp_userRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Owning table, cast once when the row is built. Every accessor goes through its cached
        ''' column fields, so those must be bound before rows are read.
        ''' </summary>
        Private tablecrmp_user As crmp_userDataTable

        ''' <summary>
        ''' Reached only through the table's NewRowFromBuilder, so Me.Table is always a
        ''' crmp_userDataTable here.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_user = CType(Me.Table, crmp_userDataTable)
        End Sub

        ''' <summary>
        ''' No DBNull handling here because the column disallows nulls. On a new row where id_user
        ''' has not been set yet, the cast throws InvalidCastException directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_user() As Short
            Get
                Return CType(Me(Me.tablecrmp_user.id_userColumn), Short)
            End Get
            Set(ByVal value As Short)
                Me(Me.tablecrmp_user.id_userColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' A DBNull value makes the cast throw InvalidCastException. The getter wraps it in
        ''' StrongTypingException with a message saying the column is DBNull. Call IsloginNull first
        ''' to avoid it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property login() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.loginColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'login' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmp_user.loginColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same DBNull-to-StrongTypingException handling as login. Check with IsnomNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nom() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.nomColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmp_user.nomColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as login. Check with IsprenomNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property prenom() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.prenomColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'prenom' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmp_user.prenomColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as login. Check with Isnom_prenom_userNull before reading.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nom_prenom_user() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.nom_prenom_userColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nom_prenom_user' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmp_user.nom_prenom_userColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Same pattern as login. Check with IsemailNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property email() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.emailColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmp_user.emailColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' actif has no default, so on a freshly created row this getter throws
        ''' StrongTypingException until a value is assigned.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property actif() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.actifColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'actif' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmp_user.actifColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Like actif, id_env has no default and throws StrongTypingException while it is DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_env() As Short
            Get
                Try
                    Return CType(Me(Me.tablecrmp_user.id_envColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_env' dans la table 'crmp_user' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tablecrmp_user.id_envColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' True only for DBNull, for example after SetloginNull. The default "" is not null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsloginNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.loginColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull. After this, reading login throws StrongTypingException until a value is
        ''' assigned again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetloginNull()
            Me(Me.tablecrmp_user.loginColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Null test for nom. The default "" counts as not null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsnomNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.nomColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in nom, so the nom getter throws until it is set again.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetnomNull()
            Me(Me.tablecrmp_user.nomColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsprenomNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.prenomColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetprenomNull()
            Me(Me.tablecrmp_user.prenomColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isnom_prenom_userNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.nom_prenom_userColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setnom_prenom_userNull()
            Me(Me.tablecrmp_user.nom_prenom_userColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.emailColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetemailNull()
            Me(Me.tablecrmp_user.emailColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True for a new row until actif is assigned, because the column has no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsactifNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.actifColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in actif.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetactifNull()
            Me(Me.tablecrmp_user.actifColumn) = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' True on new rows until id_env is set, because the column has no default.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_envNull() As Boolean
            Return Me.IsNull(Me.tablecrmp_user.id_envColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in id_env.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_envNull()
            Me(Me.tablecrmp_user.id_envColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmp_userRowChangeEvent
        Inherits Global.System.EventArgs

        ''' <summary>
        ''' The row whose change raised the event. It is the table's own row object, passed in by
        ''' the table's On* overrides.
        ''' </summary>
        Private eventRow As crmp_userRow

        ''' <summary>
        ''' The DataRowAction taken from the base change arguments, such as Add, Change or Delete.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction

        ''' <summary>
        ''' Stores the row reference and action unchanged. The table's On* overrides build one of
        ''' these per raised event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As crmp_userRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        ''' <summary>
        ''' The row that changed, the same object held in the table's Rows collection.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As crmp_userRow
            Get
                Return Me.eventRow
            End Get
        End Property

        ''' <summary>
        ''' What happened to the row, as reported by the base table event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
