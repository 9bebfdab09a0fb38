Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsListeConfig"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsListeConfig
    Inherits Global.System.Data.DataSet
    
    Private tabledtListeChamp As dtListeChampDataTable
    
    Private tabledtListeGroupe As dtListeGroupeDataTable
    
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
            If (Not (ds.Tables("dtListeChamp")) Is Nothing) Then
                MyBase.Tables.Add(New dtListeChampDataTable(ds.Tables("dtListeChamp")))
            End If
            If (Not (ds.Tables("dtListeGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtListeGroupeDataTable(ds.Tables("dtListeGroupe")))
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
    Public ReadOnly Property dtListeChamp() As dtListeChampDataTable
        Get
            Return Me.tabledtListeChamp
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtListeGroupe() As dtListeGroupeDataTable
        Get
            Return Me.tabledtListeGroupe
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
        Dim cln As dsListeConfig = CType(MyBase.Clone,dsListeConfig)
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
            If (Not (ds.Tables("dtListeChamp")) Is Nothing) Then
                MyBase.Tables.Add(New dtListeChampDataTable(ds.Tables("dtListeChamp")))
            End If
            If (Not (ds.Tables("dtListeGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtListeGroupeDataTable(ds.Tables("dtListeGroupe")))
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
        Me.tabledtListeChamp = CType(MyBase.Tables("dtListeChamp"),dtListeChampDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtListeChamp) Is Nothing) Then
                Me.tabledtListeChamp.InitVars
            End If
        End If
        Me.tabledtListeGroupe = CType(MyBase.Tables("dtListeGroupe"),dtListeGroupeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtListeGroupe) Is Nothing) Then
                Me.tabledtListeGroupe.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsListeConfig"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsListeConfig.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tabledtListeChamp = New dtListeChampDataTable()
        MyBase.Tables.Add(Me.tabledtListeChamp)
        Me.tabledtListeGroupe = New dtListeGroupeDataTable()
        MyBase.Tables.Add(Me.tabledtListeGroupe)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtListeChamp() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtListeGroupe() As Boolean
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
        Dim ds As dsListeConfig = New dsListeConfig()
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
    
    Public Delegate Sub dtListeChampRowChangeEventHandler(ByVal sender As Object, ByVal e As dtListeChampRowChangeEvent)
    
    Public Delegate Sub dtListeGroupeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtListeGroupeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtListeChampDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnLongName As Global.System.Data.DataColumn
        
        Private columnHeaderText As Global.System.Data.DataColumn
        
        Private columnFilterText As Global.System.Data.DataColumn
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnid_Style As Global.System.Data.DataColumn
        
        Private columnWidth As Global.System.Data.DataColumn
        
        Private columnSumVisible As Global.System.Data.DataColumn
        
        Private columnOrder As Global.System.Data.DataColumn
        
        Private columnChecked As Global.System.Data.DataColumn
        
        Private columnRequired As Global.System.Data.DataColumn
        
        Private columnJoinTable As Global.System.Data.DataColumn
        
        Private columnJoinParent As Global.System.Data.DataColumn
        
        Private columnGridEnabled As Global.System.Data.DataColumn
        
        Private columnFilterEnabled As Global.System.Data.DataColumn
        
        Private columnTableAlias As Global.System.Data.DataColumn
        
        Private columnDecimalDigits As Global.System.Data.DataColumn
        
        Private columnJoinId As Global.System.Data.DataColumn
        
        Private columnColumnName As Global.System.Data.DataColumn
        
        Private columnColumnCast As Global.System.Data.DataColumn
        
        Private columnJoinColumn As Global.System.Data.DataColumn
        
        Private columnCodColumn As Global.System.Data.DataColumn
        
        Private columnIsCubeTableField As Global.System.Data.DataColumn
        
        Private columnTyp_Generique As Global.System.Data.DataColumn
        
        Private columnPickerPosition As Global.System.Data.DataColumn
        
        Private columnCodParent As Global.System.Data.DataColumn
        
        Private columnExpression As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtListeChamp"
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
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HeaderTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnHeaderText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilterTextColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilterText
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_StyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_Style
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnWidth
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SumVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSumVisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OrderColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOrder
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CheckedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChecked
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RequiredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRequired
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinTableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinTable
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GridEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGridEnabled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FilterEnabledColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFilterEnabled
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TableAliasColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTableAlias
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDecimalDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColumnCastColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColumnCast
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property JoinColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnJoinColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodColumnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodColumn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IsCubeTableFieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIsCubeTableField
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Typ_GeneriqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTyp_Generique
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PickerPositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPickerPosition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CodParentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCodParent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpressionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpression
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtListeChampRow
            Get
                Return CType(Me.Rows(index),dtListeChampRow)
            End Get
        End Property
        
        Public Event dtListeChampRowChanging As dtListeChampRowChangeEventHandler
        
        Public Event dtListeChampRowChanged As dtListeChampRowChangeEventHandler
        
        Public Event dtListeChampRowDeleting As dtListeChampRowChangeEventHandler
        
        Public Event dtListeChampRowDeleted As dtListeChampRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtListeChampRow(ByVal row As dtListeChampRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtListeChampRow( _
                    ByVal FieldName As String,  _
                    ByVal LongName As String,  _
                    ByVal HeaderText As String,  _
                    ByVal FilterText As String,  _
                    ByVal GroupName As String,  _
                    ByVal id_Style As Short,  _
                    ByVal Width As Short,  _
                    ByVal SumVisible As Boolean,  _
                    ByVal Order As Short,  _
                    ByVal Checked As Boolean,  _
                    ByVal Required As Boolean,  _
                    ByVal JoinTable As String,  _
                    ByVal JoinParent As String,  _
                    ByVal GridEnabled As Boolean,  _
                    ByVal FilterEnabled As Boolean,  _
                    ByVal TableAlias As String,  _
                    ByVal DecimalDigits As Byte,  _
                    ByVal JoinId As Short,  _
                    ByVal ColumnName As String,  _
                    ByVal ColumnCast As Boolean,  _
                    ByVal JoinColumn As String,  _
                    ByVal CodColumn As String,  _
                    ByVal IsCubeTableField As Boolean,  _
                    ByVal Typ_Generique As String,  _
                    ByVal PickerPosition As Integer,  _
                    ByVal CodParent As String,  _
                    ByVal Expression As String) As dtListeChampRow
            Dim rowdtListeChampRow As dtListeChampRow = CType(Me.NewRow,dtListeChampRow)
            Dim columnValuesArray() As Object = New Object() {FieldName, LongName, HeaderText, FilterText, GroupName, id_Style, Width, SumVisible, Order, Checked, Required, JoinTable, JoinParent, GridEnabled, FilterEnabled, TableAlias, DecimalDigits, JoinId, ColumnName, ColumnCast, JoinColumn, CodColumn, IsCubeTableField, Typ_Generique, PickerPosition, CodParent, Expression}
            rowdtListeChampRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtListeChampRow)
            Return rowdtListeChampRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtListeChampRow
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtListeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtListeChampDataTable = CType(MyBase.Clone,dtListeChampDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtListeChampDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnHeaderText = MyBase.Columns("HeaderText")
            Me.columnFilterText = MyBase.Columns("FilterText")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnid_Style = MyBase.Columns("id_Style")
            Me.columnWidth = MyBase.Columns("Width")
            Me.columnSumVisible = MyBase.Columns("SumVisible")
            Me.columnOrder = MyBase.Columns("Order")
            Me.columnChecked = MyBase.Columns("Checked")
            Me.columnRequired = MyBase.Columns("Required")
            Me.columnJoinTable = MyBase.Columns("JoinTable")
            Me.columnJoinParent = MyBase.Columns("JoinParent")
            Me.columnGridEnabled = MyBase.Columns("GridEnabled")
            Me.columnFilterEnabled = MyBase.Columns("FilterEnabled")
            Me.columnTableAlias = MyBase.Columns("TableAlias")
            Me.columnDecimalDigits = MyBase.Columns("DecimalDigits")
            Me.columnJoinId = MyBase.Columns("JoinId")
            Me.columnColumnName = MyBase.Columns("ColumnName")
            Me.columnColumnCast = MyBase.Columns("ColumnCast")
            Me.columnJoinColumn = MyBase.Columns("JoinColumn")
            Me.columnCodColumn = MyBase.Columns("CodColumn")
            Me.columnIsCubeTableField = MyBase.Columns("IsCubeTableField")
            Me.columnTyp_Generique = MyBase.Columns("Typ_Generique")
            Me.columnPickerPosition = MyBase.Columns("PickerPosition")
            Me.columnCodParent = MyBase.Columns("CodParent")
            Me.columnExpression = MyBase.Columns("Expression")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnHeaderText = New Global.System.Data.DataColumn("HeaderText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHeaderText)
            Me.columnFilterText = New Global.System.Data.DataColumn("FilterText", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilterText)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnid_Style = New Global.System.Data.DataColumn("id_Style", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_Style)
            Me.columnWidth = New Global.System.Data.DataColumn("Width", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWidth)
            Me.columnSumVisible = New Global.System.Data.DataColumn("SumVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSumVisible)
            Me.columnOrder = New Global.System.Data.DataColumn("Order", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOrder)
            Me.columnChecked = New Global.System.Data.DataColumn("Checked", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChecked)
            Me.columnRequired = New Global.System.Data.DataColumn("Required", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRequired)
            Me.columnJoinTable = New Global.System.Data.DataColumn("JoinTable", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinTable)
            Me.columnJoinParent = New Global.System.Data.DataColumn("JoinParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinParent)
            Me.columnGridEnabled = New Global.System.Data.DataColumn("GridEnabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGridEnabled)
            Me.columnFilterEnabled = New Global.System.Data.DataColumn("FilterEnabled", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFilterEnabled)
            Me.columnTableAlias = New Global.System.Data.DataColumn("TableAlias", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTableAlias)
            Me.columnDecimalDigits = New Global.System.Data.DataColumn("DecimalDigits", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDecimalDigits)
            Me.columnJoinId = New Global.System.Data.DataColumn("JoinId", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinId)
            Me.columnColumnName = New Global.System.Data.DataColumn("ColumnName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnName)
            Me.columnColumnCast = New Global.System.Data.DataColumn("ColumnCast", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColumnCast)
            Me.columnJoinColumn = New Global.System.Data.DataColumn("JoinColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnJoinColumn)
            Me.columnCodColumn = New Global.System.Data.DataColumn("CodColumn", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodColumn)
            Me.columnIsCubeTableField = New Global.System.Data.DataColumn("IsCubeTableField", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIsCubeTableField)
            Me.columnTyp_Generique = New Global.System.Data.DataColumn("Typ_Generique", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTyp_Generique)
            Me.columnPickerPosition = New Global.System.Data.DataColumn("PickerPosition", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPickerPosition)
            Me.columnCodParent = New Global.System.Data.DataColumn("CodParent", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCodParent)
            Me.columnExpression = New Global.System.Data.DataColumn("Expression", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpression)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtListeChampKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            Me.columnLongName.DefaultValue = CType("",String)
            Me.columnHeaderText.DefaultValue = CType("",String)
            Me.columnFilterText.DefaultValue = CType("",String)
            Me.columnid_Style.DefaultValue = CType(0,Short)
            Me.columnWidth.DefaultValue = CType(75,Short)
            Me.columnSumVisible.DefaultValue = CType(false,Boolean)
            Me.columnOrder.DefaultValue = CType(-1,Short)
            Me.columnChecked.DefaultValue = CType(false,Boolean)
            Me.columnRequired.DefaultValue = CType(false,Boolean)
            Me.columnJoinTable.DefaultValue = CType("",String)
            Me.columnJoinParent.DefaultValue = CType("",String)
            Me.columnGridEnabled.DefaultValue = CType(true,Boolean)
            Me.columnFilterEnabled.DefaultValue = CType(true,Boolean)
            Me.columnTableAlias.DefaultValue = CType("",String)
            Me.columnDecimalDigits.DefaultValue = CType(0,Byte)
            Me.columnJoinId.DefaultValue = CType(0,Short)
            Me.columnColumnName.DefaultValue = CType(" ",String)
            Me.columnColumnCast.AllowDBNull = false
            Me.columnColumnCast.DefaultValue = CType(false,Boolean)
            Me.columnJoinColumn.DefaultValue = CType("",String)
            Me.columnCodColumn.DefaultValue = CType("",String)
            Me.columnIsCubeTableField.DefaultValue = CType(false,Boolean)
            Me.columnTyp_Generique.AllowDBNull = false
            Me.columnTyp_Generique.DefaultValue = CType("",String)
            Me.columnCodParent.AllowDBNull = false
            Me.columnCodParent.DefaultValue = CType("",String)
            Me.columnExpression.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtListeChampRow() As dtListeChampRow
            Return CType(Me.NewRow,dtListeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtListeChampRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtListeChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtListeChampRowChangedEvent) Is Nothing) Then
                RaiseEvent dtListeChampRowChanged(Me, New dtListeChampRowChangeEvent(CType(e.Row,dtListeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtListeChampRowChangingEvent) Is Nothing) Then
                RaiseEvent dtListeChampRowChanging(Me, New dtListeChampRowChangeEvent(CType(e.Row,dtListeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtListeChampRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtListeChampRowDeleted(Me, New dtListeChampRowChangeEvent(CType(e.Row,dtListeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtListeChampRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtListeChampRowDeleting(Me, New dtListeChampRowChangeEvent(CType(e.Row,dtListeChampRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtListeChampRow(ByVal row As dtListeChampRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsListeConfig = New dsListeConfig()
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
            attribute2.FixedValue = "dtListeChampDataTable"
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
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtListeGroupeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnParentName As Global.System.Data.DataColumn
        
        Private columnLongName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "dtListeGroupe"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtListeGroupeRow
            Get
                Return CType(Me.Rows(index),dtListeGroupeRow)
            End Get
        End Property
        
        Public Event dtListeGroupeRowChanging As dtListeGroupeRowChangeEventHandler
        
        Public Event dtListeGroupeRowChanged As dtListeGroupeRowChangeEventHandler
        
        Public Event dtListeGroupeRowDeleting As dtListeGroupeRowChangeEventHandler
        
        Public Event dtListeGroupeRowDeleted As dtListeGroupeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtListeGroupeRow(ByVal row As dtListeGroupeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtListeGroupeRow(ByVal GroupName As String, ByVal ParentName As String, ByVal LongName As String, ByVal Position As Integer) As dtListeGroupeRow
            Dim rowdtListeGroupeRow As dtListeGroupeRow = CType(Me.NewRow,dtListeGroupeRow)
            Dim columnValuesArray() As Object = New Object() {GroupName, ParentName, LongName, Position}
            rowdtListeGroupeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdtListeGroupeRow)
            Return rowdtListeGroupeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGroupName(ByVal GroupName As String) As dtListeGroupeRow
            Return CType(Me.Rows.Find(New Object() {GroupName}),dtListeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As dtListeGroupeDataTable = CType(MyBase.Clone,dtListeGroupeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New dtListeGroupeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnParentName = MyBase.Columns("ParentName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnPosition = MyBase.Columns("Position")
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnGroupName}, true))
            Me.columnGroupName.AllowDBNull = false
            Me.columnGroupName.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtListeGroupeRow() As dtListeGroupeRow
            Return CType(Me.NewRow,dtListeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dtListeGroupeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dtListeGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.dtListeGroupeRowChangedEvent) Is Nothing) Then
                RaiseEvent dtListeGroupeRowChanged(Me, New dtListeGroupeRowChangeEvent(CType(e.Row,dtListeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.dtListeGroupeRowChangingEvent) Is Nothing) Then
                RaiseEvent dtListeGroupeRowChanging(Me, New dtListeGroupeRowChangeEvent(CType(e.Row,dtListeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtListeGroupeRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtListeGroupeRowDeleted(Me, New dtListeGroupeRowChangeEvent(CType(e.Row,dtListeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtListeGroupeRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtListeGroupeRowDeleting(Me, New dtListeGroupeRowChangeEvent(CType(e.Row,dtListeGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtListeGroupeRow(ByVal row As dtListeGroupeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsListeConfig = New dsListeConfig()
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
            attribute2.FixedValue = "dtListeGroupeDataTable"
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
    Partial Public Class dtListeChampRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtListeChamp As dtListeChampDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtListeChamp = CType(Me.Table,dtListeChampDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                Return CType(Me(Me.tabledtListeChamp.FieldNameColumn),String)
            End Get
            Set
                Me(Me.tabledtListeChamp.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                If Me.IsLongNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.LongNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HeaderText() As String
            Get
                If Me.IsHeaderTextNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.HeaderTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.HeaderTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilterText() As String
            Get
                If Me.IsFilterTextNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.FilterTextColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.FilterTextColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.GroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GroupName' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_Style() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.id_StyleColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_Style' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.id_StyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Width() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.WidthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Width' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.WidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SumVisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.SumVisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SumVisible' dans la table 'dtListeChamp' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.SumVisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Order() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.OrderColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Order' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.OrderColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Checked() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.CheckedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Checked' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.CheckedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Required() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.RequiredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Required' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.RequiredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinTable() As String
            Get
                If Me.IsJoinTableNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.JoinTableColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.JoinTableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinParent() As String
            Get
                If Me.IsJoinParentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.JoinParentColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.JoinParentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GridEnabled() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.GridEnabledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GridEnabled' dans la table 'dtListeChamp' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.GridEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FilterEnabled() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.FilterEnabledColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FilterEnabled' dans la table 'dtListeChamp' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.FilterEnabledColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TableAlias() As String
            Get
                If Me.IsTableAliasNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.TableAliasColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.TableAliasColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DecimalDigits() As Byte
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.DecimalDigitsColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'DecimalDigits' dans la table 'dtListeChamp' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.DecimalDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinId() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.JoinIdColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'JoinId' dans la table 'dtListeChamp' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.JoinIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnName() As String
            Get
                If Me.IsColumnNameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.ColumnNameColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.ColumnNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ColumnCast() As Boolean
            Get
                Return CType(Me(Me.tabledtListeChamp.ColumnCastColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtListeChamp.ColumnCastColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property JoinColumn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.JoinColumnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'JoinColumn' dans la table 'dtListeChamp' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.JoinColumnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodColumn() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.CodColumnColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CodColumn' dans la table 'dtListeChamp' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.CodColumnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IsCubeTableField() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.IsCubeTableFieldColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IsCubeTableField' dans la table 'dtListeChamp' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.IsCubeTableFieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Typ_Generique() As String
            Get
                Return CType(Me(Me.tabledtListeChamp.Typ_GeneriqueColumn),String)
            End Get
            Set
                Me(Me.tabledtListeChamp.Typ_GeneriqueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PickerPosition() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtListeChamp.PickerPositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'PickerPosition' dans la table 'dtListeChamp' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeChamp.PickerPositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CodParent() As String
            Get
                Return CType(Me(Me.tabledtListeChamp.CodParentColumn),String)
            End Get
            Set
                Me(Me.tabledtListeChamp.CodParentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Expression() As String
            Get
                If Me.IsExpressionNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tabledtListeChamp.ExpressionColumn),String)
                End If
            End Get
            Set
                Me(Me.tabledtListeChamp.ExpressionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLongNameNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.LongNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLongNameNull()
            Me(Me.tabledtListeChamp.LongNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeaderTextNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.HeaderTextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeaderTextNull()
            Me(Me.tabledtListeChamp.HeaderTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFilterTextNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.FilterTextColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFilterTextNull()
            Me(Me.tabledtListeChamp.FilterTextColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupNameNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.GroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupNameNull()
            Me(Me.tabledtListeChamp.GroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_StyleNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.id_StyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_StyleNull()
            Me(Me.tabledtListeChamp.id_StyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWidthNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.WidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWidthNull()
            Me(Me.tabledtListeChamp.WidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSumVisibleNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.SumVisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSumVisibleNull()
            Me(Me.tabledtListeChamp.SumVisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOrderNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.OrderColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOrderNull()
            Me(Me.tabledtListeChamp.OrderColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCheckedNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.CheckedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCheckedNull()
            Me(Me.tabledtListeChamp.CheckedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRequiredNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.RequiredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRequiredNull()
            Me(Me.tabledtListeChamp.RequiredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJoinTableNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.JoinTableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJoinTableNull()
            Me(Me.tabledtListeChamp.JoinTableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJoinParentNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.JoinParentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJoinParentNull()
            Me(Me.tabledtListeChamp.JoinParentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGridEnabledNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.GridEnabledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGridEnabledNull()
            Me(Me.tabledtListeChamp.GridEnabledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFilterEnabledNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.FilterEnabledColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFilterEnabledNull()
            Me(Me.tabledtListeChamp.FilterEnabledColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTableAliasNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.TableAliasColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTableAliasNull()
            Me(Me.tabledtListeChamp.TableAliasColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDecimalDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.DecimalDigitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDecimalDigitsNull()
            Me(Me.tabledtListeChamp.DecimalDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJoinIdNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.JoinIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJoinIdNull()
            Me(Me.tabledtListeChamp.JoinIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColumnNameNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.ColumnNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColumnNameNull()
            Me(Me.tabledtListeChamp.ColumnNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsJoinColumnNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.JoinColumnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetJoinColumnNull()
            Me(Me.tabledtListeChamp.JoinColumnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCodColumnNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.CodColumnColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCodColumnNull()
            Me(Me.tabledtListeChamp.CodColumnColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIsCubeTableFieldNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.IsCubeTableFieldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIsCubeTableFieldNull()
            Me(Me.tabledtListeChamp.IsCubeTableFieldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPickerPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.PickerPositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPickerPositionNull()
            Me(Me.tabledtListeChamp.PickerPositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpressionNull() As Boolean
            Return Me.IsNull(Me.tabledtListeChamp.ExpressionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpressionNull()
            Me(Me.tabledtListeChamp.ExpressionColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Overrides Function ToString() As String
            Return Me.LongName
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class dtListeGroupeRow
        Inherits Global.System.Data.DataRow
        
        Private tabledtListeGroupe As dtListeGroupeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledtListeGroupe = CType(Me.Table,dtListeGroupeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Return CType(Me(Me.tabledtListeGroupe.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tabledtListeGroupe.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtListeGroupe.ParentNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ParentName' dans la table 'dtListeGroupe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeGroupe.ParentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtListeGroupe.LongNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LongName' dans la table 'dtListeGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeGroupe.LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtListeGroupe.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtListeGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtListeGroupe.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsParentNameNull() As Boolean
            Return Me.IsNull(Me.tabledtListeGroupe.ParentNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetParentNameNull()
            Me(Me.tabledtListeGroupe.ParentNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLongNameNull() As Boolean
            Return Me.IsNull(Me.tabledtListeGroupe.LongNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLongNameNull()
            Me(Me.tabledtListeGroupe.LongNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtListeGroupe.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtListeGroupe.PositionColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtListeChampRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtListeChampRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtListeChampRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtListeChampRow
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
    Public Class dtListeGroupeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As dtListeGroupeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtListeGroupeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtListeGroupeRow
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
