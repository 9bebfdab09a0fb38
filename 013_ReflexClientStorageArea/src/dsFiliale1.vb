' Holds an in-memory table of rows keyed by an integer id_filiale, with ten columns, and gives
' typed access to it. The outer DataSet creates the crmd_filiale table and registers it. The
' nested table class defines the columns and the primary key, and it turns base row events into
' typed events. The row class reads and writes each column through column references cached by the
' table. Every path that builds or replaces the schema (construction, deserialization, XML
' reading, cloning, and table removal) must end in InitVars. Otherwise the cached table and column
' fields keep pointing at objects that are no longer in the collection.
Option Strict Off
Option Explicit On

''' <summary>
''' The schema provider attribute names the shared GetTypedDataSetSchema method, so XML
''' serialization asks that method for the type's schema instead of deriving it by reflection.
''' </summary>
<Global.System.Serializable(),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsFiliale1"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsFiliale1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Cached reference to the crmd_filiale table in Tables, used by the typed crmd_filiale
    ''' property. InitVars reassigns it. It is Nothing if the table is missing after
    ''' deserialization.
    ''' </summary>
    Private tablecrmd_filiale As crmd_filialeDataTable
    
    ''' <summary>
    ''' Kept in a field of this class rather than in the base, so Clone has to copy it by hand. It
    ''' starts as IncludeSchema, and InitClass sets the same value again.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit/EndInit wrap InitClass so that the table and its settings are applied as one
        ' initialization before any handler is attached.
        Me.BeginInit
        Me.InitClass
        ' The handlers are attached after InitClass, so adding the table during construction does
        ' not fire SchemaChanged. Only later removals do.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        ' The false argument tells the base not to build the schema from the serialization data.
        ' This constructor builds it itself in one of the two branches below.
        MyBase.New(info, context, false)
        ' For binary serialization the base has already restored the tables. Each typed table ran
        ' its own InitVars in its serialization constructor, so only the DataSet-level field is
        ' rebound here, through InitVars(false).
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' For XML-based serialization the schema travels as a string under the key "XmlSchema".
        ' The row data is read separately by GetSerializationData further down.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' With IncludeSchema, the schema is first read into a plain DataSet. The typed table is
        ' then created from it, and its columns arrive through Merge. This keeps the table's CLR
        ' type crmd_filialeDataTable rather than a plain DataTable.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            ' If the serialized schema has no crmd_filiale table, nothing is added, and InitVars
            ' later leaves the cached table field as Nothing.
            If (Not (ds.Tables("crmd_filiale")) Is Nothing) Then
                ' The typed copy constructor copies only table-level settings and creates no
                ' columns. The columns come from the Merge call below.
                MyBase.Tables.Add(New crmd_filialeDataTable(ds.Tables("crmd_filiale")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add lets Merge add the columns and constraints of the plain
            ' schema to the still-empty typed table. preserveChanges False means incoming values
            ' are not held back by existing changes.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Runs after Merge so the column fields bind to the columns that Merge has just added.
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is loaded only after the schema exists in either branch, so that the values
        ' have columns to land in.
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        ' Me.Relations and MyBase.Relations are the same collection, because the shadowing
        ' property simply returns the base one.
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmd_filiale() As crmd_filialeDataTable
        Get
            ' Can return Nothing when a deserialized or XML-read schema had no crmd_filiale table.
            ' Callers dereferencing it should allow for that.
            Return Me.tablecrmd_filiale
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
        ' The clone is cast back to this type. InitVars then points its cached fields at the
        ' clone's own table and columns rather than at this instance's.
        Dim cln As dsFiliale1 = CType(MyBase.Clone,dsFiliale1)
        cln.InitVars
        ' The serialization mode lives in a private field, so the clone gets it only through this
        ' explicit copy.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps designer code serialization from emitting the Tables collection,
        ' because InitClass already recreates the table.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' This is the reading side of XML serialization. With an embedded schema the flow mirrors
        ' the deserialization constructor, except that ReadXml loads schema and data in one pass.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the current tables. The removal fires SchemaChanged and InitVars, so
            ' the cached fields never point at a table that has been discarded.
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("crmd_filiale")) Is Nothing) Then
                MyBase.Tables.Add(New crmd_filialeDataTable(ds.Tables("crmd_filiale")))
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
            ' Without an embedded schema, the XML is read into the existing typed table. InitVars
            ' then rebinds the fields in case reading changed the columns.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' The schema is written to memory and parsed back as an XmlSchema object, because
        ' WriteXmlSchema produces text rather than a schema object.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound to 0 so the reader starts at the beginning. Left at the end of the
        ' written data, the reader would see no content.
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The parameterless form also rebinds the table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The lookup is by name. A missing table yields Nothing. A table with that name that is
        ' not of the typed class would make the cast throw InvalidCastException.
        Me.tablecrmd_filiale = CType(MyBase.Tables("crmd_filiale"),crmd_filialeDataTable)
        ' Passing False skips the table's own column rebinding. Only the binary deserialization
        ' path uses this, because there the table has already bound its columns.
        If (initTable = true) Then
            If (Not (Me.tablecrmd_filiale) Is Nothing) Then
                Me.tablecrmd_filiale.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Defines the fixed schema that every instance built through the public constructor or
        ' InitializeDerivedDataSet starts with.
        Me.DataSetName = "dsFiliale1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsFiliale1.xsd"
        ' Fixing the locale to en-US makes string comparison and sorting in the table independent
        ' of the culture of the machine running the code.
        Me.Locale = New Global.System.Globalization.CultureInfo("en-US")
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablecrmd_filiale = New crmd_filialeDataTable
        ' The table is added after the cached field is set, so the field and the collection agree
        ' from the start.
        MyBase.Tables.Add(Me.tablecrmd_filiale)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmd_filiale() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. Added tables are bound by the paths that add them, which
        ' call InitVars themselves. A removed crmd_filiale table makes the cached field go to
        ' Nothing here.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsFiliale1 = New dsFiliale1
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        Return type
    End Function
    
    ''' <summary>
    ''' Signature shared by the four typed row events of the table class.
    ''' </summary>
    Public Delegate Sub crmd_filialeRowChangeEventHandler(ByVal sender As Object, ByVal e As crmd_filialeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmd_filialeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column references set by InitClass for a new table, or looked up by name in InitVars
        ''' when the columns already exist. The row properties read and write through them.
        ''' </summary>
        Private columnid_filiale As Global.System.Data.DataColumn
        
        Private columnid_societe_mere As Global.System.Data.DataColumn
        
        Private columnid_societe_filiale As Global.System.Data.DataColumn
        
        Private columnid_groupe As Global.System.Data.DataColumn
        
        Private columnlib_societe As Global.System.Data.DataColumn
        
        Private columnlib_groupe As Global.System.Data.DataColumn
        
        Private columnpourcentage As Global.System.Data.DataColumn
        
        Private columnnb_societe_mere As Global.System.Data.DataColumn
        
        Private columnnb_societe_filiale As Global.System.Data.DataColumn
        
        Private columnid_relation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name must be "crmd_filiale", because the DataSet finds the table by this name in
            ' InitVars and in the deserialization paths.
            Me.TableName = "crmd_filiale"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' Settings are copied only where they differ from the parent DataSet. Matching values
            ' stay unset and keep following whatever DataSet the new table joins. Example: a table
            ' locale of fr-FR under a DataSet locale of en-US is copied, while an en-US table
            ' locale is left unset.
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
            ' The base restores the columns from the serialization data, and InitVars then binds
            ' the cached column fields to them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_filialeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_filiale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societe_mereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe_mere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_societe_filialeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_societe_filiale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_societeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_societe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_groupeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_groupe
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property pourcentageColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnpourcentage
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_societe_mereColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_societe_mere
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nb_societe_filialeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnb_societe_filiale
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_relation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows that are marked Deleted but not yet accepted, so
                ' this can be larger than the number of live rows.
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmd_filialeRow
            Get
                ' An index outside 0 to Count-1 raises the exception from the Rows collection. The
                ' cast always succeeds because NewRowFromBuilder creates every row as
                ' crmd_filialeRow.
                Return CType(Me.Rows(index),crmd_filialeRow)
            End Get
        End Property
        
        Public Event crmd_filialeRowChanging As crmd_filialeRowChangeEventHandler
        
        Public Event crmd_filialeRowChanged As crmd_filialeRowChangeEventHandler
        
        Public Event crmd_filialeRowDeleting As crmd_filialeRowChangeEventHandler
        
        Public Event crmd_filialeRowDeleted As crmd_filialeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_filialeRow(ByVal row As crmd_filialeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_filialeRow(ByVal id_filiale As Integer, ByVal id_societe_mere As Integer, ByVal id_societe_filiale As Integer, ByVal id_groupe As Integer, ByVal lib_societe As String, ByVal lib_groupe As String, ByVal pourcentage As Byte, ByVal nb_societe_mere As Integer, ByVal nb_societe_filiale As Integer, ByVal id_relation As Integer) As crmd_filialeRow
            ' NewRow goes through NewRowFromBuilder, so the cast to crmd_filialeRow holds. The row
            ' starts detached and gets id_relation's default value of 0.
            Dim rowcrmd_filialeRow As crmd_filialeRow = CType(Me.NewRow,crmd_filialeRow)
            ' The array order must match the column order in InitClass. Example: (7, 1, 2, 3, "A",
            ' "G", 50, 1, 1, 0) gives id_filiale 7, pourcentage 50 and id_relation 0. Because the
            ' array sets every column, id_relation's default value is overwritten.
            Dim columnValuesArray() As Object = New Object() {id_filiale, id_societe_mere, id_societe_filiale, id_groupe, lib_societe, lib_groupe, pourcentage, nb_societe_mere, nb_societe_filiale, id_relation}
            rowcrmd_filialeRow.ItemArray = columnValuesArray
            ' Adding a row whose id_filiale already exists raises ConstraintException while
            ' constraints are enforced, because id_filiale is unique.
            Me.Rows.Add(rowcrmd_filialeRow)
            Return rowcrmd_filialeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_filiale(ByVal id_filiale As Integer) As crmd_filialeRow
            ' Searches by the primary key that InitClass set on id_filiale. It returns Nothing
            ' when no row has that id.
            Return CType(Me.Rows.Find(New Object() {id_filiale}),crmd_filialeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Makes the table usable in For Each directly. The items are the table's rows, typed
            ' as crmd_filialeRow at runtime.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base clones through CreateInstance, so the result is typed. InitVars then binds
            ' the clone's column fields to its own columns.
            Dim cln As crmd_filialeDataTable = CType(MyBase.Clone,crmd_filialeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base uses this for Clone and similar copies, so the copies keep the typed table
            ' class.
            Return New crmd_filialeDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each lookup is by column name. A column that is absent leaves its field as Nothing,
            ' and the row property for it then fails when used.
            Me.columnid_filiale = MyBase.Columns("id_filiale")
            Me.columnid_societe_mere = MyBase.Columns("id_societe_mere")
            Me.columnid_societe_filiale = MyBase.Columns("id_societe_filiale")
            Me.columnid_groupe = MyBase.Columns("id_groupe")
            Me.columnlib_societe = MyBase.Columns("lib_societe")
            Me.columnlib_groupe = MyBase.Columns("lib_groupe")
            Me.columnpourcentage = MyBase.Columns("pourcentage")
            Me.columnnb_societe_mere = MyBase.Columns("nb_societe_mere")
            Me.columnnb_societe_filiale = MyBase.Columns("nb_societe_filiale")
            Me.columnid_relation = MyBase.Columns("id_relation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order in which the columns are added here sets the ItemArray order that
            ' Addcrmd_filialeRow depends on.
            Me.columnid_filiale = New Global.System.Data.DataColumn("id_filiale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_filiale)
            Me.columnid_societe_mere = New Global.System.Data.DataColumn("id_societe_mere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe_mere)
            Me.columnid_societe_filiale = New Global.System.Data.DataColumn("id_societe_filiale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_societe_filiale)
            Me.columnid_groupe = New Global.System.Data.DataColumn("id_groupe", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_groupe)
            Me.columnlib_societe = New Global.System.Data.DataColumn("lib_societe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_societe)
            Me.columnlib_groupe = New Global.System.Data.DataColumn("lib_groupe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_groupe)
            Me.columnpourcentage = New Global.System.Data.DataColumn("pourcentage", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpourcentage)
            Me.columnnb_societe_mere = New Global.System.Data.DataColumn("nb_societe_mere", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_societe_mere)
            Me.columnnb_societe_filiale = New Global.System.Data.DataColumn("nb_societe_filiale", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnb_societe_filiale)
            Me.columnid_relation = New Global.System.Data.DataColumn("id_relation", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_relation)
            ' The True argument makes this unique constraint the table's primary key, which
            ' Rows.Find in FindByid_filiale requires.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dsFiliale1Key1", New Global.System.Data.DataColumn() {Me.columnid_filiale}, true))
            Me.columnid_filiale.AllowDBNull = false
            Me.columnid_filiale.Unique = true
            ' id_societe_mere and id_societe_filiale must be set before a row is added. Their
            ' getters have no DBNull handling, so reading them on an unfilled detached row raises
            ' InvalidCastException rather than StrongTypingException.
            Me.columnid_societe_mere.AllowDBNull = false
            Me.columnid_societe_filiale.AllowDBNull = false
            ' With a default of 0, new rows hold 0 in id_relation instead of DBNull unless
            ' Setid_relationNull is called.
            Me.columnid_relation.DefaultValue = CType(0,Integer)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_filialeRow() As crmd_filialeRow
            ' Returns a detached row. It joins the table only through Addcrmd_filialeRow(row) or
            ' Rows.Add.
            Return CType(Me.NewRow,crmd_filialeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base calls this for every row it creates, which is what makes all rows of the
            ' table crmd_filialeRow instances.
            Return New crmd_filialeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' The base uses this type when it creates arrays of rows, so row arrays returned by
            ' the table can be cast to crmd_filialeRow arrays.
            Return GetType(crmd_filialeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base event is raised first, then the typed event only if a handler is attached.
            ' crmd_filialeRowChangedEvent is the hidden field behind the event.
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_filialeRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_filialeRowChanged(Me, New crmd_filialeRowChangeEvent(CType(e.Row,crmd_filialeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Changing fires before the change is applied, so a handler sees the row and action
            ' ahead of the commit.
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_filialeRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_filialeRowChanging(Me, New crmd_filialeRowChangeEvent(CType(e.Row,crmd_filialeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Deleted fires after the row is marked Deleted. Reading its current values in a
            ' handler then fails, because a deleted row has no current version.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_filialeRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_filialeRowDeleted(Me, New crmd_filialeRowChangeEvent(CType(e.Row,crmd_filialeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_filialeRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_filialeRowDeleting(Me, New crmd_filialeRowChangeEvent(CType(e.Row,crmd_filialeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_filialeRow(ByVal row As crmd_filialeRow)
            ' Rows.Remove drops the row at once, rather than marking it Deleted as Row.Delete
            ' does. A later update therefore sees no deletion to send.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsFiliale1 = New dsFiliale1
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is the XML schema object model's value for maxOccurs unbounded.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            ' MinOccurs 1 requires exactly one diffgram element, which carries the row data.
            ' MaxOccurs is left at its default.
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crmd_filialeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_filialeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' Cached typed table, so that each property can reach its column reference without a cast.
        ''' </summary>
        Private tablecrmd_filiale As crmd_filialeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The builder has already attached the row to its table, so Me.Table is valid here and
            ' the cast succeeds for any table that produces this row class.
            Me.tablecrmd_filiale = CType(Me.Table,crmd_filialeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_filiale() As Integer
            Get
                ' The getters for id_filiale, id_societe_mere and id_societe_filiale have no
                ' Try/Catch, because InitClass makes these columns non-nullable.
                Return CType(Me(Me.tablecrmd_filiale.id_filialeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_filiale.id_filialeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe_mere() As Integer
            Get
                Return CType(Me(Me.tablecrmd_filiale.id_societe_mereColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_filiale.id_societe_mereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_societe_filiale() As Integer
            Get
                Return CType(Me(Me.tablecrmd_filiale.id_societe_filialeColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmd_filiale.id_societe_filialeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_groupe() As Integer
            Get
                ' Reading a DBNull value makes the cast throw InvalidCastException. It is rethrown
                ' as StrongTypingException with a French message naming the column. Call
                ' Isid_groupeNull first to avoid this.
                Try 
                    Return CType(Me(Me.tablecrmd_filiale.id_groupeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_groupe' dans la table 'crmd_filiale' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.id_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_societe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_filiale.lib_societeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_societe' dans la table 'crmd_filiale' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.lib_societeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_groupe() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_filiale.lib_groupeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_groupe' dans la table 'crmd_filiale' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.lib_groupeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property pourcentage() As Byte
            Get
                Try 
                    ' The column is typed Byte, so values range from 0 to 255. Assigning a larger
                    ' number to the setter fails its conversion to Byte.
                    Return CType(Me(Me.tablecrmd_filiale.pourcentageColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'pourcentage' dans la table 'crmd_filiale' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.pourcentageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_societe_mere() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_filiale.nb_societe_mereColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_societe_mere' dans la table 'crmd_filiale' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.nb_societe_mereColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property nb_societe_filiale() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmd_filiale.nb_societe_filialeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'nb_societe_filiale' dans la table 'crmd_filiale' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.nb_societe_filialeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_relation() As Integer
            Get
                Try 
                    ' Because the column defaults to 0, this throws only after Setid_relationNull,
                    ' or when the loaded data holds DBNull.
                    Return CType(Me(Me.tablecrmd_filiale.id_relationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_relation' dans la table 'crmd_filiale' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmd_filiale.id_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_groupeNull() As Boolean
            ' Each Is...Null/Set...Null pair covers one nullable column. The three required
            ' columns have no such pair.
            Return Me.IsNull(Me.tablecrmd_filiale.id_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_groupeNull()
            ' Writing DBNull goes through the row indexer, so it raises the table's Changing and
            ' Changed events like any other assignment.
            Me(Me.tablecrmd_filiale.id_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_societeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.lib_societeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_societeNull()
            Me(Me.tablecrmd_filiale.lib_societeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_groupeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.lib_groupeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_groupeNull()
            Me(Me.tablecrmd_filiale.lib_groupeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IspourcentageNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.pourcentageColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetpourcentageNull()
            Me(Me.tablecrmd_filiale.pourcentageColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_societe_mereNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.nb_societe_mereColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_societe_mereNull()
            Me(Me.tablecrmd_filiale.nb_societe_mereColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isnb_societe_filialeNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.nb_societe_filialeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setnb_societe_filialeNull()
            Me(Me.tablecrmd_filiale.nb_societe_filialeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_relationNull() As Boolean
            Return Me.IsNull(Me.tablecrmd_filiale.id_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_relationNull()
            ' Setting DBNull here replaces the 0 default. Afterwards the id_relation getter throws
            ' StrongTypingException until a value is assigned again.
            Me(Me.tablecrmd_filiale.id_relationColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmd_filialeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row and action are fixed at construction, and the read-only properties expose them
        ''' unchanged to handlers of the four typed events.
        ''' </summary>
        Private eventRow As crmd_filialeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmd_filialeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' The same row object as the base event's row, cast to the typed row class by the
            ' table's On... overrides.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmd_filialeRow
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
