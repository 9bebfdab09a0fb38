Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsLicences"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsLicences
    Inherits Global.System.Data.DataSet
    
    Private tablelic_licence As lic_licenceDataTable
    
    Private tablelic_option As lic_optionDataTable
    
    Private tablelic_client As lic_clientDataTable
    
    Private tablelic_jeton As lic_jetonDataTable
    
    Private tableLic_Produit As Lic_ProduitDataTable
    
    Private relationlic_licence_lic_client As Global.System.Data.DataRelation
    
    Private relationlic_licence_lic_option As Global.System.Data.DataRelation
    
    Private relationlic_client_lic_jeton As Global.System.Data.DataRelation
    
    Private relationlic_option_lic_jeton As Global.System.Data.DataRelation
    
    Private relationLic_Produit_lic_licence As Global.System.Data.DataRelation
    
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
        Me.InitExpressions
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.ExcludeSchema) Then
                Me.InitExpressions
            End If
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("lic_licence")) Is Nothing) Then
                MyBase.Tables.Add(New lic_licenceDataTable(ds.Tables("lic_licence")))
            End If
            If (Not (ds.Tables("lic_option")) Is Nothing) Then
                MyBase.Tables.Add(New lic_optionDataTable(ds.Tables("lic_option")))
            End If
            If (Not (ds.Tables("lic_client")) Is Nothing) Then
                MyBase.Tables.Add(New lic_clientDataTable(ds.Tables("lic_client")))
            End If
            If (Not (ds.Tables("lic_jeton")) Is Nothing) Then
                MyBase.Tables.Add(New lic_jetonDataTable(ds.Tables("lic_jeton")))
            End If
            If (Not (ds.Tables("Lic_Produit")) Is Nothing) Then
                MyBase.Tables.Add(New Lic_ProduitDataTable(ds.Tables("Lic_Produit")))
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
            Me.InitExpressions
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property lic_licence() As lic_licenceDataTable
        Get
            Return Me.tablelic_licence
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property lic_option() As lic_optionDataTable
        Get
            Return Me.tablelic_option
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property lic_client() As lic_clientDataTable
        Get
            Return Me.tablelic_client
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property lic_jeton() As lic_jetonDataTable
        Get
            Return Me.tablelic_jeton
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Lic_Produit() As Lic_ProduitDataTable
        Get
            Return Me.tableLic_Produit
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
        Dim cln As dsLicences = CType(MyBase.Clone,dsLicences)
        cln.InitVars
        cln.InitExpressions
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("lic_licence")) Is Nothing) Then
                MyBase.Tables.Add(New lic_licenceDataTable(ds.Tables("lic_licence")))
            End If
            If (Not (ds.Tables("lic_option")) Is Nothing) Then
                MyBase.Tables.Add(New lic_optionDataTable(ds.Tables("lic_option")))
            End If
            If (Not (ds.Tables("lic_client")) Is Nothing) Then
                MyBase.Tables.Add(New lic_clientDataTable(ds.Tables("lic_client")))
            End If
            If (Not (ds.Tables("lic_jeton")) Is Nothing) Then
                MyBase.Tables.Add(New lic_jetonDataTable(ds.Tables("lic_jeton")))
            End If
            If (Not (ds.Tables("Lic_Produit")) Is Nothing) Then
                MyBase.Tables.Add(New Lic_ProduitDataTable(ds.Tables("Lic_Produit")))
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
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
        Me.tablelic_licence = CType(MyBase.Tables("lic_licence"),lic_licenceDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelic_licence) Is Nothing) Then
                Me.tablelic_licence.InitVars
            End If
        End If
        Me.tablelic_option = CType(MyBase.Tables("lic_option"),lic_optionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelic_option) Is Nothing) Then
                Me.tablelic_option.InitVars
            End If
        End If
        Me.tablelic_client = CType(MyBase.Tables("lic_client"),lic_clientDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelic_client) Is Nothing) Then
                Me.tablelic_client.InitVars
            End If
        End If
        Me.tablelic_jeton = CType(MyBase.Tables("lic_jeton"),lic_jetonDataTable)
        If (initTable = true) Then
            If (Not (Me.tablelic_jeton) Is Nothing) Then
                Me.tablelic_jeton.InitVars
            End If
        End If
        Me.tableLic_Produit = CType(MyBase.Tables("Lic_Produit"),Lic_ProduitDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLic_Produit) Is Nothing) Then
                Me.tableLic_Produit.InitVars
            End If
        End If
        Me.relationlic_licence_lic_client = Me.Relations("lic_licence_lic_client")
        Me.relationlic_licence_lic_option = Me.Relations("lic_licence_lic_option")
        Me.relationlic_client_lic_jeton = Me.Relations("lic_client_lic_jeton")
        Me.relationlic_option_lic_jeton = Me.Relations("lic_option_lic_jeton")
        Me.relationLic_Produit_lic_licence = Me.Relations("Lic_Produit_lic_licence")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsLicences"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsLicences.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablelic_licence = New lic_licenceDataTable(false)
        MyBase.Tables.Add(Me.tablelic_licence)
        Me.tablelic_option = New lic_optionDataTable(false)
        MyBase.Tables.Add(Me.tablelic_option)
        Me.tablelic_client = New lic_clientDataTable
        MyBase.Tables.Add(Me.tablelic_client)
        Me.tablelic_jeton = New lic_jetonDataTable
        MyBase.Tables.Add(Me.tablelic_jeton)
        Me.tableLic_Produit = New Lic_ProduitDataTable
        MyBase.Tables.Add(Me.tableLic_Produit)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("lic_licence_lic_client", New Global.System.Data.DataColumn() {Me.tablelic_licence.Cle_LicenceColumn}, New Global.System.Data.DataColumn() {Me.tablelic_client.Cle_LicenceColumn})
        Me.tablelic_client.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.Cascade
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationlic_licence_lic_client = New Global.System.Data.DataRelation("lic_licence_lic_client", New Global.System.Data.DataColumn() {Me.tablelic_licence.Cle_LicenceColumn}, New Global.System.Data.DataColumn() {Me.tablelic_client.Cle_LicenceColumn}, false)
        Me.Relations.Add(Me.relationlic_licence_lic_client)
        Me.relationlic_licence_lic_option = New Global.System.Data.DataRelation("lic_licence_lic_option", New Global.System.Data.DataColumn() {Me.tablelic_licence.Cle_LicenceColumn}, New Global.System.Data.DataColumn() {Me.tablelic_option.Cle_LicenceColumn}, false)
        Me.Relations.Add(Me.relationlic_licence_lic_option)
        Me.relationlic_client_lic_jeton = New Global.System.Data.DataRelation("lic_client_lic_jeton", New Global.System.Data.DataColumn() {Me.tablelic_client.GUIDColumn}, New Global.System.Data.DataColumn() {Me.tablelic_jeton.GUIDColumn}, false)
        Me.Relations.Add(Me.relationlic_client_lic_jeton)
        Me.relationlic_option_lic_jeton = New Global.System.Data.DataRelation("lic_option_lic_jeton", New Global.System.Data.DataColumn() {Me.tablelic_option.Cle_LicenceColumn, Me.tablelic_option.Num_OptionColumn}, New Global.System.Data.DataColumn() {Me.tablelic_jeton.Cle_LicenceColumn, Me.tablelic_jeton.Num_OptionColumn}, false)
        Me.Relations.Add(Me.relationlic_option_lic_jeton)
        Me.relationLic_Produit_lic_licence = New Global.System.Data.DataRelation("Lic_Produit_lic_licence", New Global.System.Data.DataColumn() {Me.tableLic_Produit.Cle_ProduitColumn}, New Global.System.Data.DataColumn() {Me.tablelic_licence.Cle_ProduitColumn}, false)
        Me.Relations.Add(Me.relationLic_Produit_lic_licence)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializelic_licence() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializelic_option() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializelic_client() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializelic_jeton() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLic_Produit() As Boolean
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
        Dim ds As dsLicences = New dsLicences
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitExpressions()
        Me.lic_licence.Nb_ClientsColumn.Expression = "count(child(lic_licence_lic_client).GUID)"
        Me.lic_option.Nb_JetonsColumn.Expression = "count(child.GUID)"
    End Sub
    
    Public Delegate Sub lic_licenceRowChangeEventHandler(ByVal sender As Object, ByVal e As lic_licenceRowChangeEvent)
    
    Public Delegate Sub lic_optionRowChangeEventHandler(ByVal sender As Object, ByVal e As lic_optionRowChangeEvent)
    
    Public Delegate Sub lic_clientRowChangeEventHandler(ByVal sender As Object, ByVal e As lic_clientRowChangeEvent)
    
    Public Delegate Sub lic_jetonRowChangeEventHandler(ByVal sender As Object, ByVal e As lic_jetonRowChangeEvent)
    
    Public Delegate Sub Lic_ProduitRowChangeEventHandler(ByVal sender As Object, ByVal e As Lic_ProduitRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class lic_licenceDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnIL As Global.System.Data.DataColumn
        
        Private columnNom_Produit As Global.System.Data.DataColumn
        
        Private columnVL As Global.System.Data.DataColumn
        
        Private columnNU As Global.System.Data.DataColumn
        
        Private columnOpen As Global.System.Data.DataColumn
        
        Private columnCRCE As Global.System.Data.DataColumn
        
        Private columnCle_Licence As Global.System.Data.DataColumn
        
        Private columnValide As Global.System.Data.DataColumn
        
        Private columnTexte_Statut As Global.System.Data.DataColumn
        
        Private columnDescription As Global.System.Data.DataColumn
        
        Private columnNom_Version As Global.System.Data.DataColumn
        
        Private columnNb_Clients As Global.System.Data.DataColumn
        
        Private columnChaine_Options As Global.System.Data.DataColumn
        
        Private columnCle_Produit As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "lic_licence"
            Me.BeginInit
            Me.InitClass
            If (initExpressions = true) Then
                Me.InitExpressions
            End If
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
        Public ReadOnly Property ILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nom_ProduitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_Produit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OpenColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOpen
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CRCEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCRCE
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cle_LicenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Licence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ValideColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnValide
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Texte_StatutColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexte_Statut
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nom_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nb_ClientsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNb_Clients
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Chaine_OptionsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaine_Options
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cle_ProduitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Produit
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As lic_licenceRow
            Get
                Return CType(Me.Rows(index),lic_licenceRow)
            End Get
        End Property
        
        Public Event lic_licenceRowChanging As lic_licenceRowChangeEventHandler
        
        Public Event lic_licenceRowChanged As lic_licenceRowChangeEventHandler
        
        Public Event lic_licenceRowDeleting As lic_licenceRowChangeEventHandler
        
        Public Event lic_licenceRowDeleted As lic_licenceRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addlic_licenceRow(ByVal row As lic_licenceRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_licenceRow(ByVal IL As Integer, ByVal Nom_Produit As String, ByVal VL As Integer, ByVal NU As Integer, ByVal Open As Boolean, ByVal CRCE As String, ByVal Cle_Licence As String, ByVal Valide As Boolean, ByVal Texte_Statut As String, ByVal Description As String, ByVal Nom_Version As String, ByVal Nb_Clients As String, ByVal Chaine_Options As String, ByVal parentLic_ProduitRowByLic_Produit_lic_licence As Lic_ProduitRow) As lic_licenceRow
            Dim rowlic_licenceRow As lic_licenceRow = CType(Me.NewRow,lic_licenceRow)
            Dim columnValuesArray() As Object = New Object() {IL, Nom_Produit, VL, NU, Open, CRCE, Cle_Licence, Valide, Texte_Statut, Description, Nom_Version, Nb_Clients, Chaine_Options, Nothing}
            If (Not (parentLic_ProduitRowByLic_Produit_lic_licence) Is Nothing) Then
                columnValuesArray(13) = parentLic_ProduitRowByLic_Produit_lic_licence(0)
            End If
            rowlic_licenceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_licenceRow)
            Return rowlic_licenceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_licenceRow(ByVal IL As Integer, ByVal Nom_Produit As String, ByVal VL As Integer, ByVal NU As Integer, ByVal Open As Boolean, ByVal CRCE As String, ByVal Cle_Licence As String, ByVal Valide As Boolean, ByVal Texte_Statut As String, ByVal Description As String, ByVal Nom_Version As String, ByVal Chaine_Options As String, ByVal parentLic_ProduitRowByLic_Produit_lic_licence As Lic_ProduitRow) As lic_licenceRow
            Dim rowlic_licenceRow As lic_licenceRow = CType(Me.NewRow,lic_licenceRow)
            Dim columnValuesArray() As Object = New Object() {IL, Nom_Produit, VL, NU, Open, CRCE, Cle_Licence, Valide, Texte_Statut, Description, Nom_Version, Nothing, Chaine_Options, Nothing}
            If (Not (parentLic_ProduitRowByLic_Produit_lic_licence) Is Nothing) Then
                columnValuesArray(13) = parentLic_ProduitRowByLic_Produit_lic_licence(0)
            End If
            rowlic_licenceRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_licenceRow)
            Return rowlic_licenceRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByCle_Licence(ByVal Cle_Licence As String) As lic_licenceRow
            Return CType(Me.Rows.Find(New Object() {Cle_Licence}),lic_licenceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As lic_licenceDataTable = CType(MyBase.Clone,lic_licenceDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New lic_licenceDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnIL = MyBase.Columns("IL")
            Me.columnNom_Produit = MyBase.Columns("Nom_Produit")
            Me.columnVL = MyBase.Columns("VL")
            Me.columnNU = MyBase.Columns("NU")
            Me.columnOpen = MyBase.Columns("Open")
            Me.columnCRCE = MyBase.Columns("CRCE")
            Me.columnCle_Licence = MyBase.Columns("Cle_Licence")
            Me.columnValide = MyBase.Columns("Valide")
            Me.columnTexte_Statut = MyBase.Columns("Texte_Statut")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnNom_Version = MyBase.Columns("Nom_Version")
            Me.columnNb_Clients = MyBase.Columns("Nb_Clients")
            Me.columnChaine_Options = MyBase.Columns("Chaine_Options")
            Me.columnCle_Produit = MyBase.Columns("Cle_Produit")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnIL = New Global.System.Data.DataColumn("IL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIL)
            Me.columnNom_Produit = New Global.System.Data.DataColumn("Nom_Produit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Produit)
            Me.columnVL = New Global.System.Data.DataColumn("VL", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL)
            Me.columnNU = New Global.System.Data.DataColumn("NU", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNU)
            Me.columnOpen = New Global.System.Data.DataColumn("Open", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOpen)
            Me.columnCRCE = New Global.System.Data.DataColumn("CRCE", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCRCE)
            Me.columnCle_Licence = New Global.System.Data.DataColumn("Cle_Licence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Licence)
            Me.columnValide = New Global.System.Data.DataColumn("Valide", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnValide)
            Me.columnTexte_Statut = New Global.System.Data.DataColumn("Texte_Statut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTexte_Statut)
            Me.columnDescription = New Global.System.Data.DataColumn("Description", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnNom_Version = New Global.System.Data.DataColumn("Nom_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Version)
            Me.columnNb_Clients = New Global.System.Data.DataColumn("Nb_Clients", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNb_Clients)
            Me.columnChaine_Options = New Global.System.Data.DataColumn("Chaine_Options", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaine_Options)
            Me.columnCle_Produit = New Global.System.Data.DataColumn("Cle_Produit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Produit)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCle_Licence}, true))
            Me.columnIL.AllowDBNull = false
            Me.columnVL.AllowDBNull = false
            Me.columnCRCE.AllowDBNull = false
            Me.columnCle_Licence.AllowDBNull = false
            Me.columnCle_Licence.Unique = true
            Me.columnNb_Clients.ReadOnly = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newlic_licenceRow() As lic_licenceRow
            Return CType(Me.NewRow,lic_licenceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New lic_licenceRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(lic_licenceRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitExpressions()
            Me.Nb_ClientsColumn.Expression = "count(child(lic_licence_lic_client).GUID)"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent lic_licenceRowChanged(Me, New lic_licenceRowChangeEvent(CType(e.Row,lic_licenceRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent lic_licenceRowChanging(Me, New lic_licenceRowChangeEvent(CType(e.Row,lic_licenceRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent lic_licenceRowDeleted(Me, New lic_licenceRowChangeEvent(CType(e.Row,lic_licenceRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent lic_licenceRowDeleting(Me, New lic_licenceRowChangeEvent(CType(e.Row,lic_licenceRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removelic_licenceRow(ByVal row As lic_licenceRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsLicences = New dsLicences
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "lic_licenceDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class lic_optionDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnNum_Option As Global.System.Data.DataColumn
        
        Private columnlib_Option As Global.System.Data.DataColumn
        
        Private columnNU As Global.System.Data.DataColumn
        
        Private columnCle_Licence As Global.System.Data.DataColumn
        
        Private columnNb_Jetons As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            Me.New(false)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal initExpressions As Boolean)
            MyBase.New
            Me.TableName = "lic_option"
            Me.BeginInit
            Me.InitClass
            If (initExpressions = true) Then
                Me.InitExpressions
            End If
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
        Public ReadOnly Property Num_OptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNum_Option
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_OptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_Option
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property NUColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNU
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cle_LicenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Licence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nb_JetonsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNb_Jetons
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As lic_optionRow
            Get
                Return CType(Me.Rows(index),lic_optionRow)
            End Get
        End Property
        
        Public Event lic_optionRowChanging As lic_optionRowChangeEventHandler
        
        Public Event lic_optionRowChanged As lic_optionRowChangeEventHandler
        
        Public Event lic_optionRowDeleting As lic_optionRowChangeEventHandler
        
        Public Event lic_optionRowDeleted As lic_optionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addlic_optionRow(ByVal row As lic_optionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_optionRow(ByVal Num_Option As Integer, ByVal lib_Option As String, ByVal NU As Integer, ByVal parentlic_licenceRowBylic_licence_lic_option As lic_licenceRow, ByVal Nb_Jetons As Integer) As lic_optionRow
            Dim rowlic_optionRow As lic_optionRow = CType(Me.NewRow,lic_optionRow)
            Dim columnValuesArray() As Object = New Object() {Num_Option, lib_Option, NU, Nothing, Nb_Jetons}
            If (Not (parentlic_licenceRowBylic_licence_lic_option) Is Nothing) Then
                columnValuesArray(3) = parentlic_licenceRowBylic_licence_lic_option(6)
            End If
            rowlic_optionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_optionRow)
            Return rowlic_optionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_optionRow(ByVal Num_Option As Integer, ByVal lib_Option As String, ByVal NU As Integer, ByVal parentlic_licenceRowBylic_licence_lic_option As lic_licenceRow) As lic_optionRow
            Dim rowlic_optionRow As lic_optionRow = CType(Me.NewRow,lic_optionRow)
            Dim columnValuesArray() As Object = New Object() {Num_Option, lib_Option, NU, Nothing, Nothing}
            If (Not (parentlic_licenceRowBylic_licence_lic_option) Is Nothing) Then
                columnValuesArray(3) = parentlic_licenceRowBylic_licence_lic_option(6)
            End If
            rowlic_optionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_optionRow)
            Return rowlic_optionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByCle_LicenceNum_Option(ByVal Cle_Licence As String, ByVal Num_Option As Integer) As lic_optionRow
            Return CType(Me.Rows.Find(New Object() {Cle_Licence, Num_Option}),lic_optionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As lic_optionDataTable = CType(MyBase.Clone,lic_optionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New lic_optionDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnNum_Option = MyBase.Columns("Num_Option")
            Me.columnlib_Option = MyBase.Columns("lib_Option")
            Me.columnNU = MyBase.Columns("NU")
            Me.columnCle_Licence = MyBase.Columns("Cle_Licence")
            Me.columnNb_Jetons = MyBase.Columns("Nb_Jetons")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnNum_Option = New Global.System.Data.DataColumn("Num_Option", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNum_Option)
            Me.columnlib_Option = New Global.System.Data.DataColumn("lib_Option", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_Option)
            Me.columnNU = New Global.System.Data.DataColumn("NU", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNU)
            Me.columnCle_Licence = New Global.System.Data.DataColumn("Cle_Licence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Licence)
            Me.columnNb_Jetons = New Global.System.Data.DataColumn("Nb_Jetons", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNb_Jetons)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCle_Licence, Me.columnNum_Option}, true))
            Me.columnNum_Option.AllowDBNull = false
            Me.columnCle_Licence.AllowDBNull = false
            Me.columnNb_Jetons.ReadOnly = true
            Me.columnNb_Jetons.Caption = ""
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newlic_optionRow() As lic_optionRow
            Return CType(Me.NewRow,lic_optionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New lic_optionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(lic_optionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitExpressions()
            Me.Nb_JetonsColumn.Expression = "count(child.GUID)"
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent lic_optionRowChanged(Me, New lic_optionRowChangeEvent(CType(e.Row,lic_optionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent lic_optionRowChanging(Me, New lic_optionRowChangeEvent(CType(e.Row,lic_optionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent lic_optionRowDeleted(Me, New lic_optionRowChangeEvent(CType(e.Row,lic_optionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent lic_optionRowDeleting(Me, New lic_optionRowChangeEvent(CType(e.Row,lic_optionRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removelic_optionRow(ByVal row As lic_optionRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsLicences = New dsLicences
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "lic_optionDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class lic_clientDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGUID As Global.System.Data.DataColumn
        
        Private columnMachineName As Global.System.Data.DataColumn
        
        Private columnSystemUserName As Global.System.Data.DataColumn
        
        Private columnAppUserName As Global.System.Data.DataColumn
        
        Private columnAppVersion As Global.System.Data.DataColumn
        
        Private columnDate_Connexion As Global.System.Data.DataColumn
        
        Private columnDate_Contact As Global.System.Data.DataColumn
        
        Private columnCle_Licence As Global.System.Data.DataColumn
        
        Private columnChaine_Jetons As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "lic_client"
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
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property MachineNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMachineName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SystemUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSystemUserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AppUserNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppUserName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AppVersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAppVersion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Date_ConnexionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate_Connexion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Date_ContactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnDate_Contact
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cle_LicenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Licence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Chaine_JetonsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnChaine_Jetons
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As lic_clientRow
            Get
                Return CType(Me.Rows(index),lic_clientRow)
            End Get
        End Property
        
        Public Event lic_clientRowChanging As lic_clientRowChangeEventHandler
        
        Public Event lic_clientRowChanged As lic_clientRowChangeEventHandler
        
        Public Event lic_clientRowDeleting As lic_clientRowChangeEventHandler
        
        Public Event lic_clientRowDeleted As lic_clientRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addlic_clientRow(ByVal row As lic_clientRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_clientRow(ByVal GUID As String, ByVal MachineName As String, ByVal SystemUserName As String, ByVal AppUserName As String, ByVal AppVersion As String, ByVal Date_Connexion As Date, ByVal Date_Contact As Date, ByVal parentlic_licenceRowBylic_licence_lic_client As lic_licenceRow, ByVal Chaine_Jetons As String) As lic_clientRow
            Dim rowlic_clientRow As lic_clientRow = CType(Me.NewRow,lic_clientRow)
            Dim columnValuesArray() As Object = New Object() {GUID, MachineName, SystemUserName, AppUserName, AppVersion, Date_Connexion, Date_Contact, Nothing, Chaine_Jetons}
            If (Not (parentlic_licenceRowBylic_licence_lic_client) Is Nothing) Then
                columnValuesArray(7) = parentlic_licenceRowBylic_licence_lic_client(6)
            End If
            rowlic_clientRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_clientRow)
            Return rowlic_clientRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGUID(ByVal GUID As String) As lic_clientRow
            Return CType(Me.Rows.Find(New Object() {GUID}),lic_clientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As lic_clientDataTable = CType(MyBase.Clone,lic_clientDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New lic_clientDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGUID = MyBase.Columns("GUID")
            Me.columnMachineName = MyBase.Columns("MachineName")
            Me.columnSystemUserName = MyBase.Columns("SystemUserName")
            Me.columnAppUserName = MyBase.Columns("AppUserName")
            Me.columnAppVersion = MyBase.Columns("AppVersion")
            Me.columnDate_Connexion = MyBase.Columns("Date_Connexion")
            Me.columnDate_Contact = MyBase.Columns("Date_Contact")
            Me.columnCle_Licence = MyBase.Columns("Cle_Licence")
            Me.columnChaine_Jetons = MyBase.Columns("Chaine_Jetons")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGUID = New Global.System.Data.DataColumn("GUID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID)
            Me.columnMachineName = New Global.System.Data.DataColumn("MachineName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMachineName)
            Me.columnSystemUserName = New Global.System.Data.DataColumn("SystemUserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSystemUserName)
            Me.columnAppUserName = New Global.System.Data.DataColumn("AppUserName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppUserName)
            Me.columnAppVersion = New Global.System.Data.DataColumn("AppVersion", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAppVersion)
            Me.columnDate_Connexion = New Global.System.Data.DataColumn("Date_Connexion", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDate_Connexion)
            Me.columnDate_Contact = New Global.System.Data.DataColumn("Date_Contact", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDate_Contact)
            Me.columnCle_Licence = New Global.System.Data.DataColumn("Cle_Licence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Licence)
            Me.columnChaine_Jetons = New Global.System.Data.DataColumn("Chaine_Jetons", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnChaine_Jetons)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnGUID}, true))
            Me.columnGUID.AllowDBNull = false
            Me.columnGUID.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newlic_clientRow() As lic_clientRow
            Return CType(Me.NewRow,lic_clientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New lic_clientRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(lic_clientRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent lic_clientRowChanged(Me, New lic_clientRowChangeEvent(CType(e.Row,lic_clientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent lic_clientRowChanging(Me, New lic_clientRowChangeEvent(CType(e.Row,lic_clientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent lic_clientRowDeleted(Me, New lic_clientRowChangeEvent(CType(e.Row,lic_clientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent lic_clientRowDeleting(Me, New lic_clientRowChangeEvent(CType(e.Row,lic_clientRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removelic_clientRow(ByVal row As lic_clientRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsLicences = New dsLicences
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "lic_clientDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class lic_jetonDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnGUID As Global.System.Data.DataColumn
        
        Private columnCle_Licence As Global.System.Data.DataColumn
        
        Private columnNum_Option As Global.System.Data.DataColumn
        
        Private columnId_Jeton As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "lic_jeton"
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
        Public ReadOnly Property GUIDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGUID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cle_LicenceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Licence
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Num_OptionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNum_Option
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Id_JetonColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnId_Jeton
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As lic_jetonRow
            Get
                Return CType(Me.Rows(index),lic_jetonRow)
            End Get
        End Property
        
        Public Event lic_jetonRowChanging As lic_jetonRowChangeEventHandler
        
        Public Event lic_jetonRowChanged As lic_jetonRowChangeEventHandler
        
        Public Event lic_jetonRowDeleting As lic_jetonRowChangeEventHandler
        
        Public Event lic_jetonRowDeleted As lic_jetonRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addlic_jetonRow(ByVal row As lic_jetonRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addlic_jetonRow(ByVal parentlic_clientRowBylic_client_lic_jeton As lic_clientRow, ByVal Cle_Licence As String, ByVal Num_Option As Integer) As lic_jetonRow
            Dim rowlic_jetonRow As lic_jetonRow = CType(Me.NewRow,lic_jetonRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Cle_Licence, Num_Option, Nothing}
            If (Not (parentlic_clientRowBylic_client_lic_jeton) Is Nothing) Then
                columnValuesArray(0) = parentlic_clientRowBylic_client_lic_jeton(0)
            End If
            rowlic_jetonRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowlic_jetonRow)
            Return rowlic_jetonRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindById_Jeton(ByVal Id_Jeton As Integer) As lic_jetonRow
            Return CType(Me.Rows.Find(New Object() {Id_Jeton}),lic_jetonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As lic_jetonDataTable = CType(MyBase.Clone,lic_jetonDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New lic_jetonDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnGUID = MyBase.Columns("GUID")
            Me.columnCle_Licence = MyBase.Columns("Cle_Licence")
            Me.columnNum_Option = MyBase.Columns("Num_Option")
            Me.columnId_Jeton = MyBase.Columns("Id_Jeton")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnGUID = New Global.System.Data.DataColumn("GUID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGUID)
            Me.columnCle_Licence = New Global.System.Data.DataColumn("Cle_Licence", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Licence)
            Me.columnNum_Option = New Global.System.Data.DataColumn("Num_Option", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNum_Option)
            Me.columnId_Jeton = New Global.System.Data.DataColumn("Id_Jeton", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnId_Jeton)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnId_Jeton}, true))
            Me.columnGUID.AllowDBNull = false
            Me.columnCle_Licence.AllowDBNull = false
            Me.columnNum_Option.AllowDBNull = false
            Me.columnId_Jeton.AutoIncrement = true
            Me.columnId_Jeton.AllowDBNull = false
            Me.columnId_Jeton.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newlic_jetonRow() As lic_jetonRow
            Return CType(Me.NewRow,lic_jetonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New lic_jetonRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(lic_jetonRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent lic_jetonRowChanged(Me, New lic_jetonRowChangeEvent(CType(e.Row,lic_jetonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent lic_jetonRowChanging(Me, New lic_jetonRowChangeEvent(CType(e.Row,lic_jetonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent lic_jetonRowDeleted(Me, New lic_jetonRowChangeEvent(CType(e.Row,lic_jetonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent lic_jetonRowDeleting(Me, New lic_jetonRowChangeEvent(CType(e.Row,lic_jetonRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removelic_jetonRow(ByVal row As lic_jetonRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsLicences = New dsLicences
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "lic_jetonDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class Lic_ProduitDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnCle_Produit As Global.System.Data.DataColumn
        
        Private columnNom_Produit As Global.System.Data.DataColumn
        
        Private columnNom_Version As Global.System.Data.DataColumn
        
        Private columnIL As Global.System.Data.DataColumn
        
        Private columnVL As Global.System.Data.DataColumn
        
        Private columnCLV As Global.System.Data.DataColumn
        
        Private columnNb_Parties As Global.System.Data.DataColumn
        
        Private columnAvecCRCE As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Lic_Produit"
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
        Public ReadOnly Property Cle_ProduitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCle_Produit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nom_ProduitColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_Produit
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nom_VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNom_Version
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ILColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VLColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVL
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CLVColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCLV
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Nb_PartiesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnNb_Parties
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property AvecCRCEColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnAvecCRCE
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As Lic_ProduitRow
            Get
                Return CType(Me.Rows(index),Lic_ProduitRow)
            End Get
        End Property
        
        Public Event Lic_ProduitRowChanging As Lic_ProduitRowChangeEventHandler
        
        Public Event Lic_ProduitRowChanged As Lic_ProduitRowChangeEventHandler
        
        Public Event Lic_ProduitRowDeleting As Lic_ProduitRowChangeEventHandler
        
        Public Event Lic_ProduitRowDeleted As Lic_ProduitRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddLic_ProduitRow(ByVal row As Lic_ProduitRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddLic_ProduitRow(ByVal Cle_Produit As String, ByVal Nom_Produit As String, ByVal Nom_Version As String, ByVal IL As Byte, ByVal VL As Byte, ByVal CLV As String, ByVal Nb_Parties As Integer, ByVal AvecCRCE As Boolean) As Lic_ProduitRow
            Dim rowLic_ProduitRow As Lic_ProduitRow = CType(Me.NewRow,Lic_ProduitRow)
            Dim columnValuesArray() As Object = New Object() {Cle_Produit, Nom_Produit, Nom_Version, IL, VL, CLV, Nb_Parties, AvecCRCE}
            rowLic_ProduitRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowLic_ProduitRow)
            Return rowLic_ProduitRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByCle_Produit(ByVal Cle_Produit As String) As Lic_ProduitRow
            Return CType(Me.Rows.Find(New Object() {Cle_Produit}),Lic_ProduitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As Lic_ProduitDataTable = CType(MyBase.Clone,Lic_ProduitDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New Lic_ProduitDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnCle_Produit = MyBase.Columns("Cle_Produit")
            Me.columnNom_Produit = MyBase.Columns("Nom_Produit")
            Me.columnNom_Version = MyBase.Columns("Nom_Version")
            Me.columnIL = MyBase.Columns("IL")
            Me.columnVL = MyBase.Columns("VL")
            Me.columnCLV = MyBase.Columns("CLV")
            Me.columnNb_Parties = MyBase.Columns("Nb_Parties")
            Me.columnAvecCRCE = MyBase.Columns("AvecCRCE")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnCle_Produit = New Global.System.Data.DataColumn("Cle_Produit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCle_Produit)
            Me.columnNom_Produit = New Global.System.Data.DataColumn("Nom_Produit", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Produit)
            Me.columnNom_Version = New Global.System.Data.DataColumn("Nom_Version", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNom_Version)
            Me.columnIL = New Global.System.Data.DataColumn("IL", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIL)
            Me.columnVL = New Global.System.Data.DataColumn("VL", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnVL)
            Me.columnCLV = New Global.System.Data.DataColumn("CLV", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCLV)
            Me.columnNb_Parties = New Global.System.Data.DataColumn("Nb_Parties", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnNb_Parties)
            Me.columnAvecCRCE = New Global.System.Data.DataColumn("AvecCRCE", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnAvecCRCE)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnCle_Produit}, true))
            Me.columnCle_Produit.AllowDBNull = false
            Me.columnCle_Produit.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewLic_ProduitRow() As Lic_ProduitRow
            Return CType(Me.NewRow,Lic_ProduitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New Lic_ProduitRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(Lic_ProduitRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent Lic_ProduitRowChanged(Me, New Lic_ProduitRowChangeEvent(CType(e.Row,Lic_ProduitRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent Lic_ProduitRowChanging(Me, New Lic_ProduitRowChangeEvent(CType(e.Row,Lic_ProduitRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent Lic_ProduitRowDeleted(Me, New Lic_ProduitRowChangeEvent(CType(e.Row,Lic_ProduitRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent Lic_ProduitRowDeleting(Me, New Lic_ProduitRowChangeEvent(CType(e.Row,Lic_ProduitRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveLic_ProduitRow(ByVal row As Lic_ProduitRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsLicences = New dsLicences
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "Lic_ProduitDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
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
    Public Class lic_licenceRow
        Inherits Global.System.Data.DataRow
        
        Private tablelic_licence As lic_licenceDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablelic_licence = CType(Me.Table,lic_licenceDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IL() As Integer
            Get
                Return CType(Me(Me.tablelic_licence.ILColumn),Integer)
            End Get
            Set
                Me(Me.tablelic_licence.ILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nom_Produit() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Nom_ProduitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_Produit' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Nom_ProduitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL() As Integer
            Get
                Return CType(Me(Me.tablelic_licence.VLColumn),Integer)
            End Get
            Set
                Me(Me.tablelic_licence.VLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NU() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.NUColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NU' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.NUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Open() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.OpenColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Open' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.OpenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CRCE() As String
            Get
                Return CType(Me(Me.tablelic_licence.CRCEColumn),String)
            End Get
            Set
                Me(Me.tablelic_licence.CRCEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Licence() As String
            Get
                Return CType(Me(Me.tablelic_licence.Cle_LicenceColumn),String)
            End Get
            Set
                Me(Me.tablelic_licence.Cle_LicenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Valide() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.ValideColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Valide' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.ValideColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Texte_Statut() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Texte_StatutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Texte_Statut' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Texte_StatutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.DescriptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Description' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.DescriptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nom_Version() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Nom_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_Version' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Nom_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nb_Clients() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Nb_ClientsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nb_Clients' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Nb_ClientsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Chaine_Options() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Chaine_OptionsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Chaine_Options' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Chaine_OptionsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Produit() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_licence.Cle_ProduitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cle_Produit' dans la table 'lic_licence' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_licence.Cle_ProduitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Lic_ProduitRow() As Lic_ProduitRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("Lic_Produit_lic_licence")),Lic_ProduitRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("Lic_Produit_lic_licence"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNom_ProduitNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Nom_ProduitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNom_ProduitNull()
            Me(Me.tablelic_licence.Nom_ProduitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.NUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUNull()
            Me(Me.tablelic_licence.NUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOpenNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.OpenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOpenNull()
            Me(Me.tablelic_licence.OpenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsValideNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.ValideColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetValideNull()
            Me(Me.tablelic_licence.ValideColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTexte_StatutNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Texte_StatutColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTexte_StatutNull()
            Me(Me.tablelic_licence.Texte_StatutColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.DescriptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me.tablelic_licence.DescriptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNom_VersionNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Nom_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNom_VersionNull()
            Me(Me.tablelic_licence.Nom_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNb_ClientsNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Nb_ClientsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNb_ClientsNull()
            Me(Me.tablelic_licence.Nb_ClientsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaine_OptionsNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Chaine_OptionsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaine_OptionsNull()
            Me(Me.tablelic_licence.Chaine_OptionsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCle_ProduitNull() As Boolean
            Return Me.IsNull(Me.tablelic_licence.Cle_ProduitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCle_ProduitNull()
            Me(Me.tablelic_licence.Cle_ProduitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getlic_clientRows() As lic_clientRow()
            If (Me.Table.ChildRelations("lic_licence_lic_client") Is Nothing) Then
                Return New lic_clientRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("lic_licence_lic_client")),lic_clientRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getlic_optionRows() As lic_optionRow()
            If (Me.Table.ChildRelations("lic_licence_lic_option") Is Nothing) Then
                Return New lic_optionRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("lic_licence_lic_option")),lic_optionRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class lic_optionRow
        Inherits Global.System.Data.DataRow
        
        Private tablelic_option As lic_optionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablelic_option = CType(Me.Table,lic_optionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Num_Option() As Integer
            Get
                Return CType(Me(Me.tablelic_option.Num_OptionColumn),Integer)
            End Get
            Set
                Me(Me.tablelic_option.Num_OptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_Option() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_option.lib_OptionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_Option' dans la table 'lic_option' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_option.lib_OptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property NU() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablelic_option.NUColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'NU' dans la table 'lic_option' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_option.NUColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Licence() As String
            Get
                Return CType(Me(Me.tablelic_option.Cle_LicenceColumn),String)
            End Get
            Set
                Me(Me.tablelic_option.Cle_LicenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nb_Jetons() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablelic_option.Nb_JetonsColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nb_Jetons' dans la table 'lic_option' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_option.Nb_JetonsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lic_licenceRow() As lic_licenceRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("lic_licence_lic_option")),lic_licenceRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("lic_licence_lic_option"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_OptionNull() As Boolean
            Return Me.IsNull(Me.tablelic_option.lib_OptionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_OptionNull()
            Me(Me.tablelic_option.lib_OptionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNUNull() As Boolean
            Return Me.IsNull(Me.tablelic_option.NUColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNUNull()
            Me(Me.tablelic_option.NUColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNb_JetonsNull() As Boolean
            Return Me.IsNull(Me.tablelic_option.Nb_JetonsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNb_JetonsNull()
            Me(Me.tablelic_option.Nb_JetonsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getlic_jetonRows() As lic_jetonRow()
            If (Me.Table.ChildRelations("lic_option_lic_jeton") Is Nothing) Then
                Return New lic_jetonRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("lic_option_lic_jeton")),lic_jetonRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class lic_clientRow
        Inherits Global.System.Data.DataRow
        
        Private tablelic_client As lic_clientDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablelic_client = CType(Me.Table,lic_clientDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GUID() As String
            Get
                Return CType(Me(Me.tablelic_client.GUIDColumn),String)
            End Get
            Set
                Me(Me.tablelic_client.GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MachineName() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.MachineNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'MachineName' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.MachineNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SystemUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.SystemUserNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'SystemUserName' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.SystemUserNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AppUserName() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.AppUserNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AppUserName' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.AppUserNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AppVersion() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.AppVersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AppVersion' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.AppVersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date_Connexion() As Date
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.Date_ConnexionColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Date_Connexion' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.Date_ConnexionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Date_Contact() As Date
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.Date_ContactColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Date_Contact' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.Date_ContactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Licence() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.Cle_LicenceColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cle_Licence' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.Cle_LicenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Chaine_Jetons() As String
            Get
                Try 
                    Return CType(Me(Me.tablelic_client.Chaine_JetonsColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Chaine_Jetons' dans la table 'lic_client' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablelic_client.Chaine_JetonsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lic_licenceRow() As lic_licenceRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("lic_licence_lic_client")),lic_licenceRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("lic_licence_lic_client"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMachineNameNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.MachineNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMachineNameNull()
            Me(Me.tablelic_client.MachineNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSystemUserNameNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.SystemUserNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSystemUserNameNull()
            Me(Me.tablelic_client.SystemUserNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAppUserNameNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.AppUserNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAppUserNameNull()
            Me(Me.tablelic_client.AppUserNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAppVersionNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.AppVersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAppVersionNull()
            Me(Me.tablelic_client.AppVersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate_ConnexionNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.Date_ConnexionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate_ConnexionNull()
            Me(Me.tablelic_client.Date_ConnexionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDate_ContactNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.Date_ContactColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDate_ContactNull()
            Me(Me.tablelic_client.Date_ContactColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCle_LicenceNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.Cle_LicenceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCle_LicenceNull()
            Me(Me.tablelic_client.Cle_LicenceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsChaine_JetonsNull() As Boolean
            Return Me.IsNull(Me.tablelic_client.Chaine_JetonsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetChaine_JetonsNull()
            Me(Me.tablelic_client.Chaine_JetonsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getlic_jetonRows() As lic_jetonRow()
            If (Me.Table.ChildRelations("lic_client_lic_jeton") Is Nothing) Then
                Return New lic_jetonRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("lic_client_lic_jeton")),lic_jetonRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class lic_jetonRow
        Inherits Global.System.Data.DataRow
        
        Private tablelic_jeton As lic_jetonDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablelic_jeton = CType(Me.Table,lic_jetonDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GUID() As String
            Get
                Return CType(Me(Me.tablelic_jeton.GUIDColumn),String)
            End Get
            Set
                Me(Me.tablelic_jeton.GUIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Licence() As String
            Get
                Return CType(Me(Me.tablelic_jeton.Cle_LicenceColumn),String)
            End Get
            Set
                Me(Me.tablelic_jeton.Cle_LicenceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Num_Option() As Integer
            Get
                Return CType(Me(Me.tablelic_jeton.Num_OptionColumn),Integer)
            End Get
            Set
                Me(Me.tablelic_jeton.Num_OptionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Id_Jeton() As Integer
            Get
                Return CType(Me(Me.tablelic_jeton.Id_JetonColumn),Integer)
            End Get
            Set
                Me(Me.tablelic_jeton.Id_JetonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lic_clientRow() As lic_clientRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("lic_client_lic_jeton")),lic_clientRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("lic_client_lic_jeton"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lic_optionRowParent() As lic_optionRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("lic_option_lic_jeton")),lic_optionRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("lic_option_lic_jeton"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class Lic_ProduitRow
        Inherits Global.System.Data.DataRow
        
        Private tableLic_Produit As Lic_ProduitDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableLic_Produit = CType(Me.Table,Lic_ProduitDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cle_Produit() As String
            Get
                Return CType(Me(Me.tableLic_Produit.Cle_ProduitColumn),String)
            End Get
            Set
                Me(Me.tableLic_Produit.Cle_ProduitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nom_Produit() As String
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.Nom_ProduitColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_Produit' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.Nom_ProduitColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nom_Version() As String
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.Nom_VersionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nom_Version' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.Nom_VersionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property IL() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.ILColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'IL' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.ILColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property VL() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.VLColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'VL' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.VLColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CLV() As String
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.CLVColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'CLV' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.CLVColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Nb_Parties() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.Nb_PartiesColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Nb_Parties' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.Nb_PartiesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property AvecCRCE() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableLic_Produit.AvecCRCEColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'AvecCRCE' dans la table 'Lic_Produit' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableLic_Produit.AvecCRCEColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNom_ProduitNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.Nom_ProduitColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNom_ProduitNull()
            Me(Me.tableLic_Produit.Nom_ProduitColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNom_VersionNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.Nom_VersionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNom_VersionNull()
            Me(Me.tableLic_Produit.Nom_VersionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsILNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.ILColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetILNull()
            Me(Me.tableLic_Produit.ILColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsVLNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.VLColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetVLNull()
            Me(Me.tableLic_Produit.VLColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCLVNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.CLVColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCLVNull()
            Me(Me.tableLic_Produit.CLVColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsNb_PartiesNull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.Nb_PartiesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetNb_PartiesNull()
            Me(Me.tableLic_Produit.Nb_PartiesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsAvecCRCENull() As Boolean
            Return Me.IsNull(Me.tableLic_Produit.AvecCRCEColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetAvecCRCENull()
            Me(Me.tableLic_Produit.AvecCRCEColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getlic_licenceRows() As lic_licenceRow()
            If (Me.Table.ChildRelations("Lic_Produit_lic_licence") Is Nothing) Then
                Return New lic_licenceRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("Lic_Produit_lic_licence")),lic_licenceRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class lic_licenceRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As lic_licenceRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As lic_licenceRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As lic_licenceRow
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
    Public Class lic_optionRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As lic_optionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As lic_optionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As lic_optionRow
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
    Public Class lic_clientRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As lic_clientRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As lic_clientRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As lic_clientRow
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
    Public Class lic_jetonRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As lic_jetonRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As lic_jetonRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As lic_jetonRow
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
    Public Class Lic_ProduitRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As Lic_ProduitRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As Lic_ProduitRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As Lic_ProduitRow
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
