'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsAction0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsAction0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmd_action As crmd_actionDataTable
    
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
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
    Public ReadOnly Property crmd_action() As crmd_actionDataTable
        Get
            Return Me.tablecrmd_action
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
        Dim cln As dsAction0 = CType(MyBase.Clone,dsAction0)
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
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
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
        Me.tablecrmd_action = CType(MyBase.Tables("crmd_action"),crmd_actionDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_action) Is Nothing) Then
                Me.tablecrmd_action.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsAction0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsAction0.xsd"
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_action = New crmd_actionDataTable
        MyBase.Tables.Add(Me.tablecrmd_action)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_action() As Boolean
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
        Dim ds As dsAction0 = New dsAction0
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
    
    Public Delegate Sub crmd_actionRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_actionRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_actionDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_action As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnid_famille_action As Global.System.Data.DataColumn
        
        Private columnid_type_action As Global.System.Data.DataColumn
        
        Private columnid_etat_action As Global.System.Data.DataColumn
        
        Private columnrecu As Global.System.Data.DataColumn
        
        Private columnid_priorite As Global.System.Data.DataColumn
        
        Private columnid_societe As Global.System.Data.DataColumn
        
        Private columnid_etablissement As Global.System.Data.DataColumn
        
        Private columnid_contact As Global.System.Data.DataColumn
        
        Private columnid_opport As Global.System.Data.DataColumn
        
        Private columnobjet As Global.System.Data.DataColumn
        
        Private columnmemo_objet As Global.System.Data.DataColumn
        
        Private columnmemo_compte_rendu As Global.System.Data.DataColumn
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_action"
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
        Public ReadOnly Property id_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_action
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
        Public ReadOnly Property id_famille_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_famille_action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_etat_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_etat_action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property recuColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrecu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_prioriteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_priorite
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe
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
        Public ReadOnly Property id_opportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_opport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property objetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnobjet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_objetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_objet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property memo_compte_renduColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmemo_compte_rendu
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncategorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property sous_categorieColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsous_categorie
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_debut_encoursColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_debut_encours
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_echeanceColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_echeance
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_cloture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_creationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_creation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_actionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_action
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_user_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user_cloture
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_actionRow
            Get
                Return CType(Me.Rows(index),crmd_actionRow)
            End Get
        End Property
        
        Public Event crmd_actionRowChanging As crmd_actionRowChangeEventHandler
        
        Public Event crmd_actionRowChanged As crmd_actionRowChangeEventHandler
        
        Public Event crmd_actionRowDeleting As crmd_actionRowChangeEventHandler
        
        Public Event crmd_actionRowDeleted As crmd_actionRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_actionRow(ByVal row As crmd_actionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_actionRow( _
                    ByVal id_action As Integer,  _
                    ByVal id_env As Byte,  _
                    ByVal annule As Boolean,  _
                    ByVal id_famille_action As Byte,  _
                    ByVal id_type_action As Integer,  _
                    ByVal id_etat_action As Byte,  _
                    ByVal recu As Boolean,  _
                    ByVal id_priorite As Byte,  _
                    ByVal id_societe As Integer,  _
                    ByVal id_etablissement As Integer,  _
                    ByVal id_contact As Integer,  _
                    ByVal id_opport As Integer,  _
                    ByVal objet As String,  _
                    ByVal memo_objet As String,  _
                    ByVal memo_compte_rendu As String,  _
                    ByVal categorie As String,  _
                    ByVal sous_categorie As String,  _
                    ByVal date_creation As Date,  _
                    ByVal date_action As Date,  _
                    ByVal date_debut_encours As Date,  _
                    ByVal date_echeance As Date,  _
                    ByVal date_cloture As Date,  _
                    ByVal id_user_creation As Short,  _
                    ByVal id_user_action As Short,  _
                    ByVal id_user_cloture As Short) As crmd_actionRow
            Dim rowcrmd_actionRow As crmd_actionRow = CType(Me.NewRow,crmd_actionRow)
            Dim columnValuesArray() As Object = New Object() {id_action, id_env, annule, id_famille_action, id_type_action, id_etat_action, recu, id_priorite, id_societe, id_etablissement, id_contact, id_opport, objet, memo_objet, memo_compte_rendu, categorie, sous_categorie, date_creation, date_action, date_debut_encours, date_echeance, date_cloture, id_user_creation, id_user_action, id_user_cloture}
            rowcrmd_actionRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_actionRow)
            Return rowcrmd_actionRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_action(ByVal id_action As Integer) As crmd_actionRow
            Return CType(Me.Rows.Find(New Object() {id_action}),crmd_actionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_actionDataTable = CType(MyBase.Clone,crmd_actionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_actionDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_action = MyBase.Columns("id_action")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnid_famille_action = MyBase.Columns("id_famille_action")
            Me.columnid_type_action = MyBase.Columns("id_type_action")
            Me.columnid_etat_action = MyBase.Columns("id_etat_action")
            Me.columnrecu = MyBase.Columns("recu")
            Me.columnid_priorite = MyBase.Columns("id_priorite")
            Me.columnid_societe = MyBase.Columns("id_societe")
            Me.columnid_etablissement = MyBase.Columns("id_etablissement")
            Me.columnid_contact = MyBase.Columns("id_contact")
            Me.columnid_opport = MyBase.Columns("id_opport")
            Me.columnobjet = MyBase.Columns("objet")
            Me.columnmemo_objet = MyBase.Columns("memo_objet")
            Me.columnmemo_compte_rendu = MyBase.Columns("memo_compte_rendu")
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
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_action = New Global.System.Data.DataColumn("id_action", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_action)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnid_famille_action = New Global.System.Data.DataColumn("id_famille_action", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_famille_action)
            Me.columnid_type_action = New Global.System.Data.DataColumn("id_type_action", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_action)
            Me.columnid_etat_action = New Global.System.Data.DataColumn("id_etat_action", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etat_action)
            Me.columnrecu = New Global.System.Data.DataColumn("recu", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrecu)
            Me.columnid_priorite = New Global.System.Data.DataColumn("id_priorite", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_priorite)
            Me.columnid_societe = New Global.System.Data.DataColumn("id_societe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe)
            Me.columnid_etablissement = New Global.System.Data.DataColumn("id_etablissement", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_etablissement)
            Me.columnid_contact = New Global.System.Data.DataColumn("id_contact", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_contact)
            Me.columnid_opport = New Global.System.Data.DataColumn("id_opport", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_opport)
            Me.columnobjet = New Global.System.Data.DataColumn("objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet)
            Me.columnmemo_objet = New Global.System.Data.DataColumn("memo_objet", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_objet)
            Me.columnmemo_compte_rendu = New Global.System.Data.DataColumn("memo_compte_rendu", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo_compte_rendu)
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
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_action}, true))
            Me.columnid_action.AllowDBNull = false
            Me.columnid_action.Unique = true
            Me.columnid_env.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnid_famille_action.AllowDBNull = false
            Me.columnid_type_action.AllowDBNull = false
            Me.columnid_etat_action.AllowDBNull = false
            Me.columnrecu.AllowDBNull = false
            Me.columnid_priorite.AllowDBNull = false
            Me.columnid_societe.AllowDBNull = false
            Me.columnid_etablissement.AllowDBNull = false
            Me.columnid_contact.AllowDBNull = false
            Me.columnobjet.AllowDBNull = false
            Me.columnobjet.MaxLength = 100
            Me.columnmemo_objet.MaxLength = 2147483647
            Me.columnmemo_compte_rendu.MaxLength = 2147483647
            Me.columncategorie.MaxLength = 50
            Me.columnsous_categorie.MaxLength = 50
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_actionRow() As crmd_actionRow
            Return CType(Me.NewRow,crmd_actionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_actionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_actionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_actionRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_actionRowChanged(Me, New crmd_actionRowChangeEvent(CType(e.Row,crmd_actionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_actionRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_actionRowChanging(Me, New crmd_actionRowChangeEvent(CType(e.Row,crmd_actionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_actionRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_actionRowDeleted(Me, New crmd_actionRowChangeEvent(CType(e.Row,crmd_actionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_actionRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_actionRowDeleting(Me, New crmd_actionRowChangeEvent(CType(e.Row,crmd_actionRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_actionRow(ByVal row As crmd_actionRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsAction0 = New dsAction0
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
            attribute2.FixedValue = "crmd_actionDataTable"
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
        
        Public Sub IdentifyColumns()
            With Me
                .Columns("id_action").ExtendedProperties.Add("id_column", 0)
                .Columns("id_env").ExtendedProperties.Add("id_column", 0)
                .Columns("annule").ExtendedProperties.Add("id_column", 200)
                .Columns("id_famille_action").ExtendedProperties.Add("id_column", 1)
                .Columns("id_type_action").ExtendedProperties.Add("id_column", 2)
                .Columns("id_etat_action").ExtendedProperties.Add("id_column", 4)
                .Columns("recu").ExtendedProperties.Add("id_column", 5)
                .Columns("id_priorite").ExtendedProperties.Add("id_column", 6)
                .Columns("id_societe").ExtendedProperties.Add("id_column", 7)
                .Columns("id_etablissement").ExtendedProperties.Add("id_column", 8)
                .Columns("id_contact").ExtendedProperties.Add("id_column", 9)
                .Columns("id_opport").ExtendedProperties.Add("id_column", 10)
                .Columns("objet").ExtendedProperties.Add("id_column", 11)
                .Columns("memo_objet").ExtendedProperties.Add("id_column", 12)
                .Columns("memo_compte_rendu").ExtendedProperties.Add("id_column", 13)
                .Columns("categorie").ExtendedProperties.Add("id_column", 14)
                .Columns("sous_categorie").ExtendedProperties.Add("id_column", 15)
                .Columns("date_creation").ExtendedProperties.Add("id_column", 16)
                .Columns("date_action").ExtendedProperties.Add("id_column", 17)
                .Columns("date_echeance").ExtendedProperties.Add("id_column", 18)
                .Columns("date_cloture").ExtendedProperties.Add("id_column", 19)
                .Columns("id_user_creation").ExtendedProperties.Add("id_column", 20)
                .Columns("id_user_action").ExtendedProperties.Add("id_column", 21)
                .Columns("id_user_cloture").ExtendedProperties.Add("id_column", 22)
                .Columns("date_debut_encours").ExtendedProperties.Add("id_column", 23)
            End With
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_actionRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmd_action As crmd_actionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmd_action = CType(Me.Table,crmd_actionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_action() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_actionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_action.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_action.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_action.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_famille_action() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_famille_actionColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_action.id_famille_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_action() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_type_actionColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_type_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etat_action() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_etat_actionColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_action.id_etat_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property recu() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_action.recuColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_action.recuColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_priorite() As Byte
            Get
                Return CType(Me(Me.tablecrmd_action.id_prioriteColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_action.id_prioriteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_societeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_etablissement() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_etablissementColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_etablissementColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_contact() As Integer
            Get
                Return CType(Me(Me.tablecrmd_action.id_contactColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_action.id_contactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_opport() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_opportColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_opport' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_opportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property objet() As String
            Get
                Return CType(Me(Me.tablecrmd_action.objetColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_action.objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_objet() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.memo_objetColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_objet' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.memo_objetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property memo_compte_rendu() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.memo_compte_renduColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'memo_compte_rendu' dans la table 'crmd_action' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.memo_compte_renduColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property categorie() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.categorieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'categorie' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.categorieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property sous_categorie() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.sous_categorieColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'sous_categorie' dans la table 'crmd_action' est DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.sous_categorieColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_creation() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.date_creationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_creation' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.date_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_action() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.date_actionColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_action' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.date_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_debut_encours() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.date_debut_encoursColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_debut_encours' dans la table 'crmd_action' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.date_debut_encoursColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_echeance() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.date_echeanceColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_echeance' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.date_echeanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_cloture() As Date
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.date_clotureColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_cloture' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.date_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_creation() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_user_creationColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_creation' dans la table 'crmd_action' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_action() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_user_actionColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_action' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_actionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_cloture() As Short
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_action.id_user_clotureColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_cloture' dans la table 'crmd_action' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_action.id_user_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_opportNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_opportColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_opportNull()
            Me(Me.tablecrmd_action.id_opportColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_objetNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.memo_objetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_objetNull()
            Me(Me.tablecrmd_action.memo_objetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Ismemo_compte_renduNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.memo_compte_renduColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setmemo_compte_renduNull()
            Me(Me.tablecrmd_action.memo_compte_renduColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IscategorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.categorieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetcategorieNull()
            Me(Me.tablecrmd_action.categorieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Issous_categorieNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.sous_categorieColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setsous_categorieNull()
            Me(Me.tablecrmd_action.sous_categorieColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_creationNull()
            Me(Me.tablecrmd_action.date_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_actionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_actionNull()
            Me(Me.tablecrmd_action.date_actionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_debut_encoursNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_debut_encoursColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_debut_encoursNull()
            Me(Me.tablecrmd_action.date_debut_encoursColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_echeanceNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_echeanceColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_echeanceNull()
            Me(Me.tablecrmd_action.date_echeanceColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.date_clotureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_clotureNull()
            Me(Me.tablecrmd_action.date_clotureColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_creationNull()
            Me(Me.tablecrmd_action.id_user_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_actionNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_actionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_actionNull()
            Me(Me.tablecrmd_action.id_user_actionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_clotureNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_action.id_user_clotureColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_clotureNull()
            Me(Me.tablecrmd_action.id_user_clotureColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_actionRowChangeEvent
        Inherits Global.System.EventArgs
        
        Private eventRow As crmd_actionRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_actionRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_actionRow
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
