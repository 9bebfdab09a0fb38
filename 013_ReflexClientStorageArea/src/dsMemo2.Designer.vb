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
 Global.System.Xml.Serialization.XmlRootAttribute("dsMemo2"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsMemo2
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_memo As crmd_memoDataTable
    
    Private tablecrmp_user_crea As crmp_user_creaDataTable
    
    Private tablecrmp_categorie_mem As crmp_categorie_memDataTable
    
    Private tablecrmp_user_modif As crmp_user_modifDataTable
    
    Private tablecrmd_societe As crmd_societeDataTable
    
    Private tablecrmd_opport_info As crmd_opport_infoDataTable
    
    Private tablecrmd_action As crmd_actionDataTable
    
    Private tablecrmd_contact As crmd_contactDataTable
    
    Private tablecrmd_groupe As crmd_groupeDataTable
    
    Private tablecrmd_etablissement As crmd_etablissementDataTable
    
    Private relationcrmp_user_modif_crmd_memo As Global.System.Data.DataRelation
    
    Private relationcrmp_user_crea_crmd_memo As Global.System.Data.DataRelation
    
    Private relationcrmp_categorie_mem_crmd_memo As Global.System.Data.DataRelation
    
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
            If (Not (ds.Tables("crmd_memo")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_memoDataTable(ds.Tables("crmd_memo")))
            End If
            If (Not (ds.Tables("crmp_user_crea")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_user_creaDataTable(ds.Tables("crmp_user_crea")))
            End If
            If (Not (ds.Tables("crmp_categorie_mem")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_categorie_memDataTable(ds.Tables("crmp_categorie_mem")))
            End If
            If (Not (ds.Tables("crmp_user_modif")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_user_modifDataTable(ds.Tables("crmp_user_modif")))
            End If
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
            End If
            If (Not (ds.Tables("crmd_action")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_actionDataTable(ds.Tables("crmd_action")))
            End If
            If (Not (ds.Tables("crmd_contact")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_contactDataTable(ds.Tables("crmd_contact")))
            End If
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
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
    Public ReadOnly Property crmd_memo() As crmd_memoDataTable
        Get
            Return Me.tablecrmd_memo
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_user_crea() As crmp_user_creaDataTable
        Get
            Return Me.tablecrmp_user_crea
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_categorie_mem() As crmp_categorie_memDataTable
        Get
            Return Me.tablecrmp_categorie_mem
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_user_modif() As crmp_user_modifDataTable
        Get
            Return Me.tablecrmp_user_modif
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_societe() As crmd_societeDataTable
        Get
            Return Me.tablecrmd_societe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_opport_info() As crmd_opport_infoDataTable
        Get
            Return Me.tablecrmd_opport_info
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_action() As crmd_actionDataTable
        Get
            Return Me.tablecrmd_action
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_contact() As crmd_contactDataTable
        Get
            Return Me.tablecrmd_contact
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_groupe() As crmd_groupeDataTable
        Get
            Return Me.tablecrmd_groupe
        End Get
    End Property
    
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
        Dim cln As dsMemo2 = CType(MyBase.Clone,dsMemo2)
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
            If (Not (ds.Tables("crmd_memo")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_memoDataTable(ds.Tables("crmd_memo")))
            End If
            If (Not (ds.Tables("crmp_user_crea")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_user_creaDataTable(ds.Tables("crmp_user_crea")))
            End If
            If (Not (ds.Tables("crmp_categorie_mem")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_categorie_memDataTable(ds.Tables("crmp_categorie_mem")))
            End If
            If (Not (ds.Tables("crmp_user_modif")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_user_modifDataTable(ds.Tables("crmp_user_modif")))
            End If
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
            End If
            If (Not (ds.Tables("crmd_action")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_actionDataTable(ds.Tables("crmd_action")))
            End If
            If (Not (ds.Tables("crmd_contact")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_contactDataTable(ds.Tables("crmd_contact")))
            End If
            If (Not (ds.Tables("crmd_groupe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_groupeDataTable(ds.Tables("crmd_groupe")))
            End If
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
        Me.tablecrmd_memo = CType(MyBase.Tables("crmd_memo"),crmd_memoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_memo) Is Nothing) Then
                Me.tablecrmd_memo.InitVars
            End If
        End If
        Me.tablecrmp_user_crea = CType(MyBase.Tables("crmp_user_crea"),crmp_user_creaDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_user_crea) Is Nothing) Then
                Me.tablecrmp_user_crea.InitVars
            End If
        End If
        Me.tablecrmp_categorie_mem = CType(MyBase.Tables("crmp_categorie_mem"),crmp_categorie_memDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_categorie_mem) Is Nothing) Then
                Me.tablecrmp_categorie_mem.InitVars
            End If
        End If
        Me.tablecrmp_user_modif = CType(MyBase.Tables("crmp_user_modif"),crmp_user_modifDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_user_modif) Is Nothing) Then
                Me.tablecrmp_user_modif.InitVars
            End If
        End If
        Me.tablecrmd_societe = CType(MyBase.Tables("crmd_societe"),crmd_societeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_societe) Is Nothing) Then
                Me.tablecrmd_societe.InitVars
            End If
        End If
        Me.tablecrmd_opport_info = CType(MyBase.Tables("crmd_opport_info"),crmd_opport_infoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_info) Is Nothing) Then
                Me.tablecrmd_opport_info.InitVars
            End If
        End If
        Me.tablecrmd_action = CType(MyBase.Tables("crmd_action"),crmd_actionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_action) Is Nothing) Then
                Me.tablecrmd_action.InitVars
            End If
        End If
        Me.tablecrmd_contact = CType(MyBase.Tables("crmd_contact"),crmd_contactDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_contact) Is Nothing) Then
                Me.tablecrmd_contact.InitVars
            End If
        End If
        Me.tablecrmd_groupe = CType(MyBase.Tables("crmd_groupe"),crmd_groupeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_groupe) Is Nothing) Then
                Me.tablecrmd_groupe.InitVars
            End If
        End If
        Me.tablecrmd_etablissement = CType(MyBase.Tables("crmd_etablissement"),crmd_etablissementDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_etablissement) Is Nothing) Then
                Me.tablecrmd_etablissement.InitVars
            End If
        End If
        Me.relationcrmp_user_modif_crmd_memo = Me.Relations("crmp_user_modif_crmd_memo")
        Me.relationcrmp_user_crea_crmd_memo = Me.Relations("crmp_user_crea_crmd_memo")
        Me.relationcrmp_categorie_mem_crmd_memo = Me.Relations("crmp_categorie_mem_crmd_memo")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsMemo2"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsMemo2.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_memo = New crmd_memoDataTable()
        MyBase.Tables.Add(Me.tablecrmd_memo)
        Me.tablecrmp_user_crea = New crmp_user_creaDataTable()
        MyBase.Tables.Add(Me.tablecrmp_user_crea)
        Me.tablecrmp_categorie_mem = New crmp_categorie_memDataTable()
        MyBase.Tables.Add(Me.tablecrmp_categorie_mem)
        Me.tablecrmp_user_modif = New crmp_user_modifDataTable()
        MyBase.Tables.Add(Me.tablecrmp_user_modif)
        Me.tablecrmd_societe = New crmd_societeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_societe)
        Me.tablecrmd_opport_info = New crmd_opport_infoDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_info)
        Me.tablecrmd_action = New crmd_actionDataTable()
        MyBase.Tables.Add(Me.tablecrmd_action)
        Me.tablecrmd_contact = New crmd_contactDataTable()
        MyBase.Tables.Add(Me.tablecrmd_contact)
        Me.tablecrmd_groupe = New crmd_groupeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_groupe)
        Me.tablecrmd_etablissement = New crmd_etablissementDataTable()
        MyBase.Tables.Add(Me.tablecrmd_etablissement)
        Me.relationcrmp_user_modif_crmd_memo = New Global.System.Data.DataRelation("crmp_user_modif_crmd_memo", New Global.System.Data.DataColumn() {Me.tablecrmp_user_modif.id_userColumn}, New Global.System.Data.DataColumn() {Me.tablecrmd_memo.id_user_modifColumn}, false)
        Me.Relations.Add(Me.relationcrmp_user_modif_crmd_memo)
        Me.relationcrmp_user_crea_crmd_memo = New Global.System.Data.DataRelation("crmp_user_crea_crmd_memo", New Global.System.Data.DataColumn() {Me.tablecrmp_user_crea.id_userColumn}, New Global.System.Data.DataColumn() {Me.tablecrmd_memo.id_user_creationColumn}, false)
        Me.Relations.Add(Me.relationcrmp_user_crea_crmd_memo)
        Me.relationcrmp_categorie_mem_crmd_memo = New Global.System.Data.DataRelation("crmp_categorie_mem_crmd_memo", New Global.System.Data.DataColumn() {Me.tablecrmp_categorie_mem.id_categorie_memoColumn}, New Global.System.Data.DataColumn() {Me.tablecrmd_memo.id_categorie_memoColumn}, false)
        Me.Relations.Add(Me.relationcrmp_categorie_mem_crmd_memo)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_memo() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_user_crea() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_categorie_mem() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_user_modif() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_societe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_info() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_action() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_contact() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_groupe() As Boolean
        Return false
    End Function
    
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
        Dim ds As dsMemo2 = New dsMemo2()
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
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmd_memoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_memo As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnid_categorie_memo As Global.System.Data.DataColumn
        
        Private columncode_couleur As Global.System.Data.DataColumn
        
        Private columnmemo As Global.System.Data.DataColumn
        
        Private columndate_creation As Global.System.Data.DataColumn
        
        Private columnid_user_creation As Global.System.Data.DataColumn
        
        Private columndate_modif As Global.System.Data.DataColumn
        
        Private columnpremiere_ligne As Global.System.Data.DataColumn
        
        Private columnid_user_modif As Global.System.Data.DataColumn
        
        Private columnpremier_id_doc As Global.System.Data.DataColumn
        
        Private columnfiltre_mes As Global.System.Data.DataColumn
        
        Private columnobjet_concerne As Global.System.Data.DataColumn
        
        Private columnfiltre_equipe As Global.System.Data.DataColumn
        
        Private columnfiltre_tous As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_memo"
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
        Public ReadOnly Property id_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_memo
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
        Public ReadOnly Property id_categorie_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_categorie_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_couleurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_couleur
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
        Public ReadOnly Property date_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_modif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property premiere_ligneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpremiere_ligne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_modifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_modif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property premier_id_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpremier_id_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_mesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_mes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property objet_concerneColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet_concerne
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_equipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_equipe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_tousColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_tous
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
        
    End Class
    
End Class
