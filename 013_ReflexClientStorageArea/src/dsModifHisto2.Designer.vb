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
 Global.System.Xml.Serialization.XmlRootAttribute("dsModifHisto2"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsModifHisto2
    Inherits Global.System.Data.DataSet
    
    Private tablecrmx_modif_histo_e As crmx_modif_histo_eDataTable
    
    Private tablecrmx_modif_histo_d As crmx_modif_histo_dDataTable
    
    Private relationcrmx_modif_histo_rel As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("crmx_modif_histo_e")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histo_eDataTable(ds.Tables("crmx_modif_histo_e")))
            End If
            If (Not (ds.Tables("crmx_modif_histo_d")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histo_dDataTable(ds.Tables("crmx_modif_histo_d")))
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
    Public ReadOnly Property crmx_modif_histo_e() As crmx_modif_histo_eDataTable
        Get
            Return Me.tablecrmx_modif_histo_e
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmx_modif_histo_d() As crmx_modif_histo_dDataTable
        Get
            Return Me.tablecrmx_modif_histo_d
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
        Dim cln As dsModifHisto2 = CType(MyBase.Clone,dsModifHisto2)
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
            If (Not (ds.Tables("crmx_modif_histo_e")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histo_eDataTable(ds.Tables("crmx_modif_histo_e")))
            End If
            If (Not (ds.Tables("crmx_modif_histo_d")) Is Nothing) Then
                MyBase.Tables.Add(New crmx_modif_histo_dDataTable(ds.Tables("crmx_modif_histo_d")))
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
        Me.tablecrmx_modif_histo_e = CType(MyBase.Tables("crmx_modif_histo_e"),crmx_modif_histo_eDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmx_modif_histo_e) Is Nothing) Then
                Me.tablecrmx_modif_histo_e.InitVars
            End If
        End If
        Me.tablecrmx_modif_histo_d = CType(MyBase.Tables("crmx_modif_histo_d"),crmx_modif_histo_dDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmx_modif_histo_d) Is Nothing) Then
                Me.tablecrmx_modif_histo_d.InitVars
            End If
        End If
        Me.relationcrmx_modif_histo_rel = Me.Relations("crmx_modif_histo_rel")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsModifHisto2"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsModifHisto2.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmx_modif_histo_e = New crmx_modif_histo_eDataTable()
        MyBase.Tables.Add(Me.tablecrmx_modif_histo_e)
        Me.tablecrmx_modif_histo_d = New crmx_modif_histo_dDataTable()
        MyBase.Tables.Add(Me.tablecrmx_modif_histo_d)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("crmx_modif_histo_rel", New Global.System.Data.DataColumn() {Me.tablecrmx_modif_histo_e.id_sessionColumn, Me.tablecrmx_modif_histo_e.id_tableColumn, Me.tablecrmx_modif_histo_e.id_cle_tableColumn}, New Global.System.Data.DataColumn() {Me.tablecrmx_modif_histo_d.id_sessionColumn, Me.tablecrmx_modif_histo_d.id_tableColumn, Me.tablecrmx_modif_histo_d.id_cle_tableColumn})
        Me.tablecrmx_modif_histo_d.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationcrmx_modif_histo_rel = New Global.System.Data.DataRelation("crmx_modif_histo_rel", New Global.System.Data.DataColumn() {Me.tablecrmx_modif_histo_e.id_sessionColumn, Me.tablecrmx_modif_histo_e.id_tableColumn, Me.tablecrmx_modif_histo_e.id_cle_tableColumn}, New Global.System.Data.DataColumn() {Me.tablecrmx_modif_histo_d.id_sessionColumn, Me.tablecrmx_modif_histo_d.id_tableColumn, Me.tablecrmx_modif_histo_d.id_cle_tableColumn}, false)
        Me.Relations.Add(Me.relationcrmx_modif_histo_rel)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmx_modif_histo_e() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmx_modif_histo_d() As Boolean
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
        Dim ds As dsModifHisto2 = New dsModifHisto2()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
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
    
    Public Delegate Sub crmx_modif_histo_eRowChangeEventHandler(ByVal sender As Object, ByVal e As crmx_modif_histo_eRowChangeEvent)
    
    Public Delegate Sub crmx_modif_histo_dRowChangeEventHandler(ByVal sender As Object, ByVal e As crmx_modif_histo_dRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmx_modif_histo_eDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_session As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnid_base As Global.System.Data.DataColumn
        
        Private columnlib_table As Global.System.Data.DataColumn
        
        Private columnnb_champs As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmx_modif_histo_e"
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
        Public ReadOnly Property id_sessionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_session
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
        Public ReadOnly Property id_baseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_base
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmx_modif_histo_eRow
            Get
                Return CType(Me.Rows(index),crmx_modif_histo_eRow)
            End Get
        End Property
        
        Public Event crmx_modif_histo_eRowChanging As crmx_modif_histo_eRowChangeEventHandler
        
        Public Event crmx_modif_histo_eRowChanged As crmx_modif_histo_eRowChangeEventHandler
        
        Public Event crmx_modif_histo_eRowDeleting As crmx_modif_histo_eRowChangeEventHandler
        
        Public Event crmx_modif_histo_eRowDeleted As crmx_modif_histo_eRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmx_modif_histo_eRow(ByVal row As crmx_modif_histo_eRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmx_modif_histo_eRow(ByVal id_session As Integer, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal id_base As Integer, ByVal lib_table As String, ByVal nb_champs As Integer) As crmx_modif_histo_eRow
            Dim rowcrmx_modif_histo_eRow As crmx_modif_histo_eRow = CType(Me.NewRow,crmx_modif_histo_eRow)
            Dim columnValuesArray() As Object = New Object() {id_session, id_table, id_cle_table, id_base, lib_table, nb_champs}
            rowcrmx_modif_histo_eRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmx_modif_histo_eRow)
            Return rowcrmx_modif_histo_eRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_sessionid_tableid_cle_table(ByVal id_session As Integer, ByVal id_table As Byte, ByVal id_cle_table As Integer) As crmx_modif_histo_eRow
            Return CType(Me.Rows.Find(New Object() {id_session, id_table, id_cle_table}),crmx_modif_histo_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmx_modif_histo_eDataTable = CType(MyBase.Clone,crmx_modif_histo_eDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmx_modif_histo_eDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_session = MyBase.Columns("id_session")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_base = MyBase.Columns("id_base")
            Me.columnlib_table = MyBase.Columns("lib_table")
            Me.columnnb_champs = MyBase.Columns("nb_champs")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_session = New Global.System.Data.DataColumn("id_session", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_session)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_base = New Global.System.Data.DataColumn("id_base", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_base)
            Me.columnlib_table = New Global.System.Data.DataColumn("lib_table", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_table)
            Me.columnnb_champs = New Global.System.Data.DataColumn("nb_champs", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_champs)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsModifHisto2_Key_e", New Global.System.Data.DataColumn() {Me.columnid_session, Me.columnid_table, Me.columnid_cle_table}, true))
            Me.columnid_session.AllowDBNull = false
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnid_base.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmx_modif_histo_eRow() As crmx_modif_histo_eRow
            Return CType(Me.NewRow,crmx_modif_histo_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmx_modif_histo_eRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmx_modif_histo_eRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmx_modif_histo_eRowChangedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_eRowChanged(Me, New crmx_modif_histo_eRowChangeEvent(CType(e.Row,crmx_modif_histo_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmx_modif_histo_eRowChangingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_eRowChanging(Me, New crmx_modif_histo_eRowChangeEvent(CType(e.Row,crmx_modif_histo_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmx_modif_histo_eRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_eRowDeleted(Me, New crmx_modif_histo_eRowChangeEvent(CType(e.Row,crmx_modif_histo_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmx_modif_histo_eRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_eRowDeleting(Me, New crmx_modif_histo_eRowChangeEvent(CType(e.Row,crmx_modif_histo_eRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmx_modif_histo_eRow(ByVal row As crmx_modif_histo_eRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModifHisto2 = New dsModifHisto2()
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
            attribute2.FixedValue = "crmx_modif_histo_eDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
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
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmx_modif_histo_dDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_modif_histo As Global.System.Data.DataColumn
        
        Private columnid_session As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnid_colonne As Global.System.Data.DataColumn
        
        Private columnlib_colonne As Global.System.Data.DataColumn
        
        Private columnnum_modif_session As Global.System.Data.DataColumn
        
        Private columnval_avant As Global.System.Data.DataColumn
        
        Private columnval_apres As Global.System.Data.DataColumn
        
        Private columndate_modif As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmx_modif_histo_d"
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
        Public ReadOnly Property num_modif_sessionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_modif_session
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_avantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_avant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_apresColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnval_apres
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmx_modif_histo_dRow
            Get
                Return CType(Me.Rows(index),crmx_modif_histo_dRow)
            End Get
        End Property
        
        Public Event crmx_modif_histo_dRowChanging As crmx_modif_histo_dRowChangeEventHandler
        
        Public Event crmx_modif_histo_dRowChanged As crmx_modif_histo_dRowChangeEventHandler
        
        Public Event crmx_modif_histo_dRowDeleting As crmx_modif_histo_dRowChangeEventHandler
        
        Public Event crmx_modif_histo_dRowDeleted As crmx_modif_histo_dRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmx_modif_histo_dRow(ByVal row As crmx_modif_histo_dRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmx_modif_histo_dRow(ByVal id_modif_histo As Long, ByVal id_session As Integer, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal id_colonne As Byte, ByVal lib_colonne As String, ByVal num_modif_session As Integer, ByVal val_avant As String, ByVal val_apres As String, ByVal date_modif As Date) As crmx_modif_histo_dRow
            Dim rowcrmx_modif_histo_dRow As crmx_modif_histo_dRow = CType(Me.NewRow,crmx_modif_histo_dRow)
            Dim columnValuesArray() As Object = New Object() {id_modif_histo, id_session, id_table, id_cle_table, id_colonne, lib_colonne, num_modif_session, val_avant, val_apres, date_modif}
            rowcrmx_modif_histo_dRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmx_modif_histo_dRow)
            Return rowcrmx_modif_histo_dRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_modif_histo(ByVal id_modif_histo As Long) As crmx_modif_histo_dRow
            Return CType(Me.Rows.Find(New Object() {id_modif_histo}),crmx_modif_histo_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmx_modif_histo_dDataTable = CType(MyBase.Clone,crmx_modif_histo_dDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmx_modif_histo_dDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_modif_histo = MyBase.Columns("id_modif_histo")
            Me.columnid_session = MyBase.Columns("id_session")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_colonne = MyBase.Columns("id_colonne")
            Me.columnlib_colonne = MyBase.Columns("lib_colonne")
            Me.columnnum_modif_session = MyBase.Columns("num_modif_session")
            Me.columnval_avant = MyBase.Columns("val_avant")
            Me.columnval_apres = MyBase.Columns("val_apres")
            Me.columndate_modif = MyBase.Columns("date_modif")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_modif_histo = New Global.System.Data.DataColumn("id_modif_histo", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_modif_histo)
            Me.columnid_session = New Global.System.Data.DataColumn("id_session", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_session)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_colonne = New Global.System.Data.DataColumn("id_colonne", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_colonne)
            Me.columnlib_colonne = New Global.System.Data.DataColumn("lib_colonne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_colonne)
            Me.columnnum_modif_session = New Global.System.Data.DataColumn("num_modif_session", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_modif_session)
            Me.columnval_avant = New Global.System.Data.DataColumn("val_avant", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_avant)
            Me.columnval_apres = New Global.System.Data.DataColumn("val_apres", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_apres)
            Me.columndate_modif = New Global.System.Data.DataColumn("date_modif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsModifHisto2_Key_d", New Global.System.Data.DataColumn() {Me.columnid_modif_histo}, true))
            Me.columnid_modif_histo.AllowDBNull = false
            Me.columnid_modif_histo.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmx_modif_histo_dRow() As crmx_modif_histo_dRow
            Return CType(Me.NewRow,crmx_modif_histo_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmx_modif_histo_dRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmx_modif_histo_dRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmx_modif_histo_dRowChangedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_dRowChanged(Me, New crmx_modif_histo_dRowChangeEvent(CType(e.Row,crmx_modif_histo_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmx_modif_histo_dRowChangingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_dRowChanging(Me, New crmx_modif_histo_dRowChangeEvent(CType(e.Row,crmx_modif_histo_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmx_modif_histo_dRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_dRowDeleted(Me, New crmx_modif_histo_dRowChangeEvent(CType(e.Row,crmx_modif_histo_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmx_modif_histo_dRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmx_modif_histo_dRowDeleting(Me, New crmx_modif_histo_dRowChangeEvent(CType(e.Row,crmx_modif_histo_dRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmx_modif_histo_dRow(ByVal row As crmx_modif_histo_dRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModifHisto2 = New dsModifHisto2()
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
            attribute2.FixedValue = "crmx_modif_histo_dDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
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
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmx_modif_histo_eRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmx_modif_histo_e As crmx_modif_histo_eDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmx_modif_histo_e = CType(Me.Table,crmx_modif_histo_eDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_session() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo_e.id_sessionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.id_sessionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmx_modif_histo_e.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo_e.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_base() As Integer
            Get
                Return CType(Me(Me.tablecrmx_modif_histo_e.id_baseColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.id_baseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_table() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_e.lib_tableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_table' dans la table 'crmx_modif_histo_e' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.lib_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_champs() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_e.nb_champsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_champs' dans la table 'crmx_modif_histo_e' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_e.nb_champsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_tableNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_e.lib_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_tableNull()
            Me(Me.tablecrmx_modif_histo_e.lib_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_champsNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_e.nb_champsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_champsNull()
            Me(Me.tablecrmx_modif_histo_e.nb_champsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmx_modif_histo_dRows() As crmx_modif_histo_dRow()
            If (Me.Table.ChildRelations("crmx_modif_histo_rel") Is Nothing) Then
                Return New crmx_modif_histo_dRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("crmx_modif_histo_rel")),crmx_modif_histo_dRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmx_modif_histo_dRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmx_modif_histo_d As crmx_modif_histo_dDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmx_modif_histo_d = CType(Me.Table,crmx_modif_histo_dDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_modif_histo() As Long
            Get
                Return CType(Me(Me.tablecrmx_modif_histo_d.id_modif_histoColumn),Long)
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.id_modif_histoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_session() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.id_sessionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_session' dans la table 'crmx_modif_histo_d' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.id_sessionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.id_tableColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_table' dans la table 'crmx_modif_histo_d' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.id_cle_tableColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_cle_table' dans la table 'crmx_modif_histo_d' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_colonne() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.id_colonneColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_colonne' dans la table 'crmx_modif_histo_d' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.id_colonneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_colonne() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.lib_colonneColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_colonne' dans la table 'crmx_modif_histo_d' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.lib_colonneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_modif_session() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.num_modif_sessionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_modif_session' dans la table 'crmx_modif_histo_d' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.num_modif_sessionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_avant() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.val_avantColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_avant' dans la table 'crmx_modif_histo_d' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.val_avantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_apres() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.val_apresColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'val_apres' dans la table 'crmx_modif_histo_d' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.val_apresColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_modif() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmx_modif_histo_d.date_modifColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_modif' dans la table 'crmx_modif_histo_d' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmx_modif_histo_d.date_modifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmx_modif_histo_eRowParent() As crmx_modif_histo_eRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmx_modif_histo_rel")),crmx_modif_histo_eRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crmx_modif_histo_rel"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_sessionNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.id_sessionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_sessionNull()
            Me(Me.tablecrmx_modif_histo_d.id_sessionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_tableNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.id_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_tableNull()
            Me(Me.tablecrmx_modif_histo_d.id_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_cle_tableNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.id_cle_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_cle_tableNull()
            Me(Me.tablecrmx_modif_histo_d.id_cle_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_colonneNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.id_colonneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_colonneNull()
            Me(Me.tablecrmx_modif_histo_d.id_colonneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_colonneNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.lib_colonneColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_colonneNull()
            Me(Me.tablecrmx_modif_histo_d.lib_colonneColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnum_modif_sessionNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.num_modif_sessionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnum_modif_sessionNull()
            Me(Me.tablecrmx_modif_histo_d.num_modif_sessionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_avantNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.val_avantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_avantNull()
            Me(Me.tablecrmx_modif_histo_d.val_avantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_apresNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.val_apresColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_apresNull()
            Me(Me.tablecrmx_modif_histo_d.val_apresColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_modifNull() As Boolean
            Return Me.IsNull(Me.tablecrmx_modif_histo_d.date_modifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_modifNull()
            Me(Me.tablecrmx_modif_histo_d.date_modifColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmx_modif_histo_eRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmx_modif_histo_eRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmx_modif_histo_eRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmx_modif_histo_eRow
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
    Public Class crmx_modif_histo_dRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmx_modif_histo_dRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmx_modif_histo_dRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmx_modif_histo_dRow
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
