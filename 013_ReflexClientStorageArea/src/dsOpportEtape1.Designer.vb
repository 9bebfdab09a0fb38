'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsOpportEtape1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsOpportEtape1
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_opport_etape As crmd_opport_etapeDataTable
    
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
            If (Not (ds.Tables("crmd_opport_etape")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_etapeDataTable(ds.Tables("crmd_opport_etape")))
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
    Public ReadOnly Property crmd_opport_etape() As crmd_opport_etapeDataTable
        Get
            Return Me.tablecrmd_opport_etape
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
        Dim cln As dsOpportEtape1 = CType(MyBase.Clone,dsOpportEtape1)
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
            If (Not (ds.Tables("crmd_opport_etape")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_etapeDataTable(ds.Tables("crmd_opport_etape")))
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
        Me.tablecrmd_opport_etape = CType(MyBase.Tables("crmd_opport_etape"),crmd_opport_etapeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_etape) Is Nothing) Then
                Me.tablecrmd_opport_etape.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsOpportEtape1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsOpportEtape1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_opport_etape = New crmd_opport_etapeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_etape)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_etape() As Boolean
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
        Dim ds As dsOpportEtape1 = New dsOpportEtape1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub crmd_opport_etapeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_opport_etapeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_etapeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_etape_vente As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        Private columnlib_etape_vente As Global.System.Data.DataColumn
        
        Private columnid_opport_etape As Global.System.Data.DataColumn
        
        Private columndate_deb_etape As Global.System.Data.DataColumn
        
        Private columndate_echean_etape As Global.System.Data.DataColumn
        
        Private columnnb_jours_echeance As Global.System.Data.DataColumn
        
        Private columnmontant As Global.System.Data.DataColumn
        
        Private columnprobabilite As Global.System.Data.DataColumn
        
        Private columnmontant_pondere As Global.System.Data.DataColumn
        
        Private columndate_sign_prevue As Global.System.Data.DataColumn
        
        Private columnmemo_etape As Global.System.Data.DataColumn
        
        Private columnetape_courante As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_opport_etape"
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
        Public ReadOnly Property id_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_opport_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_deb_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_deb_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_echean_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_echean_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_jours_echeanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_jours_echeance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property probabiliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprobabilite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montant_pondereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant_pondere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_sign_prevueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_sign_prevue
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_etapeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_etape
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property etape_couranteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnetape_courante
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_opport_etapeRow
            Get
                Return CType(Me.Rows(index),crmd_opport_etapeRow)
            End Get
        End Property
        
        Public Event crmd_opport_etapeRowChanging As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowChanged As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowDeleting As crmd_opport_etapeRowChangeEventHandler
        
        Public Event crmd_opport_etapeRowDeleted As crmd_opport_etapeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_opport_etapeRow(ByVal row As crmd_opport_etapeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_opport_etapeRow( _
                    ByVal id_etape_vente As Integer,  _
                    ByVal num_ordre As Byte,  _
                    ByVal lib_etape_vente As String,  _
                    ByVal id_opport_etape As Integer,  _
                    ByVal date_deb_etape As Date,  _
                    ByVal date_echean_etape As Date,  _
                    ByVal nb_jours_echeance As Integer,  _
                    ByVal montant As Integer,  _
                    ByVal probabilite As Byte,  _
                    ByVal montant_pondere As Integer,  _
                    ByVal date_sign_prevue As Date,  _
                    ByVal memo_etape As String,  _
                    ByVal etape_courante As Boolean) As crmd_opport_etapeRow
            Dim rowcrmd_opport_etapeRow As crmd_opport_etapeRow = CType(Me.NewRow,crmd_opport_etapeRow)
            Dim columnValuesArray() As Object = New Object() {id_etape_vente, num_ordre, lib_etape_vente, id_opport_etape, date_deb_etape, date_echean_etape, nb_jours_echeance, montant, probabilite, montant_pondere, date_sign_prevue, memo_etape, etape_courante}
            rowcrmd_opport_etapeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_opport_etapeRow)
            Return rowcrmd_opport_etapeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_etape_vente(ByVal id_etape_vente As Integer) As crmd_opport_etapeRow
            Return CType(Me.Rows.Find(New Object() {id_etape_vente}),crmd_opport_etapeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_opport_etapeDataTable = CType(MyBase.Clone,crmd_opport_etapeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_opport_etapeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_etape_vente = MyBase.Columns("id_etape_vente")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
            Me.columnlib_etape_vente = MyBase.Columns("lib_etape_vente")
            Me.columnid_opport_etape = MyBase.Columns("id_opport_etape")
            Me.columndate_deb_etape = MyBase.Columns("date_deb_etape")
            Me.columndate_echean_etape = MyBase.Columns("date_echean_etape")
            Me.columnnb_jours_echeance = MyBase.Columns("nb_jours_echeance")
            Me.columnmontant = MyBase.Columns("montant")
            Me.columnprobabilite = MyBase.Columns("probabilite")
            Me.columnmontant_pondere = MyBase.Columns("montant_pondere")
            Me.columndate_sign_prevue = MyBase.Columns("date_sign_prevue")
            Me.columnmemo_etape = MyBase.Columns("memo_etape")
            Me.columnetape_courante = MyBase.Columns("etape_courante")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_etape_vente = New Global.System.Data.DataColumn("id_etape_vente", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etape_vente)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.columnlib_etape_vente = New Global.System.Data.DataColumn("lib_etape_vente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etape_vente)
            Me.columnid_opport_etape = New Global.System.Data.DataColumn("id_opport_etape", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport_etape)
            Me.columndate_deb_etape = New Global.System.Data.DataColumn("date_deb_etape", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_deb_etape)
            Me.columndate_echean_etape = New Global.System.Data.DataColumn("date_echean_etape", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_echean_etape)
            Me.columnnb_jours_echeance = New Global.System.Data.DataColumn("nb_jours_echeance", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_jours_echeance)
            Me.columnmontant = New Global.System.Data.DataColumn("montant", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant)
            Me.columnprobabilite = New Global.System.Data.DataColumn("probabilite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprobabilite)
            Me.columnmontant_pondere = New Global.System.Data.DataColumn("montant_pondere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_pondere)
            Me.columndate_sign_prevue = New Global.System.Data.DataColumn("date_sign_prevue", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_sign_prevue)
            Me.columnmemo_etape = New Global.System.Data.DataColumn("memo_etape", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_etape)
            Me.columnetape_courante = New Global.System.Data.DataColumn("etape_courante", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnetape_courante)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsOpportEtape1Key1", New Global.System.Data.DataColumn() {Me.columnid_etape_vente}, true))
            Me.columnid_etape_vente.AllowDBNull = false
            Me.columnid_etape_vente.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_opport_etapeRow() As crmd_opport_etapeRow
            Return CType(Me.NewRow,crmd_opport_etapeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_opport_etapeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_opport_etapeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_opport_etapeRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowChanged(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_opport_etapeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowChanging(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_opport_etapeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowDeleted(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_opport_etapeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_etapeRowDeleting(Me, New crmd_opport_etapeRowChangeEvent(CType(e.Row,crmd_opport_etapeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_opport_etapeRow(ByVal row As crmd_opport_etapeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsOpportEtape1 = New dsOpportEtape1()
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
            attribute2.FixedValue = "crmd_opport_etapeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_etapeRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_opport_etape As crmd_opport_etapeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_opport_etape = CType(Me.Table,crmd_opport_etapeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etape_vente() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_etape.id_etape_venteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.num_ordreColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_ordre' dans la table 'crmd_opport_etape' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etape_vente() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.lib_etape_venteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_etape_vente' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.lib_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport_etape() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.id_opport_etapeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_opport_etape' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.id_opport_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_deb_etape() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_deb_etape' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_echean_etape() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_echean_etape' dans la table 'crmd_opport_etape' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_jours_echeance() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.nb_jours_echeanceColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_jours_echeance' dans la table 'crmd_opport_etape' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.nb_jours_echeanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.montantColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'montant' dans la table 'crmd_opport_etape' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.montantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property probabilite() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.probabiliteColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'probabilite' dans la table 'crmd_opport_etape' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.probabiliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_pondere() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.montant_pondereColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'montant_pondere' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.montant_pondereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_sign_prevue() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_sign_prevue' dans la table 'crmd_opport_etape' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_etape() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.memo_etapeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_etape' dans la table 'crmd_opport_etape' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.memo_etapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property etape_courante() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_etape.etape_couranteColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etape_courante' dans la table 'crmd_opport_etape' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_etape.etape_couranteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnum_ordreNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.num_ordreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnum_ordreNull()
            Me(Me.tablecrmd_opport_etape.num_ordreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_etape_venteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.lib_etape_venteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_etape_venteNull()
            Me(Me.tablecrmd_opport_etape.lib_etape_venteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_opport_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.id_opport_etapeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_opport_etapeNull()
            Me(Me.tablecrmd_opport_etape.id_opport_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_deb_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_deb_etapeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_deb_etapeNull()
            Me(Me.tablecrmd_opport_etape.date_deb_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_echean_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_echean_etapeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_echean_etapeNull()
            Me(Me.tablecrmd_opport_etape.date_echean_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_jours_echeanceNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.nb_jours_echeanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_jours_echeanceNull()
            Me(Me.tablecrmd_opport_etape.nb_jours_echeanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmontantNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.montantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmontantNull()
            Me(Me.tablecrmd_opport_etape.montantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprobabiliteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.probabiliteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprobabiliteNull()
            Me(Me.tablecrmd_opport_etape.probabiliteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismontant_pondereNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.montant_pondereColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmontant_pondereNull()
            Me(Me.tablecrmd_opport_etape.montant_pondereColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_sign_prevueNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.date_sign_prevueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_sign_prevueNull()
            Me(Me.tablecrmd_opport_etape.date_sign_prevueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_etapeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.memo_etapeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_etapeNull()
            Me(Me.tablecrmd_opport_etape.memo_etapeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isetape_couranteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_etape.etape_couranteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setetape_couranteNull()
            Me(Me.tablecrmd_opport_etape.etape_couranteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_etapeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_opport_etapeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_opport_etapeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_opport_etapeRow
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
