'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAction1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsAction1
    Inherits Global.System.Data.DataSet

    Private tablecrmd_action As crmd_actionDataTable

    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub New()
        MyBase.New()
        Me.BeginInit()
        Me.InitClass()
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, False)
        If (Me.IsBinarySerialized(info, context) = True) Then
            Me.InitVars(False)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)), String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmd_action")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_actionDataTable(ds.Tables("crmd_action")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.Browsable(False), _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property crmd_action() As crmd_actionDataTable
        Get
            Return Me.tablecrmd_action
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.BrowsableAttribute(True), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)> _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set(ByVal value As Global.System.Data.SchemaSerializationMode)
            Me._schemaSerializationMode = value
        End Set
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)> _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit()
        Me.InitClass()
        Me.EndInit()
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsAction1 = CType(MyBase.Clone, dsAction1)
        cln.InitVars()
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset()
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_action")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_actionDataTable(ds.Tables("crmd_action")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, False, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars()
        Else
            Me.ReadXml(reader)
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars()
        Me.InitVars(True)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablecrmd_action = CType(MyBase.Tables("crmd_action"), crmd_actionDataTable)
        If (initTable = True) Then
            If (Not (Me.tablecrmd_action) Is Nothing) Then
                Me.tablecrmd_action.InitVars()
            End If
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub InitClass()
        Me.DataSetName = "dsAction1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAction1.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = True
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_action = New crmd_actionDataTable()
        MyBase.Tables.Add(Me.tablecrmd_action)
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function ShouldSerializecrmd_action() As Boolean
        Return False
    End Function

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars()
        End If
    End Sub

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsAction1 = New dsAction1()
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
                    schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0

                        Do While ((s1.Position <> s1.Length) _
                                    AndAlso (s1.ReadByte = s2.ReadByte))


                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If

                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close()
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close()
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function

    Public Delegate Sub crmd_actionRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_actionRowChangeEvent)

    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"), _
     Global.System.Serializable(), _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")> _
    Public Class crmd_actionDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable

        Private columnid_action As Global.System.Data.DataColumn

        Private columnfiltre_equipe As Global.System.Data.DataColumn

        Private columnfiltre_messocietes As Global.System.Data.DataColumn

        Private columnfiltre_mes As Global.System.Data.DataColumn

        Private columnfiltre_visible As Global.System.Data.DataColumn

        Private columnid_famille_action As Global.System.Data.DataColumn

        Private columnid_type_action As Global.System.Data.DataColumn

        Private columnrecu As Global.System.Data.DataColumn

        Private columnrecu_2 As Global.System.Data.DataColumn

        Private columnobjet As Global.System.Data.DataColumn

        Private columnid_etat_action As Global.System.Data.DataColumn

        Private columnid_priorite As Global.System.Data.DataColumn

        Private columnid_societe As Global.System.Data.DataColumn

        Private columnlib_societe As Global.System.Data.DataColumn

        Private columnid_etablissement As Global.System.Data.DataColumn

        Private columnid_groupe As Global.System.Data.DataColumn

        Private columnid_opport As Global.System.Data.DataColumn

        Private columnid_contact As Global.System.Data.DataColumn

        Private columnlib_type_action As Global.System.Data.DataColumn

        Private columncategorie As Global.System.Data.DataColumn

        Private columnsous_categorie As Global.System.Data.DataColumn

        Private columndate_creation As Global.System.Data.DataColumn

        Private columndate_action As Global.System.Data.DataColumn

        Private columndate_debut_encours As Global.System.Data.DataColumn

        Private columndate_echeance As Global.System.Data.DataColumn

        Private columndate_cloture As Global.System.Data.DataColumn

        Private columnid_user_creation As Global.System.Data.DataColumn

        Private columnid_user_action As Global.System.Data.DataColumn

        Private columnid_user_cloture As Global.System.Data.DataColumn

        Private columnlib_user_creation As Global.System.Data.DataColumn

        Private columnlib_user_action As Global.System.Data.DataColumn

        Private columnlib_user_cloture As Global.System.Data.DataColumn

        Private columnid_commercial As Global.System.Data.DataColumn

        Private columnid_commercial_2 As Global.System.Data.DataColumn

        Private columnid_commercial_3 As Global.System.Data.DataColumn

        Private columnid_suivi_affaire As Global.System.Data.DataColumn

        Private columnretard As Global.System.Data.DataColumn

        Private columnannule As Global.System.Data.DataColumn

        Private columnobjet_opport As Global.System.Data.DataColumn

        Private columnfiltre_societeequipe As Global.System.Data.DataColumn

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.TableName = "crmd_action"
            Me.BeginInit()
            Me.InitClass()
            Me.EndInit()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New()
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

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars()
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_equipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_equipe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_messocietesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_messocietes
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_mesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_mes
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_visibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_visible
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_famille_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_famille_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_type_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property recuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecu
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property recu_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecu_2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property objetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_etat_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etat_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_prioriteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_priorite
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_etablissementColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etablissement
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_contactColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_contact
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_type_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_type_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategorie
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property sous_categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsous_categorie
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_creation
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_debut_encoursColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_debut_encours
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_echeanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_echeance
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property date_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_cloture
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_user_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_creation
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_user_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_user_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_cloture
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_user_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_user_creation
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_user_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_user_action
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property lib_user_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_user_cloture
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercialColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercial_2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_2
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_commercial_3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commercial_3
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property id_suivi_affaireColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_suivi_affaire
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property retardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnretard
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property objet_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet_opport
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property filtre_societeequipeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnfiltre_societeequipe
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_actionRow
            Get
                Return CType(Me.Rows(index), crmd_actionRow)
            End Get
        End Property

        Public Event crmd_actionRowChanging As crmd_actionRowChangeEventHandler

        Public Event crmd_actionRowChanged As crmd_actionRowChangeEventHandler

        Public Event crmd_actionRowDeleting As crmd_actionRowChangeEventHandler

        Public Event crmd_actionRowDeleted As crmd_actionRowChangeEventHandler

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Sub Addcrmd_actionRow(ByVal row As crmd_actionRow)
            Me.Rows.Add(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overloads Function Addcrmd_actionRow(ByVal id_action As Integer, ByVal filtre_equipe As Boolean, ByVal filtre_messocietes As Boolean, ByVal filtre_mes As Boolean, ByVal filtre_visible As Boolean, ByVal id_famille_action As Byte, ByVal id_type_action As Integer, ByVal recu As Boolean, ByVal recu_2 As Boolean, ByVal objet As String, ByVal id_etat_action As Byte, ByVal id_priorite As Byte, ByVal id_societe As Integer, ByVal lib_societe As String, ByVal id_etablissement As Integer, ByVal id_groupe As Integer, ByVal id_opport As Integer, ByVal id_contact As Integer, ByVal lib_type_action As String, ByVal categorie As String, ByVal sous_categorie As String, ByVal date_creation As Date, ByVal date_action As Date, ByVal date_debut_encours As Date, ByVal date_echeance As Date, ByVal date_cloture As Date, ByVal id_user_creation As Short, ByVal id_user_action As Short, ByVal id_user_cloture As Short, ByVal lib_user_creation As String, ByVal lib_user_action As String, ByVal lib_user_cloture As String, ByVal id_commercial As Integer, ByVal id_commercial_2 As Integer, ByVal id_commercial_3 As Integer, ByVal id_suivi_affaire As Integer, ByVal retard As Byte, ByVal annule As Boolean, ByVal objet_opport As String, ByVal filtre_societeequipe As Boolean) As crmd_actionRow
            Dim rowcrmd_actionRow As crmd_actionRow = CType(Me.NewRow, crmd_actionRow)
            Dim columnValuesArray() As Object = New Object() {id_action, filtre_equipe, filtre_messocietes, filtre_mes, filtre_visible, id_famille_action, id_type_action, recu, recu_2, objet, id_etat_action, id_priorite, id_societe, lib_societe, id_etablissement, id_groupe, id_opport, id_contact, lib_type_action, categorie, sous_categorie, date_creation, date_action, date_debut_encours, date_echeance, date_cloture, id_user_creation, id_user_action, id_user_cloture, lib_user_creation, lib_user_action, lib_user_cloture, id_commercial, id_commercial_2, id_commercial_3, id_suivi_affaire, retard, annule, objet_opport, filtre_societeequipe}
            rowcrmd_actionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_actionRow)
            Return rowcrmd_actionRow
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function FindByid_action(ByVal id_action As Integer) As crmd_actionRow
            Return CType(Me.Rows.Find(New Object() {id_action}), crmd_actionRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_actionDataTable = CType(MyBase.Clone, crmd_actionDataTable)
            cln.InitVars()
            Return cln
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_actionDataTable()
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub InitVars()
            Me.columnid_action = MyBase.Columns("id_action")
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_messocietes = MyBase.Columns("filtre_messocietes")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnfiltre_visible = MyBase.Columns("filtre_visible")
            Me.columnid_famille_action = MyBase.Columns("id_famille_action")
            Me.columnid_type_action = MyBase.Columns("id_type_action")
            Me.columnrecu = MyBase.Columns("recu")
            Me.columnrecu_2 = MyBase.Columns("recu_2")
            Me.columnobjet = MyBase.Columns("objet")
            Me.columnid_etat_action = MyBase.Columns("id_etat_action")
            Me.columnid_priorite = MyBase.Columns("id_priorite")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnlib_type_action = MyBase.Columns("lib_type_action")
            Me.columncategorie = MyBase.Columns("categorie")
            Me.columnsous_categorie = MyBase.Columns("sous_categorie")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columndate_action = MyBase.Columns("date_action")
            Me.columndate_debut_encours = MyBase.Columns("date_debut_encours")
            Me.columndate_echeance = MyBase.Columns("date_echeance")
            Me.columndate_cloture = MyBase.Columns("date_cloture")
            Me.columnid_user_creation = MyBase.Columns("id_user_creation")
            Me.columnid_user_action = MyBase.Columns("id_user_action")
            Me.columnid_user_cloture = MyBase.Columns("id_user_cloture")
            Me.columnlib_user_creation = MyBase.Columns("lib_user_creation")
            Me.columnlib_user_action = MyBase.Columns("lib_user_action")
            Me.columnlib_user_cloture = MyBase.Columns("lib_user_cloture")
            Me.columnid_commercial = MyBase.Columns("id_commercial")
            Me.columnid_commercial_2 = MyBase.Columns("id_commercial_2")
            Me.columnid_commercial_3 = MyBase.Columns("id_commercial_3")
            Me.columnid_suivi_affaire = MyBase.Columns("id_suivi_affaire")
            Me.columnretard = MyBase.Columns("retard")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnobjet_opport = MyBase.Columns("objet_opport")
            Me.columnfiltre_societeequipe = MyBase.Columns("filtre_societeequipe")
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private Sub InitClass()
            Me.columnid_action = New Global.System.Data.DataColumn("id_action", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_action)
            Me.columnfiltre_equipe = New Global.System.Data.DataColumn("filtre_equipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_equipe)
            Me.columnfiltre_messocietes = New Global.System.Data.DataColumn("filtre_messocietes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_messocietes)
            Me.columnfiltre_mes = New Global.System.Data.DataColumn("filtre_mes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_mes)
            Me.columnfiltre_visible = New Global.System.Data.DataColumn("filtre_visible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_visible)
            Me.columnid_famille_action = New Global.System.Data.DataColumn("id_famille_action", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_famille_action)
            Me.columnid_type_action = New Global.System.Data.DataColumn("id_type_action", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_action)
            Me.columnrecu = New Global.System.Data.DataColumn("recu", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecu)
            Me.columnrecu_2 = New Global.System.Data.DataColumn("recu_2", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecu_2)
            Me.columnobjet = New Global.System.Data.DataColumn("objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet)
            Me.columnid_etat_action = New Global.System.Data.DataColumn("id_etat_action", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etat_action)
            Me.columnid_priorite = New Global.System.Data.DataColumn("id_priorite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_priorite)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnlib_type_action = New Global.System.Data.DataColumn("lib_type_action", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_action)
            Me.columncategorie = New Global.System.Data.DataColumn("categorie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncategorie)
            Me.columnsous_categorie = New Global.System.Data.DataColumn("sous_categorie", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsous_categorie)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columndate_action = New Global.System.Data.DataColumn("date_action", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_action)
            Me.columndate_debut_encours = New Global.System.Data.DataColumn("date_debut_encours", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_debut_encours)
            Me.columndate_echeance = New Global.System.Data.DataColumn("date_echeance", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_echeance)
            Me.columndate_cloture = New Global.System.Data.DataColumn("date_cloture", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_cloture)
            Me.columnid_user_creation = New Global.System.Data.DataColumn("id_user_creation", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_creation)
            Me.columnid_user_action = New Global.System.Data.DataColumn("id_user_action", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_action)
            Me.columnid_user_cloture = New Global.System.Data.DataColumn("id_user_cloture", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_cloture)
            Me.columnlib_user_creation = New Global.System.Data.DataColumn("lib_user_creation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_user_creation)
            Me.columnlib_user_action = New Global.System.Data.DataColumn("lib_user_action", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_user_action)
            Me.columnlib_user_cloture = New Global.System.Data.DataColumn("lib_user_cloture", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_user_cloture)
            Me.columnid_commercial = New Global.System.Data.DataColumn("id_commercial", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial)
            Me.columnid_commercial_2 = New Global.System.Data.DataColumn("id_commercial_2", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_2)
            Me.columnid_commercial_3 = New Global.System.Data.DataColumn("id_commercial_3", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commercial_3)
            Me.columnid_suivi_affaire = New Global.System.Data.DataColumn("id_suivi_affaire", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_suivi_affaire)
            Me.columnretard = New Global.System.Data.DataColumn("retard", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnretard)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnobjet_opport = New Global.System.Data.DataColumn("objet_opport", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet_opport)
            Me.columnfiltre_societeequipe = New Global.System.Data.DataColumn("filtre_societeequipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_societeequipe)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsAction1Key1", New Global.System.Data.DataColumn() {Me.columnid_action}, True))
            Me.columnid_action.AllowDBNull = False
            Me.columnid_action.Unique = True
            Me.columnfiltre_equipe.DefaultValue = CType(False, Boolean)
            Me.columnfiltre_messocietes.DefaultValue = CType(False, Boolean)
            Me.columnfiltre_mes.DefaultValue = CType(False, Boolean)
            Me.columnfiltre_visible.DefaultValue = CType(False, Boolean)
            Me.columnid_famille_action.AllowDBNull = False
            Me.columnid_type_action.AllowDBNull = False
            Me.columnrecu.AllowDBNull = False
            Me.columnrecu_2.DefaultValue = CType(False, Boolean)
            Me.columnid_etat_action.AllowDBNull = False
            Me.columnid_priorite.AllowDBNull = False
            Me.columnid_commercial.DefaultValue = CType(0, Integer)
            Me.columnid_commercial_2.DefaultValue = CType(0, Integer)
            Me.columnid_commercial_3.DefaultValue = CType(0, Integer)
            Me.columnid_suivi_affaire.DefaultValue = CType(0, Integer)
            Me.columnannule.AllowDBNull = False
            Me.columnfiltre_societeequipe.DefaultValue = CType(False, Boolean)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Newcrmd_actionRow() As crmd_actionRow
            Return CType(Me.NewRow, crmd_actionRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_actionRow(builder)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_actionRow)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmd_actionRowChanged(Me, New crmd_actionRowChangeEvent(CType(e.Row, crmd_actionRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmd_actionRowChanging(Me, New crmd_actionRowChangeEvent(CType(e.Row, crmd_actionRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmd_actionRowDeleted(Me, New crmd_actionRowChangeEvent(CType(e.Row, crmd_actionRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmd_actionRowDeleting(Me, New crmd_actionRowChangeEvent(CType(e.Row, crmd_actionRow), e.Action))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Removecrmd_actionRow(ByVal row As crmd_actionRow)
            Me.Rows.Remove(row)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsAction1 = New dsAction1()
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
            attribute2.FixedValue = "crmd_actionDataTable"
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
                        schema = CType(schemas.Current, Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_actionRow
        Inherits Global.System.Data.DataRow

        Private tablecrmd_action As crmd_actionDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_action = CType(Me.Table, crmd_actionDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_action() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_actionColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_equipe() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.filtre_equipeColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_equipe' dans la table 'crmd_action' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.filtre_equipeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_messocietes() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.filtre_messocietesColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_messocietes' dans la table 'crmd_action' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.filtre_messocietesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_mes() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.filtre_mesColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_mes' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.filtre_mesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_visible() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.filtre_visibleColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_visible' dans la table 'crmd_action' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.filtre_visibleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_famille_action() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_famille_actionColumn), Byte)
            End Get
            Set(ByVal value As Byte)
                Me(Me.tablecrmd_action.id_famille_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_type_action() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_type_actionColumn), Integer)
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_type_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property recu() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_action.recuColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.recuColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property recu_2() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.recu_2Column), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'recu_2' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.recu_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property objet() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.objetColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'objet' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.objetColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_etat_action() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_etat_actionColumn), Byte)
            End Get
            Set(ByVal value As Byte)
                Me(Me.tablecrmd_action.id_etat_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_priorite() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_prioriteColumn), Byte)
            End Get
            Set(ByVal value As Byte)
                Me(Me.tablecrmd_action.id_prioriteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_societe() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_societeColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_societe' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_societeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_societe() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.lib_societeColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.lib_societeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_etablissement() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_etablissementColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_etablissement' dans la table 'crmd_action' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_etablissementColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_groupe() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_groupeColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_groupeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_opport() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_opportColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_opport' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_opportColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_contact() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_contactColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_contact' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_contactColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_type_action() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.lib_type_actionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_action' dans la table 'crmd_action' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.lib_type_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property categorie() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.categorieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'categorie' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.categorieColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property sous_categorie() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.sous_categorieColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'sous_categorie' dans la table 'crmd_action' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.sous_categorieColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_creation() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.date_creationColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_creation' dans la table 'crmd_action' est DBNull" & _
                            ".", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_action.date_creationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_action() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.date_actionColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_action' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_action.date_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_debut_encours() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.date_debut_encoursColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_debut_encours' dans la table 'crmd_action' est DB" & _
                            "Null.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_action.date_debut_encoursColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_echeance() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.date_echeanceColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_echeance' dans la table 'crmd_action' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_action.date_echeanceColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property date_cloture() As Date
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.date_clotureColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_cloture' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tablecrmd_action.date_clotureColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_user_creation() As Short
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_user_creationColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_creation' dans la table 'crmd_action' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tablecrmd_action.id_user_creationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_user_action() As Short
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_user_actionColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_action' dans la table 'crmd_action' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tablecrmd_action.id_user_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_user_cloture() As Short
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_user_clotureColumn), Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_cloture' dans la table 'crmd_action' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Short)
                Me(Me.tablecrmd_action.id_user_clotureColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_user_creation() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.lib_user_creationColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_user_creation' dans la table 'crmd_action' est DBN" & _
                            "ull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.lib_user_creationColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_user_action() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.lib_user_actionColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_user_action' dans la table 'crmd_action' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.lib_user_actionColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property lib_user_cloture() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.lib_user_clotureColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_user_cloture' dans la table 'crmd_action' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.lib_user_clotureColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_commercialColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial' dans la table 'crmd_action' est DBNull." & _
                            "", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_commercialColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial_2() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_commercial_2Column), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_2' dans la table 'crmd_action' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_commercial_2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_commercial_3() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_commercial_3Column), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_commercial_3' dans la table 'crmd_action' est DBNul" & _
                            "l.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_commercial_3Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property id_suivi_affaire() As Integer
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.id_suivi_affaireColumn), Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_suivi_affaire' dans la table 'crmd_action' est DBNu" & _
                            "ll.", e)
                End Try
            End Get
            Set(ByVal value As Integer)
                Me(Me.tablecrmd_action.id_suivi_affaireColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property retard() As Byte
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.retardColumn), Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'retard' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Byte)
                Me(Me.tablecrmd_action.retardColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_action.annuleColumn), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.annuleColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property objet_opport() As String
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.objet_opportColumn), String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'objet_opport' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set(ByVal value As String)
                Me(Me.tablecrmd_action.objet_opportColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property filtre_societeequipe() As Boolean
            Get
                Try
                    Return CType(Me(Me.tablecrmd_action.filtre_societeequipeColumn), Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'filtre_societeequipe' dans la table 'crmd_action' est D" & _
                            "BNull.", e)
                End Try
            End Get
            Set(ByVal value As Boolean)
                Me(Me.tablecrmd_action.filtre_societeequipeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_equipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.filtre_equipeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_equipeNull()
            Me(Me.tablecrmd_action.filtre_equipeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_messocietesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.filtre_messocietesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_messocietesNull()
            Me(Me.tablecrmd_action.filtre_messocietesColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_mesNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.filtre_mesColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_mesNull()
            Me(Me.tablecrmd_action.filtre_mesColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_visibleNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.filtre_visibleColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_visibleNull()
            Me(Me.tablecrmd_action.filtre_visibleColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isrecu_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.recu_2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setrecu_2Null()
            Me(Me.tablecrmd_action.recu_2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsobjetNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.objetColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetobjetNull()
            Me(Me.tablecrmd_action.objetColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_societeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_societeNull()
            Me(Me.tablecrmd_action.id_societeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.lib_societeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_societeNull()
            Me(Me.tablecrmd_action.lib_societeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_etablissementNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_etablissementColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_etablissementNull()
            Me(Me.tablecrmd_action.id_etablissementColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_groupeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_groupeNull()
            Me(Me.tablecrmd_action.id_groupeColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_opportColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_opportNull()
            Me(Me.tablecrmd_action.id_opportColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_contactNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_contactColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_contactNull()
            Me(Me.tablecrmd_action.id_contactColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_type_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.lib_type_actionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_type_actionNull()
            Me(Me.tablecrmd_action.lib_type_actionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IscategorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.categorieColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetcategorieNull()
            Me(Me.tablecrmd_action.categorieColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Issous_categorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.sous_categorieColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setsous_categorieNull()
            Me(Me.tablecrmd_action.sous_categorieColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_creationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_creationNull()
            Me(Me.tablecrmd_action.date_creationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_actionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_actionNull()
            Me(Me.tablecrmd_action.date_actionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_debut_encoursNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_debut_encoursColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_debut_encoursNull()
            Me(Me.tablecrmd_action.date_debut_encoursColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_echeanceNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_echeanceColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_echeanceNull()
            Me(Me.tablecrmd_action.date_echeanceColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isdate_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_clotureColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setdate_clotureNull()
            Me(Me.tablecrmd_action.date_clotureColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_user_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_creationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_user_creationNull()
            Me(Me.tablecrmd_action.id_user_creationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_user_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_actionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_user_actionNull()
            Me(Me.tablecrmd_action.id_user_actionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_user_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_clotureColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_user_clotureNull()
            Me(Me.tablecrmd_action.id_user_clotureColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_user_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.lib_user_creationColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_user_creationNull()
            Me(Me.tablecrmd_action.lib_user_creationColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_user_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.lib_user_actionColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_user_actionNull()
            Me(Me.tablecrmd_action.lib_user_actionColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Islib_user_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.lib_user_clotureColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setlib_user_clotureNull()
            Me(Me.tablecrmd_action.lib_user_clotureColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercialNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_commercialColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercialNull()
            Me(Me.tablecrmd_action.id_commercialColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercial_2Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_commercial_2Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercial_2Null()
            Me(Me.tablecrmd_action.id_commercial_2Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_commercial_3Null() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_commercial_3Column)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_commercial_3Null()
            Me(Me.tablecrmd_action.id_commercial_3Column) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isid_suivi_affaireNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_suivi_affaireColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setid_suivi_affaireNull()
            Me(Me.tablecrmd_action.id_suivi_affaireColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function IsretardNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.retardColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub SetretardNull()
            Me(Me.tablecrmd_action.retardColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isobjet_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.objet_opportColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setobjet_opportNull()
            Me(Me.tablecrmd_action.objet_opportColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Function Isfiltre_societeequipeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.filtre_societeequipeColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub Setfiltre_societeequipeNull()
            Me(Me.tablecrmd_action.filtre_societeequipeColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")> _
    Public Class crmd_actionRowChangeEvent
        Inherits Global.System.EventArgs

        Private eventRow As crmd_actionRow

        Private eventAction As Global.System.Data.DataRowAction

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New(ByVal row As crmd_actionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Row() As crmd_actionRow
            Get
                Return Me.eventRow
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public ReadOnly Property Action() As Global.System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
