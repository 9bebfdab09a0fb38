'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsOpport1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsOpport1
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_opport_info As crmd_opport_infoDataTable
    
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
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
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
    Public ReadOnly Property crmd_opport_info As crmd_opport_infoDataTable
        Get
            Return Me.tablecrmd_opport_info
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
        Dim cln As dsOpport1 = CType(MyBase.Clone,dsOpport1)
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
            If (Not (ds.Tables("crmd_opport_info")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_opport_infoDataTable(ds.Tables("crmd_opport_info")))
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
        Me.tablecrmd_opport_info = CType(MyBase.Tables("crmd_opport_info"),crmd_opport_infoDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_opport_info) Is Nothing) Then
                Me.tablecrmd_opport_info.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsOpport1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsOpport1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_opport_info = New crmd_opport_infoDataTable()
        MyBase.Tables.Add(Me.tablecrmd_opport_info)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_opport_info() As Boolean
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
        Dim ds As dsOpport1 = New dsOpport1()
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
    
    Public Delegate Sub crmd_opport_infoRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_opport_infoRowChangeEvent)
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_opport_infoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_opport As Global.System.Data.DataColumn
        
        Private columnfiltre_equipe As Global.System.Data.DataColumn
        
        Private columnfiltre_mes As Global.System.Data.DataColumn
        
        Private columnfiltre_visible As Global.System.Data.DataColumn
        
        Private columnrang As Global.System.Data.DataColumn
        
        Private columnrecent As Global.System.Data.DataColumn
        
        Private columndate_consultation As Global.System.Data.DataColumn
        
        Private columnobjet As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnid_etat_opport As Global.System.Data.DataColumn
        
        Private columnlib_etat_opport As Global.System.Data.DataColumn
        
        Private columnid_priorite As Global.System.Data.DataColumn
        
        Private columnprobabilite As Global.System.Data.DataColumn
        
        Private columnnum_etape_vente As Global.System.Data.DataColumn
        
        Private columnlib_etape_vente As Global.System.Data.DataColumn
        
        Private columnmontant_pondere As Global.System.Data.DataColumn
        
        Private columndate_sign_prevue As Global.System.Data.DataColumn
        
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columnlib_commercial As Global.System.Data.DataColumn
        
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnmontant As Global.System.Data.DataColumn
        
        Private columnfiltre_messocietes As Global.System.Data.DataColumn
        
        Private columnfiltre_societeequipe As Global.System.Data.DataColumn
        
        Private columnid_commercial_soc As Global.System.Data.DataColumn
        
        Private columnid_commercial_2_soc As Global.System.Data.DataColumn
        
        Private columnid_commercial_3_soc As Global.System.Data.DataColumn
        
        Private columnid_suivi_affaire_soc As Global.System.Data.DataColumn
        
        Private columnretard As Global.System.Data.DataColumn
        
        Private columnid_projet As Global.System.Data.DataColumn
        
        Private columnlib_projet As Global.System.Data.DataColumn
        
        Private columnid_fam_opport As Global.System.Data.DataColumn
        
        Private columnlib_fam_opport As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_opport_info"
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
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_equipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_equipe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_mesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_mes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_visibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_visible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property rangColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrang
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property recentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_consultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property objetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etablissementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etat_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etat_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etat_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etat_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_prioriteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_priorite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property probabiliteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnprobabilite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_etape_vente
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_etape_venteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_etape_vente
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
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montantColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_messocietesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_messocietes
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property filtre_societeequipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_societeequipe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_socColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_soc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_2_socColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_2_soc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_3_socColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_3_soc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_suivi_affaire_socColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire_soc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property retardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretard
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_projetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_projet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_projetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_projet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_fam_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_fam_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_fam_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_fam_opport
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_opport_infoRow
            Get
                Return CType(Me.Rows(index),crmd_opport_infoRow)
            End Get
        End Property
        
        Public Event crmd_opport_infoRowChanging As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowChanged As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowDeleting As crmd_opport_infoRowChangeEventHandler
        
        Public Event crmd_opport_infoRowDeleted As crmd_opport_infoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_opport_infoRow(ByVal row As crmd_opport_infoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_opport_infoRow( _
                    ByVal id_opport As Integer,  _
                    ByVal filtre_equipe As Boolean,  _
                    ByVal filtre_mes As Boolean,  _
                    ByVal filtre_visible As Boolean,  _
                    ByVal rang As Integer,  _
                    ByVal recent As Boolean,  _
                    ByVal date_consultation As Date,  _
                    ByVal objet As String,  _
                    ByVal id_societe As Integer,  _
                    ByVal lib_societe As String,  _
                    ByVal id_groupe As Integer,  _
                    ByVal id_etablissement As Integer,  _
                    ByVal id_contact As Integer,  _
                    ByVal id_etat_opport As Byte,  _
                    ByVal lib_etat_opport As String,  _
                    ByVal id_priorite As Byte,  _
                    ByVal probabilite As Integer,  _
                    ByVal num_etape_vente As Byte,  _
                    ByVal lib_etape_vente As String,  _
                    ByVal montant_pondere As Integer,  _
                    ByVal date_sign_prevue As Date,  _
                    ByVal id_commercial As Integer,  _
                    ByVal lib_commercial As String,  _
                    ByVal id_type_relation As Integer,  _
                    ByVal annule As Boolean,  _
                    ByVal montant As Integer,  _
                    ByVal filtre_messocietes As Boolean,  _
                    ByVal filtre_societeequipe As Boolean,  _
                    ByVal id_commercial_soc As Integer,  _
                    ByVal id_commercial_2_soc As Integer,  _
                    ByVal id_commercial_3_soc As Integer,  _
                    ByVal id_suivi_affaire_soc As Integer,  _
                    ByVal retard As Byte,  _
                    ByVal id_projet As Integer,  _
                    ByVal lib_projet As String,  _
                    ByVal id_fam_opport As Integer,  _
                    ByVal lib_fam_opport As String) As crmd_opport_infoRow
            Dim rowcrmd_opport_infoRow As crmd_opport_infoRow = CType(Me.NewRow,crmd_opport_infoRow)
            Dim columnValuesArray() As Object = New Object() {id_opport, filtre_equipe, filtre_mes, filtre_visible, rang, recent, date_consultation, objet, id_societe, lib_societe, id_groupe, id_etablissement, id_contact, id_etat_opport, lib_etat_opport, id_priorite, probabilite, num_etape_vente, lib_etape_vente, montant_pondere, date_sign_prevue, id_commercial, lib_commercial, id_type_relation, annule, montant, filtre_messocietes, filtre_societeequipe, id_commercial_soc, id_commercial_2_soc, id_commercial_3_soc, id_suivi_affaire_soc, retard, id_projet, lib_projet, id_fam_opport, lib_fam_opport}
            rowcrmd_opport_infoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_opport_infoRow)
            Return rowcrmd_opport_infoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_opport(ByVal id_opport As Integer) As crmd_opport_infoRow
            Return CType(Me.Rows.Find(New Object() {id_opport}),crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_opport_infoDataTable = CType(MyBase.Clone,crmd_opport_infoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_opport_infoDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnfiltre_visible = MyBase.Columns("filtre_visible")
            Me.columnrang = MyBase.Columns("rang")
            Me.columnrecent = MyBase.Columns("recent")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
            Me.columnobjet = MyBase.Columns("objet")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnid_etat_opport = MyBase.Columns("id_etat_opport")
            Me.columnlib_etat_opport = MyBase.Columns("lib_etat_opport")
            Me.columnid_priorite = MyBase.Columns("id_priorite")
            Me.columnprobabilite = MyBase.Columns("probabilite")
            Me.columnnum_etape_vente = MyBase.Columns("num_etape_vente")
            Me.columnlib_etape_vente = MyBase.Columns("lib_etape_vente")
            Me.columnmontant_pondere = MyBase.Columns("montant_pondere")
            Me.columndate_sign_prevue = MyBase.Columns("date_sign_prevue")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnlib_commercial = MyBase.Columns("lib_commercial")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnmontant = MyBase.Columns("montant")
            Me.columnfiltre_messocietes = MyBase.Columns("filtre_messocietes")
            Me.columnfiltre_societeequipe = MyBase.Columns("filtre_societeequipe")
            Me.columnid_commercial_soc = MyBase.Columns("id_commercial_soc")
            Me.columnid_commercial_2_soc = MyBase.Columns("id_commercial_2_soc")
            Me.columnid_commercial_3_soc = MyBase.Columns("id_commercial_3_soc")
            Me.columnid_suivi_affaire_soc = MyBase.Columns("id_suivi_affaire_soc")
            Me.columnretard = MyBase.Columns("retard")
            Me.columnid_projet = MyBase.Columns("id_projet")
            Me.columnlib_projet = MyBase.Columns("lib_projet")
            Me.columnid_fam_opport = MyBase.Columns("id_fam_opport")
            Me.columnlib_fam_opport = MyBase.Columns("lib_fam_opport")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnfiltre_equipe = New Global.System.Data.DataColumn("filtre_equipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_equipe)
            Me.columnfiltre_mes = New Global.System.Data.DataColumn("filtre_mes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_mes)
            Me.columnfiltre_visible = New Global.System.Data.DataColumn("filtre_visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_visible)
            Me.columnrang = New Global.System.Data.DataColumn("rang", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrang)
            Me.columnrecent = New Global.System.Data.DataColumn("recent", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecent)
            Me.columndate_consultation = New Global.System.Data.DataColumn("date_consultation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_consultation)
            Me.columnobjet = New Global.System.Data.DataColumn("objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnid_etat_opport = New Global.System.Data.DataColumn("id_etat_opport", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etat_opport)
            Me.columnlib_etat_opport = New Global.System.Data.DataColumn("lib_etat_opport", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etat_opport)
            Me.columnid_priorite = New Global.System.Data.DataColumn("id_priorite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_priorite)
            Me.columnprobabilite = New Global.System.Data.DataColumn("probabilite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprobabilite)
            Me.columnnum_etape_vente = New Global.System.Data.DataColumn("num_etape_vente", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_etape_vente)
            Me.columnlib_etape_vente = New Global.System.Data.DataColumn("lib_etape_vente", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_etape_vente)
            Me.columnmontant_pondere = New Global.System.Data.DataColumn("montant_pondere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_pondere)
            Me.columndate_sign_prevue = New Global.System.Data.DataColumn("date_sign_prevue", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_sign_prevue)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnlib_commercial = New Global.System.Data.DataColumn("lib_commercial", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_commercial)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnmontant = New Global.System.Data.DataColumn("montant", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant)
            Me.columnfiltre_messocietes = New Global.System.Data.DataColumn("filtre_messocietes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_messocietes)
            Me.columnfiltre_societeequipe = New Global.System.Data.DataColumn("filtre_societeequipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_societeequipe)
            Me.columnid_commercial_soc = New Global.System.Data.DataColumn("id_commercial_soc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_soc)
            Me.columnid_commercial_2_soc = New Global.System.Data.DataColumn("id_commercial_2_soc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2_soc)
            Me.columnid_commercial_3_soc = New Global.System.Data.DataColumn("id_commercial_3_soc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3_soc)
            Me.columnid_suivi_affaire_soc = New Global.System.Data.DataColumn("id_suivi_affaire_soc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire_soc)
            Me.columnretard = New Global.System.Data.DataColumn("retard", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretard)
            Me.columnid_projet = New Global.System.Data.DataColumn("id_projet", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_projet)
            Me.columnlib_projet = New Global.System.Data.DataColumn("lib_projet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_projet)
            Me.columnid_fam_opport = New Global.System.Data.DataColumn("id_fam_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_fam_opport)
            Me.columnlib_fam_opport = New Global.System.Data.DataColumn("lib_fam_opport", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_fam_opport)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsOpport1Key1", New Global.System.Data.DataColumn() {Me.columnid_opport}, true))
            Me.columnid_opport.AllowDBNull = false
            Me.columnid_opport.Unique = true
            Me.columnfiltre_equipe.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_mes.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_visible.DefaultValue = CType(false,Boolean)
            Me.columnrang.DefaultValue = CType(0,Integer)
            Me.columnrecent.DefaultValue = CType(false,Boolean)
            Me.columnobjet.DefaultValue = CType("",String)
            Me.columnid_societe.DefaultValue = CType(0,Integer)
            Me.columnlib_societe.DefaultValue = CType("",String)
            Me.columnid_groupe.DefaultValue = CType(0,Integer)
            Me.columnid_etablissement.DefaultValue = CType(0,Integer)
            Me.columnid_contact.DefaultValue = CType(0,Integer)
            Me.columnlib_etat_opport.DefaultValue = CType("",String)
            Me.columnnum_etape_vente.DefaultValue = CType(0,Byte)
            Me.columnlib_etape_vente.DefaultValue = CType("",String)
            Me.columnmontant_pondere.DefaultValue = CType(0,Integer)
            Me.columnid_commercial.DefaultValue = CType(0,Integer)
            Me.columnlib_commercial.DefaultValue = CType("",String)
            Me.columnid_type_relation.DefaultValue = CType(0,Integer)
            Me.columnannule.AllowDBNull = false
            Me.columnmontant.DefaultValue = CType(0,Integer)
            Me.columnfiltre_messocietes.DefaultValue = CType(false,Boolean)
            Me.columnfiltre_societeequipe.DefaultValue = CType(false,Boolean)
            Me.columnid_commercial_soc.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_2_soc.DefaultValue = CType(0,Integer)
            Me.columnid_commercial_3_soc.DefaultValue = CType(0,Integer)
            Me.columnid_suivi_affaire_soc.DefaultValue = CType(0,Integer)
            Me.columnretard.DefaultValue = CType(0,Byte)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_opport_infoRow() As crmd_opport_infoRow
            Return CType(Me.NewRow,crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_opport_infoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_opport_infoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_opport_infoRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowChanged(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_opport_infoRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowChanging(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_opport_infoRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowDeleted(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_opport_infoRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_opport_infoRowDeleting(Me, New crmd_opport_infoRowChangeEvent(CType(e.Row,crmd_opport_infoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_opport_infoRow(ByVal row As crmd_opport_infoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsOpport1 = New dsOpport1()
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
            attribute2.FixedValue = "crmd_opport_infoDataTable"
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
    Public Class crmd_opport_infoRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_opport_info As crmd_opport_infoDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_opport_info = CType(Me.Table,crmd_opport_infoDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                Return CType(Me(Me.tablecrmd_opport_info.id_opportColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_equipe() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.filtre_equipeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_opport_info' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.filtre_equipeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_mes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.filtre_mesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_opport_info' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.filtre_mesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_visible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.filtre_visibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_visible' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.filtre_visibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property rang() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.rangColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'rang' dans la table 'crmd_opport_info' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.rangColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property recent() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.recentColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'recent' dans la table 'crmd_opport_info' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.recentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_consultation() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.date_consultationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmd_opport_info' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.date_consultationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.objetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'objet' dans la table 'crmd_opport_info' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_societeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_societe' dans la table 'crmd_opport_info' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'crmd_opport_info' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_groupeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_opport_info' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_etablissementColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_etablissement' dans la table 'crmd_opport_info' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_contactColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_contact' dans la table 'crmd_opport_info' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etat_opport() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_etat_opportColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_etat_opport' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_etat_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etat_opport() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_etat_opportColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_etat_opport' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_etat_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_priorite() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_prioriteColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_priorite' dans la table 'crmd_opport_info' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_prioriteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property probabilite() As Integer
            Get
                If Me.IsprobabiliteNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tablecrmd_opport_info.probabiliteColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tablecrmd_opport_info.probabiliteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_etape_vente() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.num_etape_venteColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_etape_vente' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.num_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_etape_vente() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_etape_venteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_etape_vente' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_etape_venteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_pondere() As Integer
            Get
                If Me.Ismontant_pondereNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tablecrmd_opport_info.montant_pondereColumn),Integer)
                End If
            End Get
            Set
                Me(Me.tablecrmd_opport_info.montant_pondereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_sign_prevue() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.date_sign_prevueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_sign_prevue' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.date_sign_prevueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_commercialColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial' dans la table 'crmd_opport_info' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_commercial() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_commercialColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_commercial' dans la table 'crmd_opport_info' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_type_relationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_relation' dans la table 'crmd_opport_info' est "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_opport_info.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_opport_info.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.montantColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'montant' dans la table 'crmd_opport_info' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.montantColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_messocietes() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.filtre_messocietesColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_messocietes' dans la table 'crmd_opport_info' e"& _ 
                            "st DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.filtre_messocietesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property filtre_societeequipe() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.filtre_societeequipeColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_societeequipe' dans la table 'crmd_opport_info'"& _ 
                            " est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.filtre_societeequipeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_soc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_commercial_socColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_soc' dans la table 'crmd_opport_info' es"& _ 
                            "t DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercial_socColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_2_soc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_commercial_2_socColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_2_soc' dans la table 'crmd_opport_info' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercial_2_socColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_3_soc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_commercial_3_socColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_3_soc' dans la table 'crmd_opport_info' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_commercial_3_socColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire_soc() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_suivi_affaire_socColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_suivi_affaire_soc' dans la table 'crmd_opport_info' "& _ 
                            "est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_suivi_affaire_socColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property retard() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.retardColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'retard' dans la table 'crmd_opport_info' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.retardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_projet() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_projetColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_projet' dans la table 'crmd_opport_info' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_projetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_projet() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_projetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_projet' dans la table 'crmd_opport_info' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_projetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_fam_opport() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.id_fam_opportColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_fam_opport' dans la table 'crmd_opport_info' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.id_fam_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_fam_opport() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_opport_info.lib_fam_opportColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_fam_opport' dans la table 'crmd_opport_info' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_opport_info.lib_fam_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_equipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.filtre_equipeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_equipeNull()
            Me(Me.tablecrmd_opport_info.filtre_equipeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.filtre_mesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_mesNull()
            Me(Me.tablecrmd_opport_info.filtre_mesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_visibleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.filtre_visibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_visibleNull()
            Me(Me.tablecrmd_opport_info.filtre_visibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrangNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.rangColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrangNull()
            Me(Me.tablecrmd_opport_info.rangColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsrecentNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.recentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetrecentNull()
            Me(Me.tablecrmd_opport_info.recentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_consultationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.date_consultationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_consultationNull()
            Me(Me.tablecrmd_opport_info.date_consultationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsobjetNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.objetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetobjetNull()
            Me(Me.tablecrmd_opport_info.objetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_societeNull()
            Me(Me.tablecrmd_opport_info.id_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_societeNull()
            Me(Me.tablecrmd_opport_info.lib_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_groupeNull()
            Me(Me.tablecrmd_opport_info.id_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_etablissementNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_etablissementColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_etablissementNull()
            Me(Me.tablecrmd_opport_info.id_etablissementColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_contactNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_contactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_contactNull()
            Me(Me.tablecrmd_opport_info.id_contactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_etat_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_etat_opportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_etat_opportNull()
            Me(Me.tablecrmd_opport_info.id_etat_opportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_etat_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_etat_opportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_etat_opportNull()
            Me(Me.tablecrmd_opport_info.lib_etat_opportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_prioriteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_prioriteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_prioriteNull()
            Me(Me.tablecrmd_opport_info.id_prioriteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsprobabiliteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.probabiliteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetprobabiliteNull()
            Me(Me.tablecrmd_opport_info.probabiliteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnum_etape_venteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.num_etape_venteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnum_etape_venteNull()
            Me(Me.tablecrmd_opport_info.num_etape_venteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_etape_venteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_etape_venteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_etape_venteNull()
            Me(Me.tablecrmd_opport_info.lib_etape_venteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismontant_pondereNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.montant_pondereColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmontant_pondereNull()
            Me(Me.tablecrmd_opport_info.montant_pondereColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_sign_prevueNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.date_sign_prevueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_sign_prevueNull()
            Me(Me.tablecrmd_opport_info.date_sign_prevueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_commercialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercialNull()
            Me(Me.tablecrmd_opport_info.id_commercialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_commercialColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_commercialNull()
            Me(Me.tablecrmd_opport_info.lib_commercialColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_relationNull()
            Me(Me.tablecrmd_opport_info.id_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsmontantNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.montantColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetmontantNull()
            Me(Me.tablecrmd_opport_info.montantColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_messocietesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.filtre_messocietesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_messocietesNull()
            Me(Me.tablecrmd_opport_info.filtre_messocietesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isfiltre_societeequipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.filtre_societeequipeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setfiltre_societeequipeNull()
            Me(Me.tablecrmd_opport_info.filtre_societeequipeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_socNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_commercial_socColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_socNull()
            Me(Me.tablecrmd_opport_info.id_commercial_socColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_2_socNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_commercial_2_socColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_2_socNull()
            Me(Me.tablecrmd_opport_info.id_commercial_2_socColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_commercial_3_socNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_commercial_3_socColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_commercial_3_socNull()
            Me(Me.tablecrmd_opport_info.id_commercial_3_socColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_suivi_affaire_socNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_suivi_affaire_socColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_suivi_affaire_socNull()
            Me(Me.tablecrmd_opport_info.id_suivi_affaire_socColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsretardNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.retardColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetretardNull()
            Me(Me.tablecrmd_opport_info.retardColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_projetNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_projetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_projetNull()
            Me(Me.tablecrmd_opport_info.id_projetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_projetNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_projetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_projetNull()
            Me(Me.tablecrmd_opport_info.lib_projetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_fam_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.id_fam_opportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_fam_opportNull()
            Me(Me.tablecrmd_opport_info.id_fam_opportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_fam_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_opport_info.lib_fam_opportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_fam_opportNull()
            Me(Me.tablecrmd_opport_info.lib_fam_opportColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_opport_infoRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_opport_infoRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_opport_infoRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_opport_infoRow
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
