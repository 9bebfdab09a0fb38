'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsDocHeader0"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Public Class dsDocHeader0
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the one typed table in the set. InitVars refreshes it from Tables by the
    ''' name "crmd_doc_header", so it becomes Nothing if that table is removed or absent after
    ''' deserialization.
    ''' </summary>
    Private tablecrmd_doc_header As crmd_doc_headerDataTable
    
    ''' <summary>
    ''' Starts as IncludeSchema, and InitClass sets it to that value again. It lives in this field
    ''' rather than in the schema, so Clone copies it across explicitly.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        ' InitClass runs between BeginInit and EndInit, so the table and its columns are built
        ' while the set is initializing. The handlers are attached afterwards, so only later
        ' changes to the Tables or Relations collections reach SchemaChanged.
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
        ' The base call passes false, so no schema is built here. This constructor rebuilds the
        ' schema itself, either from the binary payload or from the "XmlSchema" string stored in
        ' info.
        MyBase.New(info, context, false)
        ' In the binary branch the base constructor has already restored the tables and rows.
        ' InitVars(false) only rebinds the field; it skips the table's InitVars because the
        ' table's own deserialization constructor has already bound its columns.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' The schema travels as an XML string under the key "XmlSchema"; both the IncludeSchema
        ' and ExcludeSchema branches parse it from this value.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' IncludeSchema path: the schema is read into a plain scratch DataSet first. Its table is
        ' then rewrapped as the typed class, so rows created later are crmd_doc_headerRow
        ' instances rather than plain DataRows.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the stored schema has no table named "crmd_doc_header", none is added, and the
            ' crmd_doc_header property then returns Nothing.
            If (Not (ds.Tables("crmd_doc_header")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_doc_headerDataTable(ds.Tables("crmd_doc_header")))
            End If
            ' Set-level settings are copied from the scratch set before the merge, so the merged
            ' schema lands under the same name, namespace, locale and case rules.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings the columns and constraints of the scratch
            ' table into the empty typed table of the same name. InitVars then binds the column
            ' fields to those merged columns.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema is in place in both branches, because
        ' GetSerializationData fills existing tables.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Typed access to the table. It may be Nothing after a removal or a deserialization whose
    ''' schema lacked the table, so callers that rebuild the set should check for that.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_doc_header() As crmd_doc_headerDataTable
        Get
            Return Me.tablecrmd_doc_header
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
    
    ''' <summary>
    ''' Shadows the base Tables only to hide it from designer serialization; it returns the same
    ''' collection.
    ''' </summary>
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
    
    ''' <summary>
    ''' Runs InitClass inside BeginInit/EndInit, so the typed table and its columns are built the
    ''' same way as in the public constructor.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsDocHeader0 = CType(MyBase.Clone,dsDocHeader0)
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
            If (Not (ds.Tables("crmd_doc_header")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_doc_headerDataTable(ds.Tables("crmd_doc_header")))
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
        ' The schema is written to a memory stream and read back as an XmlSchema object. Position
        ' must return to 0 first, or the reader would start at the end of the stream and find
        ' nothing to parse.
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
        ' CType of a missing table yields Nothing, not an exception, so after a removal the field
        ' simply becomes Nothing and the nested InitVars call is skipped.
        Me.tablecrmd_doc_header = CType(MyBase.Tables("crmd_doc_header"),crmd_doc_headerDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmd_doc_header) Is Nothing) Then
                Me.tablecrmd_doc_header.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Sets the set's name, prefix, namespace and constraint enforcement, then creates the one
        ' typed table. EnforceConstraints True means the unique key on id_doc is checked whenever
        ' rows are added or changed.
        Me.DataSetName = "dsDocHeader0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsDocHeader0.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_doc_header = New crmd_doc_headerDataTable()
        MyBase.Tables.Add(Me.tablecrmd_doc_header)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_doc_header() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: after a table leaves the collection, InitVars sets the cached
        ' field to Nothing so it no longer points at a detached table.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsDocHeader0 = New dsDocHeader0()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of crmd_doc_headerDataTable.
    ''' </summary>
    Public Delegate Sub crmd_doc_headerRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_doc_headerRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_doc_headerDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Each column field caches a DataColumn. InitClass creates them; InitVars re-finds them by
        ''' column name after cloning or deserialization, when the columns are new objects.
        ''' </summary>
        Private columnid_doc As Global.System.Data.DataColumn
        
        Private columnid_memo As Global.System.Data.DataColumn
        
        Private columnid_env As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        Private columnid_cle_table As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnextension_doc As Global.System.Data.DataColumn
        
        Private columnnom_fichier As Global.System.Data.DataColumn
        
        Private columntaille_ori As Global.System.Data.DataColumn
        
        Private columndate_creation As Global.System.Data.DataColumn
        
        Private columnid_user_creation As Global.System.Data.DataColumn
        
        Private columndate_consultation As Global.System.Data.DataColumn
        
        Private columnbody_epure As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmd_doc_header"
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
            ' The base constructor restores columns and rows from info; InitVars then binds the
            ' column fields to those restored columns.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_memoColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_memo
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_envColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_env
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
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property extension_docColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnextension_doc
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_fichierColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_fichier
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property taille_oriColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columntaille_ori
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
        Public ReadOnly Property date_consultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columndate_consultation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property body_epureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnbody_epure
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_doc_headerRow
            Get
                Return CType(Me.Rows(index),crmd_doc_headerRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed counterparts of the base row events, raised by the OnRow overrides below after the
        ''' base handlers have run.
        ''' </summary>
        Public Event crmd_doc_headerRowChanging As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowChanged As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowDeleting As crmd_doc_headerRowChangeEventHandler
        
        Public Event crmd_doc_headerRowDeleted As crmd_doc_headerRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_doc_headerRow(ByVal row As crmd_doc_headerRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_doc_headerRow(ByVal id_doc As Integer, ByVal id_memo As Integer, ByVal id_env As Byte, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal annule As Boolean, ByVal extension_doc As String, ByVal nom_fichier As String, ByVal taille_ori As Integer, ByVal date_creation As Date, ByVal id_user_creation As Short, ByVal date_consultation As Date, ByVal body_epure As Boolean) As crmd_doc_headerRow
            Dim rowcrmd_doc_headerRow As crmd_doc_headerRow = CType(Me.NewRow,crmd_doc_headerRow)
            Dim columnValuesArray() As Object = New Object() {id_doc, id_memo, id_env, id_table, id_cle_table, annule, extension_doc, nom_fichier, taille_ori, date_creation, id_user_creation, date_consultation, body_epure}
            rowcrmd_doc_headerRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_doc_headerRow)
            Return rowcrmd_doc_headerRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_doc(ByVal id_doc As Integer) As crmd_doc_headerRow
            ' Works because Constraint1 makes id_doc the primary key. It returns Nothing when no
            ' row has that id_doc.
            Return CType(Me.Rows.Find(New Object() {id_doc}),crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies columns without rows, building the copy through
            ' CreateInstance. InitVars rebinds the copy's column fields to the copy's own columns.
            Dim cln As crmd_doc_headerDataTable = CType(MyBase.Clone,crmd_doc_headerDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Used by the base class whenever it needs a fresh instance, for example in Clone, so
            ' copies stay typed.
            Return New crmd_doc_headerDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Lookups by name return Nothing for a column missing from the current schema, leaving
            ' the matching field and typed property Nothing.
            Me.columnid_doc = MyBase.Columns("id_doc")
            Me.columnid_memo = MyBase.Columns("id_memo")
            Me.columnid_env = MyBase.Columns("id_env")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnextension_doc = MyBase.Columns("extension_doc")
            Me.columnnom_fichier = MyBase.Columns("nom_fichier")
            Me.columntaille_ori = MyBase.Columns("taille_ori")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columnid_user_creation = MyBase.Columns("id_user_creation")
            Me.columndate_consultation = MyBase.Columns("date_consultation")
            Me.columnbody_epure = MyBase.Columns("body_epure")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Columns are added in the order that Addcrmd_doc_headerRow's value array and
            ' ItemArray rely on. Reordering them here would shift every positional value.
            Me.columnid_doc = New Global.System.Data.DataColumn("id_doc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_doc)
            Me.columnid_memo = New Global.System.Data.DataColumn("id_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_memo)
            Me.columnid_env = New Global.System.Data.DataColumn("id_env", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_env)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnextension_doc = New Global.System.Data.DataColumn("extension_doc", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnextension_doc)
            Me.columnnom_fichier = New Global.System.Data.DataColumn("nom_fichier", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_fichier)
            Me.columntaille_ori = New Global.System.Data.DataColumn("taille_ori", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntaille_ori)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columnid_user_creation = New Global.System.Data.DataColumn("id_user_creation", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_creation)
            Me.columndate_consultation = New Global.System.Data.DataColumn("date_consultation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_consultation)
            Me.columnbody_epure = New Global.System.Data.DataColumn("body_epure", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbody_epure)
            ' The final True marks this unique constraint as the primary key, which FindByid_doc
            ' requires.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_doc}, true))
            ' Every column except date_creation, id_user_creation and date_consultation rejects
            ' DBNull. Only those three have the Is…Null/Set…Null helpers and the
            ' StrongTypingException getters.
            Me.columnid_doc.AllowDBNull = false
            Me.columnid_doc.Unique = true
            Me.columnid_memo.AllowDBNull = false
            Me.columnid_env.AllowDBNull = false
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnannule.AllowDBNull = false
            Me.columnextension_doc.AllowDBNull = false
            ' Setting a longer string fails with an ArgumentException. For example, a 51-character
            ' extension_doc is rejected, and so is a nom_fichier longer than 250 characters.
            Me.columnextension_doc.MaxLength = 50
            Me.columnnom_fichier.AllowDBNull = false
            Me.columnnom_fichier.MaxLength = 250
            Me.columntaille_ori.AllowDBNull = false
            Me.columnbody_epure.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_doc_headerRow() As crmd_doc_headerRow
            ' Returns a detached row whose columns hold DBNull, since none has a default. It must
            ' be filled, then passed to Addcrmd_doc_headerRow, before it belongs to the table.
            Return CType(Me.NewRow,crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' Called by NewRow, so every row this table creates is a crmd_doc_headerRow.
            Return New crmd_doc_headerRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_doc_headerRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base event fires first, then the typed one. The hidden event field is checked so
            ' no typed argument object is built when nobody listens.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_doc_headerRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowChanged(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Same pattern before a change is applied; a handler that throws here stops the
            ' change.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_doc_headerRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowChanging(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised after deletion; the row is in Deleted state, so reading its current values
            ' through the typed properties fails.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_doc_headerRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowDeleted(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion while the row's values can still be read.
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_doc_headerRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_doc_headerRowDeleting(Me, New crmd_doc_headerRowChangeEvent(CType(e.Row,crmd_doc_headerRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_doc_headerRow(ByVal row As crmd_doc_headerRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsDocHeader0 = New dsDocHeader0()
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
            attribute2.FixedValue = "crmd_doc_headerDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance","CA1811:AvoidUncalledPrivateCode")> _
        Public Sub IdentifyColumns()
            With Me
                .id_docColumn.ExtendedProperties.Add("id_column", 0)
                .id_envColumn.ExtendedProperties.Add("id_column", 0)
                .annuleColumn.ExtendedProperties.Add("id_column", 200)
                .id_memoColumn.ExtendedProperties.Add("id_column", 1)
                .id_tableColumn.ExtendedProperties.Add("id_column", 2)
                .id_cle_tableColumn.ExtendedProperties.Add("id_column", 3)
                .extension_docColumn.ExtendedProperties.Add("id_column", 4)
                .nom_fichierColumn.ExtendedProperties.Add("id_column", 5)
                .taille_oriColumn.ExtendedProperties.Add("id_column", 6)
                .date_creationColumn.ExtendedProperties.Add("id_column", 7)
                .id_user_creationColumn.ExtendedProperties.Add("id_column", 8)
                .date_consultationColumn.ExtendedProperties.Add("id_column", 0)
                .body_epureColumn.ExtendedProperties.Add("id_column", 0)
            End With
        End Sub
        
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance","CA1811:AvoidUncalledPrivateCode")> _
        Public Function InitNewRow() As crmd_doc_headerRow
            ' Returns a detached row with every non-nullable column filled. date_creation and
            ' date_consultation stay DBNull. id_doc is 0, so adding two such rows without changing
            ' it breaks the unique key.
            Dim newRow As crmd_doc_headerRow = CType(Me.NewRow, crmd_doc_headerRow)
            With newRow
                .id_doc = 0
                .id_env = 0
                .annule = False
                .id_memo = 0
                .id_table = 0
                .id_cle_table = 0
                .extension_doc = ""
                .nom_fichier = ""
                .taille_ori = 0
                .id_user_creation = 0
                .body_epure = False
            End With
            Return newRow
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_doc_headerRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Typed table captured when the row is built, so each property reads its column through
        ''' the table's cached DataColumn fields.
        ''' </summary>
        Private tablecrmd_doc_header As crmd_doc_headerDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the builder, so the cast yields the owning typed table.
            Me.tablecrmd_doc_header = CType(Me.Table,crmd_doc_headerDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_doc() As Integer
            Get
                ' Casting DBNull to Integer throws InvalidCastException. A new row from NewRow has
                ' DBNull here until id_doc is set, so set this column before reading it.
                Return CType(Me(Me.tablecrmd_doc_header.id_docColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_memo() As Integer
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_memoColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_memoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_env() As Byte
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_envColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_envColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_tableColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                Return CType(Me(Me.tablecrmd_doc_header.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_cle_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_doc_header.annuleColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property extension_doc() As String
            Get
                ' The column rejects DBNull, so after a value is set this returns a string. Before
                ' that, the cast fails on a fresh row as for the other non-nullable columns.
                Return CType(Me(Me.tablecrmd_doc_header.extension_docColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.extension_docColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nom_fichier() As String
            Get
                Return CType(Me(Me.tablecrmd_doc_header.nom_fichierColumn),String)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.nom_fichierColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property taille_ori() As Integer
            Get
                Return CType(Me(Me.tablecrmd_doc_header.taille_oriColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.taille_oriColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_creation() As Date
            Get
                ' date_creation allows DBNull. A null value makes the cast throw, and that is
                ' rethrown as StrongTypingException naming the column; check Isdate_creationNull
                ' first to avoid it.
                Try 
                    Return CType(Me(Me.tablecrmd_doc_header.date_creationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_creation' dans la table 'crmd_doc_header' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_doc_header.date_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_user_creation() As Short
            Get
                Try 
                    ' id_user_creation allows DBNull; the cast failure becomes a
                    ' StrongTypingException. Short limits values to -32768 to 32767.
                    Return CType(Me(Me.tablecrmd_doc_header.id_user_creationColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_user_creation' dans la table 'crmd_doc_header' est DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_doc_header.id_user_creationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_consultation() As Date
            Get
                ' date_consultation allows DBNull, and InitNewRow leaves it so; read it only after
                ' Isdate_consultationNull returns False.
                Try 
                    Return CType(Me(Me.tablecrmd_doc_header.date_consultationColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'date_consultation' dans la table 'crmd_doc_header' est D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_doc_header.date_consultationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property body_epure() As Boolean
            Get
                Return CType(Me(Me.tablecrmd_doc_header.body_epureColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmd_doc_header.body_epureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_creationNull() As Boolean
            ' IsNull compares the current value with DBNull; it is the safe test before calling
            ' the date_creation getter.
            Return Me.IsNull(Me.tablecrmd_doc_header.date_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_creationNull()
            ' Stores DBNull, which this column accepts; the same assignment on a non-nullable
            ' column would be rejected.
            Me(Me.tablecrmd_doc_header.date_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_user_creationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_doc_header.id_user_creationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_user_creationNull()
            Me(Me.tablecrmd_doc_header.id_user_creationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isdate_consultationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_doc_header.date_consultationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setdate_consultationNull()
            Me(Me.tablecrmd_doc_header.date_consultationColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_doc_headerRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' Row and action are fixed at construction; handlers read them through the read-only
        ''' properties.
        ''' </summary>
        Private eventRow As crmd_doc_headerRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_doc_headerRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_doc_headerRow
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
