'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsMemo1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsMemo1
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_memo As crmd_memoDataTable
    
    Private tablecrmd_doc_header As crmd_doc_headerDataTable
    
    Private relationcrmd_memo_crmd_doc_header As Global.System.Data.DataRelation
    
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
        Me.InitExpressions
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_memo")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_memoDataTable(ds.Tables("crmd_memo")))
            End If
            If (Not (ds.Tables("crmd_doc_header")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_doc_headerDataTable(ds.Tables("crmd_doc_header")))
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
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            Me.InitExpressions
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_memo() As crmd_memoDataTable
        Get
            Return Me.tablecrmd_memo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_doc_header() As crmd_doc_headerDataTable
        Get
            Return Me.tablecrmd_doc_header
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
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsMemo1 = CType(MyBase.Clone,dsMemo1)
        cln.InitVars
        cln.InitExpressions
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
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
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_memo")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_memoDataTable(ds.Tables("crmd_memo")))
            End If
            If (Not (ds.Tables("crmd_doc_header")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_doc_headerDataTable(ds.Tables("crmd_doc_header")))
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
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_memo = CType(MyBase.Tables("crmd_memo"),crmd_memoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_memo) Is Nothing) Then
                Me.tablecrmd_memo.InitVars
            End If
        End If
        Me.tablecrmd_doc_header = CType(MyBase.Tables("crmd_doc_header"),crmd_doc_headerDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_doc_header) Is Nothing) Then
                Me.tablecrmd_doc_header.InitVars
            End If
        End If
        Me.relationcrmd_memo_crmd_doc_header = Me.Relations("crmd_memo_crmd_doc_header")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsMemo1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsMemo1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_memo = New crmd_memoDataTable(false)
        MyBase.Tables.Add(Me.tablecrmd_memo)
        Me.tablecrmd_doc_header = New crmd_doc_headerDataTable()
        MyBase.Tables.Add(Me.tablecrmd_doc_header)
        Me.relationcrmd_memo_crmd_doc_header = New Global.System.Data.DataRelation("crmd_memo_crmd_doc_header", New Global.System.Data.DataColumn() {Me.tablecrmd_memo.id_memoColumn}, New Global.System.Data.DataColumn() {Me.tablecrmd_doc_header.id_memoColumn}, false)
        Me.Relations.Add(Me.relationcrmd_memo_crmd_doc_header)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_memo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_doc_header() As Boolean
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
        Dim ds As dsMemo1 = New dsMemo1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitExpressions()
        Me.crmd_memo.nb_docColumn.Expression = "count(child.id_doc)"
    End Sub
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crmd_memoRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_memoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crmd_doc_headerRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_doc_headerRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_memoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_memo As Global.System.Data.DataColumn
        
        Private columnid_categorie_memo As Global.System.Data.DataColumn
        
        Private columnlib_categorie_memo As Global.System.Data.DataColumn
        
        Private columncode_couleur As Global.System.Data.DataColumn
        
        Private columnpremiere_ligne As Global.System.Data.DataColumn
        
        Private columnmemo As Global.System.Data.DataColumn
        
        Private columndate_creation As Global.System.Data.DataColumn
        
        Private columnid_user_creation As Global.System.Data.DataColumn
        
        Private columnlib_user_creation As Global.System.Data.DataColumn
        
        Private columndate_modif As Global.System.Data.DataColumn
        
        Private columnnb_doc As Global.System.Data.DataColumn
        
        Private columnid_user_modif As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "crmd_memo"
            Me.BeginInit
            Me.InitClass
            If (initExpressions = true) Then
                Me.InitExpressions
            End If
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
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_categorie_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_categorie_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_categorie_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_categorie_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_couleurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_couleur
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property premiere_ligneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpremiere_ligne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_user_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_user_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_modif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_modif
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_memoRow
            Get
                Return CType(Me.Rows(index),crmd_memoRow)
            End Get
        End Property
        
        Public Event crmd_memoRowChanging As crmd_memoRowChangeEventHandler
        
        Public Event crmd_memoRowChanged As crmd_memoRowChangeEventHandler
        
        Public Event crmd_memoRowDeleting As crmd_memoRowChangeEventHandler
        
        Public Event crmd_memoRowDeleted As crmd_memoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_memoRow(ByVal row As crmd_memoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_memoRow(ByVal id_memo As Integer, ByVal id_categorie_memo As Integer, ByVal lib_categorie_memo As String, ByVal code_couleur As Integer, ByVal premiere_ligne As String, ByVal memo As String, ByVal date_creation As Date, ByVal id_user_creation As Short, ByVal lib_user_creation As String, ByVal date_modif As Date, ByVal nb_doc As Integer, ByVal id_user_modif As Short) As crmd_memoRow
            Dim rowcrmd_memoRow As crmd_memoRow = CType(Me.NewRow,crmd_memoRow)
            Dim columnValuesArray() As Object = New Object() {id_memo, id_categorie_memo, lib_categorie_memo, code_couleur, premiere_ligne, memo, date_creation, id_user_creation, lib_user_creation, date_modif, Nothing, id_user_modif}
            rowcrmd_memoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_memoRow)
            Return rowcrmd_memoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_memo(ByVal id_memo As Integer) As crmd_memoRow
            Return CType(Me.Rows.Find(New Object() {id_memo}),crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_memoDataTable = CType(MyBase.Clone,crmd_memoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_memoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_memo = MyBase.Columns("id_memo")
            Me.columnid_categorie_memo = MyBase.Columns("id_categorie_memo")
            Me.columnlib_categorie_memo = MyBase.Columns("lib_categorie_memo")
            Me.columncode_couleur = MyBase.Columns("code_couleur")
            Me.columnpremiere_ligne = MyBase.Columns("premiere_ligne")
            Me.columnmemo = MyBase.Columns("memo")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columnid_user_creation = MyBase.Columns("id_user_creation")
            Me.columnlib_user_creation = MyBase.Columns("lib_user_creation")
            Me.columndate_modif = MyBase.Columns("date_modif")
            Me.columnnb_doc = MyBase.Columns("nb_doc")
            Me.columnid_user_modif = MyBase.Columns("id_user_modif")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_memo = New Global.System.Data.DataColumn("id_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_memo)
            Me.columnid_categorie_memo = New Global.System.Data.DataColumn("id_categorie_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_categorie_memo)
            Me.columnlib_categorie_memo = New Global.System.Data.DataColumn("lib_categorie_memo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_categorie_memo)
            Me.columncode_couleur = New Global.System.Data.DataColumn("code_couleur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_couleur)
            Me.columnpremiere_ligne = New Global.System.Data.DataColumn("premiere_ligne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpremiere_ligne)
            Me.columnmemo = New Global.System.Data.DataColumn("memo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columnid_user_creation = New Global.System.Data.DataColumn("id_user_creation", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_creation)
            Me.columnlib_user_creation = New Global.System.Data.DataColumn("lib_user_creation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_user_creation)
            Me.columndate_modif = New Global.System.Data.DataColumn("date_modif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            Me.columnnb_doc = New Global.System.Data.DataColumn("nb_doc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_doc)
            Me.columnid_user_modif = New Global.System.Data.DataColumn("id_user_modif", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_modif)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsMemo1Key1", New Global.System.Data.DataColumn() {Me.columnid_memo}, true))
            Me.columnid_memo.AllowDBNull = false
            Me.columnid_memo.Unique = true
            Me.columnid_categorie_memo.AllowDBNull = false
            Me.columncode_couleur.AllowDBNull = false
            Me.columnmemo.AllowDBNull = false
            Me.columndate_creation.AllowDBNull = false
            Me.columnid_user_creation.AllowDBNull = false
            Me.columnnb_doc.ReadOnly = true
            Me.columnid_user_modif.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_memoRow() As crmd_memoRow
            Return CType(Me.NewRow,crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_memoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitExpressions()
            Me.nb_docColumn.Expression = "count(child.id_doc)"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_memoRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowChanged(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_memoRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowChanging(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_memoRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowDeleted(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_memoRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowDeleting(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_memoRow(ByVal row As crmd_memoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsMemo1 = New dsMemo1()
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
            attribute2.FixedValue = "crmd_memoDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_doc_headerDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_doc As Global.System.Data.DataColumn
        
        Private columnid_memo As Global.System.Data.DataColumn
        
        Private columnnom_fichier As Global.System.Data.DataColumn
        
        Private columntaille_zip_body As Global.System.Data.DataColumn
        
        Private columnextension_doc As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_doc_header"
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
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_fichierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_fichier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property taille_zip_bodyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntaille_zip_body
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property extension_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnextension_doc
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_doc_headerRow
            Get
                Return CType(Me.Rows(index),crmd_doc_headerRow)
            End Get
        End Property
        
        Public Event crmd_doc_headerRowChanging As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowChanged As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowDeleting As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowDeleted As crmd_doc_headerRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_doc_headerRow(ByVal row As crmd_doc_headerRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_doc_headerRow(ByVal id_doc As Integer, ByVal parentcrmd_memoRowBycrmd_memo_crmd_doc_header As crmd_memoRow, ByVal nom_fichier As String, ByVal taille_zip_body As Integer, ByVal extension_doc As String) As crmd_doc_headerRow
            Dim rowcrmd_doc_headerRow As crmd_doc_headerRow = CType(Me.NewRow,crmd_doc_headerRow)
            Dim columnValuesArray() As Object = New Object() {id_doc, parentcrmd_memoRowBycrmd_memo_crmd_doc_header(0), nom_fichier, taille_zip_body, extension_doc}
            rowcrmd_doc_headerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_doc_headerRow)
            Return rowcrmd_doc_headerRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_doc(ByVal id_doc As Integer) As crmd_doc_headerRow
            Return CType(Me.Rows.Find(New Object() {id_doc}),crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_doc_headerDataTable = CType(MyBase.Clone,crmd_doc_headerDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_doc_headerDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_doc = MyBase.Columns("id_doc")
            Me.columnid_memo = MyBase.Columns("id_memo")
            Me.columnnom_fichier = MyBase.Columns("nom_fichier")
            Me.columntaille_zip_body = MyBase.Columns("taille_zip_body")
            Me.columnextension_doc = MyBase.Columns("extension_doc")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_doc = New Global.System.Data.DataColumn("id_doc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_doc)
            Me.columnid_memo = New Global.System.Data.DataColumn("id_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_memo)
            Me.columnnom_fichier = New Global.System.Data.DataColumn("nom_fichier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_fichier)
            Me.columntaille_zip_body = New Global.System.Data.DataColumn("taille_zip_body", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntaille_zip_body)
            Me.columnextension_doc = New Global.System.Data.DataColumn("extension_doc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnextension_doc)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_doc}, true))
            Me.columnid_doc.AllowDBNull = false
            Me.columnid_doc.Unique = true
            Me.columnid_memo.AllowDBNull = false
            Me.columnnom_fichier.AllowDBNull = false
            Me.columnnom_fichier.MaxLength = 250
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_doc_headerRow() As crmd_doc_headerRow
            Return CType(Me.NewRow,crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_doc_headerRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_doc_headerRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowChanged(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_doc_headerRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowChanging(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_doc_headerRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowDeleted(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_doc_headerRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowDeleting(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_doc_headerRow(ByVal row As crmd_doc_headerRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsMemo1 = New dsMemo1()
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
            attribute2.FixedValue = "crmd_doc_headerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_memoRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_memo As crmd_memoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_memo = CType(Me.Table,crmd_memoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_memo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_memo.id_memoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_memo.id_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_categorie_memo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_memo.id_categorie_memoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_memo.id_categorie_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_categorie_memo() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.lib_categorie_memoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_categorie_memo' dans la table 'crmd_memo' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.lib_categorie_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_couleur() As Integer
            Get
                Return CType(Me(Me.tablecrmd_memo.code_couleurColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_memo.code_couleurColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property premiere_ligne() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.premiere_ligneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'premiere_ligne' dans la table 'crmd_memo' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.premiere_ligneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo() As String
            Get
                Return CType(Me(Me.tablecrmd_memo.memoColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_memo.memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_creation() As Date
            Get
                Return CType(Me(Me.tablecrmd_memo.date_creationColumn),Date)
            End Get
            Set
                Me(Me.tablecrmd_memo.date_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_creation() As Short
            Get
                Return CType(Me(Me.tablecrmd_memo.id_user_creationColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_memo.id_user_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_user_creation() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.lib_user_creationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_user_creation' dans la table 'crmd_memo' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.lib_user_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_modif() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.date_modifColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_modif' dans la table 'crmd_memo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.date_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_doc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_memo.nb_docColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_doc' dans la table 'crmd_memo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_memo.nb_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_modif() As Short
            Get
                Return CType(Me(Me.tablecrmd_memo.id_user_modifColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_memo.id_user_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_categorie_memoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.lib_categorie_memoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_categorie_memoNull()
            Me(Me.tablecrmd_memo.lib_categorie_memoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ispremiere_ligneNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.premiere_ligneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setpremiere_ligneNull()
            Me(Me.tablecrmd_memo.premiere_ligneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_user_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.lib_user_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_user_creationNull()
            Me(Me.tablecrmd_memo.lib_user_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_modifNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.date_modifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_modifNull()
            Me(Me.tablecrmd_memo.date_modifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_docNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_memo.nb_docColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_docNull()
            Me(Me.tablecrmd_memo.nb_docColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmd_doc_headerRows() As crmd_doc_headerRow()
            Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("crmd_memo_crmd_doc_header")),crmd_doc_headerRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_doc_headerRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_doc_header As crmd_doc_headerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_doc_header = CType(Me.Table,crmd_doc_headerDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_doc() As Integer
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_docColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_memo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_memoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_fichier() As String
            Get
                Return CType(Me(Me.tablecrmd_doc_header.nom_fichierColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.nom_fichierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property taille_zip_body() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_doc_header.taille_zip_bodyColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'taille_zip_body' dans la table 'crmd_doc_header' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_doc_header.taille_zip_bodyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property extension_doc() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_doc_header.extension_docColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'extension_doc' dans la table 'crmd_doc_header' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_doc_header.extension_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmd_memoRow() As crmd_memoRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmd_memo_crmd_doc_header")),crmd_memoRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crmd_memo_crmd_doc_header"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Istaille_zip_bodyNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_doc_header.taille_zip_bodyColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Settaille_zip_bodyNull()
            Me(Me.tablecrmd_doc_header.taille_zip_bodyColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isextension_docNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_doc_header.extension_docColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setextension_docNull()
            Me(Me.tablecrmd_doc_header.extension_docColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_memoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_memoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_memoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_memoRow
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
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_doc_headerRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_doc_headerRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_doc_headerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_doc_headerRow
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
