'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsSociete0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Partial Public Class dsSociete0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_societe As crmd_societeDataTable
    
    Private tablecomplement As complementDataTable
    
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
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            If (Not (ds.Tables("complement")) Is Nothing) Then
                MyBase.Tables.Add(New complementDataTable(ds.Tables("complement")))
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
    Public ReadOnly Property crmd_societe() As crmd_societeDataTable
        Get
            Return Me.tablecrmd_societe
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content),  _
     Global.System.ComponentModel.Browsable(false)>  _
    Public ReadOnly Property complement() As complementDataTable
        Get
            Return Me.tablecomplement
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
        Dim cln As dsSociete0 = CType(MyBase.Clone,dsSociete0)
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
            If (Not (ds.Tables("crmd_societe")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_societeDataTable(ds.Tables("crmd_societe")))
            End If
            If (Not (ds.Tables("complement")) Is Nothing) Then
                MyBase.Tables.Add(New complementDataTable(ds.Tables("complement")))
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
        Me.tablecrmd_societe = CType(MyBase.Tables("crmd_societe"),crmd_societeDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_societe) Is Nothing) Then
                Me.tablecrmd_societe.InitVars
            End If
        End If
        Me.tablecomplement = CType(MyBase.Tables("complement"),complementDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecomplement) Is Nothing) Then
                Me.tablecomplement.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsSociete0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsDetailSociete.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_societe = New crmd_societeDataTable()
        MyBase.Tables.Add(Me.tablecrmd_societe)
        Me.tablecomplement = New complementDataTable()
        MyBase.Tables.Add(Me.tablecomplement)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_societe() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecomplement() As Boolean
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
        Dim ds As dsSociete0 = New dsSociete0()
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
    
    Public Delegate Sub crmd_societeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_societeRowChangeEvent)
    
    Public Delegate Sub complementRowChangeEventHandler(ByVal sender As Object, ByVal e As complementRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmd_societeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columncod_societe_erp As Global.System.Data.DataColumn
        
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnsoundex As Global.System.Data.DataColumn
        
        Private columnadresse_1 As Global.System.Data.DataColumn
        
        Private columnadresse_2 As Global.System.Data.DataColumn
        
        Private columnadresse_3 As Global.System.Data.DataColumn
        
        Private columncode_postal As Global.System.Data.DataColumn
        
        Private columncode_departem_fr As Global.System.Data.DataColumn
        
        Private columncode_region_fr As Global.System.Data.DataColumn
        
        Private columnville As Global.System.Data.DataColumn
        
        Private columnetat_province As Global.System.Data.DataColumn
        
        Private columncod_pays As Global.System.Data.DataColumn
        
        Private columnteleph_princip As Global.System.Data.DataColumn
        
        Private columnteleph_second As Global.System.Data.DataColumn
        
        Private columnfax As Global.System.Data.DataColumn
        
        Private columnemail As Global.System.Data.DataColumn
        
        Private columnsite_web As Global.System.Data.DataColumn
        
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnmemo_groupe As Global.System.Data.DataColumn
        
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnid_forme_juridique As Global.System.Data.DataColumn
        
        Private columnid_ambiance As Global.System.Data.DataColumn
        
        Private columnid_potentiel As Global.System.Data.DataColumn
        
        Private columnid_dern_etat As Global.System.Data.DataColumn
        
        Private columnid_sect_geo As Global.System.Data.DataColumn
        
        Private columnid_categorie As Global.System.Data.DataColumn
        
        Private columnid_origine As Global.System.Data.DataColumn
        
        Private columnmem_origin_contact As Global.System.Data.DataColumn
        
        Private columnid_sect_activite As Global.System.Data.DataColumn
        
        Private columnid_sect_activite_2 As Global.System.Data.DataColumn
        
        Private columnid_sect_activite_3 As Global.System.Data.DataColumn
        
        Private columnmem_sect_activite As Global.System.Data.DataColumn
        
        Private columnid_naf As Global.System.Data.DataColumn
        
        Private columncod_siren As Global.System.Data.DataColumn
        
        Private columnid_suivi_affaire As Global.System.Data.DataColumn
        
        Private columnid_commercial As Global.System.Data.DataColumn
        
        Private columneffectif As Global.System.Data.DataColumn
        
        Private columndern_ca_connu As Global.System.Data.DataColumn
        
        Private columnannee_dern_ca As Global.System.Data.DataColumn
        
        Private columndern_res_net_connu As Global.System.Data.DataColumn
        
        Private columnannee_dern_res As Global.System.Data.DataColumn
        
        Private columnid_score As Global.System.Data.DataColumn
        
        Private columnannee_score As Global.System.Data.DataColumn
        
        Private columnmemo_financier As Global.System.Data.DataColumn
        
        Private columndate_creation As Global.System.Data.DataColumn
        
        Private columncod_fin_siret As Global.System.Data.DataColumn
        
        Private columnid_commercial_2 As Global.System.Data.DataColumn
        
        Private columnid_commercial_3 As Global.System.Data.DataColumn
        
        Private columnmontant_plafond As Global.System.Data.DataColumn
        
        Private columnmontant_encours As Global.System.Data.DataColumn
        
        Private columnid_mode_reglem As Global.System.Data.DataColumn
        
        Private columnid_echeance As Global.System.Data.DataColumn
        
        Private columnid_validite As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_societe"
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
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_societe_erpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_societe_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse_1
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property adresse_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnadresse_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal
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
        Public ReadOnly Property villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property etat_provinceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnetat_province
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_paysColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_pays
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property teleph_principColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnteleph_princip
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property teleph_secondColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnteleph_second
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property faxColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfax
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnemail
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property site_webColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsite_web
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_forme_juridiqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_forme_juridique
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_ambianceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_ambiance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_potentielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_potentiel
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_dern_etatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_dern_etat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_geoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_geo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_categorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_origineColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_origine
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mem_origin_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmem_origin_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_activiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_activite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_activite_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_activite_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_sect_activite_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_sect_activite_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property mem_sect_activiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmem_sect_activite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_nafColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_naf
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_sirenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_siren
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property effectifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columneffectif
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dern_ca_connuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndern_ca_connu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annee_dern_caColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannee_dern_ca
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property dern_res_net_connuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndern_res_net_connu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annee_dern_resColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannee_dern_res
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_scoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_score
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annee_scoreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannee_score
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_financierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_financier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_fin_siretColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_fin_siret
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commercial_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_3
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montant_plafondColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant_plafond
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property montant_encoursColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmontant_encours
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_mode_reglemColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_mode_reglem
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_echeanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_echeance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_validiteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_validite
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_societeRow
            Get
                Return CType(Me.Rows(index),crmd_societeRow)
            End Get
        End Property
        
        Public Event crmd_societeRowChanging As crmd_societeRowChangeEventHandler
        
        Public Event crmd_societeRowChanged As crmd_societeRowChangeEventHandler
        
        Public Event crmd_societeRowDeleting As crmd_societeRowChangeEventHandler
        
        Public Event crmd_societeRowDeleted As crmd_societeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_societeRow(ByVal row As crmd_societeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_societeRow(ByVal id_societe As Integer, ByVal id_env As Byte, ByVal annule As Boolean, ByVal cod_societe_erp As String, ByVal lib_societe As String, ByVal soundex As String, ByVal adresse_1 As String, ByVal adresse_2 As String, ByVal adresse_3 As String, ByVal code_postal As String, ByVal code_departem_fr As String, ByVal code_region_fr As String, ByVal ville As String, ByVal etat_province As String, ByVal cod_pays As String, ByVal teleph_princip As String, ByVal teleph_second As String, ByVal fax As String, ByVal email As String, ByVal site_web As String, ByVal id_groupe As Integer, ByVal memo_groupe As String, ByVal id_type_relation As Byte, ByVal id_forme_juridique As Integer, ByVal id_ambiance As Byte, ByVal id_potentiel As Byte, ByVal id_dern_etat As Integer, ByVal id_sect_geo As Integer, ByVal id_categorie As Integer, ByVal id_origine As Integer, ByVal mem_origin_contact As String, ByVal id_sect_activite As Integer, ByVal id_sect_activite_2 As Integer, ByVal id_sect_activite_3 As Integer, ByVal mem_sect_activite As String, ByVal id_naf As Short, ByVal cod_siren As String, ByVal id_suivi_affaire As Integer, ByVal id_commercial As Integer, ByVal effectif As Integer, ByVal dern_ca_connu As Integer, ByVal annee_dern_ca As Short, ByVal dern_res_net_connu As Integer, ByVal annee_dern_res As Short, ByVal id_score As Byte, ByVal annee_score As Short, ByVal memo_financier As String, ByVal date_creation As Date, ByVal cod_fin_siret As String, ByVal id_commercial_2 As Integer, ByVal id_commercial_3 As Integer, ByVal montant_plafond As Integer, ByVal montant_encours As Integer, ByVal id_mode_reglem As Integer, ByVal id_echeance As Integer, ByVal id_validite As Integer) As crmd_societeRow
            Dim rowcrmd_societeRow As crmd_societeRow = CType(Me.NewRow,crmd_societeRow)
            Dim columnValuesArray() As Object = New Object() {id_societe, id_env, annule, cod_societe_erp, lib_societe, soundex, adresse_1, adresse_2, adresse_3, code_postal, code_departem_fr, code_region_fr, ville, etat_province, cod_pays, teleph_princip, teleph_second, fax, email, site_web, id_groupe, memo_groupe, id_type_relation, id_forme_juridique, id_ambiance, id_potentiel, id_dern_etat, id_sect_geo, id_categorie, id_origine, mem_origin_contact, id_sect_activite, id_sect_activite_2, id_sect_activite_3, mem_sect_activite, id_naf, cod_siren, id_suivi_affaire, id_commercial, effectif, dern_ca_connu, annee_dern_ca, dern_res_net_connu, annee_dern_res, id_score, annee_score, memo_financier, date_creation, cod_fin_siret, id_commercial_2, id_commercial_3, montant_plafond, montant_encours, id_mode_reglem, id_echeance, id_validite}
            rowcrmd_societeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_societeRow)
            Return rowcrmd_societeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_societe(ByVal id_societe As Integer) As crmd_societeRow
            Return CType(Me.Rows.Find(New Object() {id_societe}),crmd_societeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_societeDataTable = CType(MyBase.Clone,crmd_societeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_societeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columncod_societe_erp = MyBase.Columns("cod_societe_erp")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnsoundex = MyBase.Columns("soundex")
            Me.columnadresse_1 = MyBase.Columns("adresse_1")
            Me.columnadresse_2 = MyBase.Columns("adresse_2")
            Me.columnadresse_3 = MyBase.Columns("adresse_3")
            Me.columncode_postal = MyBase.Columns("code_postal")
            Me.columncode_departem_fr = MyBase.Columns("code_departem_fr")
            Me.columncode_region_fr = MyBase.Columns("code_region_fr")
            Me.columnville = MyBase.Columns("ville")
            Me.columnetat_province = MyBase.Columns("etat_province")
            Me.columncod_pays = MyBase.Columns("cod_pays")
            Me.columnteleph_princip = MyBase.Columns("teleph_princip")
            Me.columnteleph_second = MyBase.Columns("teleph_second")
            Me.columnfax = MyBase.Columns("fax")
            Me.columnemail = MyBase.Columns("email")
            Me.columnsite_web = MyBase.Columns("site_web")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnmemo_groupe = MyBase.Columns("memo_groupe")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnid_forme_juridique = MyBase.Columns("id_forme_juridique")
            Me.columnid_ambiance = MyBase.Columns("id_ambiance")
            Me.columnid_potentiel = MyBase.Columns("id_potentiel")
            Me.columnid_dern_etat = MyBase.Columns("id_dern_etat")
            Me.columnid_sect_geo = MyBase.Columns("id_sect_geo")
            Me.columnid_categorie = MyBase.Columns("id_categorie")
            Me.columnid_origine = MyBase.Columns("id_origine")
            Me.columnmem_origin_contact = MyBase.Columns("mem_origin_contact")
            Me.columnid_sect_activite = MyBase.Columns("id_sect_activite")
            Me.columnid_sect_activite_2 = MyBase.Columns("id_sect_activite_2")
            Me.columnid_sect_activite_3 = MyBase.Columns("id_sect_activite_3")
            Me.columnmem_sect_activite = MyBase.Columns("mem_sect_activite")
            Me.columnid_naf = MyBase.Columns("id_naf")
            Me.columncod_siren = MyBase.Columns("cod_siren")
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columneffectif = MyBase.Columns("effectif")
            Me.columndern_ca_connu = MyBase.Columns("dern_ca_connu")
            Me.columnannee_dern_ca = MyBase.Columns("annee_dern_ca")
            Me.columndern_res_net_connu = MyBase.Columns("dern_res_net_connu")
            Me.columnannee_dern_res = MyBase.Columns("annee_dern_res")
            Me.columnid_score = MyBase.Columns("id_score")
            Me.columnannee_score = MyBase.Columns("annee_score")
            Me.columnmemo_financier = MyBase.Columns("memo_financier")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columncod_fin_siret = MyBase.Columns("cod_fin_siret")
            Me.columnid_commercial_2 = MyBase.Columns("id_commercial_2")
            Me.columnid_commercial_3 = MyBase.Columns("id_commercial_3")
            Me.columnmontant_plafond = MyBase.Columns("montant_plafond")
            Me.columnmontant_encours = MyBase.Columns("montant_encours")
            Me.columnid_mode_reglem = MyBase.Columns("id_mode_reglem")
            Me.columnid_echeance = MyBase.Columns("id_echeance")
            Me.columnid_validite = MyBase.Columns("id_validite")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columncod_societe_erp = New Global.System.Data.DataColumn("cod_societe_erp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_societe_erp)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnsoundex = New Global.System.Data.DataColumn("soundex", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex)
            Me.columnadresse_1 = New Global.System.Data.DataColumn("adresse_1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_1)
            Me.columnadresse_2 = New Global.System.Data.DataColumn("adresse_2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_2)
            Me.columnadresse_3 = New Global.System.Data.DataColumn("adresse_3", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadresse_3)
            Me.columncode_postal = New Global.System.Data.DataColumn("code_postal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal)
            Me.columncode_departem_fr = New Global.System.Data.DataColumn("code_departem_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_departem_fr)
            Me.columncode_region_fr = New Global.System.Data.DataColumn("code_region_fr", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_region_fr)
            Me.columnville = New Global.System.Data.DataColumn("ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columnetat_province = New Global.System.Data.DataColumn("etat_province", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnetat_province)
            Me.columncod_pays = New Global.System.Data.DataColumn("cod_pays", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_pays)
            Me.columnteleph_princip = New Global.System.Data.DataColumn("teleph_princip", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnteleph_princip)
            Me.columnteleph_second = New Global.System.Data.DataColumn("teleph_second", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnteleph_second)
            Me.columnfax = New Global.System.Data.DataColumn("fax", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfax)
            Me.columnemail = New Global.System.Data.DataColumn("email", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnemail)
            Me.columnsite_web = New Global.System.Data.DataColumn("site_web", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsite_web)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnmemo_groupe = New Global.System.Data.DataColumn("memo_groupe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_groupe)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnid_forme_juridique = New Global.System.Data.DataColumn("id_forme_juridique", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_forme_juridique)
            Me.columnid_ambiance = New Global.System.Data.DataColumn("id_ambiance", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_ambiance)
            Me.columnid_potentiel = New Global.System.Data.DataColumn("id_potentiel", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_potentiel)
            Me.columnid_dern_etat = New Global.System.Data.DataColumn("id_dern_etat", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_dern_etat)
            Me.columnid_sect_geo = New Global.System.Data.DataColumn("id_sect_geo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_geo)
            Me.columnid_categorie = New Global.System.Data.DataColumn("id_categorie", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_categorie)
            Me.columnid_origine = New Global.System.Data.DataColumn("id_origine", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_origine)
            Me.columnmem_origin_contact = New Global.System.Data.DataColumn("mem_origin_contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmem_origin_contact)
            Me.columnid_sect_activite = New Global.System.Data.DataColumn("id_sect_activite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_activite)
            Me.columnid_sect_activite_2 = New Global.System.Data.DataColumn("id_sect_activite_2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_activite_2)
            Me.columnid_sect_activite_3 = New Global.System.Data.DataColumn("id_sect_activite_3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_sect_activite_3)
            Me.columnmem_sect_activite = New Global.System.Data.DataColumn("mem_sect_activite", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmem_sect_activite)
            Me.columnid_naf = New Global.System.Data.DataColumn("id_naf", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_naf)
            Me.columncod_siren = New Global.System.Data.DataColumn("cod_siren", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_siren)
            Me.columnid_suivi_affaire = New Global.System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columneffectif = New Global.System.Data.DataColumn("effectif", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columneffectif)
            Me.columndern_ca_connu = New Global.System.Data.DataColumn("dern_ca_connu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndern_ca_connu)
            Me.columnannee_dern_ca = New Global.System.Data.DataColumn("annee_dern_ca", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannee_dern_ca)
            Me.columndern_res_net_connu = New Global.System.Data.DataColumn("dern_res_net_connu", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndern_res_net_connu)
            Me.columnannee_dern_res = New Global.System.Data.DataColumn("annee_dern_res", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannee_dern_res)
            Me.columnid_score = New Global.System.Data.DataColumn("id_score", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_score)
            Me.columnannee_score = New Global.System.Data.DataColumn("annee_score", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannee_score)
            Me.columnmemo_financier = New Global.System.Data.DataColumn("memo_financier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_financier)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columncod_fin_siret = New Global.System.Data.DataColumn("cod_fin_siret", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_fin_siret)
            Me.columnid_commercial_2 = New Global.System.Data.DataColumn("id_commercial_2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2)
            Me.columnid_commercial_3 = New Global.System.Data.DataColumn("id_commercial_3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3)
            Me.columnmontant_plafond = New Global.System.Data.DataColumn("montant_plafond", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_plafond)
            Me.columnmontant_encours = New Global.System.Data.DataColumn("montant_encours", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmontant_encours)
            Me.columnid_mode_reglem = New Global.System.Data.DataColumn("id_mode_reglem", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_mode_reglem)
            Me.columnid_echeance = New Global.System.Data.DataColumn("id_echeance", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_echeance)
            Me.columnid_validite = New Global.System.Data.DataColumn("id_validite", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_validite)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_societe}, true))
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_societe.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columncod_societe_erp.MaxLength = 50
            Me.columnlib_societe.AllowDBNull = false
            Me.columnlib_societe.MaxLength = 100
            Me.columnsoundex.MaxLength = 100
            Me.columnadresse_1.MaxLength = 50
            Me.columnadresse_2.MaxLength = 50
            Me.columnadresse_3.MaxLength = 50
            Me.columncode_postal.MaxLength = 20
            Me.columncode_departem_fr.MaxLength = 10
            Me.columncode_region_fr.MaxLength = 10
            Me.columnville.MaxLength = 50
            Me.columnetat_province.MaxLength = 50
            Me.columncod_pays.AllowDBNull = false
            Me.columncod_pays.MaxLength = 3
            Me.columnteleph_princip.MaxLength = 25
            Me.columnteleph_second.MaxLength = 25
            Me.columnfax.MaxLength = 25
            Me.columnemail.MaxLength = 100
            Me.columnsite_web.MaxLength = 100
            Me.columnid_groupe.AllowDBNull = false
            Me.columnmemo_groupe.MaxLength = 2147483647
            Me.columnid_type_relation.AllowDBNull = false
            Me.columnid_forme_juridique.AllowDBNull = false
            Me.columnid_ambiance.AllowDBNull = false
            Me.columnid_potentiel.AllowDBNull = false
            Me.columnid_dern_etat.AllowDBNull = false
            Me.columnid_sect_geo.AllowDBNull = false
            Me.columnid_categorie.AllowDBNull = false
            Me.columnid_origine.AllowDBNull = false
            Me.columnmem_origin_contact.MaxLength = 2147483647
            Me.columnid_sect_activite.AllowDBNull = false
            Me.columnid_sect_activite_2.AllowDBNull = false
            Me.columnid_sect_activite_3.AllowDBNull = false
            Me.columnmem_sect_activite.MaxLength = 2147483647
            Me.columnid_naf.AllowDBNull = false
            Me.columncod_siren.MaxLength = 9
            Me.columnid_suivi_affaire.AllowDBNull = false
            Me.columnid_commercial.AllowDBNull = false
            Me.columnid_score.AllowDBNull = false
            Me.columnmemo_financier.MaxLength = 2147483647
            Me.columncod_fin_siret.MaxLength = 5
            Me.columnid_commercial_2.AllowDBNull = false
            Me.columnid_commercial_3.AllowDBNull = false
            Me.columnmontant_plafond.AllowDBNull = false
            Me.columnmontant_encours.AllowDBNull = false
            Me.columnid_mode_reglem.AllowDBNull = false
            Me.columnid_echeance.AllowDBNull = false
            Me.columnid_validite.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_societeRow() As crmd_societeRow
            Return CType(Me.NewRow,crmd_societeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_societeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_societeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_societeRowChanged(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_societeRowChanging(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmd_societeRowDeleted(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_societeRowDeleting(Me, New crmd_societeRowChangeEvent(CType(e.Row,crmd_societeRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_societeRow(ByVal row As crmd_societeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsSociete0 = New dsSociete0()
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
            attribute2.FixedValue = "crmd_societeDataTable"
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
        
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_societe").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("cod_societe_erp").ExtendedProperties.Add("id_column", 1)
                .Columns("lib_societe").ExtendedProperties.Add("id_column", 2)
                .Columns("soundex").ExtendedProperties.Add("id_column", 3)
                .Columns("adresse_1").ExtendedProperties.Add("id_column", 4)
                .Columns("adresse_2").ExtendedProperties.Add("id_column", 5)
                .Columns("adresse_3").ExtendedProperties.Add("id_column", 6)
                .Columns("code_postal").ExtendedProperties.Add("id_column", 7)
                .Columns("code_departem_fr").ExtendedProperties.Add("id_column", 8)
                .Columns("code_region_fr").ExtendedProperties.Add("id_column", 9)
                .Columns("ville").ExtendedProperties.Add("id_column", 10)
                .Columns("etat_province").ExtendedProperties.Add("id_column", 11)
                .Columns("cod_pays").ExtendedProperties.Add("id_column", 12)
                .Columns("teleph_princip").ExtendedProperties.Add("id_column", 13)
                .Columns("teleph_second").ExtendedProperties.Add("id_column", 14)
                .Columns("fax").ExtendedProperties.Add("id_column", 15)
                .Columns("email").ExtendedProperties.Add("id_column", 16)
                .Columns("site_web").ExtendedProperties.Add("id_column", 17)
                .Columns("id_groupe").ExtendedProperties.Add("id_column", 18)
                .Columns("memo_groupe").ExtendedProperties.Add("id_column", 19)
                .Columns("id_type_relation").ExtendedProperties.Add("id_column", 20)
                .Columns("id_forme_juridique").ExtendedProperties.Add("id_column", 21)
                .Columns("id_ambiance").ExtendedProperties.Add("id_column", 22)
                .Columns("id_potentiel").ExtendedProperties.Add("id_column", 23)
                .Columns("id_dern_etat").ExtendedProperties.Add("id_column", 24)
                .Columns("id_sect_geo").ExtendedProperties.Add("id_column", 25)
                .Columns("id_categorie").ExtendedProperties.Add("id_column", 26)
                .Columns("id_origine").ExtendedProperties.Add("id_column", 27)
                .Columns("mem_origin_contact").ExtendedProperties.Add("id_column", 28)
                .Columns("id_sect_activite").ExtendedProperties.Add("id_column", 29)
                .Columns("id_sect_activite_2").ExtendedProperties.Add("id_column", 30)
                .Columns("id_sect_activite_3").ExtendedProperties.Add("id_column", 31)
                .Columns("mem_sect_activite").ExtendedProperties.Add("id_column", 32)
                .Columns("id_naf").ExtendedProperties.Add("id_column", 33)
                .Columns("cod_siren").ExtendedProperties.Add("id_column", 34)
                .Columns("id_suivi_affaire").ExtendedProperties.Add("id_column", 35)
                .Columns("id_commercial").ExtendedProperties.Add("id_column", 36)
                .Columns("effectif").ExtendedProperties.Add("id_column", 37)
                .Columns("dern_ca_connu").ExtendedProperties.Add("id_column", 38)
                .Columns("annee_dern_ca").ExtendedProperties.Add("id_column", 39)
                .Columns("dern_res_net_connu").ExtendedProperties.Add("id_column", 40)
                .Columns("annee_dern_res").ExtendedProperties.Add("id_column", 41)
                .Columns("id_score").ExtendedProperties.Add("id_column", 42)
                .Columns("annee_score").ExtendedProperties.Add("id_column", 43)
                .Columns("memo_financier").ExtendedProperties.Add("id_column", 44)
                .Columns("cod_fin_siret").ExtendedProperties.Add("id_column", 45)
                .Columns("date_creation").ExtendedProperties.Add("id_column", 46)
                .Columns("id_commercial_2").ExtendedProperties.Add("id_column", 47)
                .Columns("id_commercial_3").ExtendedProperties.Add("id_column", 48)
                .montant_plafondColumn.ExtendedProperties.Add("id_column", 49)
                .montant_encoursColumn.ExtendedProperties.Add("id_column", 50)
                .id_mode_reglemColumn.ExtendedProperties.Add("id_column", 51)
                .id_echeanceColumn.ExtendedProperties.Add("id_column", 52)
                .id_validiteColumn.ExtendedProperties.Add("id_column", 53)
            End With
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class complementDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnnom_prenom_contact As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "complement"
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
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_prenom_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_prenom_contact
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As complementRow
            Get
                Return CType(Me.Rows(index),complementRow)
            End Get
        End Property
        
        Public Event complementRowChanging As complementRowChangeEventHandler
        
        Public Event complementRowChanged As complementRowChangeEventHandler
        
        Public Event complementRowDeleting As complementRowChangeEventHandler
        
        Public Event complementRowDeleted As complementRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddcomplementRow(ByVal row As complementRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddcomplementRow(ByVal id_contact As Integer, ByVal nom_prenom_contact As String) As complementRow
            Dim rowcomplementRow As complementRow = CType(Me.NewRow,complementRow)
            Dim columnValuesArray() As Object = New Object() {id_contact, nom_prenom_contact}
            rowcomplementRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcomplementRow)
            Return rowcomplementRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As complementDataTable = CType(MyBase.Clone,complementDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New complementDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnnom_prenom_contact = MyBase.Columns("nom_prenom_contact")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnnom_prenom_contact = New Global.System.Data.DataColumn("nom_prenom_contact", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_contact)
            Me.columnid_contact.DefaultValue = CType(0,Integer)
            Me.columnnom_prenom_contact.AllowDBNull = false
            Me.columnnom_prenom_contact.DefaultValue = CType("",String)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewcomplementRow() As complementRow
            Return CType(Me.NewRow,complementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New complementRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(complementRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent complementRowChanged(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent complementRowChanging(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent complementRowDeleted(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent complementRowDeleting(Me, New complementRowChangeEvent(CType(e.Row,complementRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovecomplementRow(ByVal row As complementRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsSociete0 = New dsSociete0()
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
            attribute2.FixedValue = "complementDataTable"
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
    Partial Public Class crmd_societeRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_societe As crmd_societeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_societe = CType(Me.Table,crmd_societeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_societe.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_societe.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_societe.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_societe_erp() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.cod_societe_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_societe_erp' dans la table 'crmd_societe' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.cod_societe_erpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Return CType(Me(Me.tablecrmd_societe.lib_societeColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_societe.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.soundexColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.soundexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_1() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.adresse_1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_1' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.adresse_1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_2() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.adresse_2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_2' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.adresse_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property adresse_3() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.adresse_3Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'adresse_3' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.adresse_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_postalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_postalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_departem_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_departem_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_departem_fr' dans la table 'crmd_societe' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_departem_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_region_fr() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.code_region_frColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_region_fr' dans la table 'crmd_societe' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.code_region_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property etat_province() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.etat_provinceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'etat_province' dans la table 'crmd_societe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.etat_provinceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_pays() As String
            Get
                Return CType(Me(Me.tablecrmd_societe.cod_paysColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_societe.cod_paysColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property teleph_princip() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.teleph_principColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'teleph_princip' dans la table 'crmd_societe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.teleph_principColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property teleph_second() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.teleph_secondColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'teleph_second' dans la table 'crmd_societe' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.teleph_secondColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property fax() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.faxColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'fax' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property email() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.emailColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'email' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property site_web() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.site_webColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'site_web' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.site_webColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_groupeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_groupe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.memo_groupeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_groupe' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.memo_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Byte
            Get
                Return CType(Me(Me.tablecrmd_societe.id_type_relationColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_forme_juridique() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_forme_juridiqueColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_forme_juridiqueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_ambiance() As Byte
            Get
                Return CType(Me(Me.tablecrmd_societe.id_ambianceColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_ambianceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_potentiel() As Byte
            Get
                Return CType(Me(Me.tablecrmd_societe.id_potentielColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_potentielColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_dern_etat() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_dern_etatColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_dern_etatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_geo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_sect_geoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_sect_geoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_categorie() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_categorieColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_categorieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_origine() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_origineColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_origineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mem_origin_contact() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.mem_origin_contactColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'mem_origin_contact' dans la table 'crmd_societe' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.mem_origin_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_activite() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_sect_activiteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_sect_activiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_activite_2() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_sect_activite_2Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_sect_activite_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_sect_activite_3() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_sect_activite_3Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_sect_activite_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property mem_sect_activite() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.mem_sect_activiteColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'mem_sect_activite' dans la table 'crmd_societe' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.mem_sect_activiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_naf() As Short
            Get
                Return CType(Me(Me.tablecrmd_societe.id_nafColumn),Short)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_nafColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_siren() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.cod_sirenColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_siren' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.cod_sirenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_suivi_affaire() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_suivi_affaireColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_suivi_affaireColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_commercialColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercialColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property effectif() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.effectifColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'effectif' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.effectifColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dern_ca_connu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.dern_ca_connuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'dern_ca_connu' dans la table 'crmd_societe' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.dern_ca_connuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annee_dern_ca() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.annee_dern_caColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annee_dern_ca' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.annee_dern_caColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property dern_res_net_connu() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.dern_res_net_connuColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'dern_res_net_connu' dans la table 'crmd_societe' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.dern_res_net_connuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annee_dern_res() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.annee_dern_resColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annee_dern_res' dans la table 'crmd_societe' est DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.annee_dern_resColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_score() As Byte
            Get
                Return CType(Me(Me.tablecrmd_societe.id_scoreColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_scoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annee_score() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.annee_scoreColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annee_score' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.annee_scoreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_financier() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.memo_financierColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_financier' dans la table 'crmd_societe' est DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.memo_financierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_creation() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.date_creationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_creation' dans la table 'crmd_societe' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.date_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_fin_siret() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_societe.cod_fin_siretColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_fin_siret' dans la table 'crmd_societe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_societe.cod_fin_siretColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_2() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_commercial_2Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commercial_3() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_commercial_3Column),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_commercial_3Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_plafond() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.montant_plafondColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.montant_plafondColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property montant_encours() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.montant_encoursColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.montant_encoursColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_mode_reglem() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_mode_reglemColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_mode_reglemColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_echeance() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_echeanceColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_echeanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_validite() As Integer
            Get
                Return CType(Me(Me.tablecrmd_societe.id_validiteColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_societe.id_validiteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_societe_erpNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.cod_societe_erpColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_societe_erpNull()
            Me(Me.tablecrmd_societe.cod_societe_erpColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IssoundexNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.soundexColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetsoundexNull()
            Me(Me.tablecrmd_societe.soundexColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_1Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.adresse_1Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_1Null()
            Me(Me.tablecrmd_societe.adresse_1Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.adresse_2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_2Null()
            Me(Me.tablecrmd_societe.adresse_2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isadresse_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.adresse_3Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setadresse_3Null()
            Me(Me.tablecrmd_societe.adresse_3Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_postalNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_postalColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_postalNull()
            Me(Me.tablecrmd_societe.code_postalColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_departem_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_departem_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_departem_frNull()
            Me(Me.tablecrmd_societe.code_departem_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscode_region_frNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.code_region_frColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcode_region_frNull()
            Me(Me.tablecrmd_societe.code_region_frColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsvilleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.villeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetvilleNull()
            Me(Me.tablecrmd_societe.villeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isetat_provinceNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.etat_provinceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setetat_provinceNull()
            Me(Me.tablecrmd_societe.etat_provinceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isteleph_principNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.teleph_principColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setteleph_principNull()
            Me(Me.tablecrmd_societe.teleph_principColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isteleph_secondNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.teleph_secondColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setteleph_secondNull()
            Me(Me.tablecrmd_societe.teleph_secondColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsfaxNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.faxColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetfaxNull()
            Me(Me.tablecrmd_societe.faxColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsemailNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.emailColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetemailNull()
            Me(Me.tablecrmd_societe.emailColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issite_webNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.site_webColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsite_webNull()
            Me(Me.tablecrmd_societe.site_webColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.memo_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_groupeNull()
            Me(Me.tablecrmd_societe.memo_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismem_origin_contactNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.mem_origin_contactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmem_origin_contactNull()
            Me(Me.tablecrmd_societe.mem_origin_contactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismem_sect_activiteNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.mem_sect_activiteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmem_sect_activiteNull()
            Me(Me.tablecrmd_societe.mem_sect_activiteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_sirenNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.cod_sirenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_sirenNull()
            Me(Me.tablecrmd_societe.cod_sirenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IseffectifNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.effectifColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SeteffectifNull()
            Me(Me.tablecrmd_societe.effectifColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdern_ca_connuNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.dern_ca_connuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdern_ca_connuNull()
            Me(Me.tablecrmd_societe.dern_ca_connuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isannee_dern_caNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.annee_dern_caColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setannee_dern_caNull()
            Me(Me.tablecrmd_societe.annee_dern_caColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdern_res_net_connuNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.dern_res_net_connuColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdern_res_net_connuNull()
            Me(Me.tablecrmd_societe.dern_res_net_connuColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isannee_dern_resNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.annee_dern_resColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setannee_dern_resNull()
            Me(Me.tablecrmd_societe.annee_dern_resColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isannee_scoreNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.annee_scoreColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setannee_scoreNull()
            Me(Me.tablecrmd_societe.annee_scoreColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_financierNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.memo_financierColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_financierNull()
            Me(Me.tablecrmd_societe.memo_financierColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.date_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_creationNull()
            Me(Me.tablecrmd_societe.date_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Iscod_fin_siretNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_societe.cod_fin_siretColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setcod_fin_siretNull()
            Me(Me.tablecrmd_societe.cod_fin_siretColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Property crmd_societeTable() As crmd_societeDataTable
            Get
                Return Me.tablecrmd_societe
            End Get
            Set
                Me.tablecrmd_societe = value
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class complementRow
        Inherits Global.System.Data.DataRow
        
        Private tablecomplement As complementDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecomplement = CType(Me.Table,complementDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecomplement.id_contactColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_contact' dans la table 'complement' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecomplement.id_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_prenom_contact() As String
            Get
                Return CType(Me(Me.tablecomplement.nom_prenom_contactColumn),String)
            End Get
            Set
                Me(Me.tablecomplement.nom_prenom_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_contactNull() As Boolean
            Return Me.IsNull(Me.tablecomplement.id_contactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_contactNull()
            Me(Me.tablecomplement.id_contactColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_societeRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_societeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_societeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_societeRow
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
    Public Class complementRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As complementRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As complementRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As complementRow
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
