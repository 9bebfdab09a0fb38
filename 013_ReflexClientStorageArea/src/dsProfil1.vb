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
 Global.System.Xml.Serialization.XmlRootAttribute("dsProfil1"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsProfil1
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' tablecrmp_profil caches the typed table registered under the name crmp_profil. InitClass
    ''' sets it for a fresh dataset, and InitVars looks it up again by name after Clone, XML
    ''' reading, deserialization or a removal. It can therefore be Nothing whenever Tables holds no
    ''' table of that name.
    ''' </summary>
    Private tablecrmp_profil As crmp_profilDataTable
    
    ''' <summary>
    ''' This field holds the table of key and value settings rows, each pointing at a profile
    ''' through id_profil. The crmp_profil_regis property returns it unchanged, so callers see
    ''' Nothing if the table was never loaded.
    ''' </summary>
    Private tablecrmp_profil_regis As crmp_profil_regisDataTable
    
    ''' <summary>
    ''' crmp_profil_champ is the one child table with four parent tables, and its rows carry the
    ''' coded right that the row class decodes. This field is what the crmp_profil_champ property
    ''' returns and what InitVars rebinds.
    ''' </summary>
    Private tablecrmp_profil_champ As crmp_profil_champDataTable
    
    ''' <summary>
    ''' data_Table, data_Champ and data_Type_Relation serve as parent lookups for crmp_profil_champ.
    ''' Each of these three fields, like the others, stays Nothing when a schema load produced no
    ''' table of the matching name.
    ''' </summary>
    Private tabledata_Table As data_TableDataTable
    
    Private tabledata_Champ As data_ChampDataTable
    
    ''' <summary>
    ''' tabledata_Type_Relation points at the table whose id_type_relation column is the parent side
    ''' of the last relation built in InitClass.
    ''' </summary>
    Private tabledata_Type_Relation As data_Type_RelationDataTable
    
    ''' <summary>
    ''' This field holds the relation that joins crmp_profil.id_profil to
    ''' crmp_profil_regis.id_profil. Like the four relation fields after it, it is assigned in
    ''' InitClass and refreshed by name in InitVars.
    ''' </summary>
    Private relationFK_crmp_profil_regis_crmp_profil As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' This relation also starts from crmp_profil.id_profil, so one profile column is the parent
    ''' side of two relations, one to the settings table and one to the rights table.
    ''' </summary>
    Private relationcrmp_profil_crmp_profil_champ As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' The data_Table relation joins data_Table.id_table to crmp_profil_champ.id_table, both
    ''' declared as Byte.
    ''' </summary>
    Private relationdata_Table_crmp_profil_champ As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' The parent column of this relation, data_Champ.id_champ, carries no key or unique rule, and
    ''' createConstraints false adds none. Nothing therefore stops two data_Champ rows from sharing
    ''' an id_champ.
    ''' </summary>
    Private relationdata_Champ_crmp_profil_champ As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' The last relation links each rights row to its relation type through id_type_relation, again
    ''' with Byte on both sides.
    ''' </summary>
    Private relationdata_Type_Relation_crmp_profil_champ As Global.System.Data.DataRelation
    
    ''' <summary>
    ''' The default mode writes the schema along with the data.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    ''' <summary>
    ''' The default constructor builds a complete but empty dataset: six typed tables, five
    ''' relations and no rows. GetTypedDataSetSchema and each table's GetTypedTableSchema also call
    ''' it, only to read the namespace and the schema of a fresh instance. The InitClass call and
    ''' the handler wiring below must stay in this order so that the first InitVars-triggering event
    ''' can only come from a later removal.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket the schema setup. The collection handlers are attached
        ' only after InitClass has added every table and relation.
        Me.BeginInit
        Me.InitClass
        ' One delegate instance is attached to both the Tables and the Relations collections, so a
        ' single SchemaChanged method serves removals from either.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        ' EndInit closes the bracket opened by BeginInit; between the two calls the dataset is
        ' still marked as initializing while InitClass adds its tables and relations.
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' This is the deserialization constructor. Passing false stops the base from building the
    ''' schema, because the branches below build it either from the binary payload or from the
    ''' stored schema string.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' In binary form the base has already restored tables and rows. InitVars(false) rebinds
        ' only this dataset's fields; each table's own deserialization constructor has already
        ' bound its columns.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Return ends the binary path here. The schema string, the mode check and
            ' GetSerializationData below apply only to the XML form of the serialized data.
            Return
        End If
        ' The schema travels as a string under the key "XmlSchema", whichever schema mode was
        ' used.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' The mode comes from the serialized data through the base helper, not from this
        ' instance's _schemaSerializationMode, which still holds its initial IncludeSchema at this
        ' point.
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The schema is read into a plain DataSet first. Each known table is then recreated as
            ' its typed class, so rows built later come out as typed rows. A table missing from
            ' the schema is skipped, and its field stays Nothing.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXmlSchema only builds tables, columns, constraints and relations in ds. No rows
            ' come from the schema string; they are restored later from info by
            ' GetSerializationData.
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("crmp_profil")) Is Nothing) Then
                ' Adding the typed table before Merge means Merge finds a table of this name
                ' already present and fills in its columns, instead of creating a plain DataTable
                ' that the typed field could not hold.
                MyBase.Tables.Add(New crmp_profilDataTable(ds.Tables("crmp_profil")))
            End If
            If (Not (ds.Tables("crmp_profil_regis")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_regisDataTable(ds.Tables("crmp_profil_regis")))
            End If
            If (Not (ds.Tables("crmp_profil_champ")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_champDataTable(ds.Tables("crmp_profil_champ")))
            End If
            If (Not (ds.Tables("data_Table")) Is Nothing) Then
                MyBase.Tables.Add(New data_TableDataTable(ds.Tables("data_Table")))
            End If
            If (Not (ds.Tables("data_Champ")) Is Nothing) Then
                MyBase.Tables.Add(New data_ChampDataTable(ds.Tables("data_Champ")))
            End If
            If (Not (ds.Tables("data_Type_Relation")) Is Nothing) Then
                MyBase.Tables.Add(New data_Type_RelationDataTable(ds.Tables("data_Type_Relation")))
            End If
            ' Dataset settings are copied before Merge so the merged rows and constraints are
            ' checked under the same locale, case rule and EnforceConstraints value.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            ' EnforceConstraints is copied too. If the sending side had switched it off, the
            ' restored rows are not checked against the primary keys here either, and it stays off
            ' afterwards.
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with MissingSchemaAction.Add brings in the columns, constraints and relations,
            ' plus any extra tables the typed classes above do not cover. Passing preserveChanges
            ' as false lets incoming values win.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' InitVars must follow Merge. The typed tables built above get their columns only
            ' during Merge, so their column fields are Nothing before this call.
            Me.InitVars
        Else
            ' When the schema is excluded, the stored schema is read straight into this dataset.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Row data is restored only after the schema exists, because the rows need the columns in
        ' place.
        Me.GetSerializationData(info, context)
        ' The handlers are attached on every path so that a later table or relation removal
        ' rebinds the typed fields.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Browsable false keeps the table out of the property grid, while Content visibility still
    ''' lets the designer treat its contents as part of the component.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_profil() As crmp_profilDataTable
        Get
            ' This returns Nothing when the dataset was rebuilt from a schema without a
            ' crmp_profil table, so callers reading it after deserialization or ReadXml should not
            ' assume a table is present.
            Return Me.tablecrmp_profil
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_profil_regis() As crmp_profil_regisDataTable
        Get
            Return Me.tablecrmp_profil_regis
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crmp_profil_champ() As crmp_profil_champDataTable
        Get
            Return Me.tablecrmp_profil_champ
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property data_Table() As data_TableDataTable
        Get
            Return Me.tabledata_Table
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property data_Champ() As data_ChampDataTable
        Get
            Return Me.tabledata_Champ
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property data_Type_Relation() As data_Type_RelationDataTable
        Get
            Return Me.tabledata_Type_Relation
        End Get
    End Property
    
    ''' <summary>
    ''' Browsable true and Visible serialization make the schema mode editable in the designer and
    ''' written into form code, unlike the table properties above.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            ' The getter never reads the base class. The field starts as IncludeSchema, and
            ' InitClass assigns IncludeSchema again when the schema is built.
            Return Me._schemaSerializationMode
        End Get
        Set
            ' The value is stored exactly as given, with no check here. Clone copies it to the new
            ' instance by hand because it lives only in this field.
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    ''' <summary>
    ''' Tables is shadowed only to change its designer visibility. It still returns the base
    ''' collection, so adds and removals made through it raise CollectionChanged and reach
    ''' SchemaChanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Relations is shadowed for the same reason as Tables; removing a relation through it also
    ''' triggers InitVars through SchemaChanged, which can leave a relation field Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base calls InitializeDerivedDataSet to build the typed schema on an instance it
    ''' constructs itself.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Clone yields a copy with the same six typed tables and five relations but no rows, typed as
    ''' dsProfil1 through the cast below.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base clone copies the schema but not the rows.
        Dim cln As dsProfil1 = CType(MyBase.Clone,dsProfil1)
        ' InitVars rebinds the clone's fields to its own tables; otherwise they would still point
        ' at this dataset's tables.
        cln.InitVars
        ' SchemaSerializationMode lives in a private field of this class, so it is copied by hand.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    ''' <summary>
    ''' ShouldSerializeTables and ShouldSerializeRelations return false, which stops the designer
    ''' from writing the table and relation collections into form code, since InitClass rebuilds
    ''' them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' This reads the dataset from XML in whichever schema mode the reader shows.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' The mode is decided from what the reader shows, not from this instance's
        ' SchemaSerializationMode setting, so the same instance can read XML written in either
        ' mode.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset clears the existing tables and relations first; re-adding typed tables with
            ' the same names would otherwise collide.
            Me.Reset
            ' ds is a throwaway staging container. Once Merge has copied its schema and rows into
            ' this dataset it is no longer referenced.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml loads the inline schema and the rows into a plain DataSet. The rows reach
            ' this dataset through the Merge below.
            ds.ReadXml(reader)
            ' The six table checks here mirror those in the deserialization constructor. When a
            ' table is added or renamed, both lists, InitClass and InitVars must be edited
            ' together.
            If (Not (ds.Tables("crmp_profil")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profilDataTable(ds.Tables("crmp_profil")))
            End If
            If (Not (ds.Tables("crmp_profil_regis")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_regisDataTable(ds.Tables("crmp_profil_regis")))
            End If
            If (Not (ds.Tables("crmp_profil_champ")) Is Nothing) Then
                MyBase.Tables.Add(New crmp_profil_champDataTable(ds.Tables("crmp_profil_champ")))
            End If
            If (Not (ds.Tables("data_Table")) Is Nothing) Then
                MyBase.Tables.Add(New data_TableDataTable(ds.Tables("data_Table")))
            End If
            If (Not (ds.Tables("data_Champ")) Is Nothing) Then
                MyBase.Tables.Add(New data_ChampDataTable(ds.Tables("data_Champ")))
            End If
            If (Not (ds.Tables("data_Type_Relation")) Is Nothing) Then
                MyBase.Tables.Add(New data_Type_RelationDataTable(ds.Tables("data_Type_Relation")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Unlike the deserialization constructor, ds here already holds the rows read from
            ' XML, so this Merge copies data as well as schema into the typed tables.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            ' Rebinding here ties the typed fields to the tables that were just added.
            Me.InitVars
        Else
            ' When the schema is excluded, the XML is read into the typed tables that already
            ' exist, and InitVars rebinds afterwards.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' GetSchemaSerializable returns this dataset's schema as an XmlSchema by writing it to memory
    ''' and reading it back.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8 without an encoding
        ' declaration, which is what XmlSchema.Read below then parses.
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound because Read starts at the current position, which is at the end
        ' after the write.
        stream.Position = 0
        ' With a Nothing validation handler, XmlSchema.Read throws XmlSchemaException on a
        ' malformed schema instead of reporting it through an event.
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    ''' <summary>
    ''' Clone, ReadXmlSerializable, the IncludeSchema branch of the deserialization constructor and
    ''' SchemaChanged all call this overload, which rebinds both the dataset's table fields and
    ''' every table's column fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' With initTable false, only the dataset's own fields are rebound, and each table keeps its
    ''' column fields as they are.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType of Nothing yields Nothing, so a missing table is fine. A table named crmp_profil
        ' that is not a crmp_profilDataTable, however, makes this cast throw InvalidCastException.
        Me.tablecrmp_profil = CType(MyBase.Tables("crmp_profil"),crmp_profilDataTable)
        ' A table absent from Tables leaves its field Nothing, and its InitVars is skipped.
        If (initTable = true) Then
            If (Not (Me.tablecrmp_profil) Is Nothing) Then
                ' Rebinding the table's columns is what lets the typed row properties work after
                ' Merge has created the columns; without it those properties would index with a
                ' Nothing column.
                Me.tablecrmp_profil.InitVars
            End If
        End If
        Me.tablecrmp_profil_regis = CType(MyBase.Tables("crmp_profil_regis"),crmp_profil_regisDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_profil_regis) Is Nothing) Then
                Me.tablecrmp_profil_regis.InitVars
            End If
        End If
        Me.tablecrmp_profil_champ = CType(MyBase.Tables("crmp_profil_champ"),crmp_profil_champDataTable)
        If (initTable = true) Then
            If (Not (Me.tablecrmp_profil_champ) Is Nothing) Then
                Me.tablecrmp_profil_champ.InitVars
            End If
        End If
        Me.tabledata_Table = CType(MyBase.Tables("data_Table"),data_TableDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledata_Table) Is Nothing) Then
                Me.tabledata_Table.InitVars
            End If
        End If
        Me.tabledata_Champ = CType(MyBase.Tables("data_Champ"),data_ChampDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledata_Champ) Is Nothing) Then
                Me.tabledata_Champ.InitVars
            End If
        End If
        Me.tabledata_Type_Relation = CType(MyBase.Tables("data_Type_Relation"),data_Type_RelationDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledata_Type_Relation) Is Nothing) Then
                Me.tabledata_Type_Relation.InitVars
            End If
        End If
        ' The relation fields are looked up by name. The row accessors use the same names as
        ' string literals, so a rename must change InitClass, this block and every GetParentRow or
        ' GetChildRows call together.
        Me.relationFK_crmp_profil_regis_crmp_profil = Me.Relations("FK_crmp_profil_regis_crmp_profil")
        Me.relationcrmp_profil_crmp_profil_champ = Me.Relations("crmp_profil_crmp_profil_champ")
        Me.relationdata_Table_crmp_profil_champ = Me.Relations("data_Table_crmp_profil_champ")
        Me.relationdata_Champ_crmp_profil_champ = Me.Relations("data_Champ_crmp_profil_champ")
        ' The Relations indexer returns Nothing when no relation carries the given name, so any of
        ' these five fields can be Nothing after loading a schema without that relation.
        Me.relationdata_Type_Relation_crmp_profil_champ = Me.Relations("data_Type_Relation_crmp_profil_champ")
    End Sub
    
    ''' <summary>
    ''' InitClass is the one place where the whole typed schema is built from nothing. Both the
    ''' default constructor and InitializeDerivedDataSet call it between BeginInit and EndInit.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' DataSetName and Namespace must stay as set here. The XML schema and the table schema
        ' attributes are derived from them.
        Me.DataSetName = "dsProfil1"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsProfil1.xsd"
        ' EnforceConstraints true makes the primary keys of the three crmp tables apply as rows
        ' are added or edited. There are no foreign key constraints for it to enforce, since every
        ' relation below is built without them.
        Me.EnforceConstraints = true
        ' The typed tables are created and added before the relations, because each relation needs
        ' their key columns.
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each typed table's constructor already builds its columns and keys, so the column
        ' properties used by the relations below are ready as soon as the table exists.
        Me.tablecrmp_profil = New crmp_profilDataTable()
        MyBase.Tables.Add(Me.tablecrmp_profil)
        Me.tablecrmp_profil_regis = New crmp_profil_regisDataTable()
        MyBase.Tables.Add(Me.tablecrmp_profil_regis)
        Me.tablecrmp_profil_champ = New crmp_profil_champDataTable()
        MyBase.Tables.Add(Me.tablecrmp_profil_champ)
        Me.tabledata_Table = New data_TableDataTable()
        MyBase.Tables.Add(Me.tabledata_Table)
        Me.tabledata_Champ = New data_ChampDataTable()
        MyBase.Tables.Add(Me.tabledata_Champ)
        Me.tabledata_Type_Relation = New data_Type_RelationDataTable()
        MyBase.Tables.Add(Me.tabledata_Type_Relation)
        ' All five relations are built with createConstraints false, so no ForeignKeyConstraint is
        ' added. A child row may hold an id with no matching parent, its parent accessor then
        ' returns Nothing, and deleting a parent neither cascades to its children nor is blocked
        ' by them.
        Me.relationFK_crmp_profil_regis_crmp_profil = New Global.System.Data.DataRelation("FK_crmp_profil_regis_crmp_profil", New Global.System.Data.DataColumn() {Me.tablecrmp_profil.id_profilColumn}, New Global.System.Data.DataColumn() {Me.tablecrmp_profil_regis.id_profilColumn}, false)
        Me.Relations.Add(Me.relationFK_crmp_profil_regis_crmp_profil)
        ' crmp_profil_champ has four parents through four relations. Each of its key columns links
        ' to exactly one parent table.
        Me.relationcrmp_profil_crmp_profil_champ = New Global.System.Data.DataRelation("crmp_profil_crmp_profil_champ", New Global.System.Data.DataColumn() {Me.tablecrmp_profil.id_profilColumn}, New Global.System.Data.DataColumn() {Me.tablecrmp_profil_champ.id_profilColumn}, false)
        ' This relation reuses crmp_profil.id_profil as its parent column, the same one as the
        ' settings relation; a column may sit on the parent side of several relations at once.
        Me.Relations.Add(Me.relationcrmp_profil_crmp_profil_champ)
        ' Both id_table columns here are Byte. DataRelation requires parent and child columns of
        ' the same type, which is why data_Champ.id_table, a Short, could not take part in a
        ' relation with them.
        Me.relationdata_Table_crmp_profil_champ = New Global.System.Data.DataRelation("data_Table_crmp_profil_champ", New Global.System.Data.DataColumn() {Me.tabledata_Table.id_tableColumn}, New Global.System.Data.DataColumn() {Me.tablecrmp_profil_champ.id_tableColumn}, false)
        Me.Relations.Add(Me.relationdata_Table_crmp_profil_champ)
        ' On the child side, num_champ joins to id_champ in data_Champ, not to a column with the
        ' same name.
        Me.relationdata_Champ_crmp_profil_champ = New Global.System.Data.DataRelation("data_Champ_crmp_profil_champ", New Global.System.Data.DataColumn() {Me.tabledata_Champ.id_champColumn}, New Global.System.Data.DataColumn() {Me.tablecrmp_profil_champ.num_champColumn}, false)
        Me.Relations.Add(Me.relationdata_Champ_crmp_profil_champ)
        ' Both id_type_relation columns are Byte. data_Type_Relation allows DBNull in its column,
        ' and a parent whose id is DBNull matches no child, since every child id must be set.
        Me.relationdata_Type_Relation_crmp_profil_champ = New Global.System.Data.DataRelation("data_Type_Relation_crmp_profil_champ", New Global.System.Data.DataColumn() {Me.tabledata_Type_Relation.id_type_relationColumn}, New Global.System.Data.DataColumn() {Me.tablecrmp_profil_champ.id_type_relationColumn}, false)
        Me.Relations.Add(Me.relationdata_Type_Relation_crmp_profil_champ)
    End Sub
    
    ''' <summary>
    ''' These private methods are matched to the table properties by their ShouldSerialize prefix.
    ''' Renaming a table property means renaming its method too, or the designer falls back to its
    ''' own rule for that property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_profil() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_profil_regis() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrmp_profil_champ() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedata_Table() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedata_Champ() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedata_Type_Relation() As Boolean
        Return false
    End Function
    
    ''' <summary>
    ''' SchemaChanged reacts only to removals. After a table or relation is removed, InitVars sets
    ''' the field that pointed at it to Nothing.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            ' Add actions pass through without rebinding; the paths in this class that add tables
            ' call InitVars themselves once the tables are in place.
            Me.InitVars
        End If
    End Sub
    
    ''' <summary>
    ''' GetTypedDataSetSchema describes the dataset as a sequence of any elements in its own
    ''' namespace. It adds the full schema to xs only when no identical schema is already there.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' A whole dsProfil1 is built on every call just to read its namespace and write its
        ' schema; nothing from this instance is kept after the method returns.
        Dim ds As dsProfil1 = New dsProfil1()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        ' The returned type describes the dataset's XML wrapper as a sequence holding one
        ' wildcard. The actual element definitions travel in the schema that is added to xs below.
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' The wildcard namespace is the dataset's Namespace, so content from other namespaces does
        ' not match it.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        ' GetSchemaSerializable writes and reparses the schema, so dsSchema is a new object on
        ' each call. Object identity therefore cannot find an earlier copy in xs, which is why the
        ' duplicate check below compares serialized bytes.
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' Only schemas registered under the same target namespace are compared.
        If xs.Contains(dsSchema.TargetNamespace) Then
            ' s1 holds the new schema, written once, and s2 holds each existing schema in turn, so
            ' only two buffers are needed however many schemas xs has in this namespace.
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    ' XmlSchemaSet.Schemas returns XmlSchema objects, so this cast holds for each
                    ' entry the enumerator yields.
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for each candidate, so its length is reset before every write.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' A length check comes first. Schemas of different lengths cannot match, which
                    ' skips the byte loop.
                    If (s1.Length = s2.Length) Then
                        ' Both streams are rewound because the writes left them at their ends.
                        ' Without this, s1 would already sit at its end and every candidate of the
                        ' same length would count as identical.
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' The loop stops at the first differing byte or at the end of s1. Reaching
                        ' the end means every byte matched.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' An identical schema is already in the set, so the type is returned
                        ' without adding a duplicate.
                        If (s1.Position = s1.Length) Then
                            ' Returning inside Try still runs Finally, so both memory streams are
                            ' closed on this early path as well.
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    ' Closing the memory streams releases their buffers; dsSchema and the schemas
                    ' in xs are not affected.
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' This point is reached when the namespace is new or no candidate matched byte for byte.
        xs.Add(dsSchema)
        ' The same wildcard type is returned whether or not a schema was added, so callers get the
        ' element shape and xs holds the definitions in both cases.
        Return type
    End Function
    
    ''' <summary>
    ''' Each of these six delegates receives the table as sender and a typed argument holding the
    ''' row and its DataRowAction. The four typed events of each table are declared with them.
    ''' </summary>
    Public Delegate Sub crmp_profilRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_profilRowChangeEvent)
    
    ''' <summary>
    ''' The crmp_profil_champ handler type is the one to use for reacting to right changes, since
    ''' its argument exposes the decoded Modification, Consultation and Invisible flags of the row.
    ''' </summary>
    Public Delegate Sub crmp_profil_champRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_profil_champRowChangeEvent)
    
    Public Delegate Sub crmp_profil_regisRowChangeEventHandler(ByVal sender As Object, ByVal e As crmp_profil_regisRowChangeEvent)
    
    Public Delegate Sub data_ChampRowChangeEventHandler(ByVal sender As Object, ByVal e As data_ChampRowChangeEvent)
    
    Public Delegate Sub data_TableRowChangeEventHandler(ByVal sender As Object, ByVal e As data_TableRowChangeEvent)
    
    Public Delegate Sub data_Type_RelationRowChangeEventHandler(ByVal sender As Object, ByVal e As data_Type_RelationRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_profilDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' The column fields are set by InitClass for a fresh table and by InitVars after Clone,
        ''' deserialization or a Merge that created the columns. The typed row properties read every
        ''' value through them.
        ''' </summary>
        Private columnid_profil As Global.System.Data.DataColumn
        
        Private columnlib_profil As Global.System.Data.DataColumn
        
        Private columnactif As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name crmp_profil is the key that the dataset's InitVars, the deserialization
            ' table checks and the XML element all rely on; changing it here breaks those lookups.
            Me.TableName = "crmp_profil"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        ''' <summary>
        ''' This builds an empty typed table from an untyped one and copies only table-level
        ''' settings. No columns are created here, so the column fields stay Nothing until the
        ''' dataset's Merge adds the columns and InitVars runs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when the source table overrides
            ' its dataset's value. Otherwise the new table inherits them from the dataset it
            ' joins.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                ' Example: if the source table is case-sensitive while its dataset is not, the
                ' flag is copied; if both are false nothing is set, and the typed table follows
                ' the dataset it is later added to.
                Me.CaseSensitive = table.CaseSensitive
            End If
            ' Locales are compared by culture name through ToString.
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are copied unconditionally.
            Me.Prefix = table.Prefix
            ' MinimumCapacity is a preallocation hint for the number of rows; copying it keeps the
            ' sizing the sending side used.
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            ' InitVars must run after the base call, because the columns only exist once the base
            ' has read them from info; before that the fields would stay Nothing.
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_profilColumn() As Global.System.Data.DataColumn
            Get
                ' The column properties return the cached DataColumn objects. Code that needs a
                ' column by identity, such as the row indexer or a relation, can use them instead
                ' of a name string.
                Return Me.columnid_profil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_profilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_profil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property actifColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnactif
            End Get
        End Property
        
        ''' <summary>
        ''' Count includes rows that are deleted but not yet accepted, because it is Rows.Count.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        ''' <summary>
        ''' Item returns rows in any state. A deleted row can come back, and reading its values
        ''' throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_profilRow
            Get
                Return CType(Me.Rows(index),crmp_profilRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Changing and Deleting fire before the change is applied, Changed and Deleted after it.
        ''' An exception thrown from a Changing handler propagates to the caller and the change is
        ''' not made.
        ''' </summary>
        Public Event crmp_profilRowChanging As crmp_profilRowChangeEventHandler
        
        Public Event crmp_profilRowChanged As crmp_profilRowChangeEventHandler
        
        Public Event crmp_profilRowDeleting As crmp_profilRowChangeEventHandler
        
        Public Event crmp_profilRowDeleted As crmp_profilRowChangeEventHandler
        
        ''' <summary>
        ''' The row must come from this table's NewRow and must not already be attached.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_profilRow(ByVal row As crmp_profilRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Values are packed into ItemArray in column order before the row is added, so all three
        ''' are in place when Rows.Add checks the key and the null rules.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_profilRow(ByVal id_profil As Integer, ByVal lib_profil As String, ByVal actif As Boolean) As crmp_profilRow
            Dim rowcrmp_profilRow As crmp_profilRow = CType(Me.NewRow,crmp_profilRow)
            ' The array order must match the column order InitClass creates. If the columns were
            ' reordered, lib_profil would be sent to an Integer column and the assignment would
            ' throw.
            Dim columnValuesArray() As Object = New Object() {id_profil, lib_profil, actif}
            rowcrmp_profilRow.ItemArray = columnValuesArray
            ' If Rows.Add throws, for example because id_profil 3 is already present when 3 is
            ' added again, the new row stays detached and is never returned.
            Me.Rows.Add(rowcrmp_profilRow)
            Return rowcrmp_profilRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_profil(ByVal id_profil As Integer) As crmp_profilRow
            ' FindByid_profil returns Nothing when no row has this key. A row that is deleted but
            ' not yet accepted is not found.
            Return CType(Me.Rows.Find(New Object() {id_profil}),crmp_profilRow)
        End Function
        
        ''' <summary>
        ''' The enumeration covers every row in Rows, deleted rows included, in Rows order.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        ''' <summary>
        ''' Clone returns an empty copy with the same columns and key. InitVars makes the copy's
        ''' column fields point at its own columns, looked up by name.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_profilDataTable = CType(MyBase.Clone,crmp_profilDataTable)
            cln.InitVars
            Return cln
        End Function
        
        ''' <summary>
        ''' CreateInstance returns the typed class so that base operations such as Clone and Copy
        ''' produce typed tables.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_profilDataTable()
        End Function
        
        ''' <summary>
        ''' Lookups are by column name. A missing column leaves its field Nothing rather than
        ''' throwing here; the typed row properties then fail when they index with it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_profil = MyBase.Columns("id_profil")
            Me.columnlib_profil = MyBase.Columns("lib_profil")
            Me.columnactif = MyBase.Columns("actif")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The four-argument DataColumn constructor takes the name, the type, an expression and
            ' the XML mapping. The expression is Nothing, so the column stores values rather than
            ' computing them.
            Me.columnid_profil = New Global.System.Data.DataColumn("id_profil", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil)
            Me.columnlib_profil = New Global.System.Data.DataColumn("lib_profil", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_profil)
            Me.columnactif = New Global.System.Data.DataColumn("actif", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnactif)
            ' The final true makes id_profil the primary key, which Rows.Find in FindByid_profil
            ' needs. A duplicate id_profil throws ConstraintException on Add.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_profil}, true))
            Me.columnid_profil.AllowDBNull = false
            ' The constraint added above already makes id_profil unique, so this setting changes
            ' nothing further.
            Me.columnid_profil.Unique = true
            Me.columnlib_profil.AllowDBNull = false
            ' Assigning a lib_profil longer than 50 characters throws ArgumentException; the value
            ' is not cut short.
            Me.columnlib_profil.MaxLength = 50
            ' actif has no default value, so a row from Newcrmp_profilRow left without actif holds
            ' DBNull and is rejected when it is added.
            Me.columnactif.AllowDBNull = false
        End Sub
        
        ''' <summary>
        ''' The new row is detached and has defaults or DBNull until values are set and it is added.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_profilRow() As crmp_profilRow
            Return CType(Me.NewRow,crmp_profilRow)
        End Function
        
        ''' <summary>
        ''' NewRowFromBuilder makes NewRow return a crmp_profilRow instead of a plain DataRow.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_profilRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' GetRowType lets the base build row arrays of this type, for example in Select or
            ' GetChildRows, as crmp_profilRow() rather than DataRow().
            Return GetType(crmp_profilRow)
        End Function
        
        ''' <summary>
        ''' The base runs first, so handlers on the plain RowChanged event fire before the typed
        ''' crmp_profilRowChanged event.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The cast of e.Row succeeds because NewRowFromBuilder makes every row of this table a
            ' crmp_profilRow.
            RaiseEvent crmp_profilRowChanged(Me, New crmp_profilRowChangeEvent(CType(e.Row,crmp_profilRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' A crmp_profilRowChanging handler sees the row with its proposed values, and e.Action
            ' tells an add from a change or a commit.
            RaiseEvent crmp_profilRowChanging(Me, New crmp_profilRowChangeEvent(CType(e.Row,crmp_profilRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_profilRowDeleted(Me, New crmp_profilRowChangeEvent(CType(e.Row,crmp_profilRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' An exception thrown from a crmp_profilRowDeleting handler propagates before the row
            ' is marked deleted, so the deletion does not happen.
            RaiseEvent crmp_profilRowDeleting(Me, New crmp_profilRowChangeEvent(CType(e.Row,crmp_profilRow), e.Action))
        End Sub
        
        ''' <summary>
        ''' Rows.Remove deletes the row and accepts that deletion at once. No Deleted row is left
        ''' behind for a later save to see.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_profilRow(ByVal row As crmp_profilRow)
            Me.Rows.Remove(row)
        End Sub
        
        ''' <summary>
        ''' GetTypedTableSchema describes this table as any number of XML Schema elements followed
        ''' by exactly one DiffGram element. The fixed namespace and tableTypeName attributes tie
        ''' the type back to this class.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A full dataset is built only to obtain its namespace and schema.
            Dim ds As dsProfil1 = New dsProfil1()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            ' Lax processing validates wildcard content only where a matching declaration is known
            ' and accepts it unchecked otherwise.
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            ' A MinOccurs of 1 makes the DiffGram element required.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed namespace value is read from the fresh dataset built above, so it always
            ' equals whatever Namespace InitClass assigns.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            ' tableTypeName must equal this class's name; renaming the class requires changing
            ' this literal as well.
            attribute2.FixedValue = "crmp_profilDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The full dataset schema is added at most once per identical copy, using the same
            ' byte comparison as GetTypedDataSetSchema.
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
                                ' Returning here skips xs.Add, so a schema set that already holds
                                ' an identical copy is left unchanged.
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_profil_regisDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' id_profil_regis is the primary key of each settings row and the only column
        ''' FindByid_profil_regis searches.
        ''' </summary>
        Private columnid_profil_regis As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_profil names the profile a setting belongs to and is the child column of the settings
        ''' relation.
        ''' </summary>
        Private columnid_profil As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' cle and valeur form a key and value pair stored as text, one pair per row.
        ''' </summary>
        Private columncle As Global.System.Data.DataColumn
        
        Private columnvaleur As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_profil_regis"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' The source table must belong to a DataSet, since table.DataSet is read without a
            ' Nothing check here and would otherwise throw NullReferenceException.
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
        Public ReadOnly Property id_profil_regisColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_profil_regis
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_profilColumn() As Global.System.Data.DataColumn
            Get
                ' This is the column the settings relation joins on, so changing its type in
                ' InitClass would make the relation built in the dataset's InitClass throw.
                Return Me.columnid_profil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property valeurColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnvaleur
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_profil_regisRow
            Get
                Return CType(Me.Rows(index),crmp_profil_regisRow)
            End Get
        End Property
        
        Public Event crmp_profil_regisRowChanging As crmp_profil_regisRowChangeEventHandler
        
        Public Event crmp_profil_regisRowChanged As crmp_profil_regisRowChangeEventHandler
        
        Public Event crmp_profil_regisRowDeleting As crmp_profil_regisRowChangeEventHandler
        
        Public Event crmp_profil_regisRowDeleted As crmp_profil_regisRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_profil_regisRow(ByVal row As crmp_profil_regisRow)
            ' The row's id_profil is not checked against crmp_profil when it is added, because the
            ' relation carries no constraint.
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' The parent profile supplies id_profil from its column 0. A Nothing parent leaves
        ''' id_profil null, and Rows.Add then throws because the column disallows null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_profil_regisRow(ByVal id_profil_regis As Integer, ByVal parentcrmp_profilRowByFK_crmp_profil_regis_crmp_profil As crmp_profilRow, ByVal cle As String, ByVal valeur As String) As crmp_profil_regisRow
            Dim rowcrmp_profil_regisRow As crmp_profil_regisRow = CType(Me.NewRow,crmp_profil_regisRow)
            ' Example: passing a profile row whose id_profil is 7 sets index 1 to 7, so the new
            ' row holds id_profil_regis, 7, cle and valeur in that order.
            Dim columnValuesArray() As Object = New Object() {id_profil_regis, Nothing, cle, valeur}
            If (Not (parentcrmp_profilRowByFK_crmp_profil_regis_crmp_profil) Is Nothing) Then
                ' parent(0) reads the parent's first column by position. It is id_profil only as
                ' long as crmp_profil's InitClass keeps adding that column first.
                columnValuesArray(1) = parentcrmp_profilRowByFK_crmp_profil_regis_crmp_profil(0)
            End If
            rowcrmp_profil_regisRow.ItemArray = columnValuesArray
            ' The row is added even if no crmp_profil row has this id_profil; the setting then has
            ' no parent until a profile with that id is added.
            Me.Rows.Add(rowcrmp_profil_regisRow)
            Return rowcrmp_profil_regisRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_profil_regis(ByVal id_profil_regis As Integer) As crmp_profil_regisRow
            ' This searches by id_profil_regis alone. The settings of one profile are reached
            ' through crmp_profilRow.Getcrmp_profil_regisRows instead.
            Return CType(Me.Rows.Find(New Object() {id_profil_regis}),crmp_profil_regisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_profil_regisDataTable = CType(MyBase.Clone,crmp_profil_regisDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_profil_regisDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Each name string must match the name passed to DataColumn in InitClass, or the field
            ' stays Nothing.
            Me.columnid_profil_regis = MyBase.Columns("id_profil_regis")
            Me.columnid_profil = MyBase.Columns("id_profil")
            Me.columncle = MyBase.Columns("cle")
            Me.columnvaleur = MyBase.Columns("valeur")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_profil_regis = New Global.System.Data.DataColumn("id_profil_regis", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil_regis)
            ' id_profil is declared Integer to match crmp_profil.id_profil, since the relation's
            ' constructor rejects columns of different types.
            Me.columnid_profil = New Global.System.Data.DataColumn("id_profil", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil)
            Me.columncle = New Global.System.Data.DataColumn("cle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncle)
            Me.columnvaleur = New Global.System.Data.DataColumn("valeur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvaleur)
            ' id_profil_regis is the primary key, so the same id_profil may appear in many
            ' settings rows, each with its own cle and valeur. Nothing here stops one profile from
            ' holding the same cle twice.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_profil_regis}, true))
            Me.columnid_profil_regis.AllowDBNull = false
            Me.columnid_profil_regis.Unique = true
            ' id_profil is required, so every setting must name a profile, even though nothing
            ' checks that the profile exists.
            Me.columnid_profil.AllowDBNull = false
            Me.columncle.AllowDBNull = false
            ' cle is limited to 50 characters and valeur below to 200. A longer value throws on
            ' assignment. Neither column accepts null.
            Me.columncle.MaxLength = 50
            Me.columnvaleur.AllowDBNull = false
            Me.columnvaleur.MaxLength = 200
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_profil_regisRow() As crmp_profil_regisRow
            Return CType(Me.NewRow,crmp_profil_regisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_profil_regisRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_profil_regisRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent crmp_profil_regisRowChanged(Me, New crmp_profil_regisRowChangeEvent(CType(e.Row,crmp_profil_regisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_profil_regisRowChanging(Me, New crmp_profil_regisRowChangeEvent(CType(e.Row,crmp_profil_regisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_profil_regisRowDeleted(Me, New crmp_profil_regisRowChangeEvent(CType(e.Row,crmp_profil_regisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_profil_regisRowDeleting(Me, New crmp_profil_regisRowChangeEvent(CType(e.Row,crmp_profil_regisRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_profil_regisRow(ByVal row As crmp_profil_regisRow)
            ' Removing a setting leaves its profile untouched, and removing a profile leaves its
            ' settings in place; no cascade runs in either direction.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProfil1 = New dsProfil1()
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
            ' The fixed tableTypeName value is the one line in this method that differs from the
            ' crmp_profil version.
            attribute2.FixedValue = "crmp_profil_regisDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crmp_profil_champDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' id_profil_champ is the primary key of each rights row and the only column
        ''' FindByid_profil_champ searches.
        ''' </summary>
        Private columnid_profil_champ As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_profil names the profile the right belongs to and is the child column of the profile
        ''' relation.
        ''' </summary>
        Private columnid_profil As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_table is the Byte table id, the child side of the data_Table relation.
        ''' </summary>
        Private columnid_table As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' num_champ is the Byte field number, joined to data_Champ.id_champ through its relation.
        ''' </summary>
        Private columnnum_champ As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' habilitation holds the coded right. The table never interprets it; only the row
        ''' properties decode it.
        ''' </summary>
        Private columnhabilitation As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' id_type_relation is the Byte child column of the relation-type relation.
        ''' </summary>
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' _blnInitialiser is true once this table instance has added its display columns through
        ''' InitClassVS.
        ''' </summary>
        Private _blnInitialiser As Boolean
        
        ''' <summary>
        ''' These three fields belong to the display columns. They are not part of the stored schema
        ''' that InitClass builds.
        ''' </summary>
        Private columnModification As Global.System.Data.DataColumn
        
        Private columnConsultation As Global.System.Data.DataColumn
        
        Private columnInvisible As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_profil_champ"
            Me.BeginInit
            Me.InitClass
            ' A table built here has only the six stored columns; the three display columns arrive
            ' later through InitClassVS, called by Initialise.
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
        Public ReadOnly Property id_profil_champColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_profil_champ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_profilColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_profil
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_champColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_champ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property habilitationColumn() As Global.System.Data.DataColumn
            Get
                ' habilitationColumn is the column that Modification, Consultation and Invisible
                ' read on every call.
                Return Me.columnhabilitation
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_type_relationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_type_relation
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_profil_champRow
            Get
                Return CType(Me.Rows(index),crmp_profil_champRow)
            End Get
        End Property
        
        Public Event crmp_profil_champRowChanging As crmp_profil_champRowChangeEventHandler
        
        Public Event crmp_profil_champRowChanged As crmp_profil_champRowChangeEventHandler
        
        Public Event crmp_profil_champRowDeleting As crmp_profil_champRowChangeEventHandler
        
        Public Event crmp_profil_champRowDeleted As crmp_profil_champRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_profil_champRow(ByVal row As crmp_profil_champRow)
            Me.Rows.Add(row)
        End Sub
        
        ''' <summary>
        ''' Each parent row supplies its foreign key from its first column (index 0), which in every
        ''' parent table is its id column. Passing Nothing leaves that column null. Every column
        ''' here disallows null, so Rows.Add then throws NoNullAllowedException. The Byte parameters
        ''' keep the table, field, right and relation ids within 0..255.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_profil_champRow(ByVal id_profil_champ As Integer, ByVal parentcrmp_profilRowBycrmp_profil_crmp_profil_champ As crmp_profilRow, ByVal parentdata_TableRowBydata_Table_crmp_profil_champ As data_TableRow, ByVal parentdata_ChampRowBydata_Champ_crmp_profil_champ As data_ChampRow, ByVal habilitation As Byte, ByVal parentdata_Type_RelationRowBydata_Type_Relation_crmp_profil_champ As data_Type_RelationRow) As crmp_profil_champRow
            Dim rowcrmp_profil_champRow As crmp_profil_champRow = CType(Me.NewRow,crmp_profil_champRow)
            ' The array follows the column order: id_profil_champ, id_profil, id_table, num_champ,
            ' habilitation, id_type_relation. The display columns are not included and take their
            ' default false.
            Dim columnValuesArray() As Object = New Object() {id_profil_champ, Nothing, Nothing, Nothing, habilitation, Nothing}
            If (Not (parentcrmp_profilRowBycrmp_profil_crmp_profil_champ) Is Nothing) Then
                ' Example: profile 12, table 3, field 5, habilitation 1 and relation 2 give the
                ' array id_profil_champ, 12, 3, 5, 1, 2.
                columnValuesArray(1) = parentcrmp_profilRowBycrmp_profil_crmp_profil_champ(0)
            End If
            If (Not (parentdata_TableRowBydata_Table_crmp_profil_champ) Is Nothing) Then
                ' parent(0) of a data_TableRow is its id_table. A DBNull id there is copied as
                ' DBNull and then rejected by this table's null rule when the row is added.
                columnValuesArray(2) = parentdata_TableRowBydata_Table_crmp_profil_champ(0)
            End If
            If (Not (parentdata_ChampRowBydata_Champ_crmp_profil_champ) Is Nothing) Then
                ' For data_Champ the first column is id_champ, which lands in num_champ at index
                ' 3.
                columnValuesArray(3) = parentdata_ChampRowBydata_Champ_crmp_profil_champ(0)
            End If
            If (Not (parentdata_Type_RelationRowBydata_Type_Relation_crmp_profil_champ) Is Nothing) Then
                ' Index 5 is id_type_relation; index 4, habilitation, comes from the plain Byte
                ' parameter rather than from a parent row.
                columnValuesArray(5) = parentdata_Type_RelationRowBydata_Type_Relation_crmp_profil_champ(0)
            End If
            rowcrmp_profil_champRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_profil_champRow)
            Return rowcrmp_profil_champRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_profil_champ(ByVal id_profil_champ As Integer) As crmp_profil_champRow
            Return CType(Me.Rows.Find(New Object() {id_profil_champ}),crmp_profil_champRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_profil_champDataTable = CType(MyBase.Clone,crmp_profil_champDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' CreateInstance returns a table with only the six stored columns and the flag still
            ' false.
            Return New crmp_profil_champDataTable()
        End Function
        
        ''' <summary>
        ''' InitVars rebinds only the six stored columns. The display column fields are set only by
        ''' InitClassVS and initVarVs. After Clone or deserialization, those fields therefore stay
        ''' Nothing even when the columns are present.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_profil_champ = MyBase.Columns("id_profil_champ")
            Me.columnid_profil = MyBase.Columns("id_profil")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnnum_champ = MyBase.Columns("num_champ")
            Me.columnhabilitation = MyBase.Columns("habilitation")
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_profil_champ = New Global.System.Data.DataColumn("id_profil_champ", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil_champ)
            Me.columnid_profil = New Global.System.Data.DataColumn("id_profil", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_profil)
            ' id_table here is a Byte, matching data_Table.id_table, so table ids stay in 0..255.
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnnum_champ = New Global.System.Data.DataColumn("num_champ", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_champ)
            Me.columnhabilitation = New Global.System.Data.DataColumn("habilitation", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnhabilitation)
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            ' id_profil_champ is the primary key. The same profile, table, field and relation
            ' combination can still occur on more than one row, because no constraint covers it.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_profil_champ}, true))
            Me.columnid_profil_champ.AllowDBNull = false
            Me.columnid_profil_champ.Unique = true
            Me.columnid_profil.AllowDBNull = false
            Me.columnid_table.AllowDBNull = false
            Me.columnnum_champ.AllowDBNull = false
            ' habilitation has no default value, so each new row must be given one before
            ' Rows.Add.
            Me.columnhabilitation.AllowDBNull = false
            Me.columnid_type_relation.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_profil_champRow() As crmp_profil_champRow
            Return CType(Me.NewRow,crmp_profil_champRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_profil_champRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_profil_champRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' Handlers on crmp_profil_champRowChanged also fire for the display-column writes that
            ' Initialise makes, once per column written, and again with action Commit when its
            ' AcceptChanges runs.
            RaiseEvent crmp_profil_champRowChanged(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent crmp_profil_champRowChanging(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent crmp_profil_champRowDeleted(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent crmp_profil_champRowDeleting(Me, New crmp_profil_champRowChangeEvent(CType(e.Row,crmp_profil_champRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_profil_champRow(ByVal row As crmp_profil_champRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProfil1 = New dsProfil1()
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
            ' As in the other tables, only this tableTypeName literal sets the method apart from
            ' its siblings.
            attribute2.FixedValue = "crmp_profil_champDataTable"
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
        
        ''' <summary>
        ''' InitClassVS creates the Modification, Consultation and Invisible columns with Hidden
        ''' mapping; the stored columns use Element mapping. The new columns allow no null and
        ''' default to false. It is public, but calling it a second time on the same table throws
        ''' because the column names already exist. Initialise checks _blnInitialiser before calling
        ''' it.
        ''' </summary>
        Public Sub InitClassVS()
            Me.columnModification = New Global.System.Data.DataColumn("Modification", GetType(Boolean), Nothing, Global.System.Data.MappingType.Hidden)
            Me.columnConsultation = New Global.System.Data.DataColumn("Consultation", GetType(Boolean), Nothing, Global.System.Data.MappingType.Hidden)
            Me.columnInvisible = New Global.System.Data.DataColumn("Invisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Hidden)
            ' The null and default rules are set before the Add calls below. A table that already
            ' holds rows therefore fills the new columns with false rather than DBNull.
            Me.columnModification.AllowDBNull = false
            Me.columnConsultation.AllowDBNull = false
            Me.columnInvisible.AllowDBNull = false
            Me.columnModification.DefaultValue = false
            Me.columnConsultation.DefaultValue = false
            Me.columnInvisible.DefaultValue = false
            ' The columns are added after all the stored columns, so they take the last three
            ' ordinals. ItemArray and the index-based Add overloads keep their six-value layout.
            MyBase.Columns.Add(Me.columnModification)
            MyBase.Columns.Add(Me.columnConsultation)
            MyBase.Columns.Add(Me.columnInvisible)
            ' This is the only place the flag is set. Clone and serialization do not carry this
            ' plain field, even when they copy the columns themselves.
            Me._blnInitialiser = true
        End Sub
        
        ''' <summary>
        ''' initVarVs rebinds the display column fields by name. Only Initialise calls it.
        ''' </summary>
        Private Sub initVarVs()
            ' Columns(name) returns Nothing for a missing name, so calling this before the display
            ' columns exist leaves all three fields Nothing.
            Me.columnModification = MyBase.Columns("Modification")
            Me.columnConsultation = MyBase.Columns("Consultation")
            Me.columnInvisible = MyBase.Columns("Invisible")
        End Sub
        
        ''' <summary>
        ''' ModificationColumn, ConsultationColumn and InvisibleColumn return Nothing until
        ''' InitClassVS has run on this instance. InitVars and Clone do not set them.
        ''' </summary>
        Public ReadOnly Property ModificationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnModification
            End Get
        End Property
        
        Public ReadOnly Property ConsultationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsultation
            End Get
        End Property
        
        Public ReadOnly Property InvisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnInvisible
            End Get
        End Property
        
        ''' <summary>
        ''' Initialise adds the three display columns on its first call, then copies the decoded
        ''' habilitation of every row into them and accepts all changes. Call it once the rows are
        ''' loaded. Rows added later keep the default false in all three columns until Initialise
        ''' runs again or the row's own Initialise is called.
        ''' </summary>
        Public Sub Initialise()
            ' _blnInitialiser and the Columns collection together guard against adding the
            ' columns twice, since a clone or deserialized table can carry them without the flag. A
            ' second Add of the same column name throws DuplicateNameException.
            If Not Me._blnInitialiser Then
                ' InitClassVS already sets the three column fields. The initVarVs call that
                ' follows fetches the same columns again by name.
                If Not MyBase.Columns.Contains("Modification") Then
                    ' Example: a clone whose source had already run Initialise holds the
                    ' Modification column, so InitClassVS is skipped and only initVarVs runs.
                    Me.InitClassVS()
                End If
                Me.initVarVs()
            End If
            ' Any exception inside the loop ends it and is passed on to the caller, and
            ' AcceptChanges is then not reached. Rows in Deleted state are skipped, because their
            ' values cannot be read.
            Try
                ' The loop covers every entry in Rows except deleted ones, including rows added
                ' since the last AcceptChanges.
                For Each row As crmp_profil_champRow In Me.Rows
                    If row.RowState = Global.System.Data.DataRowState.Deleted Then Continue For
                    ' The values come from the row properties, which decode habilitation. Writing
                    ' the display columns never changes habilitation, and editing them later does
                    ' not write back to it.
                    row(Me.columnModification) = row.Modification
                    row(Me.columnConsultation) = row.Consultation
                    row(Me.columnInvisible) = row.Invisible
                Next
            Catch ex As Global.System.Exception
                ' Throw without an argument rethrows the exception with its original stack trace;
                ' the Catch adds no handling of its own.
                Throw
            End Try
            ' AcceptChanges applies to the whole table, not just the three new columns. Every
            ' pending add, edit or delete in crmp_profil_champ is committed here, deleted rows are
            ' removed, and every RowState becomes Unchanged. Code that later saves by RowState
            ' will see nothing that happened before this call.
            Me.AcceptChanges()
        End Sub
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class data_TableDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' id_table is a Byte, so table ids run from 0 to 255 and match the type of
        ''' crmp_profil_champ.id_table.
        ''' </summary>
        Private columnid_table As Global.System.Data.DataColumn
        
        ''' <summary>
        ''' lib_table is the table's text label. No MaxLength is set on it, so any length is
        ''' accepted.
        ''' </summary>
        Private columnlib_table As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "data_Table"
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
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_table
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As data_TableRow
            Get
                Return CType(Me.Rows(index),data_TableRow)
            End Get
        End Property
        
        Public Event data_TableRowChanging As data_TableRowChangeEventHandler
        
        Public Event data_TableRowChanged As data_TableRowChangeEventHandler
        
        Public Event data_TableRowDeleting As data_TableRowChangeEventHandler
        
        Public Event data_TableRowDeleted As data_TableRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddata_TableRow(ByVal row As data_TableRow)
            ' Duplicate id_table values are accepted, since this table has no key and no unique
            ' rule.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddata_TableRow(ByVal id_table As Byte, ByVal lib_table As String) As data_TableRow
            Dim rowdata_TableRow As data_TableRow = CType(Me.NewRow,data_TableRow)
            ' Passing Nothing for lib_table leaves that column DBNull, which this table allows.
            Dim columnValuesArray() As Object = New Object() {id_table, lib_table}
            rowdata_TableRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdata_TableRow)
            Return rowdata_TableRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As data_TableDataTable = CType(MyBase.Clone,data_TableDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New data_TableDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnlib_table = MyBase.Columns("lib_table")
        End Sub
        
        ''' <summary>
        ''' data_Table has no primary key and no null rule, so it has no FindBy method. Rows.Find on
        ''' it throws MissingPrimaryKeyException, and both columns may hold DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' id_table is Byte here as in crmp_profil_champ; the relation between them depends on
            ' both types staying equal.
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnlib_table = New Global.System.Data.DataColumn("lib_table", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_table)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdata_TableRow() As data_TableRow
            Return CType(Me.NewRow,data_TableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New data_TableRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(data_TableRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent data_TableRowChanged(Me, New data_TableRowChangeEvent(CType(e.Row,data_TableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent data_TableRowChanging(Me, New data_TableRowChangeEvent(CType(e.Row,data_TableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent data_TableRowDeleted(Me, New data_TableRowChangeEvent(CType(e.Row,data_TableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent data_TableRowDeleting(Me, New data_TableRowChangeEvent(CType(e.Row,data_TableRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedata_TableRow(ByVal row As data_TableRow)
            ' Removing a data_Table row leaves crmp_profil_champ rows with its id in place; their
            ' data_TableRow accessor then returns Nothing unless another row shares that id.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProfil1 = New dsProfil1()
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
            attribute2.FixedValue = "data_TableDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class data_ChampDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' id_champ is Byte, so at most 256 distinct field ids fit.
        ''' </summary>
        Private columnid_champ As Global.System.Data.DataColumn
        
        Private columnlib_champ As Global.System.Data.DataColumn
        
        Private columnopt_invisible As Global.System.Data.DataColumn
        
        Private columnid_table As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "data_Champ"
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
        Public ReadOnly Property id_champColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_champ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_champColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_champ
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property opt_invisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnopt_invisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_table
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As data_ChampRow
            Get
                Return CType(Me.Rows(index),data_ChampRow)
            End Get
        End Property
        
        Public Event data_ChampRowChanging As data_ChampRowChangeEventHandler
        
        Public Event data_ChampRowChanged As data_ChampRowChangeEventHandler
        
        Public Event data_ChampRowDeleting As data_ChampRowChangeEventHandler
        
        Public Event data_ChampRowDeleted As data_ChampRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddata_ChampRow(ByVal row As data_ChampRow)
            ' Like data_Table, this table accepts duplicate id_champ values, having no key.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddata_ChampRow(ByVal id_champ As Byte, ByVal lib_champ As String, ByVal opt_invisible As Boolean, ByVal id_table As Short) As data_ChampRow
            Dim rowdata_ChampRow As data_ChampRow = CType(Me.NewRow,data_ChampRow)
            ' Example: Adddata_ChampRow(4, label, False, 3) stores id_champ 4 and id_table 3 as a
            ' Short. Because id_table is a Short here, a data_Champ row can hold a table id above
            ' 255, which no Byte id_table column can.
            Dim columnValuesArray() As Object = New Object() {id_champ, lib_champ, opt_invisible, id_table}
            rowdata_ChampRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdata_ChampRow)
            Return rowdata_ChampRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As data_ChampDataTable = CType(MyBase.Clone,data_ChampDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New data_ChampDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_champ = MyBase.Columns("id_champ")
            Me.columnlib_champ = MyBase.Columns("lib_champ")
            Me.columnopt_invisible = MyBase.Columns("opt_invisible")
            Me.columnid_table = MyBase.Columns("id_table")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_champ = New Global.System.Data.DataColumn("id_champ", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_champ)
            Me.columnlib_champ = New Global.System.Data.DataColumn("lib_champ", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_champ)
            Me.columnopt_invisible = New Global.System.Data.DataColumn("opt_invisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnopt_invisible)
            ' data_Champ.id_table is a Short, while data_Table.id_table and
            ' crmp_profil_champ.id_table are Bytes. No relation uses data_Champ.id_table.
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            ' A data_Champ row added without an explicit opt_invisible gets true.
            Me.columnopt_invisible.DefaultValue = CType(true,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdata_ChampRow() As data_ChampRow
            ' A row from here already holds opt_invisible true before any value is set, because
            ' the column default is applied when the row is created.
            Return CType(Me.NewRow,data_ChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New data_ChampRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(data_ChampRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent data_ChampRowChanged(Me, New data_ChampRowChangeEvent(CType(e.Row,data_ChampRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent data_ChampRowChanging(Me, New data_ChampRowChangeEvent(CType(e.Row,data_ChampRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent data_ChampRowDeleted(Me, New data_ChampRowChangeEvent(CType(e.Row,data_ChampRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent data_ChampRowDeleting(Me, New data_ChampRowChangeEvent(CType(e.Row,data_ChampRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedata_ChampRow(ByVal row As data_ChampRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProfil1 = New dsProfil1()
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
            attribute2.FixedValue = "data_ChampDataTable"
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
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class data_Type_RelationDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' id_type_relation is Byte and is the parent column for
        ''' crmp_profil_champ.id_type_relation.
        ''' </summary>
        Private columnid_type_relation As Global.System.Data.DataColumn
        
        Private columnlib_type_relation As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "data_Type_Relation"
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As data_Type_RelationRow
            Get
                Return CType(Me.Rows(index),data_Type_RelationRow)
            End Get
        End Property
        
        Public Event data_Type_RelationRowChanging As data_Type_RelationRowChangeEventHandler
        
        Public Event data_Type_RelationRowChanged As data_Type_RelationRowChangeEventHandler
        
        Public Event data_Type_RelationRowDeleting As data_Type_RelationRowChangeEventHandler
        
        Public Event data_Type_RelationRowDeleted As data_Type_RelationRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Adddata_Type_RelationRow(ByVal row As data_Type_RelationRow)
            ' Duplicate relation-type ids are accepted, since this table has no key.
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Adddata_Type_RelationRow(ByVal id_type_relation As Byte, ByVal lib_type_relation As String) As data_Type_RelationRow
            Dim rowdata_Type_RelationRow As data_Type_RelationRow = CType(Me.NewRow,data_Type_RelationRow)
            ' Example: Adddata_Type_RelationRow(2, label) creates the row that crmp_profil_champ
            ' rows with id_type_relation 2 resolve to as their parent.
            Dim columnValuesArray() As Object = New Object() {id_type_relation, lib_type_relation}
            rowdata_Type_RelationRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowdata_Type_RelationRow)
            Return rowdata_Type_RelationRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As data_Type_RelationDataTable = CType(MyBase.Clone,data_Type_RelationDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New data_Type_RelationDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_type_relation = MyBase.Columns("id_type_relation")
            Me.columnlib_type_relation = MyBase.Columns("lib_type_relation")
        End Sub
        
        ''' <summary>
        ''' data_Type_Relation has no key and no null rule either. Its typed getters wrap a DBNull
        ''' cast in StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_type_relation = New Global.System.Data.DataColumn("id_type_relation", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_type_relation)
            Me.columnlib_type_relation = New Global.System.Data.DataColumn("lib_type_relation", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_type_relation)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newdata_Type_RelationRow() As data_Type_RelationRow
            Return CType(Me.NewRow,data_Type_RelationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New data_Type_RelationRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(data_Type_RelationRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            RaiseEvent data_Type_RelationRowChanged(Me, New data_Type_RelationRowChangeEvent(CType(e.Row,data_Type_RelationRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent data_Type_RelationRowChanging(Me, New data_Type_RelationRowChangeEvent(CType(e.Row,data_Type_RelationRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent data_Type_RelationRowDeleted(Me, New data_Type_RelationRowChangeEvent(CType(e.Row,data_Type_RelationRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent data_Type_RelationRowDeleting(Me, New data_Type_RelationRowChangeEvent(CType(e.Row,data_Type_RelationRow), e.Action))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removedata_Type_RelationRow(ByVal row As data_Type_RelationRow)
            ' Removing a relation type leaves rights rows that use its id in place; their
            ' data_Type_RelationRow accessor then returns Nothing.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsProfil1 = New dsProfil1()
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
            attribute2.FixedValue = "data_Type_RelationDataTable"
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
    Public Class crmp_profilRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_profil As crmp_profilDataTable
        
        ''' <summary>
        ''' The typed table is cached when the row is built, so the properties read columns through
        ''' that table's fields.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is already set by the row builder, so this cast yields the typed table the
            ' row was created for.
            Me.tablecrmp_profil = CType(Me.Table,crmp_profilDataTable)
        End Sub
        
        ''' <summary>
        ''' The crmp table getters have no DBNull wrapper. Their columns disallow null, and a DBNull
        ''' read still throws InvalidCastException directly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil.id_profilColumn),Integer)
            End Get
            Set
                ' Setting id_profil on an added row rechecks the primary key, so assigning a value
                ' that another row already holds throws ConstraintException.
                Me(Me.tablecrmp_profil.id_profilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_profil() As String
            Get
                Return CType(Me(Me.tablecrmp_profil.lib_profilColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_profil.lib_profilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property actif() As Boolean
            Get
                Return CType(Me(Me.tablecrmp_profil.actifColumn),Boolean)
            End Get
            Set
                Me(Me.tablecrmp_profil.actifColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Getcrmp_profil_regisRows returns an empty array, not Nothing, when the relation is
        ''' missing from the table. Child rows are matched by id_profil only.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmp_profil_regisRows() As crmp_profil_regisRow()
            If (Me.Table.ChildRelations("FK_crmp_profil_regis_crmp_profil") Is Nothing) Then
                ' A bound of -1 makes a zero-length array.
                Return New crmp_profil_regisRow(-1) {}
            Else
                ' This CType succeeds because the child table's GetRowType reports
                ' crmp_profil_regisRow, so GetChildRows builds an array of that type.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("FK_crmp_profil_regis_crmp_profil")),crmp_profil_regisRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmp_profil_champRows() As crmp_profil_champRow()
            ' This lists every rights row for this profile, across all tables and fields.
            If (Me.Table.ChildRelations("crmp_profil_crmp_profil_champ") Is Nothing) Then
                Return New crmp_profil_champRow(-1) {}
            Else
                ' Child rows are matched on their current id_profil, so a rights row whose
                ' id_profil was edited moves to its new profile at once.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("crmp_profil_crmp_profil_champ")),crmp_profil_champRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_profil_regisRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_profil_regis As crmp_profil_regisDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_profil_regis = CType(Me.Table,crmp_profil_regisDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil_regis() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_regis.id_profil_regisColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_profil_regis.id_profil_regisColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_regis.id_profilColumn),Integer)
            End Get
            Set
                ' Changing id_profil moves the setting to another profile; nothing checks that
                ' this profile exists.
                Me(Me.tablecrmp_profil_regis.id_profilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cle() As String
            Get
                Return CType(Me(Me.tablecrmp_profil_regis.cleColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_profil_regis.cleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valeur() As String
            Get
                Return CType(Me(Me.tablecrmp_profil_regis.valeurColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_profil_regis.valeurColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no foreign key constraint, the getter returns Nothing when no profile has this
        ''' id_profil.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmp_profilRow() As crmp_profilRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("FK_crmp_profil_regis_crmp_profil")),crmp_profilRow)
            End Get
            Set
                ' SetParentRow copies the parent's id_profil into this row. Passing Nothing sets
                ' id_profil to DBNull, which this column rejects.
                Me.SetParentRow(value, Me.Table.ParentRelations("FK_crmp_profil_regis_crmp_profil"))
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_profil_champRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_profil_champ As crmp_profil_champDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_profil_champ = CType(Me.Table,crmp_profil_champDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil_champ() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_profil_champColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_profil_champColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_profil() As Integer
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_profilColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_profilColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_tableColumn),Byte)
            End Get
            Set
                ' Assigning a Byte keeps id_table between 0 and 255; there is no check that a
                ' data_Table row with this id exists.
                Me(Me.tablecrmp_profil_champ.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_champ() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.num_champColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.num_champColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property habilitation() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.habilitationColumn),Byte)
            End Get
            Set
                ' Setting habilitation changes what Modification, Consultation and Invisible
                ' return at once, but not the stored display columns until Initialise runs.
                Me(Me.tablecrmp_profil_champ.habilitationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Byte
            Get
                Return CType(Me(Me.tablecrmp_profil_champ.id_type_relationColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_profil_champ.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property crmp_profilRow() As crmp_profilRow
            Get
                ' This returns Nothing when no crmp_profil row has this row's id_profil.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("crmp_profil_crmp_profil_champ")),crmp_profilRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("crmp_profil_crmp_profil_champ"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_TableRow() As data_TableRow
            Get
                ' This matches this row's id_table against data_Table.id_table; with duplicate
                ' table ids present, the lookup has more than one candidate.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("data_Table_crmp_profil_champ")),data_TableRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("data_Table_crmp_profil_champ"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_ChampRow() As data_ChampRow
            Get
                ' This matches num_champ against data_Champ.id_champ; a field number with no
                ' data_Champ row yields Nothing.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("data_Champ_crmp_profil_champ")),data_ChampRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("data_Champ_crmp_profil_champ"))
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property data_Type_RelationRow() As data_Type_RelationRow
            Get
                ' This matches id_type_relation against data_Type_Relation.id_type_relation and
                ' yields Nothing when no type row has that id.
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("data_Type_Relation_crmp_profil_champ")),data_Type_RelationRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("data_Type_Relation_crmp_profil_champ"))
            End Set
        End Property
        
        ''' <summary>
        ''' The three flags decode habilitation: 0 gives Modification, 1 gives Consultation and 2
        ''' gives Invisible. For those three codes exactly one flag is true. Any other byte value,
        ''' such as 3, leaves all three false, so a grid shows no box ticked. Example: habilitation
        ''' = 1 reads as Modification false, Consultation true, Invisible false.
        ''' </summary>
        <Global.System.ComponentModel.Bindable(true)>  _
        Public ReadOnly Property Modification() As Boolean
            Get
                ' This reads the stored column without a null check. A row whose habilitation is
                ' still DBNull, such as a fresh NewRow before the value is set, makes this cast
                ' throw InvalidCastException.
                If CType(Me(Me.tablecrmp_profil_champ.habilitationColumn),Byte) = 0 Then
                    Return true
                End If
                Return false
            End Get
        End Property
        
        ''' <summary>
        ''' Consultation is true only for habilitation 1 and is computed on every read, so it always
        ''' follows the current stored value.
        ''' </summary>
        <Global.System.ComponentModel.Bindable(true)>  _
        Public ReadOnly Property Consultation() As Boolean
            Get
                If CType(Me(Me.tablecrmp_profil_champ.habilitationColumn),Byte) = 1 Then
                    Return true
                End If
                Return false
            End Get
        End Property
        
        ''' <summary>
        ''' Invisible is true only for habilitation 2. It has no link to opt_invisible in
        ''' data_Champ; the two are separate values.
        ''' </summary>
        <Global.System.ComponentModel.Bindable(true)>  _
        Public ReadOnly Property Invisible() As Boolean
            Get
                If CType(Me(Me.tablecrmp_profil_champ.habilitationColumn),Byte) = 2 Then
                    Return true
                End If
                Return false
            End Get
        End Property
        
        ''' <summary>
        ''' This refreshes the display columns of one row. The table's InitClassVS must have run
        ''' first; otherwise the column properties are Nothing and the indexer throws. Unlike the
        ''' table's Initialise, it does not call AcceptChanges, so the row can be left in the
        ''' Modified state.
        ''' </summary>
        Public Sub Initialise()
            ' Example: a row with habilitation 2 gets false, false and true written into
            ' Modification, Consultation and Invisible.
            Me(Me.tablecrmp_profil_champ.ModificationColumn) = Me.Modification
            Me(Me.tablecrmp_profil_champ.ConsultationColumn) = Me.Consultation
            Me(Me.tablecrmp_profil_champ.InvisibleColumn) = Me.Invisible
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class data_TableRow
        Inherits Global.System.Data.DataRow
        
        Private tabledata_Table As data_TableDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledata_Table = CType(Me.Table,data_TableDataTable)
        End Sub
        
        ''' <summary>
        ''' The data table columns allow null. A DBNull value surfaces as StrongTypingException with
        ''' the original InvalidCastException inside, so check Isid_tableNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                Try 
                    Return CType(Me(Me.tabledata_Table.id_tableColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    ' The cast fails only on DBNull here, since the column holds Byte values; the
                    ' message names the column and the table.
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_table' dans la table 'data_Table' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Table.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_table() As String
            Get
                Try 
                    Return CType(Me(Me.tabledata_Table.lib_tableColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_table' dans la table 'data_Table' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Table.lib_tableColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Isid_tableNull and Setid_tableNull exist only because this column allows null.
        ''' Setid_tableNull stores DBNull, not 0.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_tableNull() As Boolean
            ' IsNull reads the stored value without casting it, so it never throws
            ' StrongTypingException.
            Return Me.IsNull(Me.tabledata_Table.id_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_tableNull()
            Me(Me.tabledata_Table.id_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_tableNull() As Boolean
            Return Me.IsNull(Me.tabledata_Table.lib_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_tableNull()
            Me(Me.tabledata_Table.lib_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmp_profil_champRows() As crmp_profil_champRow()
            ' This returns every rights row with this id_table. If two data_Table rows share an
            ' id, both return the same children.
            If (Me.Table.ChildRelations("data_Table_crmp_profil_champ") Is Nothing) Then
                Return New crmp_profil_champRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("data_Table_crmp_profil_champ")),crmp_profil_champRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class data_ChampRow
        Inherits Global.System.Data.DataRow
        
        Private tabledata_Champ As data_ChampDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledata_Champ = CType(Me.Table,data_ChampDataTable)
        End Sub
        
        ''' <summary>
        ''' The same DBNull rule applies to the data_Champ row getters, and each has a matching
        ''' Is...Null method.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_champ() As Byte
            Get
                Try 
                    Return CType(Me(Me.tabledata_Champ.id_champColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_champ' dans la table 'data_Champ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Champ.id_champColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_champ() As String
            Get
                Try 
                    Return CType(Me(Me.tabledata_Champ.lib_champColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_champ' dans la table 'data_Champ' est DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Champ.lib_champColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property opt_invisible() As Boolean
            Get
                Try 
                    ' A fresh row holds the default true here; DBNull appears only after
                    ' Setopt_invisibleNull or an explicit DBNull value.
                    Return CType(Me(Me.tabledata_Champ.opt_invisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'opt_invisible' dans la table 'data_Champ' est DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Champ.opt_invisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Short
            Get
                Try 
                    ' id_table is read as a Short here, unlike the Byte id_table of data_Table and
                    ' crmp_profil_champ.
                    Return CType(Me(Me.tabledata_Champ.id_tableColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_table' dans la table 'data_Champ' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Champ.id_tableColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_champNull() As Boolean
            Return Me.IsNull(Me.tabledata_Champ.id_champColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_champNull()
            Me(Me.tabledata_Champ.id_champColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_champNull() As Boolean
            Return Me.IsNull(Me.tabledata_Champ.lib_champColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_champNull()
            Me(Me.tabledata_Champ.lib_champColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isopt_invisibleNull() As Boolean
            Return Me.IsNull(Me.tabledata_Champ.opt_invisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setopt_invisibleNull()
            ' This replaces the default true with DBNull, after which the opt_invisible getter
            ' throws.
            Me(Me.tabledata_Champ.opt_invisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_tableNull() As Boolean
            Return Me.IsNull(Me.tabledata_Champ.id_tableColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_tableNull()
            Me(Me.tabledata_Champ.id_tableColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmp_profil_champRows() As crmp_profil_champRow()
            If (Me.Table.ChildRelations("data_Champ_crmp_profil_champ") Is Nothing) Then
                Return New crmp_profil_champRow(-1) {}
            Else
                ' Child rows are the rights rows whose num_champ equals this row's id_champ.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("data_Champ_crmp_profil_champ")),crmp_profil_champRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class data_Type_RelationRow
        Inherits Global.System.Data.DataRow
        
        Private tabledata_Type_Relation As data_Type_RelationDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tabledata_Type_Relation = CType(Me.Table,data_Type_RelationDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_type_relation() As Byte
            Get
                Try 
                    Return CType(Me(Me.tabledata_Type_Relation.id_type_relationColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_type_relation' dans la table 'data_Type_Relati"& _ 
                            "on' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Type_Relation.id_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_type_relation() As String
            Get
                Try 
                    Return CType(Me(Me.tabledata_Type_Relation.lib_type_relationColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_type_relation' dans la table 'data_Type_Relati"& _ 
                            "on' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledata_Type_Relation.lib_type_relationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_type_relationNull() As Boolean
            Return Me.IsNull(Me.tabledata_Type_Relation.id_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_type_relationNull()
            Me(Me.tabledata_Type_Relation.id_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Islib_type_relationNull() As Boolean
            Return Me.IsNull(Me.tabledata_Type_Relation.lib_type_relationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setlib_type_relationNull()
            Me(Me.tabledata_Type_Relation.lib_type_relationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Getcrmp_profil_champRows() As crmp_profil_champRow()
            If (Me.Table.ChildRelations("data_Type_Relation_crmp_profil_champ") Is Nothing) Then
                Return New crmp_profil_champRow(-1) {}
            Else
                ' Child rows are matched on id_type_relation. A parent whose id is DBNull matches
                ' none, because every child id must be set.
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("data_Type_Relation_crmp_profil_champ")),crmp_profil_champRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crmp_profilRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' eventRow is the row the change applies to, the same object that stays in the table
        ''' afterwards.
        ''' </summary>
        Private eventRow As crmp_profilRow
        
        ''' <summary>
        ''' eventAction tells Add, Change, Delete, Commit, Rollback and the other DataRowAction
        ''' values apart.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        ''' <summary>
        ''' Row and Action are captured when the event is raised. In RowDeleted handlers the row is
        ''' already Deleted, and reading its current values throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_profilRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_profilRow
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
    Public Class crmp_profil_regisRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' This class has the same shape as crmp_profilRowChangeEvent, typed for settings rows.
        ''' </summary>
        Private eventRow As crmp_profil_regisRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_profil_regisRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_profil_regisRow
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
    Public Class crmp_profil_champRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' This class is typed for rights rows, so handlers can read the decoded flags straight
        ''' from Row.
        ''' </summary>
        Private eventRow As crmp_profil_champRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crmp_profil_champRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crmp_profil_champRow
            Get
                ' Reading the decoded flags of a row in Deleted state throws, because its current
                ' values are gone.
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
    Public Class data_TableRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The data_Table event argument follows the same pattern, typed for data_TableRow.
        ''' </summary>
        Private eventRow As data_TableRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As data_TableRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As data_TableRow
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
    Public Class data_ChampRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The data_Champ event argument follows the same pattern, typed for data_ChampRow.
        ''' </summary>
        Private eventRow As data_ChampRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As data_ChampRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As data_ChampRow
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
    Public Class data_Type_RelationRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The last event argument class carries a data_Type_RelationRow and its action.
        ''' </summary>
        Private eventRow As data_Type_RelationRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As data_Type_RelationRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As data_Type_RelationRow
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
