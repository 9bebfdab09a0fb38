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
 Global.System.Xml.Serialization.XmlRootAttribute("dsEtablissement1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsEtablissement1
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_etablissement As crmd_etablissementDataTable
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit()
        Me.InitClass()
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
            If (Not (ds.Tables("crmd_etablissement")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_etablissementDataTable(ds.Tables("crmd_etablissement")))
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
    Public ReadOnly Property crmd_etablissement() As crmd_etablissementDataTable
        Get
            Return Me.tablecrmd_etablissement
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
        Dim cln As dsEtablissement1 = CType(MyBase.Clone,dsEtablissement1)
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
            If (Not (ds.Tables("crmd_etablissement")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_etablissementDataTable(ds.Tables("crmd_etablissement")))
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
        Me.tablecrmd_etablissement = CType(MyBase.Tables("crmd_etablissement"),crmd_etablissementDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_etablissement) Is Nothing) Then
                Me.tablecrmd_etablissement.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsEtablissement1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsEtablissement1.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_etablissement = New crmd_etablissementDataTable()
        MyBase.Tables.Add(Me.tablecrmd_etablissement)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_etablissement() As Boolean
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
        Dim ds As dsEtablissement1 = New dsEtablissement1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    Public Delegate Sub crmd_etablissementRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_etablissementRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_etablissementDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnlib_etablis As Global.System.Data.DataColumn
        
        Private columnid_type_etablis As Global.System.Data.DataColumn
        
        Private columnlib_type_etablis As Global.System.Data.DataColumn
        
        Private columncode_postal As Global.System.Data.DataColumn
        
        Private columnville As Global.System.Data.DataColumn
        
        Private columncode_departem_fr As Global.System.Data.DataColumn
        
        Private columncode_region_fr As Global.System.Data.DataColumn
        
        Private columnid_sect_geo As Global.System.Data.DataColumn
        
        Private columnlib_sect_geo As Global.System.Data.DataColumn
        
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnlib_type_relation As Global.System.Data.DataColumn
        
        Private columnid_potentiel As Global.System.Data.DataColumn
        
        Private columnlib_sect_activite As Global.System.Data.DataColumn
        
        Private columnlib_dern_etat As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_etablissement"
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
        Public ReadOnly Property id_etablissementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etablisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_etablisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_type_etablisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_type_etablis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_departem_frColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_departem_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_region_frColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_region_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_geoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_geo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_sect_geoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_sect_geo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_potentielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_potentiel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_sect_activiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_sect_activite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_dern_etat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_etablissementRow
            Get
                Return CType(Me.Rows(index),crmd_etablissementRow)
            End Get
        End Property
        
        Public Event crmd_etablissementRowChanging As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowChanged As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowDeleting As crmd_etablissementRowChangeEventHandler
        
        Public Event crmd_etablissementRowDeleted As crmd_etablissementRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_etablissementRow(ByVal row As crmd_etablissementRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_etablissementRow(ByVal id_etablissement As Integer, ByVal lib_etablis As String, ByVal id_type_etablis As Integer, ByVal lib_type_etablis As String, ByVal code_postal As String, ByVal ville As String, ByVal code_departem_fr As String, ByVal code_region_fr As String, ByVal id_sect_geo As Integer, ByVal lib_sect_geo As String, ByVal lib_societe As String, ByVal id_type_relation As Integer, ByVal lib_type_relation As String, ByVal id_potentiel As Integer, ByVal lib_sect_activite As String, ByVal lib_dern_etat As String, ByVal annule As Boolean) As crmd_etablissementRow
            Dim rowcrmd_etablissementRow As crmd_etablissementRow = CType(Me.NewRow,crmd_etablissementRow)
            Dim columnValuesArray() As Object = New Object() {id_etablissement, lib_etablis, id_type_etablis, lib_type_etablis, code_postal, ville, code_departem_fr, code_region_fr, id_sect_geo, lib_sect_geo, lib_societe, id_type_relation, lib_type_relation, id_potentiel, lib_sect_activite, lib_dern_etat, annule}
            rowcrmd_etablissementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_etablissementRow)
            Return rowcrmd_etablissementRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_etablissement(ByVal id_etablissement As Integer) As crmd_etablissementRow
            Return CType(Me.Rows.Find(New Object() {id_etablissement}),crmd_etablissementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_etablissementDataTable = CType(MyBase.Clone,crmd_etablissementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_etablissementDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnlib_etablis = MyBase.Columns("lib_etablis")
            Me.columnid_type_etablis = MyBase.Columns("id_type_etablis")
            Me.columnlib_type_etablis = MyBase.Columns("lib_type_etablis")
            Me.columncode_postal = MyBase.Columns("code_postal")
            Me.columnville = MyBase.Columns("ville")
            Me.columncode_departem_fr = MyBase.Columns("code_departem_fr")
            Me.columncode_region_fr = MyBase.Columns("code_region_fr")
            Me.columnid_sect_geo = MyBase.Columns("id_sect_geo")
            Me.columnlib_sect_geo = MyBase.Columns("lib_sect_geo")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnlib_type_relation = MyBase.Columns("lib_type_relation")
            Me.columnid_potentiel = MyBase.Columns("id_potentiel")
            Me.columnlib_sect_activite = MyBase.Columns("lib_sect_activite")
            Me.columnlib_dern_etat = MyBase.Columns("lib_dern_etat")
            Me.columnannule = MyBase.Columns("annule")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnlib_etablis = New Global.System.Data.DataColumn("lib_etablis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etablis)
            Me.columnid_type_etablis = New Global.System.Data.DataColumn("id_type_etablis", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_etablis)
            Me.columnlib_type_etablis = New Global.System.Data.DataColumn("lib_type_etablis", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_etablis)
            Me.columncode_postal = New Global.System.Data.DataColumn("code_postal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal)
            Me.columnville = New Global.System.Data.DataColumn("ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columncode_departem_fr = New Global.System.Data.DataColumn("code_departem_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_departem_fr)
            Me.columncode_region_fr = New Global.System.Data.DataColumn("code_region_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_region_fr)
            Me.columnid_sect_geo = New Global.System.Data.DataColumn("id_sect_geo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_geo)
            Me.columnlib_sect_geo = New Global.System.Data.DataColumn("lib_sect_geo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_sect_geo)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnlib_type_relation = New Global.System.Data.DataColumn("lib_type_relation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_relation)
            Me.columnid_potentiel = New Global.System.Data.DataColumn("id_potentiel", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_potentiel)
            Me.columnlib_sect_activite = New Global.System.Data.DataColumn("lib_sect_activite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_sect_activite)
            Me.columnlib_dern_etat = New Global.System.Data.DataColumn("lib_dern_etat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_dern_etat)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsEtablissement1Key1", New Global.System.Data.DataColumn() {Me.columnid_etablissement}, true))
            Me.columnid_etablissement.AllowDBNull = false
            Me.columnid_etablissement.Unique = true
            Me.columnlib_etablis.AllowDBNull = false
            Me.columnid_type_etablis.DefaultValue = CType(0,Integer)
            Me.columnlib_type_etablis.DefaultValue = CType("",String)
            Me.columncode_postal.DefaultValue = CType("",String)
            Me.columnville.DefaultValue = CType("",String)
            Me.columncode_departem_fr.DefaultValue = CType("",String)
            Me.columncode_region_fr.DefaultValue = CType("",String)
            Me.columnid_sect_geo.DefaultValue = CType(0,Integer)
            Me.columnlib_sect_geo.DefaultValue = CType("",String)
            Me.columnlib_societe.DefaultValue = CType("",String)
            Me.columnid_type_relation.DefaultValue = CType(0,Integer)
            Me.columnlib_type_relation.DefaultValue = CType("",String)
            Me.columnid_potentiel.DefaultValue = CType(0,Integer)
            Me.columnlib_sect_activite.DefaultValue = CType("",String)
            Me.columnlib_dern_etat.DefaultValue = CType("",String)
            Me.columnannule.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_etablissementRow() As crmd_etablissementRow
            Return CType(Me.NewRow,crmd_etablissementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_etablissementRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_etablissementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_etablissementRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_etablissementRowChanged(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_etablissementRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_etablissementRowChanging(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_etablissementRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_etablissementRowDeleted(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_etablissementRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_etablissementRowDeleting(Me, New crmd_etablissementRowChangeEvent(CType(e.Row,crmd_etablissementRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_etablissementRow(ByVal row As crmd_etablissementRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsEtablissement1 = New dsEtablissement1()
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
            attribute2.FixedValue = "crmd_etablissementDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_etablissementRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_etablissement As crmd_etablissementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_etablissement = CType(Me.Table,crmd_etablissementDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Return CType(Me(Me.tablecrmd_etablissement.id_etablissementColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etablis() As String
            Get
                Return CType(Me(Me.tablecrmd_etablissement.lib_etablisColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_etablis() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.id_type_etablisColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_etablis' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_type_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_type_etablis() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_type_etablisColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_etablis' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_type_etablisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_postalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_postalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_departem_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_departem_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_departem_fr' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_departem_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_region_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.code_region_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_region_fr' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.code_region_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_geo() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.id_sect_geoColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_sect_geo' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_sect_geo() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_sect_geoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_sect_geo' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.id_type_relationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_relation' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_type_relation() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_type_relationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_relation' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_potentiel() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.id_potentielColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_potentiel' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.id_potentielColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_sect_activite() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_sect_activiteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_sect_activite' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_sect_activiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_dern_etat() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.lib_dern_etatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_dern_etat' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.lib_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_etablissement.annuleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annule' dans la table 'crmd_etablissement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_etablissement.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.id_type_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_etablisNull()
            Me(Me.tablecrmd_etablissement.id_type_etablisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_type_etablisNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_type_etablisColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_type_etablisNull()
            Me(Me.tablecrmd_etablissement.lib_type_etablisColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_postalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postalNull()
            Me(Me.tablecrmd_etablissement.code_postalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.villeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvilleNull()
            Me(Me.tablecrmd_etablissement.villeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_departem_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_departem_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_departem_frNull()
            Me(Me.tablecrmd_etablissement.code_departem_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_region_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.code_region_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_region_frNull()
            Me(Me.tablecrmd_etablissement.code_region_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_sect_geoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.id_sect_geoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_sect_geoNull()
            Me(Me.tablecrmd_etablissement.id_sect_geoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_sect_geoNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_sect_geoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_sect_geoNull()
            Me(Me.tablecrmd_etablissement.lib_sect_geoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_societeNull()
            Me(Me.tablecrmd_etablissement.lib_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.id_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_relationNull()
            Me(Me.tablecrmd_etablissement.id_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_type_relationNull()
            Me(Me.tablecrmd_etablissement.lib_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_potentielNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.id_potentielColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_potentielNull()
            Me(Me.tablecrmd_etablissement.id_potentielColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_sect_activiteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_sect_activiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_sect_activiteNull()
            Me(Me.tablecrmd_etablissement.lib_sect_activiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_dern_etatNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.lib_dern_etatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_dern_etatNull()
            Me(Me.tablecrmd_etablissement.lib_dern_etatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsannuleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_etablissement.annuleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetannuleNull()
            Me(Me.tablecrmd_etablissement.annuleColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_etablissementRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_etablissementRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_etablissementRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_etablissementRow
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
