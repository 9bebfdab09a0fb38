Option Strict Off
Option Explicit On

Imports System


'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsProfilChamp0"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsProfilChamp0
    Inherits System.Data.DataSet
    
    Private tablecrmp_profil_champ As crmp_profil_champDataTable

    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(System.String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmp_profil_champ")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_champDataTable(ds.Tables("crmp_profil_champ")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_profil_champ() As crmp_profil_champDataTable
        Get
            Return Me.tablecrmp_profil_champ
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsProfilChamp0 = CType(MyBase.Clone,dsProfilChamp0)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmp_profil_champ")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_champDataTable(ds.Tables("crmp_profil_champ")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmp_profil_champ = CType(MyBase.Tables("crmp_profil_champ"),crmp_profil_champDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_profil_champ) Is Nothing) Then
                Me.tablecrmp_profil_champ.InitVars
            End If
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsProfilChamp0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsProfilChamp0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmp_profil_champ = New crmp_profil_champDataTable
        MyBase.Tables.Add(Me.tablecrmp_profil_champ)
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_profil_champ() As Boolean
        Return false
    End Function

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsProfilChamp0 = New dsProfilChamp0
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function

    Public Delegate Sub crmp_profil_champRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_profil_champRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_profil_champDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnid_profil_champ As System.Data.DataColumn

        Private columnid_profil As System.Data.DataColumn

        Private columnid_table As System.Data.DataColumn

        Private columnnum_champ As System.Data.DataColumn

        Private columnhabilitation As System.Data.DataColumn

        Private columnid_type_relation As System.Data.DataColumn

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_profil_champ"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_profil_champColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_profil_champ
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_profilColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_profil
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_champColumn() As System.Data.DataColumn
            Get
                Return Me.columnnum_champ
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property habilitationColumn() As System.Data.DataColumn
            Get
                Return Me.columnhabilitation
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_profil_champRow
            Get
                Return CType(Me.Rows(index),crmp_profil_champRow)
            End Get
        End Property

        Public Event crmp_profil_champRowChanging As crmp_profil_champRowChangeEventHandler

        Public Event crmp_profil_champRowChanged As crmp_profil_champRowChangeEventHandler

        Public Event crmp_profil_champRowDeleting As crmp_profil_champRowChangeEventHandler

        Public Event crmp_profil_champRowDeleted As crmp_profil_champRowChangeEventHandler

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_profil_champRow(ByVal row As crmp_profil_champRow)
            Me.Rows.Add(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_profil_champRow(ByVal id_profil_champ As Integer, ByVal id_profil As Integer, ByVal id_table As Byte, ByVal num_champ As Byte, ByVal habilitation As Byte, ByVal id_type_relation As Byte) As crmp_profil_champRow
            Dim rowcrmp_profil_champRow As crmp_profil_champRow = CType(Me.NewRow,crmp_profil_champRow)
            rowcrmp_profil_champRow.ItemArray = New Object() {id_profil_champ, id_profil, id_table, num_champ, habilitation, id_type_relation}
            Me.Rows.Add(rowcrmp_profil_champRow)
            Return rowcrmp_profil_champRow
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_profil_champ(ByVal id_profil_champ As Integer) As crmp_profil_champRow
            Return CType(Me.Rows.Find(New Object() {id_profil_champ}),crmp_profil_champRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As crmp_profil_champDataTable = CType(MyBase.Clone,crmp_profil_champDataTable)
            cln.InitVars
            Return cln
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New crmp_profil_champDataTable
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_profil_champ = MyBase.Columns("id_profil_champ")
            Me.columnid_profil = MyBase.Columns("id_profil")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnnum_champ = MyBase.Columns("num_champ")
            Me.columnhabilitation = MyBase.Columns("habilitation")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_profil_champ = New System.Data.DataColumn("id_profil_champ", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil_champ)
            Me.columnid_profil = New System.Data.DataColumn("id_profil", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil)
            Me.columnid_table = New System.Data.DataColumn("id_table", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnnum_champ = New System.Data.DataColumn("num_champ", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_champ)
            Me.columnhabilitation = New System.Data.DataColumn("habilitation", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhabilitation)
            Me.columnid_type_relation = New System.Data.DataColumn("id_type_relation", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.Constraints.Add(New System.Data.UniqueConstraint("Constraint1", New System.Data.DataColumn() {Me.columnid_profil_champ}, true))
            Me.columnid_profil_champ.AllowDBNull = false
            Me.columnid_profil_champ.Unique = true
            Me.columnid_profil.AllowDBNull = false
            Me.columnid_table.AllowDBNull = false
            Me.columnnum_champ.AllowDBNull = false
            Me.columnhabilitation.AllowDBNull = false
            Me.columnid_type_relation.AllowDBNull = false
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_profil_champRow() As crmp_profil_champRow
            Return CType(Me.NewRow,crmp_profil_champRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New crmp_profil_champRow(builder)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(crmp_profil_champRow)
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_profil_champRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_profil_champRowChanged(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_profil_champRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_profil_champRowChanging(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_profil_champRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_profil_champRowDeleted(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_profil_champRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_profil_champRowDeleting(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
            End If
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_profil_champRow(ByVal row As crmp_profil_champRow)
            Me.Rows.Remove(row)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsProfilChamp0 = New dsProfilChamp0
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmp_profil_champDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_profil_champRow
        Inherits System.Data.DataRow
        
        Private tablecrmp_profil_champ As crmp_profil_champDataTable

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_profil_champ = CType(Me.Table,crmp_profil_champDataTable)
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil_champ() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_profil_champColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_profil_champColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_profilColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_profilColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_tableColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_champ() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.num_champColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.num_champColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property habilitation() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.habilitationColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.habilitationColumn) = value
            End Set
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_type_relationColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_type_relationColumn) = value
            End Set
        End Property
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_profil_champRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As crmp_profil_champRow

        Private eventAction As System.Data.DataRowAction

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_profil_champRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_profil_champRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
