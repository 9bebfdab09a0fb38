Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsCubeSchema"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsCubeSchema
    Inherits Global.System.Data.DataSet
    
    Private tabledtCubeChamp As dtCubeChampDataTable
    
    Private tabledtCubeGroupe As dtCubeGroupeDataTable
    
    Private tabledtCubeInfo As dtCubeInfoDataTable
    
    Private tabledtListColumns As dtListColumnsDataTable
    
    Private tabledtListFilters As dtListFiltersDataTable
    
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
            If (Not (ds.Tables("dtCubeChamp")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeChampDataTable(ds.Tables("dtCubeChamp")))
            End If
            If (Not (ds.Tables("dtCubeGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeGroupeDataTable(ds.Tables("dtCubeGroupe")))
            End If
            If (Not (ds.Tables("dtCubeInfo")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeInfoDataTable(ds.Tables("dtCubeInfo")))
            End If
            If (Not (ds.Tables("dtListColumns")) Is Nothing) Then
                MyBase.Tables.Add(New dtListColumnsDataTable(ds.Tables("dtListColumns")))
            End If
            If (Not (ds.Tables("dtListFilters")) Is Nothing) Then
                MyBase.Tables.Add(New dtListFiltersDataTable(ds.Tables("dtListFilters")))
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
    Public ReadOnly Property dtCubeChamp() As dtCubeChampDataTable
        Get
            Return Me.tabledtCubeChamp
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeGroupe() As dtCubeGroupeDataTable
        Get
            Return Me.tabledtCubeGroupe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtCubeInfo() As dtCubeInfoDataTable
        Get
            Return Me.tabledtCubeInfo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtListColumns() As dtListColumnsDataTable
        Get
            Return Me.tabledtListColumns
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtListFilters() As dtListFiltersDataTable
        Get
            Return Me.tabledtListFilters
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
        Dim cln As dsCubeSchema = CType(MyBase.Clone,dsCubeSchema)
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
            If (Not (ds.Tables("dtCubeChamp")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeChampDataTable(ds.Tables("dtCubeChamp")))
            End If
            If (Not (ds.Tables("dtCubeGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeGroupeDataTable(ds.Tables("dtCubeGroupe")))
            End If
            If (Not (ds.Tables("dtCubeInfo")) Is Nothing) Then
                MyBase.Tables.Add(New dtCubeInfoDataTable(ds.Tables("dtCubeInfo")))
            End If
            If (Not (ds.Tables("dtListColumns")) Is Nothing) Then
                MyBase.Tables.Add(New dtListColumnsDataTable(ds.Tables("dtListColumns")))
            End If
            If (Not (ds.Tables("dtListFilters")) Is Nothing) Then
                MyBase.Tables.Add(New dtListFiltersDataTable(ds.Tables("dtListFilters")))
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
        Me.tabledtCubeChamp = CType(MyBase.Tables("dtCubeChamp"),dtCubeChampDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeChamp) Is Nothing) Then
                Me.tabledtCubeChamp.InitVars
            End If
        End If
        Me.tabledtCubeGroupe = CType(MyBase.Tables("dtCubeGroupe"),dtCubeGroupeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeGroupe) Is Nothing) Then
                Me.tabledtCubeGroupe.InitVars
            End If
        End If
        Me.tabledtCubeInfo = CType(MyBase.Tables("dtCubeInfo"),dtCubeInfoDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtCubeInfo) Is Nothing) Then
                Me.tabledtCubeInfo.InitVars
            End If
        End If
        Me.tabledtListColumns = CType(MyBase.Tables("dtListColumns"),dtListColumnsDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtListColumns) Is Nothing) Then
                Me.tabledtListColumns.InitVars
            End If
        End If
        Me.tabledtListFilters = CType(MyBase.Tables("dtListFilters"),dtListFiltersDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtListFilters) Is Nothing) Then
                Me.tabledtListFilters.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsCubeSchema"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsCubeSchema.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtCubeChamp = New dtCubeChampDataTable()
        MyBase.Tables.Add(Me.tabledtCubeChamp)
        Me.tabledtCubeGroupe = New dtCubeGroupeDataTable()
        MyBase.Tables.Add(Me.tabledtCubeGroupe)
        Me.tabledtCubeInfo = New dtCubeInfoDataTable()
        MyBase.Tables.Add(Me.tabledtCubeInfo)
        Me.tabledtListColumns = New dtListColumnsDataTable()
        MyBase.Tables.Add(Me.tabledtListColumns)
        Me.tabledtListFilters = New dtListFiltersDataTable()
        MyBase.Tables.Add(Me.tabledtListFilters)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeChamp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeGroupe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtCubeInfo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtListColumns() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtListFilters() As Boolean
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
        Dim ds As dsCubeSchema = New dsCubeSchema()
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
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub dtCubeChampRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeChampRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub dtCubeGroupeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeGroupeRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub dtCubeInfoRowChangeEventHandler(ByVal sender As Object, ByVal e As dtCubeInfoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub dtListColumnsRowChangeEventHandler(ByVal sender As Object, ByVal e As dtListColumnsRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub dtListFiltersRowChangeEventHandler(ByVal sender As Object, ByVal e As dtListFiltersRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeChampDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnList_LongName As Global.System.Data.DataColumn
        
        Private columnShortName As Global.System.Data.DataColumn
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnList_Width As Global.System.Data.DataColumn
        
        Private columnList_SumVisible As Global.System.Data.DataColumn
        
        Private columnDisplayParent As Global.System.Data.DataColumn
        
        Private columnList_GridEnabled As Global.System.Data.DataColumn
        
        Private columnCube_CatDigits As Global.System.Data.DataColumn
        
        Private columnList_DecimalDigits As Global.System.Data.DataColumn
        
        Private columnCube_MeasureStyle As Global.System.Data.DataColumn
        
        Private columnCube_Operat As Global.System.Data.DataColumn
        
        Private columnCube_OperandA As Global.System.Data.DataColumn
        
        Private columnCube_OperandB As Global.System.Data.DataColumn
        
        Private columnCube_Expression As Global.System.Data.DataColumn
        
        Private columnList_Id_Style As Global.System.Data.DataColumn
        
        Private columnCube_CatStyle As Global.System.Data.DataColumn
        
        Private columnCube_Colorization As Global.System.Data.DataColumn
        
        Private columnCube_DisplayFieldName As Global.System.Data.DataColumn
        
        Private columnCube_LongName As Global.System.Data.DataColumn
        
        Private columnCube_Axis As Global.System.Data.DataColumn
        
        Private columnTextTrue As Global.System.Data.DataColumn
        
        Private columnTextFalse As Global.System.Data.DataColumn
        
        Private columnHS_SQLSelect As Global.System.Data.DataColumn
        
        Private columnHS_SQLGroupBy As Global.System.Data.DataColumn
        
        Private columnHS_SQLJoin As Global.System.Data.DataColumn
        
        Private columnList_Field As Global.System.Data.DataColumn
        
        Private columnList_FilterEnabled As Global.System.Data.DataColumn
        
        Private columnCube_SQLSelect As Global.System.Data.DataColumn
        
        Private columnList_SQLSelect As Global.System.Data.DataColumn
        
        Private columnDisplayTableId As Global.System.Data.DataColumn
        
        Private columnJoinTableId As Global.System.Data.DataColumn
        
        Private columnMayBeEmpty As Global.System.Data.DataColumn
        
        Private columnDisplayColumn As Global.System.Data.DataColumn
        
        Private columnJoinAlias As Global.System.Data.DataColumn
        
        Private columnCube_ParentFieldName As Global.System.Data.DataColumn
        
        Private columnBoolFieldName As Global.System.Data.DataColumn
        
        Private columnTextNull As Global.System.Data.DataColumn
        
        Private columnCodColumn As Global.System.Data.DataColumn
        
        Private columnCube_DecimalDigits As Global.System.Data.DataColumn
        
        Private columnTyp_Generique As Global.System.Data.DataColumn
        
        Private columnCodParent As Global.System.Data.DataColumn
        
        Private columnCube_Width As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        Private columnList_HeaderText As Global.System.Data.DataColumn
        
        Private columnRacineCle As Global.System.Data.DataColumn
        
        Private columnStandard As Global.System.Data.DataColumn
        
        Private columnDisplayAlias As Global.System.Data.DataColumn
        
        Private columnCube_DisplaySQLSelect As Global.System.Data.DataColumn
        
        Private columnList_InDisplayTable As Global.System.Data.DataColumn
        
        Private columnConfidentiel As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeChamp"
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
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_LongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShortNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnShortName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Width
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_SumVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_SumVisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_GridEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_GridEnabled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_CatDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_CatDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_DecimalDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_MeasureStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_MeasureStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_OperatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Operat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_OperandAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_OperandA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_OperandBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_OperandB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_ExpressionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Expression
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_Id_StyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Id_Style
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_CatStyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_CatStyle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_ColorizationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Colorization
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_DisplayFieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_DisplayFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_LongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_AxisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Axis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TextTrueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextTrue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TextFalseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextFalse
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HS_SQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHS_SQLSelect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HS_SQLGroupByColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHS_SQLGroupBy
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HS_SQLJoinColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHS_SQLJoin
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_FieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Field
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_FilterEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_FilterEnabled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_SQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_SQLSelect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_SQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_SQLSelect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayTableIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayTableId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinTableIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinTableId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MayBeEmptyColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMayBeEmpty
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinAlias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_ParentFieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_ParentFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BoolFieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnBoolFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TextNullColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTextNull
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_DecimalDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Typ_GeneriqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp_Generique
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Width
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_HeaderTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_HeaderText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RacineCleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRacineCle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandard
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DisplayAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDisplayAlias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_DisplaySQLSelectColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_DisplaySQLSelect
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_InDisplayTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_InDisplayTable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConfidentielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfidentiel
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeChampRow
            Get
                Return CType(Me.Rows(index),dtCubeChampRow)
            End Get
        End Property
        
        Public Event dtCubeChampRowChanging As dtCubeChampRowChangeEventHandler
        
        Public Event dtCubeChampRowChanged As dtCubeChampRowChangeEventHandler
        
        Public Event dtCubeChampRowDeleting As dtCubeChampRowChangeEventHandler
        
        Public Event dtCubeChampRowDeleted As dtCubeChampRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeChampRow(ByVal row As dtCubeChampRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeChampRow(ByVal FieldName As String, ByVal List_LongName As String, ByVal ShortName As String, ByVal GroupName As String, ByVal List_Width As Short, ByVal List_SumVisible As Boolean, ByVal DisplayParent As String, ByVal List_GridEnabled As Boolean, ByVal Cube_CatDigits As Byte, ByVal List_DecimalDigits As Byte, ByVal Cube_MeasureStyle As Short, ByVal Cube_Operat As String, ByVal Cube_OperandA As String, ByVal Cube_OperandB As String, ByVal Cube_Expression As String, ByVal List_Id_Style As Short, ByVal Cube_CatStyle As Short, ByVal Cube_Colorization As Short, ByVal Cube_DisplayFieldName As String, ByVal Cube_LongName As String, ByVal Cube_Axis As Short, ByVal TextTrue As String, ByVal TextFalse As String, ByVal HS_SQLSelect As String, ByVal HS_SQLGroupBy As String, ByVal HS_SQLJoin As String, ByVal List_Field As Boolean, ByVal List_FilterEnabled As Boolean, ByVal Cube_SQLSelect As String, ByVal List_SQLSelect As String, ByVal DisplayTableId As Short, ByVal JoinTableId As Short, ByVal MayBeEmpty As Boolean, ByVal DisplayColumn As String, ByVal JoinAlias As String, ByVal Cube_ParentFieldName As String, ByVal BoolFieldName As String, ByVal TextNull As String, ByVal CodColumn As String, ByVal Cube_DecimalDigits As SByte, ByVal Typ_Generique As String, ByVal CodParent As String, ByVal Cube_Width As Short, ByVal Position As Integer, ByVal List_HeaderText As String, ByVal RacineCle As String, ByVal Standard As Boolean, ByVal DisplayAlias As String, ByVal Cube_DisplaySQLSelect As String, ByVal List_InDisplayTable As Boolean, ByVal Confidentiel As Boolean) As dtCubeChampRow
            Dim rowdtCubeChampRow As dtCubeChampRow = CType(Me.NewRow,dtCubeChampRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, List_LongName, ShortName, GroupName, List_Width, List_SumVisible, DisplayParent, List_GridEnabled, Cube_CatDigits, List_DecimalDigits, Cube_MeasureStyle, Cube_Operat, Cube_OperandA, Cube_OperandB, Cube_Expression, List_Id_Style, Cube_CatStyle, Cube_Colorization, Cube_DisplayFieldName, Cube_LongName, Cube_Axis, TextTrue, TextFalse, HS_SQLSelect, HS_SQLGroupBy, HS_SQLJoin, List_Field, List_FilterEnabled, Cube_SQLSelect, List_SQLSelect, DisplayTableId, JoinTableId, MayBeEmpty, DisplayColumn, JoinAlias, Cube_ParentFieldName, BoolFieldName, TextNull, CodColumn, Cube_DecimalDigits, Typ_Generique, CodParent, Cube_Width, Position, List_HeaderText, RacineCle, Standard, DisplayAlias, Cube_DisplaySQLSelect, List_InDisplayTable, Confidentiel}
            rowdtCubeChampRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtCubeChampRow)
            Return rowdtCubeChampRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtCubeChampRow
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtCubeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeChampDataTable = CType(MyBase.Clone,dtCubeChampDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeChampDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnList_LongName = MyBase.Columns("List_LongName")
            Me.columnShortName = MyBase.Columns("ShortName")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnList_Width = MyBase.Columns("List_Width")
            Me.columnList_SumVisible = MyBase.Columns("List_SumVisible")
            Me.columnDisplayParent = MyBase.Columns("DisplayParent")
            Me.columnList_GridEnabled = MyBase.Columns("List_GridEnabled")
            Me.columnCube_CatDigits = MyBase.Columns("Cube_CatDigits")
            Me.columnList_DecimalDigits = MyBase.Columns("List_DecimalDigits")
            Me.columnCube_MeasureStyle = MyBase.Columns("Cube_MeasureStyle")
            Me.columnCube_Operat = MyBase.Columns("Cube_Operat")
            Me.columnCube_OperandA = MyBase.Columns("Cube_OperandA")
            Me.columnCube_OperandB = MyBase.Columns("Cube_OperandB")
            Me.columnCube_Expression = MyBase.Columns("Cube_Expression")
            Me.columnList_Id_Style = MyBase.Columns("List_Id_Style")
            Me.columnCube_CatStyle = MyBase.Columns("Cube_CatStyle")
            Me.columnCube_Colorization = MyBase.Columns("Cube_Colorization")
            Me.columnCube_DisplayFieldName = MyBase.Columns("Cube_DisplayFieldName")
            Me.columnCube_LongName = MyBase.Columns("Cube_LongName")
            Me.columnCube_Axis = MyBase.Columns("Cube_Axis")
            Me.columnTextTrue = MyBase.Columns("TextTrue")
            Me.columnTextFalse = MyBase.Columns("TextFalse")
            Me.columnHS_SQLSelect = MyBase.Columns("HS_SQLSelect")
            Me.columnHS_SQLGroupBy = MyBase.Columns("HS_SQLGroupBy")
            Me.columnHS_SQLJoin = MyBase.Columns("HS_SQLJoin")
            Me.columnList_Field = MyBase.Columns("List_Field")
            Me.columnList_FilterEnabled = MyBase.Columns("List_FilterEnabled")
            Me.columnCube_SQLSelect = MyBase.Columns("Cube_SQLSelect")
            Me.columnList_SQLSelect = MyBase.Columns("List_SQLSelect")
            Me.columnDisplayTableId = MyBase.Columns("DisplayTableId")
            Me.columnJoinTableId = MyBase.Columns("JoinTableId")
            Me.columnMayBeEmpty = MyBase.Columns("MayBeEmpty")
            Me.columnDisplayColumn = MyBase.Columns("DisplayColumn")
            Me.columnJoinAlias = MyBase.Columns("JoinAlias")
            Me.columnCube_ParentFieldName = MyBase.Columns("Cube_ParentFieldName")
            Me.columnBoolFieldName = MyBase.Columns("BoolFieldName")
            Me.columnTextNull = MyBase.Columns("TextNull")
            Me.columnCodColumn = MyBase.Columns("CodColumn")
            Me.columnCube_DecimalDigits = MyBase.Columns("Cube_DecimalDigits")
            Me.columnTyp_Generique = MyBase.Columns("Typ_Generique")
            Me.columnCodParent = MyBase.Columns("CodParent")
            Me.columnCube_Width = MyBase.Columns("Cube_Width")
            Me.columnPosition = MyBase.Columns("Position")
            Me.columnList_HeaderText = MyBase.Columns("List_HeaderText")
            Me.columnRacineCle = MyBase.Columns("RacineCle")
            Me.columnStandard = MyBase.Columns("Standard")
            Me.columnDisplayAlias = MyBase.Columns("DisplayAlias")
            Me.columnCube_DisplaySQLSelect = MyBase.Columns("Cube_DisplaySQLSelect")
            Me.columnList_InDisplayTable = MyBase.Columns("List_InDisplayTable")
            Me.columnConfidentiel = MyBase.Columns("Confidentiel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnList_LongName = New Global.System.Data.DataColumn("List_LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_LongName)
            Me.columnShortName = New Global.System.Data.DataColumn("ShortName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShortName)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnList_Width = New Global.System.Data.DataColumn("List_Width", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Width)
            Me.columnList_SumVisible = New Global.System.Data.DataColumn("List_SumVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_SumVisible)
            Me.columnDisplayParent = New Global.System.Data.DataColumn("DisplayParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayParent)
            Me.columnList_GridEnabled = New Global.System.Data.DataColumn("List_GridEnabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_GridEnabled)
            Me.columnCube_CatDigits = New Global.System.Data.DataColumn("Cube_CatDigits", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_CatDigits)
            Me.columnList_DecimalDigits = New Global.System.Data.DataColumn("List_DecimalDigits", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_DecimalDigits)
            Me.columnCube_MeasureStyle = New Global.System.Data.DataColumn("Cube_MeasureStyle", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_MeasureStyle)
            Me.columnCube_Operat = New Global.System.Data.DataColumn("Cube_Operat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Operat)
            Me.columnCube_OperandA = New Global.System.Data.DataColumn("Cube_OperandA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_OperandA)
            Me.columnCube_OperandB = New Global.System.Data.DataColumn("Cube_OperandB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_OperandB)
            Me.columnCube_Expression = New Global.System.Data.DataColumn("Cube_Expression", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Expression)
            Me.columnList_Id_Style = New Global.System.Data.DataColumn("List_Id_Style", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Id_Style)
            Me.columnCube_CatStyle = New Global.System.Data.DataColumn("Cube_CatStyle", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_CatStyle)
            Me.columnCube_Colorization = New Global.System.Data.DataColumn("Cube_Colorization", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Colorization)
            Me.columnCube_DisplayFieldName = New Global.System.Data.DataColumn("Cube_DisplayFieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_DisplayFieldName)
            Me.columnCube_LongName = New Global.System.Data.DataColumn("Cube_LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_LongName)
            Me.columnCube_Axis = New Global.System.Data.DataColumn("Cube_Axis", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Axis)
            Me.columnTextTrue = New Global.System.Data.DataColumn("TextTrue", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextTrue)
            Me.columnTextFalse = New Global.System.Data.DataColumn("TextFalse", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextFalse)
            Me.columnHS_SQLSelect = New Global.System.Data.DataColumn("HS_SQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHS_SQLSelect)
            Me.columnHS_SQLGroupBy = New Global.System.Data.DataColumn("HS_SQLGroupBy", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHS_SQLGroupBy)
            Me.columnHS_SQLJoin = New Global.System.Data.DataColumn("HS_SQLJoin", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHS_SQLJoin)
            Me.columnList_Field = New Global.System.Data.DataColumn("List_Field", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Field)
            Me.columnList_FilterEnabled = New Global.System.Data.DataColumn("List_FilterEnabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_FilterEnabled)
            Me.columnCube_SQLSelect = New Global.System.Data.DataColumn("Cube_SQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_SQLSelect)
            Me.columnList_SQLSelect = New Global.System.Data.DataColumn("List_SQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_SQLSelect)
            Me.columnDisplayTableId = New Global.System.Data.DataColumn("DisplayTableId", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayTableId)
            Me.columnJoinTableId = New Global.System.Data.DataColumn("JoinTableId", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinTableId)
            Me.columnMayBeEmpty = New Global.System.Data.DataColumn("MayBeEmpty", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMayBeEmpty)
            Me.columnDisplayColumn = New Global.System.Data.DataColumn("DisplayColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayColumn)
            Me.columnJoinAlias = New Global.System.Data.DataColumn("JoinAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinAlias)
            Me.columnCube_ParentFieldName = New Global.System.Data.DataColumn("Cube_ParentFieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_ParentFieldName)
            Me.columnBoolFieldName = New Global.System.Data.DataColumn("BoolFieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBoolFieldName)
            Me.columnTextNull = New Global.System.Data.DataColumn("TextNull", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTextNull)
            Me.columnCodColumn = New Global.System.Data.DataColumn("CodColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodColumn)
            Me.columnCube_DecimalDigits = New Global.System.Data.DataColumn("Cube_DecimalDigits", GetType(SByte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_DecimalDigits)
            Me.columnTyp_Generique = New Global.System.Data.DataColumn("Typ_Generique", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTyp_Generique)
            Me.columnCodParent = New Global.System.Data.DataColumn("CodParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodParent)
            Me.columnCube_Width = New Global.System.Data.DataColumn("Cube_Width", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Width)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnList_HeaderText = New Global.System.Data.DataColumn("List_HeaderText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_HeaderText)
            Me.columnRacineCle = New Global.System.Data.DataColumn("RacineCle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRacineCle)
            Me.columnStandard = New Global.System.Data.DataColumn("Standard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandard)
            Me.columnDisplayAlias = New Global.System.Data.DataColumn("DisplayAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDisplayAlias)
            Me.columnCube_DisplaySQLSelect = New Global.System.Data.DataColumn("Cube_DisplaySQLSelect", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_DisplaySQLSelect)
            Me.columnList_InDisplayTable = New Global.System.Data.DataColumn("List_InDisplayTable", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_InDisplayTable)
            Me.columnConfidentiel = New Global.System.Data.DataColumn("Confidentiel", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfidentiel)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtListeChampKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            Me.columnFieldName.DefaultValue = CType("",String)
            Me.columnList_LongName.AllowDBNull = false
            Me.columnList_LongName.DefaultValue = CType("",String)
            Me.columnShortName.AllowDBNull = false
            Me.columnShortName.Caption = "HeaderText"
            Me.columnShortName.DefaultValue = CType("",String)
            Me.columnGroupName.AllowDBNull = false
            Me.columnGroupName.DefaultValue = CType("",String)
            Me.columnList_Width.AllowDBNull = false
            Me.columnList_Width.DefaultValue = CType(75,Short)
            Me.columnList_SumVisible.AllowDBNull = false
            Me.columnList_SumVisible.DefaultValue = CType(false,Boolean)
            Me.columnDisplayParent.AllowDBNull = false
            Me.columnDisplayParent.DefaultValue = CType("",String)
            Me.columnList_GridEnabled.AllowDBNull = false
            Me.columnList_GridEnabled.DefaultValue = CType(true,Boolean)
            Me.columnCube_CatDigits.DefaultValue = CType(0,Byte)
            Me.columnList_DecimalDigits.AllowDBNull = false
            Me.columnList_DecimalDigits.DefaultValue = CType(3,Byte)
            Me.columnCube_MeasureStyle.AllowDBNull = false
            Me.columnCube_MeasureStyle.DefaultValue = CType(0,Short)
            Me.columnCube_Operat.AllowDBNull = false
            Me.columnCube_Operat.DefaultValue = CType("",String)
            Me.columnCube_OperandA.AllowDBNull = false
            Me.columnCube_OperandA.DefaultValue = CType("",String)
            Me.columnCube_OperandB.AllowDBNull = false
            Me.columnCube_OperandB.DefaultValue = CType("",String)
            Me.columnCube_Expression.AllowDBNull = false
            Me.columnCube_Expression.DefaultValue = CType("",String)
            Me.columnList_Id_Style.AllowDBNull = false
            Me.columnList_Id_Style.DefaultValue = CType(0,Short)
            Me.columnCube_CatStyle.AllowDBNull = false
            Me.columnCube_CatStyle.DefaultValue = CType(0,Short)
            Me.columnCube_Colorization.AllowDBNull = false
            Me.columnCube_Colorization.DefaultValue = CType(1,Short)
            Me.columnCube_DisplayFieldName.AllowDBNull = false
            Me.columnCube_DisplayFieldName.DefaultValue = CType("",String)
            Me.columnCube_LongName.AllowDBNull = false
            Me.columnCube_LongName.DefaultValue = CType("",String)
            Me.columnCube_Axis.AllowDBNull = false
            Me.columnCube_Axis.DefaultValue = CType(0,Short)
            Me.columnTextTrue.AllowDBNull = false
            Me.columnTextTrue.DefaultValue = CType("",String)
            Me.columnTextFalse.AllowDBNull = false
            Me.columnTextFalse.DefaultValue = CType("",String)
            Me.columnHS_SQLSelect.AllowDBNull = false
            Me.columnHS_SQLSelect.DefaultValue = CType("",String)
            Me.columnHS_SQLGroupBy.AllowDBNull = false
            Me.columnHS_SQLGroupBy.DefaultValue = CType("",String)
            Me.columnHS_SQLJoin.AllowDBNull = false
            Me.columnHS_SQLJoin.DefaultValue = CType("",String)
            Me.columnList_Field.AllowDBNull = false
            Me.columnList_Field.DefaultValue = CType(true,Boolean)
            Me.columnList_FilterEnabled.AllowDBNull = false
            Me.columnList_FilterEnabled.DefaultValue = CType(true,Boolean)
            Me.columnCube_SQLSelect.AllowDBNull = false
            Me.columnCube_SQLSelect.DefaultValue = CType("",String)
            Me.columnList_SQLSelect.AllowDBNull = false
            Me.columnList_SQLSelect.DefaultValue = CType("",String)
            Me.columnDisplayTableId.AllowDBNull = false
            Me.columnDisplayTableId.DefaultValue = CType(0,Short)
            Me.columnJoinTableId.AllowDBNull = false
            Me.columnJoinTableId.DefaultValue = CType(0,Short)
            Me.columnMayBeEmpty.AllowDBNull = false
            Me.columnMayBeEmpty.DefaultValue = CType(false,Boolean)
            Me.columnDisplayColumn.AllowDBNull = false
            Me.columnDisplayColumn.DefaultValue = CType("",String)
            Me.columnJoinAlias.AllowDBNull = false
            Me.columnJoinAlias.DefaultValue = CType("",String)
            Me.columnCube_ParentFieldName.AllowDBNull = false
            Me.columnCube_ParentFieldName.DefaultValue = CType("",String)
            Me.columnBoolFieldName.AllowDBNull = false
            Me.columnBoolFieldName.DefaultValue = CType("",String)
            Me.columnTextNull.AllowDBNull = false
            Me.columnTextNull.DefaultValue = CType(" ",String)
            Me.columnCodColumn.AllowDBNull = false
            Me.columnCodColumn.DefaultValue = CType("",String)
            Me.columnCube_DecimalDigits.DefaultValue = CType(-1,SByte)
            Me.columnTyp_Generique.DefaultValue = CType("",String)
            Me.columnCodParent.AllowDBNull = false
            Me.columnCodParent.DefaultValue = CType("",String)
            Me.columnCube_Width.DefaultValue = CType(-1,Short)
            Me.columnList_HeaderText.DefaultValue = CType(" ",String)
            Me.columnRacineCle.DefaultValue = CType("",String)
            Me.columnStandard.AllowDBNull = false
            Me.columnDisplayAlias.AllowDBNull = false
            Me.columnCube_DisplaySQLSelect.DefaultValue = CType("",String)
            Me.columnList_InDisplayTable.AllowDBNull = false
            Me.columnList_InDisplayTable.DefaultValue = CType(false,Boolean)
            Me.columnConfidentiel.AllowDBNull = false
            Me.columnConfidentiel.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeChampRow() As dtCubeChampRow
            Return CType(Me.NewRow,dtCubeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeChampRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeChampRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeChampRowChanged(Me, New dtCubeChampRowChangeEvent(CType(e.Row,dtCubeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeChampRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeChampRowChanging(Me, New dtCubeChampRowChangeEvent(CType(e.Row,dtCubeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeChampRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeChampRowDeleted(Me, New dtCubeChampRowChangeEvent(CType(e.Row,dtCubeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeChampRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeChampRowDeleting(Me, New dtCubeChampRowChangeEvent(CType(e.Row,dtCubeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeChampRow(ByVal row As dtCubeChampRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsCubeSchema = New dsCubeSchema()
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
            attribute2.FixedValue = "dtCubeChampDataTable"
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
        
        Public Function AddNewRow(ByVal p_Fieldname As String, ByVal p_Position As Integer) As dtCubeChampRow
            Dim NewdtCubeChampRow As dtCubeChampRow = Me.NewdtCubeChampRow
            If (Me.Rows.Contains(p_Fieldname) = True) Then Return Nothing
            With NewdtCubeChampRow
                .FieldName = p_Fieldname
                .Position = p_Position
                .GroupName = ""
                .ShortName = ""
                .TextTrue = ""
                .TextFalse = ""
                .TextNull = ""
                .BoolFieldName = ""
                .JoinTableId = 0
                .JoinAlias = ""
                .CodColumn = ""
                .CodParent = ""
                .DisplayTableId = 0
                .DisplayAlias = ""
                .DisplayColumn = ""
                .DisplayParent = ""
                .Typ_Generique = ""
                .Standard = True
                .Confidentiel = False
                .RacineCle = ""
                .HS_SQLSelect = ""
                .HS_SQLJoin = ""
                .HS_SQLGroupBy = ""
                .Cube_Axis = 0
                .Cube_LongName = ""
                .Cube_DisplayFieldName = ""
                .Cube_CatStyle = 0
                .Cube_CatDigits = 0
                .Cube_Width = -1
                .Cube_DecimalDigits = -1
                .Cube_MeasureStyle = 0
                .Cube_ParentFieldName = ""
                .Cube_Colorization = 1
                .Cube_Operat = ""
                .Cube_OperandA = ""
                .Cube_OperandB = ""
                .Cube_Expression = ""
                .List_Field = False
                .List_GridEnabled = True
                .List_FilterEnabled = True
                .List_SumVisible = False
                .List_HeaderText = ""
                .List_LongName = ""
                .List_Id_Style = 0
                .List_Width = 75
                .List_DecimalDigits = 0
            End With
            Me.Rows.Add(NewdtCubeChampRow)
            Return NewdtCubeChampRow
        End Function
        
        Public Sub Clean()
            Dim CubeRow As dtCubeChampRow
            For Each CubeRow In Me.Rows
                With CubeRow
                    .Standard = True
                    .RacineCle = ""
                    If CubeRow.Cube_Axis = 0 Then
                        .Cube_LongName = ""
                        .Cube_CatStyle = 0
                        .Cube_CatDigits = 0
                        .Cube_Width = -1
                        .Cube_DecimalDigits = -1
                        .Cube_MeasureStyle = 0
                        .Cube_ParentFieldName = ""
                        .Cube_Colorization = 1
                        .Cube_Operat = ""
                        .Cube_OperandA = ""
                        .Cube_OperandB = ""
                        .Cube_Expression = ""
                    End If
                    If CubeRow.List_Field = False Then
                        .List_GridEnabled = True
                        .List_FilterEnabled = True
                        .List_SumVisible = False
                        .List_HeaderText = ""
                        .List_LongName = ""
                        .List_Id_Style = 0
                        .List_Width = 75
                        .List_DecimalDigits = 0
                    End If
                End With
            Next
        End Sub
        
        Public Function FindByOperand(ByVal p_FieldName As String) As String
            Dim filter As String
            filter = Me.Cube_OperandAColumn.ColumnName & "=" & Global.CalreVo.Kernel.SqlTools.PrepareString(p_FieldName) & _
            " OR " & Me.Cube_OperandBColumn.ColumnName & "=" & Global.CalreVo.Kernel.SqlTools.PrepareString(p_FieldName)
            Dim CubeRow As dtCubeChampRow
            Dim Res() As DataRow
            Res = Me.Select(filter, "", Global.System.Data.DataViewRowState.CurrentRows)
            If Res.Length > 0 Then
                CubeRow = CType(Res(0), dtCubeChampRow)
                Return CubeRow.Cube_LongName
            End If
            Return Nothing
        End Function
        
        Public Function GetNewPosition(ByVal p_IndexGroupe As Integer) As Integer
            Dim PositionName As String
            Dim Maxi As String
            Dim Filtre As String
            Dim res As Object
            Dim v_max As Integer
            Dim v_min As Integer
            PositionName = Me.PositionColumn.ColumnName
            Maxi = "MAX(" & PositionName & ")"
            v_min = CInt(p_IndexGroupe * 10000)
            v_max = CInt((p_IndexGroupe + 1) * 10000)
            Filtre = PositionName & ">" & v_min.ToString() & _
                " AND " & PositionName & "<" & v_max.ToString()
            res = Me.Compute(Maxi, Filtre)
            If IsDBNull(res) = True Then
                Return (p_IndexGroupe * 10000) + 1
            Else
                Return CInt(res) + 1
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeGroupeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnParentName As Global.System.Data.DataColumn
        
        Private columnLongName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        Private columnStandard As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeGroupe"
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
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandard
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeGroupeRow
            Get
                Return CType(Me.Rows(index),dtCubeGroupeRow)
            End Get
        End Property
        
        Public Event dtCubeGroupeRowChanging As dtCubeGroupeRowChangeEventHandler
        
        Public Event dtCubeGroupeRowChanged As dtCubeGroupeRowChangeEventHandler
        
        Public Event dtCubeGroupeRowDeleting As dtCubeGroupeRowChangeEventHandler
        
        Public Event dtCubeGroupeRowDeleted As dtCubeGroupeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeGroupeRow(ByVal row As dtCubeGroupeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeGroupeRow(ByVal GroupName As String, ByVal ParentName As String, ByVal LongName As String, ByVal Position As Integer, ByVal Standard As Boolean) As dtCubeGroupeRow
            Dim rowdtCubeGroupeRow As dtCubeGroupeRow = CType(Me.NewRow,dtCubeGroupeRow)
            Dim columnValuesArray() As Object = New Object() {GroupName, ParentName, LongName, Position, Standard}
            rowdtCubeGroupeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtCubeGroupeRow)
            Return rowdtCubeGroupeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGroupName(ByVal GroupName As String) As dtCubeGroupeRow
            Return CType(Me.Rows.Find(New Object() {GroupName}),dtCubeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeGroupeDataTable = CType(MyBase.Clone,dtCubeGroupeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeGroupeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnParentName = MyBase.Columns("ParentName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnPosition = MyBase.Columns("Position")
            Me.columnStandard = MyBase.Columns("Standard")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnParentName = New Global.System.Data.DataColumn("ParentName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnStandard = New Global.System.Data.DataColumn("Standard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandard)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnGroupName}, true))
            Me.columnGroupName.AllowDBNull = false
            Me.columnGroupName.Unique = true
            Me.columnParentName.AllowDBNull = false
            Me.columnParentName.DefaultValue = CType("",String)
            Me.columnLongName.AllowDBNull = false
            Me.columnLongName.DefaultValue = CType("",String)
            Me.columnStandard.AllowDBNull = false
            Me.columnStandard.DefaultValue = CType(true,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeGroupeRow() As dtCubeGroupeRow
            Return CType(Me.NewRow,dtCubeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeGroupeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeGroupeRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeGroupeRowChanged(Me, New dtCubeGroupeRowChangeEvent(CType(e.Row,dtCubeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeGroupeRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeGroupeRowChanging(Me, New dtCubeGroupeRowChangeEvent(CType(e.Row,dtCubeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeGroupeRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeGroupeRowDeleted(Me, New dtCubeGroupeRowChangeEvent(CType(e.Row,dtCubeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeGroupeRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeGroupeRowDeleting(Me, New dtCubeGroupeRowChangeEvent(CType(e.Row,dtCubeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeGroupeRow(ByVal row As dtCubeGroupeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsCubeSchema = New dsCubeSchema()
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
            attribute2.FixedValue = "dtCubeGroupeDataTable"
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
        
        Public Function ExistsGroupName(ByVal p_GroupName As String) As Boolean
            Dim Row As dtCubeGroupeRow
            Row = Me.FindByGroupName(p_GroupName)
            If Row Is Nothing Then
                Return False
            Else
                Return True
            End If
        End Function
        
        Public Function AddNewRow(ByVal p_GroupName As String) As dtCubeGroupeRow
            Dim NewdtCubeGroupeRow As dtCubeGroupeRow = Me.NewdtCubeGroupeRow
            If (Me.Rows.Contains(p_GroupName) = True) Then Return Nothing
            With NewdtCubeGroupeRow
                .GroupName = p_GroupName
                .ParentName = ""
                .Position = -1
                .LongName = ""
                .Standard = True
            End With
            Me.Rows.Add(NewdtCubeGroupeRow)
            Return NewdtCubeGroupeRow
        End Function
        
        Public Sub Clean()
            Dim GroupeRow As dtCubeGroupeRow
            For Each GroupeRow In Me.Rows
                With GroupeRow
                    .Standard = True
                End With
            Next
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeInfoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnTitreReport As Global.System.Data.DataColumn
        
        Private columnTitreCube As Global.System.Data.DataColumn
        
        Private columnDef_Measure_FieldName As Global.System.Data.DataColumn
        
        Private columnDef_Time_FieldName As Global.System.Data.DataColumn
        
        Private columnList_Sort_FieldName1 As Global.System.Data.DataColumn
        
        Private columnList_Sort_FieldName2 As Global.System.Data.DataColumn
        
        Private columnList_Sort_FieldName3 As Global.System.Data.DataColumn
        
        Private columnList_Break_FieldName As Global.System.Data.DataColumn
        
        Private columnAbreviation As Global.System.Data.DataColumn
        
        Private columnTypeCube As Global.System.Data.DataColumn
        
        Private columnIdTableCube As Global.System.Data.DataColumn
        
        Private columnNomCube As Global.System.Data.DataColumn
        
        Private columnTypeCubeParent As Global.System.Data.DataColumn
        
        Private columnAbreviationTableCube As Global.System.Data.DataColumn
        
        Private columnPrimaryKeyTableCube As Global.System.Data.DataColumn
        
        Private columnNomTableCube As Global.System.Data.DataColumn
        
        Private columnNomCourtCube As Global.System.Data.DataColumn
        
        Private columnDepuisTablesCRM As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtCubeInfo"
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
        Public ReadOnly Property TitreReportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitreReport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TitreCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTitreCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Def_Measure_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDef_Measure_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Def_Time_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDef_Time_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_Sort_FieldName1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Sort_FieldName1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_Sort_FieldName2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Sort_FieldName2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_Sort_FieldName3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Sort_FieldName3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_Break_FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Break_FieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbreviationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbreviation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypeCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IdTableCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIdTableCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypeCubeParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTypeCubeParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AbreviationTableCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAbreviationTableCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PrimaryKeyTableCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPrimaryKeyTableCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomTableCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomTableCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NomCourtCubeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNomCourtCube
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DepuisTablesCRMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDepuisTablesCRM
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtCubeInfoRow
            Get
                Return CType(Me.Rows(index),dtCubeInfoRow)
            End Get
        End Property
        
        Public Event dtCubeInfoRowChanging As dtCubeInfoRowChangeEventHandler
        
        Public Event dtCubeInfoRowChanged As dtCubeInfoRowChangeEventHandler
        
        Public Event dtCubeInfoRowDeleting As dtCubeInfoRowChangeEventHandler
        
        Public Event dtCubeInfoRowDeleted As dtCubeInfoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtCubeInfoRow(ByVal row As dtCubeInfoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtCubeInfoRow(ByVal TitreReport As String, ByVal TitreCube As String, ByVal Def_Measure_FieldName As String, ByVal Def_Time_FieldName As String, ByVal List_Sort_FieldName1 As String, ByVal List_Sort_FieldName2 As String, ByVal List_Sort_FieldName3 As String, ByVal List_Break_FieldName As String, ByVal Abreviation As String, ByVal TypeCube As Short, ByVal IdTableCube As Short, ByVal NomCube As String, ByVal TypeCubeParent As Short, ByVal AbreviationTableCube As String, ByVal PrimaryKeyTableCube As String, ByVal NomTableCube As String, ByVal NomCourtCube As String, ByVal DepuisTablesCRM As Boolean) As dtCubeInfoRow
            Dim rowdtCubeInfoRow As dtCubeInfoRow = CType(Me.NewRow,dtCubeInfoRow)
            Dim columnValuesArray() As Object = New Object() {TitreReport, TitreCube, Def_Measure_FieldName, Def_Time_FieldName, List_Sort_FieldName1, List_Sort_FieldName2, List_Sort_FieldName3, List_Break_FieldName, Abreviation, TypeCube, IdTableCube, NomCube, TypeCubeParent, AbreviationTableCube, PrimaryKeyTableCube, NomTableCube, NomCourtCube, DepuisTablesCRM}
            rowdtCubeInfoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtCubeInfoRow)
            Return rowdtCubeInfoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByTypeCube(ByVal TypeCube As Short) As dtCubeInfoRow
            Return CType(Me.Rows.Find(New Object() {TypeCube}),dtCubeInfoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtCubeInfoDataTable = CType(MyBase.Clone,dtCubeInfoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtCubeInfoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnTitreReport = MyBase.Columns("TitreReport")
            Me.columnTitreCube = MyBase.Columns("TitreCube")
            Me.columnDef_Measure_FieldName = MyBase.Columns("Def_Measure_FieldName")
            Me.columnDef_Time_FieldName = MyBase.Columns("Def_Time_FieldName")
            Me.columnList_Sort_FieldName1 = MyBase.Columns("List_Sort_FieldName1")
            Me.columnList_Sort_FieldName2 = MyBase.Columns("List_Sort_FieldName2")
            Me.columnList_Sort_FieldName3 = MyBase.Columns("List_Sort_FieldName3")
            Me.columnList_Break_FieldName = MyBase.Columns("List_Break_FieldName")
            Me.columnAbreviation = MyBase.Columns("Abreviation")
            Me.columnTypeCube = MyBase.Columns("TypeCube")
            Me.columnIdTableCube = MyBase.Columns("IdTableCube")
            Me.columnNomCube = MyBase.Columns("NomCube")
            Me.columnTypeCubeParent = MyBase.Columns("TypeCubeParent")
            Me.columnAbreviationTableCube = MyBase.Columns("AbreviationTableCube")
            Me.columnPrimaryKeyTableCube = MyBase.Columns("PrimaryKeyTableCube")
            Me.columnNomTableCube = MyBase.Columns("NomTableCube")
            Me.columnNomCourtCube = MyBase.Columns("NomCourtCube")
            Me.columnDepuisTablesCRM = MyBase.Columns("DepuisTablesCRM")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnTitreReport = New Global.System.Data.DataColumn("TitreReport", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitreReport)
            Me.columnTitreCube = New Global.System.Data.DataColumn("TitreCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTitreCube)
            Me.columnDef_Measure_FieldName = New Global.System.Data.DataColumn("Def_Measure_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDef_Measure_FieldName)
            Me.columnDef_Time_FieldName = New Global.System.Data.DataColumn("Def_Time_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDef_Time_FieldName)
            Me.columnList_Sort_FieldName1 = New Global.System.Data.DataColumn("List_Sort_FieldName1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Sort_FieldName1)
            Me.columnList_Sort_FieldName2 = New Global.System.Data.DataColumn("List_Sort_FieldName2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Sort_FieldName2)
            Me.columnList_Sort_FieldName3 = New Global.System.Data.DataColumn("List_Sort_FieldName3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Sort_FieldName3)
            Me.columnList_Break_FieldName = New Global.System.Data.DataColumn("List_Break_FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Break_FieldName)
            Me.columnAbreviation = New Global.System.Data.DataColumn("Abreviation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbreviation)
            Me.columnTypeCube = New Global.System.Data.DataColumn("TypeCube", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeCube)
            Me.columnIdTableCube = New Global.System.Data.DataColumn("IdTableCube", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIdTableCube)
            Me.columnNomCube = New Global.System.Data.DataColumn("NomCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomCube)
            Me.columnTypeCubeParent = New Global.System.Data.DataColumn("TypeCubeParent", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTypeCubeParent)
            Me.columnAbreviationTableCube = New Global.System.Data.DataColumn("AbreviationTableCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAbreviationTableCube)
            Me.columnPrimaryKeyTableCube = New Global.System.Data.DataColumn("PrimaryKeyTableCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrimaryKeyTableCube)
            Me.columnNomTableCube = New Global.System.Data.DataColumn("NomTableCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomTableCube)
            Me.columnNomCourtCube = New Global.System.Data.DataColumn("NomCourtCube", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNomCourtCube)
            Me.columnDepuisTablesCRM = New Global.System.Data.DataColumn("DepuisTablesCRM", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDepuisTablesCRM)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtCubeInfoKey1", New Global.System.Data.DataColumn() {Me.columnTypeCube}, true))
            Me.columnTitreReport.AllowDBNull = false
            Me.columnTitreReport.DefaultValue = CType("",String)
            Me.columnTitreCube.AllowDBNull = false
            Me.columnTitreCube.DefaultValue = CType(" ",String)
            Me.columnDef_Measure_FieldName.AllowDBNull = false
            Me.columnDef_Measure_FieldName.DefaultValue = CType(" ",String)
            Me.columnDef_Time_FieldName.AllowDBNull = false
            Me.columnDef_Time_FieldName.DefaultValue = CType(" ",String)
            Me.columnList_Sort_FieldName1.AllowDBNull = false
            Me.columnList_Sort_FieldName1.DefaultValue = CType("",String)
            Me.columnList_Sort_FieldName2.AllowDBNull = false
            Me.columnList_Sort_FieldName2.DefaultValue = CType("",String)
            Me.columnList_Sort_FieldName3.AllowDBNull = false
            Me.columnList_Sort_FieldName3.DefaultValue = CType(" ",String)
            Me.columnList_Break_FieldName.AllowDBNull = false
            Me.columnList_Break_FieldName.DefaultValue = CType("",String)
            Me.columnAbreviation.AllowDBNull = false
            Me.columnAbreviation.DefaultValue = CType(" ",String)
            Me.columnTypeCube.AllowDBNull = false
            Me.columnTypeCube.Unique = true
            Me.columnTypeCube.DefaultValue = CType(0,Short)
            Me.columnIdTableCube.AllowDBNull = false
            Me.columnIdTableCube.DefaultValue = CType(0,Short)
            Me.columnNomCube.AllowDBNull = false
            Me.columnNomCube.DefaultValue = CType(" ",String)
            Me.columnTypeCubeParent.AllowDBNull = false
            Me.columnTypeCubeParent.DefaultValue = CType(0,Short)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtCubeInfoRow() As dtCubeInfoRow
            Return CType(Me.NewRow,dtCubeInfoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtCubeInfoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtCubeInfoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtCubeInfoRowChangedEvent) Is Nothing) Then
                RaiseEvent dtCubeInfoRowChanged(Me, New dtCubeInfoRowChangeEvent(CType(e.Row,dtCubeInfoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtCubeInfoRowChangingEvent) Is Nothing) Then
                RaiseEvent dtCubeInfoRowChanging(Me, New dtCubeInfoRowChangeEvent(CType(e.Row,dtCubeInfoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtCubeInfoRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtCubeInfoRowDeleted(Me, New dtCubeInfoRowChangeEvent(CType(e.Row,dtCubeInfoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtCubeInfoRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtCubeInfoRowDeleting(Me, New dtCubeInfoRowChangeEvent(CType(e.Row,dtCubeInfoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtCubeInfoRow(ByVal row As dtCubeInfoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsCubeSchema = New dsCubeSchema()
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
            attribute2.FixedValue = "dtCubeInfoDataTable"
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
        
        Public Function GetNomCube(ByVal p_TypeCube As eTypeCube) As String
            Dim CubeInfoRow As dtCubeInfoRow = Me.FindByTypeCube(CShort(p_TypeCube))
            If CubeInfoRow Is Nothing Then
                Return "<?>"
            Else
                Return CubeInfoRow.NomCube
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtListColumnsDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtListColumns"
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
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtListColumnsRow
            Get
                Return CType(Me.Rows(index),dtListColumnsRow)
            End Get
        End Property
        
        Public Event dtListColumnsRowChanging As dtListColumnsRowChangeEventHandler
        
        Public Event dtListColumnsRowChanged As dtListColumnsRowChangeEventHandler
        
        Public Event dtListColumnsRowDeleting As dtListColumnsRowChangeEventHandler
        
        Public Event dtListColumnsRowDeleted As dtListColumnsRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtListColumnsRow(ByVal row As dtListColumnsRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtListColumnsRow(ByVal FieldName As String, ByVal Position As Integer) As dtListColumnsRow
            Dim rowdtListColumnsRow As dtListColumnsRow = CType(Me.NewRow,dtListColumnsRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, Position}
            rowdtListColumnsRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtListColumnsRow)
            Return rowdtListColumnsRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtListColumnsDataTable = CType(MyBase.Clone,dtListColumnsDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtListColumnsDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnPosition = MyBase.Columns("Position")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtListColumnsRow() As dtListColumnsRow
            Return CType(Me.NewRow,dtListColumnsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtListColumnsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtListColumnsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtListColumnsRowChangedEvent) Is Nothing) Then
                RaiseEvent dtListColumnsRowChanged(Me, New dtListColumnsRowChangeEvent(CType(e.Row,dtListColumnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtListColumnsRowChangingEvent) Is Nothing) Then
                RaiseEvent dtListColumnsRowChanging(Me, New dtListColumnsRowChangeEvent(CType(e.Row,dtListColumnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtListColumnsRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtListColumnsRowDeleted(Me, New dtListColumnsRowChangeEvent(CType(e.Row,dtListColumnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtListColumnsRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtListColumnsRowDeleting(Me, New dtListColumnsRowChangeEvent(CType(e.Row,dtListColumnsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtListColumnsRow(ByVal row As dtListColumnsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsCubeSchema = New dsCubeSchema()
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
            attribute2.FixedValue = "dtListColumnsDataTable"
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
        
        Public Function AddNewRow(ByVal p_Fieldname As String, ByVal p_Position As Integer) As dtListColumnsRow
            Dim NewdtListColumnsRow As dtListColumnsRow = Me.NewdtListColumnsRow
            With NewdtListColumnsRow
                .FieldName = p_Fieldname
                .Position = p_Position
            End With
            Me.Rows.Add(NewdtListColumnsRow)
            Return NewdtListColumnsRow
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtListFiltersDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtListFilters"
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
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtListFiltersRow
            Get
                Return CType(Me.Rows(index),dtListFiltersRow)
            End Get
        End Property
        
        Public Event dtListFiltersRowChanging As dtListFiltersRowChangeEventHandler
        
        Public Event dtListFiltersRowChanged As dtListFiltersRowChangeEventHandler
        
        Public Event dtListFiltersRowDeleting As dtListFiltersRowChangeEventHandler
        
        Public Event dtListFiltersRowDeleted As dtListFiltersRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtListFiltersRow(ByVal row As dtListFiltersRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtListFiltersRow(ByVal FieldName As String, ByVal Position As Integer) As dtListFiltersRow
            Dim rowdtListFiltersRow As dtListFiltersRow = CType(Me.NewRow,dtListFiltersRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, Position}
            rowdtListFiltersRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtListFiltersRow)
            Return rowdtListFiltersRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtListFiltersDataTable = CType(MyBase.Clone,dtListFiltersDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtListFiltersDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnPosition = MyBase.Columns("Position")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtListFiltersRow() As dtListFiltersRow
            Return CType(Me.NewRow,dtListFiltersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtListFiltersRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtListFiltersRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtListFiltersRowChangedEvent) Is Nothing) Then
                RaiseEvent dtListFiltersRowChanged(Me, New dtListFiltersRowChangeEvent(CType(e.Row,dtListFiltersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtListFiltersRowChangingEvent) Is Nothing) Then
                RaiseEvent dtListFiltersRowChanging(Me, New dtListFiltersRowChangeEvent(CType(e.Row,dtListFiltersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtListFiltersRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtListFiltersRowDeleted(Me, New dtListFiltersRowChangeEvent(CType(e.Row,dtListFiltersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtListFiltersRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtListFiltersRowDeleting(Me, New dtListFiltersRowChangeEvent(CType(e.Row,dtListFiltersRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtListFiltersRow(ByVal row As dtListFiltersRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsCubeSchema = New dsCubeSchema()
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
            attribute2.FixedValue = "dtListFiltersDataTable"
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
        
        Public Function AddNewRow(ByVal p_Fieldname As String, ByVal p_Position As Integer) As dtListFiltersRow
            Dim NewdtListFiltersRow As dtListFiltersRow = Me.NewdtListFiltersRow
            With NewdtListFiltersRow
                .FieldName = p_Fieldname
                .Position = p_Position
            End With
            Me.Rows.Add(NewdtListFiltersRow)
            Return NewdtListFiltersRow
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeChampRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtCubeChamp As dtCubeChampDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeChamp = CType(Me.Table,dtCubeChampDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_LongName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_LongNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShortName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.ShortNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.ShortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Width() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_WidthColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_WidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_SumVisible() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_SumVisibleColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_SumVisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayParent() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.DisplayParentColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.DisplayParentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_GridEnabled() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_GridEnabledColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_GridEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_CatDigits() As Byte
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.Cube_CatDigitsColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_CatDigits' dans la table 'dtCubeChamp' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_CatDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_DecimalDigits() As Byte
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_DecimalDigitsColumn),Byte)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_DecimalDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_MeasureStyle() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_MeasureStyleColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_MeasureStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Operat() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_OperatColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_OperatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_OperandA() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_OperandAColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_OperandAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_OperandB() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_OperandBColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_OperandBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Expression() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_ExpressionColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_ExpressionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Id_Style() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_Id_StyleColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_Id_StyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_CatStyle() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_CatStyleColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_CatStyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Colorization() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_ColorizationColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_ColorizationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_DisplayFieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_DisplayFieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_DisplayFieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_LongName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_LongNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Axis() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_AxisColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_AxisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TextTrue() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.TextTrueColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.TextTrueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TextFalse() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.TextFalseColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.TextFalseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HS_SQLSelect() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.HS_SQLSelectColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.HS_SQLSelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HS_SQLGroupBy() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.HS_SQLGroupByColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.HS_SQLGroupByColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HS_SQLJoin() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.HS_SQLJoinColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.HS_SQLJoinColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Field() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_FieldColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_FieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_FilterEnabled() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_FilterEnabledColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_FilterEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_SQLSelect() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_SQLSelectColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_SQLSelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_SQLSelect() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_SQLSelectColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_SQLSelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayTableId() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.DisplayTableIdColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.DisplayTableIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinTableId() As Short
            Get
                Return CType(Me(Me.tabledtCubeChamp.JoinTableIdColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeChamp.JoinTableIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MayBeEmpty() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.MayBeEmptyColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.MayBeEmptyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayColumn() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.DisplayColumnColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.DisplayColumnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinAlias() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.JoinAliasColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.JoinAliasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_ParentFieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.Cube_ParentFieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_ParentFieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property BoolFieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.BoolFieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.BoolFieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TextNull() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.TextNullColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.TextNullColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodColumn() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.CodColumnColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.CodColumnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_DecimalDigits() As SByte
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.Cube_DecimalDigitsColumn),SByte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_DecimalDigits' dans la table 'dtCubeChamp' est"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_DecimalDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Typ_Generique() As String
            Get
                If Me.IsTyp_GeneriqueNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtCubeChamp.Typ_GeneriqueColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtCubeChamp.Typ_GeneriqueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodParent() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.CodParentColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.CodParentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Width() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.Cube_WidthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_Width' dans la table 'dtCubeChamp' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_WidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtCubeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_HeaderText() As String
            Get
                If Me.IsList_HeaderTextNull = true Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtCubeChamp.List_HeaderTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_HeaderTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RacineCle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.RacineCleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RacineCle' dans la table 'dtCubeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.RacineCleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Standard() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.StandardColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.StandardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DisplayAlias() As String
            Get
                Return CType(Me(Me.tabledtCubeChamp.DisplayAliasColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeChamp.DisplayAliasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_DisplaySQLSelect() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeChamp.Cube_DisplaySQLSelectColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_DisplaySQLSelect' dans la table 'dtCubeChamp' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeChamp.Cube_DisplaySQLSelectColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_InDisplayTable() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.List_InDisplayTableColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.List_InDisplayTableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Confidentiel() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeChamp.ConfidentielColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeChamp.ConfidentielColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_CatDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.Cube_CatDigitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_CatDigitsNull()
            Me(Me.tabledtCubeChamp.Cube_CatDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_DecimalDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.Cube_DecimalDigitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_DecimalDigitsNull()
            Me(Me.tabledtCubeChamp.Cube_DecimalDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTyp_GeneriqueNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.Typ_GeneriqueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTyp_GeneriqueNull()
            Me(Me.tabledtCubeChamp.Typ_GeneriqueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_WidthNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.Cube_WidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_WidthNull()
            Me(Me.tabledtCubeChamp.Cube_WidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtCubeChamp.PositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsList_HeaderTextNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.List_HeaderTextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetList_HeaderTextNull()
            Me(Me.tabledtCubeChamp.List_HeaderTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRacineCleNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.RacineCleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRacineCleNull()
            Me(Me.tabledtCubeChamp.RacineCleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_DisplaySQLSelectNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeChamp.Cube_DisplaySQLSelectColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_DisplaySQLSelectNull()
            Me(Me.tabledtCubeChamp.Cube_DisplaySQLSelectColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeGroupeRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtCubeGroupe As dtCubeGroupeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeGroupe = CType(Me.Table,dtCubeGroupeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Return CType(Me(Me.tabledtCubeGroupe.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeGroupe.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentName() As String
            Get
                Return CType(Me(Me.tabledtCubeGroupe.ParentNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeGroupe.ParentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Return CType(Me(Me.tabledtCubeGroupe.LongNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeGroupe.LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeGroupe.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtCubeGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeGroupe.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Standard() As Boolean
            Get
                Return CType(Me(Me.tabledtCubeGroupe.StandardColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtCubeGroupe.StandardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeGroupe.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtCubeGroupe.PositionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeInfoRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtCubeInfo As dtCubeInfoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtCubeInfo = CType(Me.Table,dtCubeInfoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TitreReport() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.TitreReportColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.TitreReportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TitreCube() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.TitreCubeColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.TitreCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Def_Measure_FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.Def_Measure_FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.Def_Measure_FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Def_Time_FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.Def_Time_FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.Def_Time_FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Sort_FieldName1() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.List_Sort_FieldName1Column),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.List_Sort_FieldName1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Sort_FieldName2() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.List_Sort_FieldName2Column),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.List_Sort_FieldName2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Sort_FieldName3() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.List_Sort_FieldName3Column),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.List_Sort_FieldName3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Break_FieldName() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.List_Break_FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.List_Break_FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Abreviation() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.AbreviationColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.AbreviationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeCube() As Short
            Get
                Return CType(Me(Me.tabledtCubeInfo.TypeCubeColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeInfo.TypeCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IdTableCube() As Short
            Get
                Return CType(Me(Me.tabledtCubeInfo.IdTableCubeColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeInfo.IdTableCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomCube() As String
            Get
                Return CType(Me(Me.tabledtCubeInfo.NomCubeColumn),String)
            End Get
            Set
                Me(Me.tabledtCubeInfo.NomCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TypeCubeParent() As Short
            Get
                Return CType(Me(Me.tabledtCubeInfo.TypeCubeParentColumn),Short)
            End Get
            Set
                Me(Me.tabledtCubeInfo.TypeCubeParentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AbreviationTableCube() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeInfo.AbreviationTableCubeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AbreviationTableCube' dans la table 'dtCubeInfo' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeInfo.AbreviationTableCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PrimaryKeyTableCube() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeInfo.PrimaryKeyTableCubeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PrimaryKeyTableCube' dans la table 'dtCubeInfo' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeInfo.PrimaryKeyTableCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomTableCube() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeInfo.NomTableCubeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NomTableCube' dans la table 'dtCubeInfo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeInfo.NomTableCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NomCourtCube() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeInfo.NomCourtCubeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NomCourtCube' dans la table 'dtCubeInfo' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeInfo.NomCourtCubeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DepuisTablesCRM() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtCubeInfo.DepuisTablesCRMColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DepuisTablesCRM' dans la table 'dtCubeInfo' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtCubeInfo.DepuisTablesCRMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAbreviationTableCubeNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeInfo.AbreviationTableCubeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAbreviationTableCubeNull()
            Me(Me.tabledtCubeInfo.AbreviationTableCubeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPrimaryKeyTableCubeNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeInfo.PrimaryKeyTableCubeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPrimaryKeyTableCubeNull()
            Me(Me.tabledtCubeInfo.PrimaryKeyTableCubeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomTableCubeNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeInfo.NomTableCubeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomTableCubeNull()
            Me(Me.tabledtCubeInfo.NomTableCubeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNomCourtCubeNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeInfo.NomCourtCubeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNomCourtCubeNull()
            Me(Me.tabledtCubeInfo.NomCourtCubeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDepuisTablesCRMNull() As Boolean
            Return Me.IsNull(Me.tabledtCubeInfo.DepuisTablesCRMColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDepuisTablesCRMNull()
            Me(Me.tabledtCubeInfo.DepuisTablesCRMColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtListColumnsRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtListColumns As dtListColumnsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtListColumns = CType(Me.Table,dtListColumnsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtListColumns.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtListColumns.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtListColumns.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtListColumns' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListColumns.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtListColumns.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtListColumns.PositionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtListFiltersRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtListFilters As dtListFiltersDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtListFilters = CType(Me.Table,dtListFiltersDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtListFilters.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtListFilters.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtListFilters.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtListFilters' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListFilters.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtListFilters.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtListFilters.PositionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtCubeChampRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCubeChampRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeChampRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeChampRow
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
    Public Class dtCubeGroupeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCubeGroupeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeGroupeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeGroupeRow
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
    Public Class dtCubeInfoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtCubeInfoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtCubeInfoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtCubeInfoRow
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
    Public Class dtListColumnsRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtListColumnsRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtListColumnsRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtListColumnsRow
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
    Public Class dtListFiltersRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtListFiltersRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtListFiltersRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtListFiltersRow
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
