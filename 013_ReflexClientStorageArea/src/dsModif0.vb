Option Strict Off
Option Explicit On

''' <summary>
''' Typed DataSet holding the single crms_modif table. Every constructor, deserialization path and
''' Clone ends by rebinding tablecrms_modif to the table instance actually held in Tables. Otherwise
''' the crms_modif property would return a table that is no longer part of the set.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.Serializable(),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsModif0"),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsModif0
    Inherits System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle on the crms_modif table in Tables. InitClass sets it directly and InitVars sets
    ''' it by name lookup, so it becomes Nothing whenever the set holds no table of that name.
    ''' </summary>
    Private tablecrms_modif As crms_modifDataTable
    
    ''' <summary>
    ''' Backing store for the SchemaSerializationMode override. It starts as IncludeSchema,
    ''' InitClass sets it again, and Clone copies it to the new set.
    ''' </summary>
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        ' BeginInit and EndInit bracket InitClass, so the typed table is added while the set is in
        ' its initializing state.
        MyBase.New
        Me.BeginInit
        ' InitClass assigns tablecrms_modif itself and builds the columns through the table's own
        ' constructor, so no InitVars call is needed on this path.
        Me.InitClass
        ' The handlers are attached after InitClass, so the initial Tables.Add does not trigger
        ' them.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
        ' After EndInit the set holds exactly one table, crms_modif, with its eight columns and
        ' its unique key.
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        ' The False argument tells the base constructor not to build the schema, so the branches
        ' below build it.
        MyBase.New(info, context, false)
        ' When the data came in the binary format, nothing more is read here. Only the table field
        ' is rebound and the schema handlers are attached before returning.
        If (Me.IsBinarySerialized(info, context) = true) Then
            ' False rebinds only tablecrms_modif; the table's own column fields are not looked up
            ' on this path.
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            ' Returning here skips the XmlSchema and GetSerializationData steps, which apply only
            ' to the XML format.
            Return
        End If
        ' "XmlSchema" must be present in info. With IncludeSchema the typed table is built from
        ' that schema in a scratch DataSet; otherwise the schema is read straight into this set.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        ' The mode comes from the serialized data, not from this instance's field, which still
        ' holds its initial IncludeSchema.
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' The scratch set only parses the schema text. Its table is used as a template and
            ' then merged in, and the scratch set is not kept.
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            ' If the incoming schema has no crms_modif table, none is added, and the crms_modif
            ' property returns Nothing after InitVars.
            If (Not (ds.Tables("crms_modif")) Is Nothing) Then
                ' The copying constructor takes only table-level properties and creates no
                ' columns. The Merge below adds the columns and constraints from ds, and InitVars
                ' must run after it so the column fields find them.
                MyBase.Tables.Add(New crms_modifDataTable(ds.Tables("crms_modif")))
            End If
            ' The set-level settings are copied from the scratch set before the Merge, so the
            ' merge and the data read later run under the incoming EnforceConstraints,
            ' CaseSensitive and Locale.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' preserveChanges False and MissingSchemaAction.Add bring over every column,
            ' constraint and any extra table that the scratch set defines. For example, an
            ' incoming schema with a second table adds that table as a plain DataTable next to
            ' crms_modif.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            ' The parameterless InitVars rebinds both the table field and the eight column fields,
            ' now that Merge has created the columns.
            Me.InitVars
        Else
            ' With ExcludeSchema the schema text is read directly into this set instead of going
            ' through the typed copy and Merge.
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        ' Row data is read only after the schema is in place, so values land in typed columns.
        Me.GetSerializationData(info, context)
        ' The handlers are attached last, so tables added during deserialization do not call
        ' SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler Me.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property crms_modif() As crms_modifDataTable
        Get
            ' The result is Nothing when InitVars found no table named crms_modif, as after a
            ' removal or an incoming schema without that table.
            Return Me.tablecrms_modif
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            ' The override keeps the mode in its own field, which the base serialization reads
            ' through this property.
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            ' Same collection object as MyBase.Tables. The shadowing only changes the designer
            ' attributes, which hide it from designer serialization.
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            ' Also the base collection, hidden from the designer in the same way as Tables.
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        ' When the base class calls this hook, InitClass builds a fresh typed table as the public
        ' constructor does, but no SchemaChanged handlers are attached on this path.
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        ' Rebinds the clone's typed fields to its own tables and carries the serialization mode
        ' across explicitly.
        Dim cln As dsModif0 = CType(MyBase.Clone,dsModif0)
        ' InitVars runs on the clone, not on Me, so the clone's fields point at the clone's own
        ' tables and never at this set's table.
        cln.InitVars
        ' For example, cloning a set switched to ExcludeSchema gives a clone that also reports
        ' ExcludeSchema, instead of the IncludeSchema that InitClass would set.
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False keeps the designer from writing the table collection into code, because
        ' the constructor already builds the table.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Same as for Tables: relations are not written out by the designer.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' The mode is read from the incoming XML itself, so one reader path handles data written
        ' with and without an inline schema.
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' Reset removes the typed table. The removal fires SchemaChanged, which sets
            ' tablecrms_modif to Nothing until the table is rebuilt below.
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet()
            ' ReadXml reads both schema and rows into the scratch set, so the Merge below brings
            ' in the data as well.
            ds.ReadXml(reader)
            ' Without a crms_modif table in the input, no typed table is created, and the InitVars
            ' below leaves the crms_modif property returning Nothing.
            If (Not (ds.Tables("crms_modif")) Is Nothing) Then
                MyBase.Tables.Add(New crms_modifDataTable(ds.Tables("crms_modif")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' The set was just reset, so every column, constraint and row in it comes from the
            ' scratch set through this Merge.
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' This path reads into the existing typed schema, and InitVars then rebinds the
            ' fields.
            Me.ReadXml(reader)
            ' The rebind is still needed, because ReadXml may have added or replaced tables after
            ' the typed fields were set.
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        ' The schema goes through a memory stream so that the XmlSchema returned reflects the
        ' current tables and columns, including any that Merge added.
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream must be rewound after writing; reading from the end would yield an empty
        ' schema.
        stream.Position = 0
        ' With no validation handler, XmlSchema.Read throws on a schema error instead of reporting
        ' it.
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' The default form rebinds the column fields too. Use InitVars(False) only where the
        ' table's columns are handled elsewhere.
        Me.InitVars(true)
    End Sub
    
    ''' <summary>
    ''' Looks the table up by name, so tablecrms_modif becomes Nothing when no crms_modif table is
    ''' present. Passing False skips rebinding the table's column fields.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' The name lookup in the collection does not depend on letter case when only one table
        ' matches. If a table of that name exists but is a plain DataTable, the CType throws
        ' InvalidCastException.
        Me.tablecrms_modif = CType(MyBase.Tables("crms_modif"),crms_modifDataTable)
        If (initTable = true) Then
            ' Column rebinding is skipped when no table was found, so a missing table leaves the
            ' set usable with a Nothing crms_modif property.
            If (Not (Me.tablecrms_modif) Is Nothing) Then
                Me.tablecrms_modif.InitVars
            End If
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' These values form the schema that GetSchemaSerializable writes, so changing them changes
        ' the serialized XML.
        Me.DataSetName = "dsModif0"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsModif0.xsd"
        ' With constraints enforced, the unique key on id_modif is checked on every add, not
        ' deferred.
        Me.EnforceConstraints = true
        ' The setting goes through the overridden property, so it lands in
        ' _schemaSerializationMode.
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        ' The field is set before the Add, so the handle is valid without a name lookup.
        Me.tablecrms_modif = New crms_modifDataTable()
        MyBase.Tables.Add(Me.tablecrms_modif)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializecrms_modif() As Boolean
        ' Returning False keeps the designer from writing the crms_modif property's contents into
        ' code.
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals trigger a rebind. A crms_modif table added later is not picked up until
        ' InitVars is called.
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            ' For example, Tables.Remove(set.crms_modif) lands here and InitVars sets the field to
            ' Nothing, so crms_modif then returns Nothing.
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        ' A fresh instance is built only to produce the schema, so the schema always reflects
        ' InitClass and never a changed live set.
        Dim ds As dsModif0 = New dsModif0()
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
        ' The whole set schema is added to the caller's schema set, where the returned type can
        ' refer to it by namespace.
        xs.Add(ds.GetSchemaSerializable)
        Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
        ' The wildcard accepts elements from the set's own namespace, the one InitClass assigns.
        any1.Namespace = ds.Namespace
        sequence.Items.Add(any1)
        type.Particle = sequence
        ' The returned type's content is that single wildcard. Since XmlSchemaAny defaults to one
        ' occurrence, exactly one element of the set's namespace is expected.
        Return type
    End Function
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Delegate Sub crms_modifRowChangeEventHandler(ByVal sender As Object, ByVal e As crms_modifRowChangeEvent)
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class crms_modifDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        ''' <summary>
        ''' The eight column fields are set by InitClass or InitVars. They stay Nothing for a table
        ''' built by the copying constructor until InitVars runs after its columns exist.
        ''' </summary>
        Private columnid_modif As System.Data.DataColumn
        
        Private columnid_table As System.Data.DataColumn
        
        Private columnid_cle_table As System.Data.DataColumn
        
        Private columnid_colonne As System.Data.DataColumn
        
        Private columnval_entiere As System.Data.DataColumn
        
        Private columnval_text As System.Data.DataColumn
        
        Private columnval_datetime As System.Data.DataColumn
        
        Private columndate_modif As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            ' The name is set before InitClass, so the constraint and columns are added to a table
            ' that already has its final name.
            Me.TableName = "crms_modif"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
            ' The copied table must belong to a DataSet, or the comparisons below throw
            ' NullReferenceException. CaseSensitive, Locale and Namespace are copied only when
            ' they differ from the set's values, so that matching values keep following the set.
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
            ' Unlike the three settings above, Prefix and MinimumCapacity are always copied.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            ' The base constructor restores the columns from the serialized data, and InitVars
            ' then binds the column fields to them by name.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_modifColumn() As System.Data.DataColumn
            Get
                ' Like the other column properties, this returns Nothing until InitClass or
                ' InitVars has run.
                Return Me.columnid_modif
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_tableColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_table
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_cle_tableColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_cle_table
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_colonneColumn() As System.Data.DataColumn
            Get
                Return Me.columnid_colonne
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_entiereColumn() As System.Data.DataColumn
            Get
                Return Me.columnval_entiere
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_textColumn() As System.Data.DataColumn
            Get
                Return Me.columnval_text
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property val_datetimeColumn() As System.Data.DataColumn
            Get
                Return Me.columnval_datetime
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property date_modifColumn() As System.Data.DataColumn
            Get
                Return Me.columndate_modif
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count includes rows in the Deleted state. For example, calling
                ' DeleteByid_modif on an Unchanged row leaves Count the same until AcceptChanges
                ' removes the row.
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crms_modifRow
            Get
                ' An index outside 0 to Count - 1 throws, because Rows does.
                Return CType(Me.Rows(index),crms_modifRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The four events are raised by the On... overrides below, after the base events, and only
        ''' when a handler is attached.
        ''' </summary>
        Public Event crms_modifRowChanging As crms_modifRowChangeEventHandler
        
        Public Event crms_modifRowChanged As crms_modifRowChangeEventHandler
        
        Public Event crms_modifRowDeleting As crms_modifRowChangeEventHandler
        
        Public Event crms_modifRowDeleted As crms_modifRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrms_modifRow(ByVal row As crms_modifRow)
            ' The row must come from this table's Newcrms_modifRow and must not be attached yet.
            ' Rows.Add throws for a row that belongs to another table or is already in this one.
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrms_modifRow(ByVal id_modif As Long, ByVal id_table As Byte, ByVal id_cle_table As Integer, ByVal id_colonne As Byte, ByVal val_entiere As Integer, ByVal val_text As String, ByVal val_datetime As Date, ByVal date_modif As Date) As crms_modifRow
            Dim rowcrms_modifRow As crms_modifRow = CType(Me.NewRow,crms_modifRow)
            ' The array order must match the column order from InitClass: id_modif first,
            ' date_modif last.
            rowcrms_modifRow.ItemArray = New Object() {id_modif, id_table, id_cle_table, id_colonne, val_entiere, val_text, val_datetime, date_modif}
            ' An id_modif already in the table fails the unique key with ConstraintException. For
            ' example, adding two rows with id_modif 5 leaves only the first in the table.
            Me.Rows.Add(rowcrms_modifRow)
            Return rowcrms_modifRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_modif(ByVal id_modif As Long) As crms_modifRow
            ' The lookup goes through the primary key that InitClass set on id_modif. No matching
            ' row returns Nothing rather than throwing.
            Return CType(Me.Rows.Find(New Object() {id_modif}),crms_modifRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            ' The enumerator yields the table's rows, each a crms_modifRow, so For Each can use a
            ' crms_modifRow loop variable.
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            ' The base Clone copies the structure into a table made by CreateInstance. InitVars
            ' then binds the clone's column fields to its own columns.
            Dim cln As crms_modifDataTable = CType(MyBase.Clone,crms_modifDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            ' Base Clone and Copy create the new table through this, so copies stay typed.
            Return New crms_modifDataTable()
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Columns are found by name. A column missing from the table leaves its field Nothing,
            ' and reading that column through a row property then fails.
            Me.columnid_modif = MyBase.Columns("id_modif")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_colonne = MyBase.Columns("id_colonne")
            Me.columnval_entiere = MyBase.Columns("val_entiere")
            Me.columnval_text = MyBase.Columns("val_text")
            Me.columnval_datetime = MyBase.Columns("val_datetime")
            Me.columndate_modif = MyBase.Columns("date_modif")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' This order of Columns.Add fixes the ItemArray order used by Addcrms_modifRow.
            Me.columnid_modif = New System.Data.DataColumn("id_modif", GetType(System.Int64), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_modif)
            ' id_table and id_colonne are Byte columns: values must be 0 to 255, or conversion
            ' fails on set.
            Me.columnid_table = New System.Data.DataColumn("id_table", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            ' id_cle_table and val_entiere are Int32, so values beyond Integer range cannot be
            ' stored.
            Me.columnid_cle_table = New System.Data.DataColumn("id_cle_table", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_colonne = New System.Data.DataColumn("id_colonne", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_colonne)
            Me.columnval_entiere = New System.Data.DataColumn("val_entiere", GetType(System.Int32), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_entiere)
            Me.columnval_text = New System.Data.DataColumn("val_text", GetType(System.String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_text)
            Me.columnval_datetime = New System.Data.DataColumn("val_datetime", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnval_datetime)
            ' date_modif uses the same DateTime type as val_datetime but, unlike it, must always
            ' be set.
            Me.columndate_modif = New System.Data.DataColumn("date_modif", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            ' Passing True makes id_modif the table's PrimaryKey, which Rows.Find in
            ' FindByid_modif needs.
            Me.Constraints.Add(New System.Data.UniqueConstraint("dsModif0Key1", New System.Data.DataColumn() {Me.columnid_modif}, true))
            ' Only the three val_ columns may hold DBNull. A row added with any other column unset
            ' fails with NoNullAllowedException.
            Me.columnid_modif.AllowDBNull = false
            ' AllowDBNull False together with Unique means every row needs its own non-null
            ' id_modif, which is the rule Rows.Find relies on.
            Me.columnid_modif.Unique = true
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnid_colonne.AllowDBNull = false
            Me.columndate_modif.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrms_modifRow() As crms_modifRow
            ' The new row is detached and its columns hold DBNull until they are set. It joins the
            ' table only through Addcrms_modifRow(row).
            Return CType(Me.NewRow,crms_modifRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            ' The base NewRow calls this, so every row the table creates is a crms_modifRow. That
            ' is why the CType casts in Item and FindByid_modif succeed.
            Return New crms_modifRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            ' The base class learns from this that the table's rows are crms_modifRow.
            Return GetType(crms_modifRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            ' The base handler runs first, so untyped RowChanged subscribers see the change before
            ' typed ones. The typed event is built only when someone is subscribed.
            If (Not (Me.crms_modifRowChangedEvent) Is Nothing) Then
                RaiseEvent crms_modifRowChanged(Me, New crms_modifRowChangeEvent(CType(e.Row,crms_modifRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            ' Changing runs before the change is applied, so an exception thrown by a handler
            ' leaves the call that made the change and reaches its caller.
            MyBase.OnRowChanging(e)
            If (Not (Me.crms_modifRowChangingEvent) Is Nothing) Then
                RaiseEvent crms_modifRowChanging(Me, New crms_modifRowChangeEvent(CType(e.Row,crms_modifRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            ' By this point the row has been marked deleted. The Deleting event is the one in
            ' which its current values can still be read.
            MyBase.OnRowDeleted(e)
            If (Not (Me.crms_modifRowDeletedEvent) Is Nothing) Then
                RaiseEvent crms_modifRowDeleted(Me, New crms_modifRowChangeEvent(CType(e.Row,crms_modifRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            ' The typed Deleting event is raised after the base event, in the same order as the
            ' three overrides above.
            MyBase.OnRowDeleting(e)
            If (Not (Me.crms_modifRowDeletingEvent) Is Nothing) Then
                RaiseEvent crms_modifRowDeleting(Me, New crms_modifRowChangeEvent(CType(e.Row,crms_modifRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrms_modifRow(ByVal row As crms_modifRow)
            ' Removes the row outright with no Deleted state, so nothing is left for a later pass
            ' over deleted rows.
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            ' Unlike the set-level schema method, this describes a table element. The sequence
            ' takes any number of inline schema elements, then exactly one diffgram element.
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsModif0 = New dsModif0()
            xs.Add(ds.GetSchemaSerializable)
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            ' Decimal.MaxValue is how XmlSchemaAny expresses an unbounded MaxOccurs.
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny()
            ' MaxOccurs is left at its default of one, so exactly one diffgram element is
            ' expected.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' The fixed namespace and tableTypeName attributes tie an element of this type to this
            ' set's namespace and to crms_modifDataTable.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "crms_modifDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Return type
        End Function
        
        ''' <summary>
        ''' Finds the entry by edit number and calls Delete, which leaves an existing row in the
        ''' Deleted state until AcceptChanges. A row still in the Added state is dropped at once
        ''' instead. An unknown number is a no-op. The Integer argument widens to the Long key, so
        ''' only numbers within Int32 range can be passed here.
        ''' </summary>
        Public Sub DeleteByid_modif(ByVal p_Id_Modif As Integer)
            ' The Integer argument widens to Long for the key lookup. For example, 42 finds the
            ' row whose id_modif is 42L.
            Dim R As crms_modifRow = FindByid_modif(p_Id_Modif)
            If Not (R Is Nothing) Then
                R.Delete()
            End If
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modifRow
        Inherits System.Data.DataRow
        
        Private tablecrms_modif As crms_modifDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The table is cached once at construction, and every property below reaches its
            ' column objects through it.
            Me.tablecrms_modif = CType(Me.Table,crms_modifDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_modif() As Long
            Get
                ' The column disallows DBNull, so no null wrapper is needed once the row is in the
                ' table.
                Return CType(Me(Me.tablecrms_modif.id_modifColumn),Long)
            End Get
            Set
                ' The assignment goes through the row indexer, so it fires the table's RowChanging
                ' and RowChanged events and is checked against the unique key on id_modif.
                Me(Me.tablecrms_modif.id_modifColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_table() As Byte
            Get
                ' Not null-checked: on a detached row whose id_table was never set, the cast of
                ' DBNull throws a plain InvalidCastException, not a StrongTypingException.
                Return CType(Me(Me.tablecrms_modif.id_tableColumn),Byte)
            End Get
            Set
                ' With Option Strict Off, a caller may pass an Integer. A value such as 300 throws
                ' OverflowException in the conversion to Byte, before the row is touched.
                Me(Me.tablecrms_modif.id_tableColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_cle_table() As Integer
            Get
                ' id_cle_table is a required column, so the getter needs no DBNull handling once
                ' the row is in the table.
                Return CType(Me(Me.tablecrms_modif.id_cle_tableColumn),Integer)
            End Get
            Set
                Me(Me.tablecrms_modif.id_cle_tableColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_colonne() As Byte
            Get
                Return CType(Me(Me.tablecrms_modif.id_colonneColumn),Byte)
            End Get
            Set
                Me(Me.tablecrms_modif.id_colonneColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_entiere() As Integer
            Get
                ' Casting DBNull to Integer throws InvalidCastException, which is rethrown as
                ' StrongTypingException. Call Isval_entiereNull before reading.
                Try 
                    Return CType(Me(Me.tablecrms_modif.val_entiereColumn),Integer)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'val_entiere' dans la table 'crms_modif' est DBNull.", e)
                End Try
            End Get
            Set
                ' Setting a value clears any earlier Setval_entiereNull, so Isval_entiereNull then
                ' returns False.
                Me(Me.tablecrms_modif.val_entiereColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_text() As String
            Get
                ' A DBNull value is rethrown as StrongTypingException; check Isval_textNull first.
                Try 
                    Return CType(Me(Me.tablecrms_modif.val_textColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'val_text' dans la table 'crms_modif' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif.val_textColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property val_datetime() As Date
            Get
                ' A DBNull value is rethrown as StrongTypingException; check Isval_datetimeNull
                ' first.
                Try 
                    Return CType(Me(Me.tablecrms_modif.val_datetimeColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("La valeur pour la colonne 'val_datetime' dans la table 'crms_modif' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_modif.val_datetimeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property date_modif() As Date
            Get
                ' date_modif disallows DBNull, so only a detached row that was never set can hold
                ' DBNull here. The cast then throws InvalidCastException directly.
                Return CType(Me(Me.tablecrms_modif.date_modifColumn),Date)
            End Get
            Set
                Me(Me.tablecrms_modif.date_modifColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_entiereNull() As Boolean
            ' IsNull tests for DBNull without casting, so it never throws the
            ' StrongTypingException that the val_entiere getter does.
            Return Me.IsNull(Me.tablecrms_modif.val_entiereColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_entiereNull()
            ' Convert.DBNull is DBNull.Value. This is how a row records that it carries no integer
            ' value.
            Me(Me.tablecrms_modif.val_entiereColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_textNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif.val_textColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_textNull()
            ' Marks val_text as null. Isval_textNull then returns True and the val_text getter
            ' throws.
            Me(Me.tablecrms_modif.val_textColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isval_datetimeNull() As Boolean
            Return Me.IsNull(Me.tablecrms_modif.val_datetimeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setval_datetimeNull()
            ' The last of the three Set...Null methods: only the val_ columns allow DBNull, and
            ' each one has its own pair of methods.
            Me(Me.tablecrms_modif.val_datetimeColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class crms_modifRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As crms_modifRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As crms_modifRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            ' Only the reference is kept, so Row returns the same row object the table passed in,
            ' with its current state.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As crms_modifRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                ' Action is the DataRowAction from the base event arguments, for example Add,
                ' Change or Delete.
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
