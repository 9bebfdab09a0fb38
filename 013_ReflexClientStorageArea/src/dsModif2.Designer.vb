'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsModif2"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsModif2
    Inherits Global.System.Data.DataSet
    
    Private tablecrms_modif_e As crms_modif_eDataTable
    
    Private tablecrms_modif_d As crms_modif_dDataTable
    
    Private relationcrms_modif_rel As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("crms_modif_e")) Is Nothing) Then
                MyBase.Tables.Add(New crms_modif_eDataTable(ds.Tables("crms_modif_e")))
            End If
            If (Not (ds.Tables("crms_modif_d")) Is Nothing) Then
                MyBase.Tables.Add(New crms_modif_dDataTable(ds.Tables("crms_modif_d")))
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
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property crms_modif_e() As crms_modif_eDataTable
        Get
            Return Me.tablecrms_modif_e
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property crms_modif_d() As crms_modif_dDataTable
        Get
            Return Me.tablecrms_modif_d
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
        Dim cln As dsModif2 = CType(MyBase.Clone,dsModif2)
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
            If (Not (ds.Tables("crms_modif_e")) Is Nothing) Then
                MyBase.Tables.Add(New crms_modif_eDataTable(ds.Tables("crms_modif_e")))
            End If
            If (Not (ds.Tables("crms_modif_d")) Is Nothing) Then
                MyBase.Tables.Add(New crms_modif_dDataTable(ds.Tables("crms_modif_d")))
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
        Me.tablecrms_modif_e = CType(MyBase.Tables("crms_modif_e"),crms_modif_eDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrms_modif_e) Is Nothing) Then
                Me.tablecrms_modif_e.InitVars
            End If
        End If
        Me.tablecrms_modif_d = CType(MyBase.Tables("crms_modif_d"),crms_modif_dDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrms_modif_d) Is Nothing) Then
                Me.tablecrms_modif_d.InitVars
            End If
        End If
        Me.relationcrms_modif_rel = Me.Relations("crms_modif_rel")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsModif2"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsModif2.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrms_modif_e = New crms_modif_eDataTable()
        MyBase.Tables.Add(Me.tablecrms_modif_e)
        Me.tablecrms_modif_d = New crms_modif_dDataTable()
        MyBase.Tables.Add(Me.tablecrms_modif_d)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("crms_modif_rel", New Global.System.Data.DataColumn() {Me.tablecrms_modif_e.id_tableColumn, Me.tablecrms_modif_e.id_cle_tableColumn}, New Global.System.Data.DataColumn() {Me.tablecrms_modif_d.id_tableColumn, Me.tablecrms_modif_d.id_cle_tableColumn})
        Me.tablecrms_modif_d.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationcrms_modif_rel = New Global.System.Data.DataRelation("crms_modif_rel", New Global.System.Data.DataColumn() {Me.tablecrms_modif_e.id_tableColumn, Me.tablecrms_modif_e.id_cle_tableColumn}, New Global.System.Data.DataColumn() {Me.tablecrms_modif_d.id_tableColumn, Me.tablecrms_modif_d.id_cle_tableColumn}, false)
        Me.Relations.Add(Me.relationcrms_modif_rel)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrms_modif_e() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrms_modif_d() As Boolean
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
        Dim ds As dsModif2 = New dsModif2()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crms_modif_dRowChangeEventHandler(ByVal sender As Object, ByVal e As crms_modif_dRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crms_modif_eRowChangeEventHandler(ByVal sender As Object, ByVal e As crms_modif_eRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modif_eDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnlib_table As Global.System.Data.DataColumn
        
        Private columnnb_champs As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crms_modif_e"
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
        Public ReadOnly Property lib_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_champsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_champs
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crms_modif_eRow
            Get
                Return CType(Me.Rows(index),crms_modif_eRow)
            End Get
        End Property
        
        Public Event crms_modif_eRowChanging As crms_modif_eRowChangeEventHandler
        
        Public Event crms_modif_eRowChanged As crms_modif_eRowChangeEventHandler
        
        Public Event crms_modif_eRowDeleting As crms_modif_eRowChangeEventHandler
        
        Public Event crms_modif_eRowDeleted As crms_modif_eRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrms_modif_eRow(ByVal row As crms_modif_eRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrms_modif_eRow(ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal lib_table As String, ByVal nb_champs As Integer) As crms_modif_eRow
            Dim rowcrms_modif_eRow As crms_modif_eRow = CType(Me.NewRow,crms_modif_eRow)
            Dim columnValuesArray() As Object = New Object() {id_table, id_cle_table, lib_table, nb_champs}
            rowcrms_modif_eRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrms_modif_eRow)
            Return rowcrms_modif_eRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_tableid_cle_table(ByVal id_table As Byte, ByVal id_cle_table As Integer) As crms_modif_eRow
            Return CType(Me.Rows.Find(New Object() {id_table, id_cle_table}),crms_modif_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crms_modif_eDataTable = CType(MyBase.Clone,crms_modif_eDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crms_modif_eDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnlib_table = MyBase.Columns("lib_table")
            Me.columnnb_champs = MyBase.Columns("nb_champs")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnlib_table = New Global.System.Data.DataColumn("lib_table", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_table)
            Me.columnnb_champs = New Global.System.Data.DataColumn("nb_champs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_champs)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsModif2_Key_e", New Global.System.Data.DataColumn() {Me.columnid_table, Me.columnid_cle_table}, true))
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrms_modif_eRow() As crms_modif_eRow
            Return CType(Me.NewRow,crms_modif_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crms_modif_eRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crms_modif_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crms_modif_eRowChangedEvent) Is Nothing) Then
                RaiseEvent crms_modif_eRowChanged(Me, New crms_modif_eRowChangeEvent(CType(e.Row,crms_modif_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crms_modif_eRowChangingEvent) Is Nothing) Then
                RaiseEvent crms_modif_eRowChanging(Me, New crms_modif_eRowChangeEvent(CType(e.Row,crms_modif_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crms_modif_eRowDeletedEvent) Is Nothing) Then
                RaiseEvent crms_modif_eRowDeleted(Me, New crms_modif_eRowChangeEvent(CType(e.Row,crms_modif_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crms_modif_eRowDeletingEvent) Is Nothing) Then
                RaiseEvent crms_modif_eRowDeleting(Me, New crms_modif_eRowChangeEvent(CType(e.Row,crms_modif_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrms_modif_eRow(ByVal row As crms_modif_eRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModif2 = New dsModif2()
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
            attribute2.FixedValue = "crms_modif_eDataTable"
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
    Public Class crms_modif_dDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_modif As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnid_colonne As Global.System.Data.DataColumn
        
        Private columnlib_colonne As Global.System.Data.DataColumn
        
        Private columnval_entiere As Global.System.Data.DataColumn
        
        Private columnval_text As Global.System.Data.DataColumn
        
        Private columnval_datetime As Global.System.Data.DataColumn
        
        Private columnval_avant As Global.System.Data.DataColumn
        
        Private columndate_modif As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crms_modif_d"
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
        Public ReadOnly Property lib_colonneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_colonne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_entiereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_entiere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_textColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_text
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_datetimeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_datetime
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_avantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_avant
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crms_modif_dRow
            Get
                Return CType(Me.Rows(index),crms_modif_dRow)
            End Get
        End Property
        
        Public Event crms_modif_dRowChanging As crms_modif_dRowChangeEventHandler
        
        Public Event crms_modif_dRowChanged As crms_modif_dRowChangeEventHandler
        
        Public Event crms_modif_dRowDeleting As crms_modif_dRowChangeEventHandler
        
        Public Event crms_modif_dRowDeleted As crms_modif_dRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrms_modif_dRow(ByVal row As crms_modif_dRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrms_modif_dRow(ByVal id_modif As Long, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal id_colonne As Byte, ByVal lib_colonne As String, ByVal val_entiere As Integer, ByVal val_text As String, ByVal val_datetime As Date, ByVal val_avant As String, ByVal date_modif As Date) As crms_modif_dRow
            Dim rowcrms_modif_dRow As crms_modif_dRow = CType(Me.NewRow,crms_modif_dRow)
            Dim columnValuesArray() As Object = New Object() {id_modif, id_table, id_cle_table, id_colonne, lib_colonne, val_entiere, val_text, val_datetime, val_avant, date_modif}
            rowcrms_modif_dRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrms_modif_dRow)
            Return rowcrms_modif_dRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_modif(ByVal id_modif As Long) As crms_modif_dRow
            Return CType(Me.Rows.Find(New Object() {id_modif}),crms_modif_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crms_modif_dDataTable = CType(MyBase.Clone,crms_modif_dDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crms_modif_dDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_modif = MyBase.Columns("id_modif")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_colonne = MyBase.Columns("id_colonne")
            Me.columnlib_colonne = MyBase.Columns("lib_colonne")
            Me.columnval_entiere = MyBase.Columns("val_entiere")
            Me.columnval_text = MyBase.Columns("val_text")
            Me.columnval_datetime = MyBase.Columns("val_datetime")
            Me.columnval_avant = MyBase.Columns("val_avant")
            Me.columndate_modif = MyBase.Columns("date_modif")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_modif = New Global.System.Data.DataColumn("id_modif", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_modif)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_colonne = New Global.System.Data.DataColumn("id_colonne", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_colonne)
            Me.columnlib_colonne = New Global.System.Data.DataColumn("lib_colonne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_colonne)
            Me.columnval_entiere = New Global.System.Data.DataColumn("val_entiere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_entiere)
            Me.columnval_text = New Global.System.Data.DataColumn("val_text", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_text)
            Me.columnval_datetime = New Global.System.Data.DataColumn("val_datetime", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_datetime)
            Me.columnval_avant = New Global.System.Data.DataColumn("val_avant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_avant)
            Me.columndate_modif = New Global.System.Data.DataColumn("date_modif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsModif2_Key_d", New Global.System.Data.DataColumn() {Me.columnid_modif}, true))
            Me.columnid_modif.AllowDBNull = false
            Me.columnid_modif.Unique = true
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnid_colonne.AllowDBNull = false
            Me.columndate_modif.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrms_modif_dRow() As crms_modif_dRow
            Return CType(Me.NewRow,crms_modif_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crms_modif_dRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crms_modif_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crms_modif_dRowChangedEvent) Is Nothing) Then
                RaiseEvent crms_modif_dRowChanged(Me, New crms_modif_dRowChangeEvent(CType(e.Row,crms_modif_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crms_modif_dRowChangingEvent) Is Nothing) Then
                RaiseEvent crms_modif_dRowChanging(Me, New crms_modif_dRowChangeEvent(CType(e.Row,crms_modif_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crms_modif_dRowDeletedEvent) Is Nothing) Then
                RaiseEvent crms_modif_dRowDeleted(Me, New crms_modif_dRowChangeEvent(CType(e.Row,crms_modif_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crms_modif_dRowDeletingEvent) Is Nothing) Then
                RaiseEvent crms_modif_dRowDeleting(Me, New crms_modif_dRowChangeEvent(CType(e.Row,crms_modif_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrms_modif_dRow(ByVal row As crms_modif_dRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModif2 = New dsModif2()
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
            attribute2.FixedValue = "crms_modif_dDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modif_eRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrms_modif_e As crms_modif_eDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrms_modif_e = CType(Me.Table,crms_modif_eDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrms_modif_e.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrms_modif_e.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrms_modif_e.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrms_modif_e.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_table() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_e.lib_tableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_table' dans la table 'crms_modif_e' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_e.lib_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_champs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_e.nb_champsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_champs' dans la table 'crms_modif_e' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_e.nb_champsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_tableNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_e.lib_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_tableNull()
            Me(Me.tablecrms_modif_e.lib_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_champsNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_e.nb_champsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_champsNull()
            Me(Me.tablecrms_modif_e.nb_champsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrms_modif_dRows() As crms_modif_dRow()
            Return CType(Me.GetChildRows(Me.Table.ChildRelations("crms_modif_rel")),crms_modif_dRow())
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modif_dRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrms_modif_d As crms_modif_dDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrms_modif_d = CType(Me.Table,crms_modif_dDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_modif() As Long
            Get
                Return CType(Me(Me.tablecrms_modif_d.id_modifColumn),Long)
            End Get
            Set
                Me(Me.tablecrms_modif_d.id_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrms_modif_d.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrms_modif_d.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrms_modif_d.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrms_modif_d.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_colonne() As Byte
            Get
                Return CType(Me(Me.tablecrms_modif_d.id_colonneColumn),Byte)
            End Get
            Set
                Me(Me.tablecrms_modif_d.id_colonneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_colonne() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_d.lib_colonneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_colonne' dans la table 'crms_modif_d' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_d.lib_colonneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_entiere() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_d.val_entiereColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_entiere' dans la table 'crms_modif_d' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_d.val_entiereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_text() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_d.val_textColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_text' dans la table 'crms_modif_d' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_d.val_textColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_datetime() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_d.val_datetimeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_datetime' dans la table 'crms_modif_d' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_d.val_datetimeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_avant() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrms_modif_d.val_avantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_avant' dans la table 'crms_modif_d' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif_d.val_avantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_modif() As Date
            Get
                Return CType(Me(Me.tablecrms_modif_d.date_modifColumn),Date)
            End Get
            Set
                Me(Me.tablecrms_modif_d.date_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crms_modif_eRowParent() As crms_modif_eRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crms_modif_rel")),crms_modif_eRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crms_modif_rel"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_colonneNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_d.lib_colonneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_colonneNull()
            Me(Me.tablecrms_modif_d.lib_colonneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_entiereNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_d.val_entiereColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_entiereNull()
            Me(Me.tablecrms_modif_d.val_entiereColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_textNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_d.val_textColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_textNull()
            Me(Me.tablecrms_modif_d.val_textColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_datetimeNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_d.val_datetimeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_datetimeNull()
            Me(Me.tablecrms_modif_d.val_datetimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_avantNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif_d.val_avantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_avantNull()
            Me(Me.tablecrms_modif_d.val_avantColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modif_eRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crms_modif_eRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crms_modif_eRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crms_modif_eRow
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
    Public Class crms_modif_dRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crms_modif_dRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crms_modif_dRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crms_modif_dRow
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
