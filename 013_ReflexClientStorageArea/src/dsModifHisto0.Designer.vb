'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsModifHisto0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsModifHisto0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmx_modif_histo As crmx_modif_histoDataTable
    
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
            If (Not (ds.Tables("crmx_modif_histo")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histoDataTable(ds.Tables("crmx_modif_histo")))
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
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmx_modif_histo() As crmx_modif_histoDataTable
        Get
            Return Me.tablecrmx_modif_histo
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
        Dim cln As dsModifHisto0 = CType(MyBase.Clone,dsModifHisto0)
        cln.InitVars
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
            If (Not (ds.Tables("crmx_modif_histo")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histoDataTable(ds.Tables("crmx_modif_histo")))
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
        Me.tablecrmx_modif_histo = CType(MyBase.Tables("crmx_modif_histo"),crmx_modif_histoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmx_modif_histo) Is Nothing) Then
                Me.tablecrmx_modif_histo.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsModifHisto0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsModifHisto0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmx_modif_histo = New crmx_modif_histoDataTable()
        MyBase.Tables.Add(Me.tablecrmx_modif_histo)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmx_modif_histo() As Boolean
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
        Dim ds As dsModifHisto0 = New dsModifHisto0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub crmx_modif_histoRowChangeEventHandler(ByVal sender As Object, ByVal e As crmx_modif_histoRowChangeEvent)
    
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmx_modif_histoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_modif_histo As Global.System.Data.DataColumn
        
        Private columnid_session As Global.System.Data.DataColumn
        
        Private columnnum_modif_session As Global.System.Data.DataColumn
        
        Private columnid_modif As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnid_colonne As Global.System.Data.DataColumn
        
        Private columnval_entiere_avant As Global.System.Data.DataColumn
        
        Private columnval_entiere_apres As Global.System.Data.DataColumn
        
        Private columnval_text_avant As Global.System.Data.DataColumn
        
        Private columnval_text_apres As Global.System.Data.DataColumn
        
        Private columnval_datetime_avant As Global.System.Data.DataColumn
        
        Private columnval_datetime_apres As Global.System.Data.DataColumn
        
        Private columndate_modif As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmx_modif_histo"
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
        Public ReadOnly Property id_modif_histoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_modif_histo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sessionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_session
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_modif_sessionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_modif_session
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_modif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_cle_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_cle_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_colonneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_colonne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_entiere_avantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_entiere_avant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_entiere_apresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_entiere_apres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_text_avantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_text_avant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_text_apresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_text_apres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_datetime_avantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_datetime_avant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_datetime_apresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_datetime_apres
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_modif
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmx_modif_histoRow
            Get
                Return CType(Me.Rows(index),crmx_modif_histoRow)
            End Get
        End Property
        
        Public Event crmx_modif_histoRowChanging As crmx_modif_histoRowChangeEventHandler
        
        Public Event crmx_modif_histoRowChanged As crmx_modif_histoRowChangeEventHandler
        
        Public Event crmx_modif_histoRowDeleting As crmx_modif_histoRowChangeEventHandler
        
        Public Event crmx_modif_histoRowDeleted As crmx_modif_histoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmx_modif_histoRow(ByVal row As crmx_modif_histoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmx_modif_histoRow(ByVal id_modif_histo As Long, ByVal id_session As Integer, ByVal num_modif_session As Integer, ByVal id_modif As Long, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal id_colonne As Byte, ByVal val_entiere_avant As Integer, ByVal val_entiere_apres As Integer, ByVal val_text_avant As String, ByVal val_text_apres As String, ByVal val_datetime_avant As Date, ByVal val_datetime_apres As Date, ByVal date_modif As Date) As crmx_modif_histoRow
            Dim rowcrmx_modif_histoRow As crmx_modif_histoRow = CType(Me.NewRow,crmx_modif_histoRow)
            rowcrmx_modif_histoRow.ItemArray = New Object() {id_modif_histo, id_session, num_modif_session, id_modif, id_table, id_cle_table, id_colonne, val_entiere_avant, val_entiere_apres, val_text_avant, val_text_apres, val_datetime_avant, val_datetime_apres, date_modif}
            Me.Rows.Add(rowcrmx_modif_histoRow)
            Return rowcrmx_modif_histoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_modif_histo(ByVal id_modif_histo As Long) As crmx_modif_histoRow
            Return CType(Me.Rows.Find(New Object() {id_modif_histo}),crmx_modif_histoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmx_modif_histoDataTable = CType(MyBase.Clone,crmx_modif_histoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmx_modif_histoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_modif_histo = MyBase.Columns("id_modif_histo")
            Me.columnid_session = MyBase.Columns("id_session")
            Me.columnnum_modif_session = MyBase.Columns("num_modif_session")
            Me.columnid_modif = MyBase.Columns("id_modif")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_colonne = MyBase.Columns("id_colonne")
            Me.columnval_entiere_avant = MyBase.Columns("val_entiere_avant")
            Me.columnval_entiere_apres = MyBase.Columns("val_entiere_apres")
            Me.columnval_text_avant = MyBase.Columns("val_text_avant")
            Me.columnval_text_apres = MyBase.Columns("val_text_apres")
            Me.columnval_datetime_avant = MyBase.Columns("val_datetime_avant")
            Me.columnval_datetime_apres = MyBase.Columns("val_datetime_apres")
            Me.columndate_modif = MyBase.Columns("date_modif")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_modif_histo = New Global.System.Data.DataColumn("id_modif_histo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_modif_histo)
            Me.columnid_session = New Global.System.Data.DataColumn("id_session", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_session)
            Me.columnnum_modif_session = New Global.System.Data.DataColumn("num_modif_session", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_modif_session)
            Me.columnid_modif = New Global.System.Data.DataColumn("id_modif", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_modif)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_colonne = New Global.System.Data.DataColumn("id_colonne", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_colonne)
            Me.columnval_entiere_avant = New Global.System.Data.DataColumn("val_entiere_avant", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_entiere_avant)
            Me.columnval_entiere_apres = New Global.System.Data.DataColumn("val_entiere_apres", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_entiere_apres)
            Me.columnval_text_avant = New Global.System.Data.DataColumn("val_text_avant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_text_avant)
            Me.columnval_text_apres = New Global.System.Data.DataColumn("val_text_apres", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_text_apres)
            Me.columnval_datetime_avant = New Global.System.Data.DataColumn("val_datetime_avant", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_datetime_avant)
            Me.columnval_datetime_apres = New Global.System.Data.DataColumn("val_datetime_apres", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_datetime_apres)
            Me.columndate_modif = New Global.System.Data.DataColumn("date_modif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsModifHisto0Key1", New Global.System.Data.DataColumn() {Me.columnid_modif_histo}, true))
            Me.columnid_modif_histo.AllowDBNull = false
            Me.columnid_modif_histo.Unique = true
            Me.columnid_session.AllowDBNull = false
            Me.columnnum_modif_session.AllowDBNull = false
            Me.columnid_modif.AllowDBNull = false
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnid_colonne.AllowDBNull = false
            Me.columndate_modif.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmx_modif_histoRow() As crmx_modif_histoRow
            Return CType(Me.NewRow,crmx_modif_histoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmx_modif_histoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmx_modif_histoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmx_modif_histoRowChangedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histoRowChanged(Me, New crmx_modif_histoRowChangeEvent(CType(e.Row,crmx_modif_histoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmx_modif_histoRowChangingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histoRowChanging(Me, New crmx_modif_histoRowChangeEvent(CType(e.Row,crmx_modif_histoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmx_modif_histoRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histoRowDeleted(Me, New crmx_modif_histoRowChangeEvent(CType(e.Row,crmx_modif_histoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmx_modif_histoRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histoRowDeleting(Me, New crmx_modif_histoRowChangeEvent(CType(e.Row,crmx_modif_histoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmx_modif_histoRow(ByVal row As crmx_modif_histoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModifHisto0 = New dsModifHisto0()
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
            attribute2.FixedValue = "crmx_modif_histoDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmx_modif_histoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmx_modif_histoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmx_modif_histoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmx_modif_histoRow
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmx_modif_histoRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmx_modif_histo As crmx_modif_histoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmx_modif_histo = CType(Me.Table,crmx_modif_histoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_modif_histo() As Long
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_modif_histoColumn),Long)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_modif_histoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_session() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_sessionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_sessionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_modif_session() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.num_modif_sessionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.num_modif_sessionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_modif() As Long
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_modifColumn),Long)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_colonne() As Byte
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.id_colonneColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.id_colonneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_entiere_avant() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_entiere_avantColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_entiere_avant' dans la table 'crmx_modif_histo' es" & _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_entiere_avantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_entiere_apres() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_entiere_apresColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_entiere_apres' dans la table 'crmx_modif_histo' es" & _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_entiere_apresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_text_avant() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_text_avantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_text_avant' dans la table 'crmx_modif_histo' est D" & _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_text_avantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_text_apres() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_text_apresColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_text_apres' dans la table 'crmx_modif_histo' est D" & _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_text_apresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_datetime_avant() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_datetime_avantColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_datetime_avant' dans la table 'crmx_modif_histo' e" & _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_datetime_avantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_datetime_apres() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo.val_datetime_apresColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_datetime_apres' dans la table 'crmx_modif_histo' e" & _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.val_datetime_apresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_modif() As Date
            Get
                Return CType(Me(Me.tablecrmx_modif_histo.date_modifColumn),Date)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo.date_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_entiere_avantNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_entiere_avantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_entiere_avantNull()
            Me(Me.tablecrmx_modif_histo.val_entiere_avantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_entiere_apresNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_entiere_apresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_entiere_apresNull()
            Me(Me.tablecrmx_modif_histo.val_entiere_apresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_text_avantNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_text_avantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_text_avantNull()
            Me(Me.tablecrmx_modif_histo.val_text_avantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_text_apresNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_text_apresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_text_apresNull()
            Me(Me.tablecrmx_modif_histo.val_text_apresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_datetime_avantNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_datetime_avantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_datetime_avantNull()
            Me(Me.tablecrmx_modif_histo.val_datetime_avantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_datetime_apresNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo.val_datetime_apresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_datetime_apresNull()
            Me(Me.tablecrmx_modif_histo.val_datetime_apresColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
End Class
