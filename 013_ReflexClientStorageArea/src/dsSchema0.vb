'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(), _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"), _
 Global.System.Xml.Serialization.XmlRootAttribute("dsSchema0"), _
 Global.System.ComponentModel.ToolboxItem(True), _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema")> _
Public Class dsSchema0
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Cached reference to the table named "schema" in the base Tables collection. InitClass sets
    ''' it when the set is built, and InitVars re-reads it by name after deserialization, cloning,
    ''' XML reads or a table removal. It is Nothing when no such table is present.
    ''' </summary>
    Private tableschema As schemaDataTable

    ''' <summary>
    ''' Backing field for the overridden SchemaSerializationMode property. It starts at
    ''' IncludeSchema, and InitClass assigns the same value again through the property.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        ' The handler is attached only after InitClass, so adding the schema table during
        ' construction does not reach SchemaChanged.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        ' In the binary case the tables are already restored by the base. InitVars(False) then
        ' only re-reads the tableschema field and does not rebind the table's column fields.
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' On the XML path the schema travels as a string under the "XmlSchema" key. If the key is
        ' missing, GetValue throws.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        ' With IncludeSchema, the schema is first read into a scratch DataSet. This lets the
        ' "schema" table be wrapped in schemaDataTable before the merge. Without that step, Merge
        ' would add a plain DataTable, and the cast in InitVars would throw InvalidCastException.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("schema")) Is Nothing) Then
                ' The Friend constructor copies only table-level settings and creates no columns.
                ' The columns are added to this typed table by the Merge below, because
                ' MissingSchemaAction.Add fills in what the existing table lacks.
                MyBase.Tables.Add(New schemaDataTable(ds.Tables("schema")))
            End If
            ' Set-level settings are copied from the scratch set before the merge, so the merged
            ' tables and constraints are created under the same locale, case sensitivity and
            ' namespace.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False brings across columns, constraints and any other
            ' tables from the scratch set.
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after the merge because only now do the columns exist for
            ' schemaDataTable.InitVars to bind by name.
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place, because rows need their columns to
        ' exist.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property schema() As schemaDataTable
        Get
            ' Returns the cached field rather than looking the table up, so it gives Nothing after
            ' the schema table is removed or when a deserialized schema had no such table.
            Return Me.tableschema
        End Get
    End Property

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

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies structure without rows and creates an instance of the runtime
        ' type, so the cast to dsSchema0 holds. InitVars then points the clone's field at its own
        ' table instead of a table of the source set.
        Dim cln As dsSchema0 = CType(MyBase.Clone, dsSchema0)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False stops Tables from being written as designer content, since InitClass
        ' recreates the schema table.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Same as ShouldSerializeTables, applied to the Relations collection.
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("schema")) Is Nothing) Then
                MyBase.Tables.Add(New schemaDataTable(ds.Tables("schema")))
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
            ' In other modes the XML is read into the existing structure, and InitVars then
            ' rebinds the table and column fields.
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream has to be rewound before parsing; otherwise the reader starts at the end and
        ' finds no schema.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableschema = CType(MyBase.Tables("schema"), schemaDataTable)
        If (initTable = True) Then
            If (Not (Me.tableschema) Is Nothing) Then
                Me.tableschema.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dsSchema0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsSchema0.xsd"
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableschema = New schemaDataTable
        MyBase.Tables.Add(Me.tableschema)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializeschema() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsSchema0 = New dsSchema0
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    ''' <summary>
    ''' Signature shared by the four typed row events of schemaDataTable.
    ''' </summary>
    Public Delegate Sub schemaRowChangeEventHandler(ByVal sender As Object, ByVal e As schemaRowChangeEvent)

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class schemaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        ''' <summary>
        ''' Column fields are set by InitClass for tables built here, or by InitVars when the
        ''' columns came from deserialization, a clone or a merge. They are Nothing until one of
        ''' these runs.
        ''' </summary>
        Private columnid_table As Global.System.Data.DataColumn

        Private columnnom_table As Global.System.Data.DataColumn

        Private columnlibelle As Global.System.Data.DataColumn

        Private columnkey As Global.System.Data.DataColumn

        Private columnniveau As Global.System.Data.DataColumn

        Private columnenv As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "schema"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by their string names, not by object identity.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from info, so InitVars only binds the
            ' column fields to them by name.
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nom_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_table
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property libelleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlibelle
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property keyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnkey
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property niveauColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnniveau
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnenv
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Equals Rows.Count, which also counts rows marked Deleted until AcceptChanges
                ' removes them.
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As schemaRow
            Get
                ' The cast succeeds because NewRowFromBuilder makes every row of this table a
                ' schemaRow. An index outside 0 to Count - 1 throws.
                Return CType(Me.Rows(index), schemaRow)
            End Get
        End Property

        ''' <summary>
        ''' Each typed event is raised from the matching On... override, after the base handling and
        ''' only when a handler is attached.
        ''' </summary>
        Public Event schemaRowChanging As schemaRowChangeEventHandler

        Public Event schemaRowChanged As schemaRowChangeEventHandler

        Public Event schemaRowDeleting As schemaRowChangeEventHandler

        Public Event schemaRowDeleted As schemaRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub AddschemaRow(ByVal row As schemaRow)
            ' Rows.Add enforces the table's constraints. A duplicate id_table or nom_table throws
            ' ConstraintException, and an unset column throws NoNullAllowedException.
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function AddschemaRow(ByVal id_table As Short, ByVal nom_table As String, ByVal libelle As String, ByVal key As String, ByVal niveau As String, ByVal env As Boolean) As schemaRow
            Dim rowschemaRow As schemaRow = CType(Me.NewRow, schemaRow)
            ' The array order must match the column order set in InitClass. For example,
            ' AddschemaRow(3, "a", "b", "c", "d", True) adds a row with id_table 3. A second call
            ' with id_table 3 fails at Rows.Add, and the new row stays detached.
            rowschemaRow.ItemArray = New Object() {id_table, nom_table, libelle, key, niveau, env}
            Me.Rows.Add(rowschemaRow)
            Return rowschemaRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid_table(ByVal id_table As Short) As schemaRow
            ' Searches by the primary key set by the "dsSchema0Key1" constraint. It returns
            ' Nothing when no row has that id_table.
            Return CType(Me.Rows.Find(New Object() {id_table}), schemaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clone copies structure only. InitVars binds the clone's column fields to
            ' its own columns rather than to those of the source table.
            Dim cln As schemaDataTable = CType(MyBase.Clone, schemaDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Makes base copying and cloning create a schemaDataTable instead of a plain
            ' DataTable.
            Return New schemaDataTable
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnnom_table = MyBase.Columns("nom_table")
            Me.columnlibelle = MyBase.Columns("libelle")
            Me.columnkey = MyBase.Columns("key")
            Me.columnniveau = MyBase.Columns("niveau")
            Me.columnenv = MyBase.Columns("env")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnnom_table = New Global.System.Data.DataColumn("nom_table", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_table)
            Me.columnlibelle = New Global.System.Data.DataColumn("libelle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlibelle)
            Me.columnkey = New Global.System.Data.DataColumn("key", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnkey)
            Me.columnniveau = New Global.System.Data.DataColumn("niveau", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnniveau)
            Me.columnenv = New Global.System.Data.DataColumn("env", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnenv)
            ' The final True makes id_table the table's primary key, which FindByid_table needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsSchema0Key1", New Global.System.Data.DataColumn() {Me.columnid_table}, True))
            ' nom_table must be unique across rows but is not part of the primary key.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsSchema0Key2", New Global.System.Data.DataColumn() {Me.columnnom_table}, False))
            ' Every column rejects DBNull. A row from NewschemaRow starts with all six columns
            ' empty, so each one must be set before the row is added.
            Me.columnid_table.AllowDBNull = False
            Me.columnid_table.Unique = True
            Me.columnnom_table.AllowDBNull = False
            Me.columnnom_table.Unique = True
            Me.columnlibelle.AllowDBNull = False
            Me.columnkey.AllowDBNull = False
            Me.columnniveau.AllowDBNull = False
            Me.columnenv.AllowDBNull = False
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function NewschemaRow() As schemaRow
            ' The new row is detached and is not counted in Rows until AddschemaRow or Rows.Add is
            ' called.
            Return CType(Me.NewRow, schemaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Overriding this makes NewRow return schemaRow instances, which the casts in Item,
            ' AddschemaRow and NewschemaRow depend on.
            Return New schemaRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class the typed row type, so the rows it creates are schemaRow.
            Return GetType(schemaRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handling runs first, so ordinary RowChanged handlers fire before the typed
            ' schemaRowChanged event.
            MyBase.OnRowChanged(e)
            If (Not (Me.schemaRowChangedEvent) Is Nothing) Then
                RaiseEvent schemaRowChanged(Me, New schemaRowChangeEvent(CType(e.Row, schemaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.schemaRowChangingEvent) Is Nothing) Then
                RaiseEvent schemaRowChanging(Me, New schemaRowChangeEvent(CType(e.Row, schemaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.schemaRowDeletedEvent) Is Nothing) Then
                RaiseEvent schemaRowDeleted(Me, New schemaRowChangeEvent(CType(e.Row, schemaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.schemaRowDeletingEvent) Is Nothing) Then
                RaiseEvent schemaRowDeleting(Me, New schemaRowChangeEvent(CType(e.Row, schemaRow), e.Action))
            End If
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub RemoveschemaRow(ByVal row As schemaRow)
            ' Rows.Remove deletes the row outright instead of marking it Deleted, so the removal
            ' is not kept as a pending change.
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsSchema0 = New dsSchema0
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "schemaDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class schemaRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Captured once from Me.Table when the row is built. The properties reach their columns
        ''' through it, so they depend on the table's column fields being bound.
        ''' </summary>
        Private tableschema As schemaDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableschema = CType(Me.Table, schemaDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_table() As Short
            Get
                ' Converting DBNull to Short throws InvalidCastException. Stored rows cannot hold
                ' nulls, but a detached row from NewschemaRow still does until the value is set.
                Return CType(Me(Me.tableschema.id_tableColumn), Short)
            End Get
            Set(ByVal value As Short)
                ' The assignment goes through the column indexer, so constraints are checked. On a
                ' row already in the table, setting an id_table that another row uses throws
                ' ConstraintException.
                Me(Me.tableschema.id_tableColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nom_table() As String
            Get
                ' Throws InvalidCastException while the value is DBNull, for example on a new
                ' detached row.
                Return CType(Me(Me.tableschema.nom_tableColumn), String)
            End Get
            Set(ByVal value As String)
                ' nom_table is unique, so on an added row a value that another row already holds
                ' is rejected with ConstraintException.
                Me(Me.tableschema.nom_tableColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property libelle() As String
            Get
                ' Reading before the value is set throws, because the DBNull cannot be converted
                ' to String.
                Return CType(Me(Me.tableschema.libelleColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableschema.libelleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property key() As String
            Get
                ' Same DBNull rule as the other getters, since the key column also rejects nulls
                ' only when the row is added.
                Return CType(Me(Me.tableschema.keyColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableschema.keyColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property niveau() As String
            Get
                ' Reading before the value is set throws, because the DBNull cannot be converted
                ' to String.
                Return CType(Me(Me.tableschema.niveauColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tableschema.niveauColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property env() As Boolean
            Get
                ' A row from NewschemaRow has DBNull here until env is assigned, so reading it
                ' first throws.
                Return CType(Me(Me.tableschema.envColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tableschema.envColumn) = value
            End Set
        End Property
    End Class

    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class schemaRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As schemaRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As schemaRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As schemaRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
