Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsGroupe1"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsGroupe1
    Inherits System.Data.DataSet
    
    Private tablecrmd_groupe As crmd_groupeDataTable

    Private tablecrmd_societe As crmd_societeDataTable

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property crmd_groupe() As crmd_groupeDataTable
        Get
            Return Me.tablecrmd_groupe
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.Browsable(false), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property crmd_societe() As crmd_societeDataTable
        Get
            Return Me.tablecrmd_societe
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.BrowsableAttribute(true), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsGroupe1 = CType(MyBase.Clone, dsGroupe1)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_groupe = CType(MyBase.Tables("crmd_groupe"), crmd_groupeDataTable)
        If (initTable = True) Then
            If (Not (Me.tablecrmd_groupe) Is Nothing) Then
                Me.tablecrmd_groupe.InitVars()
            End If
        End If
        Me.tablecrmd_societe = CType(MyBase.Tables("crmd_societe"), crmd_societeDataTable)
        If (initTable = True) Then
            If (Not (Me.tablecrmd_societe) Is Nothing) Then
                Me.tablecrmd_societe.InitVars()
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dsGroupe1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsGroupe1.xsd"
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_groupe = New crmd_groupeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_groupe)
        Me.tablecrmd_societe = New crmd_societeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_societe)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializecrmd_groupe() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializecrmd_societe() As Boolean
        Return False
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsGroupe1 = New dsGroupe1()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
            Try
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub crmd_groupeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_groupeRowChangeEvent)

    Public Delegate Sub crmd_societeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_societeRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_groupeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private columnid_groupe As System.Data.DataColumn

        Private columnrang As System.Data.DataColumn

        Private columnfavori As System.Data.DataColumn

        Private columnrecent As System.Data.DataColumn

        Private columndate_consultation As System.Data.DataColumn

        Private columnsoundex As System.Data.DataColumn

        Private columnlib_groupe As System.Data.DataColumn

        Private columnlib_nationalite As System.Data.DataColumn

        Private columnnb_sites As System.Data.DataColumn

        Private columnnb_salaries As System.Data.DataColumn

        Private columnannule As System.Data.DataColumn

        Private columnfiltre_equipe As System.Data.DataColumn

        Private columnfiltre_mes As System.Data.DataColumn

        Private columnfiltre_visible As System.Data.DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "crmd_groupe"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As System.Data.DataTable)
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

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_groupeColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property rangColumn() As System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property favoriColumn() As System.Data.DataColumn
            Get
                Return Me.columnfavori
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property recentColumn() As System.Data.DataColumn
            Get
                Return Me.columnrecent
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_consultationColumn() As System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property soundexColumn() As System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_groupeColumn() As System.Data.DataColumn
            Get
                Return Me.columnlib_groupe
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_nationaliteColumn() As System.Data.DataColumn
            Get
                Return Me.columnlib_nationalite
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nb_sitesColumn() As System.Data.DataColumn
            Get
                Return Me.columnnb_sites
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property nb_salariesColumn() As System.Data.DataColumn
            Get
                Return Me.columnnb_salaries
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property annuleColumn() As System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_equipeColumn() As System.Data.DataColumn
            Get
                Return Me.columnfiltre_equipe
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_mesColumn() As System.Data.DataColumn
            Get
                Return Me.columnfiltre_mes
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_visibleColumn() As System.Data.DataColumn
            Get
                Return Me.columnfiltre_visible
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(false)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_groupeRow
            Get
                Return CType(Me.Rows(index), crmd_groupeRow)
            End Get
        End Property

        Public Event crmd_groupeRowChanging As crmd_groupeRowChangeEventHandler

        Public Event crmd_groupeRowChanged As crmd_groupeRowChangeEventHandler

        Public Event crmd_groupeRowDeleting As crmd_groupeRowChangeEventHandler

        Public Event crmd_groupeRowDeleted As crmd_groupeRowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addcrmd_groupeRow(ByVal row As crmd_groupeRow)
            Me.Rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addcrmd_groupeRow(ByVal id_groupe As Integer, ByVal rang As Integer, ByVal favori As Boolean, ByVal recent As Boolean, ByVal date_consultation As Date, ByVal soundex As String, ByVal lib_groupe As String, ByVal lib_nationalite As String, ByVal nb_sites As Integer, ByVal nb_salaries As Integer, ByVal annule As Boolean, ByVal filtre_equipe As Boolean, ByVal filtre_mes As Boolean, ByVal filtre_visible As Boolean) As crmd_groupeRow
            Dim rowcrmd_groupeRow As crmd_groupeRow = CType(Me.NewRow, crmd_groupeRow)
            Dim columnValuesArray() As Object = New Object() {id_groupe, rang, favori, recent, date_consultation, soundex, lib_groupe, lib_nationalite, nb_sites, nb_salaries, annule, filtre_equipe, filtre_mes, filtre_visible}
            rowcrmd_groupeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_groupeRow)
            Return rowcrmd_groupeRow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid_groupe(ByVal id_groupe As Integer) As crmd_groupeRow
            Return CType(Me.Rows.Find(New Object() {id_groupe}), crmd_groupeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As crmd_groupeDataTable = CType(MyBase.Clone, crmd_groupeDataTable)
            cln.InitVars()
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New crmd_groupeDataTable()
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnfavori = MyBase.Columns("favori")
            Me.columnrecent = MyBase.Columns("recent")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnlib_groupe = MyBase.Columns("lib_groupe")
            Me.columnlib_nationalite = MyBase.Columns("lib_nationalite")
            Me.columnnb_sites = MyBase.Columns("nb_sites")
            Me.columnnb_salaries = MyBase.Columns("nb_salaries")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnfiltre_visible = MyBase.Columns("filtre_visible")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnid_groupe = New System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnrang = New System.Data.DataColumn("rang", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnfavori = New System.Data.DataColumn("favori", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfavori)
            Me.columnrecent = New System.Data.DataColumn("recent", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecent)
            Me.columndate_consultation = New System.Data.DataColumn("date_consultation", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_consultation)
            Me.columnsoundex = New System.Data.DataColumn("soundex", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnlib_groupe = New System.Data.DataColumn("lib_groupe", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_groupe)
            Me.columnlib_nationalite = New System.Data.DataColumn("lib_nationalite", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_nationalite)
            Me.columnnb_sites = New System.Data.DataColumn("nb_sites", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_sites)
            Me.columnnb_salaries = New System.Data.DataColumn("nb_salaries", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_salaries)
            Me.columnannule = New System.Data.DataColumn("annule", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnfiltre_equipe = New System.Data.DataColumn("filtre_equipe", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_equipe)
            Me.columnfiltre_mes = New System.Data.DataColumn("filtre_mes", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_mes)
            Me.columnfiltre_visible = New System.Data.DataColumn("filtre_visible", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_visible)
            Me.Constraints.Add(New System.Data.UniqueConstraint("dsGroupe1Key1", New System.Data.DataColumn() {Me.columnid_groupe}, true))
            Me.columnid_groupe.AllowDBNull = false
            Me.columnid_groupe.Unique = true
            Me.columnrang.DefaultValue = CType(0,Integer)
            Me.columnfavori.DefaultValue = CType(false,Boolean)
            Me.columnrecent.DefaultValue = CType(false,Boolean)
            Me.columnsoundex.DefaultValue = CType("",String)
            Me.columnlib_groupe.AllowDBNull = false
            Me.columnlib_nationalite.DefaultValue = CType("",String)
            Me.columnannule.AllowDBNull = false
            Me.columnfiltre_equipe.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_mes.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_visible.DefaultValue = CType(false,Boolean)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newcrmd_groupeRow() As crmd_groupeRow
            Return CType(Me.NewRow, crmd_groupeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New crmd_groupeRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(crmd_groupeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_groupeRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_groupeRowChanged(Me, New crmd_groupeRowChangeEvent(CType(e.Row, crmd_groupeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_groupeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_groupeRowChanging(Me, New crmd_groupeRowChangeEvent(CType(e.Row, crmd_groupeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_groupeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_groupeRowDeleted(Me, New crmd_groupeRowChangeEvent(CType(e.Row, crmd_groupeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_groupeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_groupeRowDeleting(Me, New crmd_groupeRowChangeEvent(CType(e.Row, crmd_groupeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removecrmd_groupeRow(ByVal row As crmd_groupeRow)
            Me.Rows.Remove(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsGroupe1 = New dsGroupe1()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_groupeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_societeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable

        Private columnid_societe As System.Data.DataColumn

        Private columnid_groupe As System.Data.DataColumn

        Private columnid_commercial As System.Data.DataColumn

        Private columnid_commercial_2 As System.Data.DataColumn

        Private columnid_commercial_3 As System.Data.DataColumn

        Private columnid_suivi_affaire As System.Data.DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "crmd_societe"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As System.Data.DataTable)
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

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_societeColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_groupeColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercialColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercial_2Column() As System.Data.DataColumn
            Get
                Return Me.columnid_commercial_2
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercial_3Column() As System.Data.DataColumn
            Get
                Return Me.columnid_commercial_3
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_suivi_affaireColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         System.ComponentModel.Browsable(false)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_societeRow
            Get
                Return CType(Me.Rows(index), crmd_societeRow)
            End Get
        End Property

        Public Event crmd_societeRowChanging As crmd_societeRowChangeEventHandler

        Public Event crmd_societeRowChanged As crmd_societeRowChangeEventHandler

        Public Event crmd_societeRowDeleting As crmd_societeRowChangeEventHandler

        Public Event crmd_societeRowDeleted As crmd_societeRowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addcrmd_societeRow(ByVal row As crmd_societeRow)
            Me.Rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addcrmd_societeRow(ByVal id_societe As Integer, ByVal id_groupe As Integer, ByVal id_commercial As Integer, ByVal id_commercial_2 As Integer, ByVal id_commercial_3 As Integer, ByVal id_suivi_affaire As Integer) As crmd_societeRow
            Dim rowcrmd_societeRow As crmd_societeRow = CType(Me.NewRow, crmd_societeRow)
            Dim columnValuesArray() As Object = New Object() {id_societe, id_groupe, id_commercial, id_commercial_2, id_commercial_3, id_suivi_affaire}
            rowcrmd_societeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_societeRow)
            Return rowcrmd_societeRow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid_societe(ByVal id_societe As Integer) As crmd_societeRow
            Return CType(Me.Rows.Find(New Object() {id_societe}), crmd_societeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As crmd_societeDataTable = CType(MyBase.Clone, crmd_societeDataTable)
            cln.InitVars()
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New crmd_societeDataTable()
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnid_commercial_2 = MyBase.Columns("id_commercial_2")
            Me.columnid_commercial_3 = MyBase.Columns("id_commercial_3")
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnid_societe = New System.Data.DataColumn("id_societe", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_groupe = New System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnid_commercial = New System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnid_commercial_2 = New System.Data.DataColumn("id_commercial_2", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2)
            Me.columnid_commercial_3 = New System.Data.DataColumn("id_commercial_3", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3)
            Me.columnid_suivi_affaire = New System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.Constraints.Add(New System.Data.UniqueConstraint("dsSociete1Key1", New System.Data.DataColumn() {Me.columnid_societe}, true))
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_societe.Unique = true
            Me.columnid_groupe.DefaultValue = CType(0,Integer)
            Me.columnid_commercial.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_2.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_3.DefaultValue = CType(0,Integer)
            Me.columnid_suivi_affaire.DefaultValue = CType(0,Integer)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newcrmd_societeRow() As crmd_societeRow
            Return CType(Me.NewRow, crmd_societeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New crmd_societeRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(crmd_societeRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_societeRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowChanged(Me, New crmd_societeRowChangeEvent(CType(e.Row, crmd_societeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_societeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowChanging(Me, New crmd_societeRowChangeEvent(CType(e.Row, crmd_societeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_societeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowDeleted(Me, New crmd_societeRowChangeEvent(CType(e.Row, crmd_societeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_societeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_societeRowDeleting(Me, New crmd_societeRowChangeEvent(CType(e.Row, crmd_societeRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removecrmd_societeRow(ByVal row As crmd_societeRow)
            Me.Rows.Remove(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsGroupe1 = New dsGroupe1()
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_societeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current, System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_groupeRow
        Inherits System.Data.DataRow

        Private tablecrmd_groupe As crmd_groupeDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_groupe = CType(Me.Table, crmd_groupeDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_groupe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_groupe.id_groupeColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_groupe.id_groupeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property rang() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.rangColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_groupe.rangColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property favori() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.favoriColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'favori' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.favoriColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property recent() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.recentColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'recent' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.recentColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_consultation() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.date_consultationColumn), Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmd_groupe' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_groupe.date_consultationColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property soundex() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.soundexColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_groupe.soundexColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_groupe() As String
            Get
                Return CType(Me(Me.tablecrmd_groupe.lib_groupeColumn), String)
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_groupe.lib_groupeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_nationalite() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.lib_nationaliteColumn), String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'lib_nationalite' dans la table 'crmd_groupe' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_groupe.lib_nationaliteColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nb_sites() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.nb_sitesColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'nb_sites' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_groupe.nb_sitesColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property nb_salaries() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.nb_salariesColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'nb_salaries' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_groupe.nb_salariesColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_groupe.annuleColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.annuleColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_equipe() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.filtre_equipeColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.filtre_equipeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_mes() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.filtre_mesColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_groupe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.filtre_mesColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_visible() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_groupe.filtre_visibleColumn), Boolean)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'filtre_visible' dans la table 'crmd_groupe' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_groupe.filtre_visibleColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.rangColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetrangNull()
            Me(Me.tablecrmd_groupe.rangColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsfavoriNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.favoriColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetfavoriNull()
            Me(Me.tablecrmd_groupe.favoriColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsrecentNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.recentColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetrecentNull()
            Me(Me.tablecrmd_groupe.recentColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_consultationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.date_consultationColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_consultationNull()
            Me(Me.tablecrmd_groupe.date_consultationColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IssoundexNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.soundexColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetsoundexNull()
            Me(Me.tablecrmd_groupe.soundexColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_nationaliteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.lib_nationaliteColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_nationaliteNull()
            Me(Me.tablecrmd_groupe.lib_nationaliteColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isnb_sitesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.nb_sitesColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setnb_sitesNull()
            Me(Me.tablecrmd_groupe.nb_sitesColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isnb_salariesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.nb_salariesColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setnb_salariesNull()
            Me(Me.tablecrmd_groupe.nb_salariesColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_equipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.filtre_equipeColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_equipeNull()
            Me(Me.tablecrmd_groupe.filtre_equipeColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.filtre_mesColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_mesNull()
            Me(Me.tablecrmd_groupe.filtre_mesColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_visibleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_groupe.filtre_visibleColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_visibleNull()
            Me(Me.tablecrmd_groupe.filtre_visibleColumn) = System.Convert.DBNull
        End Sub

        Public Function getSocieteOfGroupe() As dsGroupe1.crmd_societeRow()
            Try
                Dim res() As dsGroupe1.crmd_societeRow
                res = CType(tablecrmd_groupe.DataSet, dsGroupe1).crmd_societe.Select("id_groupe = " & id_groupe.ToString)
                Return res
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_societeRow
        Inherits System.Data.DataRow

        Private tablecrmd_societe As crmd_societeDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_societe = CType(Me.Table, crmd_societeDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_societeColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_societeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_groupe() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_societe.id_groupeColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_groupeColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_societe.id_commercialColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_commercialColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial_2() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_societe.id_commercial_2Column), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_2' dans la table 'crmd_societe' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_commercial_2Column) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial_3() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_societe.id_commercial_3Column), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_3' dans la table 'crmd_societe' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_commercial_3Column) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_suivi_affaire() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_societe.id_suivi_affaireColumn), Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'id_suivi_affaire' dans la table 'crmd_societe' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_groupeColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_groupeNull()
            Me(Me.tablecrmd_societe.id_groupeColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercialColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercialNull()
            Me(Me.tablecrmd_societe.id_commercialColumn) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercial_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercial_2Column)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercial_2Null()
            Me(Me.tablecrmd_societe.id_commercial_2Column) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercial_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_commercial_3Column)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercial_3Null()
            Me(Me.tablecrmd_societe.id_commercial_3Column) = System.Convert.DBNull
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_suivi_affaireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.id_suivi_affaireColumn)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_suivi_affaireNull()
            Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_groupeRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As crmd_groupeRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As crmd_groupeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As crmd_groupeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_societeRowChangeEvent
        Inherits System.EventArgs

        Private eventRow As crmd_societeRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As crmd_societeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As crmd_societeRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
