' Defines a typed DataSet with two tables: measure definitions keyed by FieldName, and groups
' keyed by GroupName. Each table has a typed row class, typed change events and small lookup
' helpers. The outer class builds both tables in InitClass. It keeps its two table fields in step
' with the base Tables collection through InitVars, which runs again after cloning,
' deserialization, XML reads and any removal from Tables or Relations. Deserialization takes
' either the binary path or a path driven by an embedded XML schema string, and the base class
' loads the row data afterwards. Rows come from each table's NewRowFromBuilder, and each row
' caches its owning typed table to reach the column objects its properties read and write.
Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Serializable(),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsMesureConfig"),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsMesureConfig
    Inherits Global.System.Data.DataSet
    
    ''' <summary>
    ''' Typed handle on the measure table held in the base Tables collection. InitClass sets it
    ''' during construction, and InitVars reads it again by name whenever the collection may have
    ''' been rebuilt. It is Nothing whenever no table named dtMesure is present.
    ''' </summary>
    Private tabledtMesure As dtMesureDataTable
    
    ''' <summary>
    ''' Typed handle on the group table, kept in step with Tables by InitClass and InitVars in the
    ''' same way as the measure table field. It is Nothing whenever no table named dtGroupe is
    ''' present.
    ''' </summary>
    Private tabledtGroupe As dtGroupeDataTable
    
    ''' <summary>
    ''' Backing value for the overridden SchemaSerializationMode property. It starts at
    ''' IncludeSchema, which sends the deserialization constructor and ReadXmlSerializable down the
    ''' path that rebuilds typed tables from an embedded schema.
    ''' </summary>
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' BeginInit and EndInit bracket table creation, so the base class sees one initialization
        ' covering both tables and their unique keys rather than a series of separate schema
        ' edits.
        Me.BeginInit
        Me.InitClass
        ' The handler is attached only after InitClass has added both tables. It reacts to
        ' removals only, so a later Remove on Tables or Relations makes InitVars read both typed
        ' fields again.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        ' The same handler instance serves both collections, so a removal from either one triggers
        ' the same full rebind.
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    ''' <summary>
    ''' Deserialization constructor. It passes False to the base so the base does not build the
    ''' schema itself. It then restores either a binary image or an XML schema followed by data.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        ' Binary path: the base call has already restored the tables as their typed classes. Only
        ' the two table fields need binding here. InitVars(False) skips column rebinding because
        ' each table's own deserialization constructor has already done it.
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        ' XML path: the schema travels as a string stored under the key XmlSchema. The rows are
        ' read later by GetSerializationData, once the schema is in place.
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            ' A throwaway untyped DataSet parses the schema. A typed table is then created for
            ' each expected table name it contains. A name missing from the schema leaves that
            ' table out, and its field becomes Nothing after InitVars.
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("dtMesure")) Is Nothing) Then
                ' The copy constructor takes only the table name and table-level settings. The
                ' columns and constraints reach the new typed table through the Merge further
                ' down.
                MyBase.Tables.Add(New dtMesureDataTable(ds.Tables("dtMesure")))
            End If
            If (Not (ds.Tables("dtGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtGroupeDataTable(ds.Tables("dtGroupe")))
            End If
            ' Dataset-level settings are taken from the parsed schema before Merge runs, so the
            ' merge happens under the sender's casing, locale and constraint settings rather than
            ' those set by InitClass.
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merge with preserveChanges False and MissingSchemaAction.Add copies the parsed
            ' columns and constraints into the typed tables, which still have no columns at this
            ' point. InitVars then binds the table fields and each table's column fields to the
            ' merged columns.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' When the schema was excluded, it is read directly into this instance instead of
            ' being rebuilt through a temporary DataSet.
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        ' Loads the serialized row data for whichever schema path ran above. It must come after
        ' the schema is complete, or the rows would have no columns to land in.
        Me.GetSerializationData(info, context)
        ' As in the parameterless constructor, the removal handler is attached last, after the
        ' tables exist.
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    ''' <summary>
    ''' Returns the cached field rather than searching Tables. It is only as current as the last
    ''' InitVars call and returns Nothing if no table named dtMesure was present then.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtMesure() As dtMesureDataTable
        Get
            Return Me.tabledtMesure
        End Get
    End Property
    
    ''' <summary>
    ''' Returns the cached group table field, with the same staleness rule as the dtMesure property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property dtGroupe() As dtGroupeDataTable
        Get
            Return Me.tabledtGroupe
        End Get
    End Property
    
    ''' <summary>
    ''' Reads and writes the local field instead of base state. Clone copies this value to the new
    ''' instance explicitly.
    ''' </summary>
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
    ''' Shadowed only to change designer serialization visibility. It returns the same collection as
    ''' the base property.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    ''' <summary>
    ''' Shadowed for the same designer-visibility reason as Tables. It returns the base relation
    ''' collection unchanged.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    ''' <summary>
    ''' The base class calls this when a derived instance needs its schema built. It runs the same
    ''' InitClass as the public constructor but attaches no removal handlers.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        ' The base Clone produces a new dsMesureConfig with a copied schema. Its typed fields must
        ' then be bound to its own tables; without InitVars they would not match its Tables
        ' collection.
        Dim cln As dsMesureConfig = CType(MyBase.Clone,dsMesureConfig)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False stops designer serialization from writing the Tables collection.
        ' InitClass recreates the tables instead.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        ' Returning False likewise keeps the Relations collection out of designer serialization.
        ' No relations are defined by InitClass.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        ' With an embedded schema, the instance is cleared with Reset and rebuilt through a
        ' temporary DataSet as in the XML deserialization path. Otherwise the XML is read into the
        ' existing tables.
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ' ReadXml loads both schema and rows into the temporary set, so the Merge below
            ' carries the data as well as the columns.
            ds.ReadXml(reader)
            If (Not (ds.Tables("dtMesure")) Is Nothing) Then
                MyBase.Tables.Add(New dtMesureDataTable(ds.Tables("dtMesure")))
            End If
            If (Not (ds.Tables("dtGroupe")) Is Nothing) Then
                MyBase.Tables.Add(New dtGroupeDataTable(ds.Tables("dtGroupe")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' Merging after the dataset-level settings are copied makes the merged constraints
            ' obey the sender's EnforceConstraints value.
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            ' Without an embedded schema, the reader fills the current tables directly. InitVars
            ' afterwards binds the fields to whatever tables the collection now holds.
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        ' Round-trips the schema through memory. WriteXmlSchema fills the stream, and the position
        ' is reset to 0 so XmlSchema.Read starts at the first byte instead of at the end. The
        ' parsed schema object is returned.
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        ' Parameterless overload, used after clone, merge and removals: it binds both the table
        ' fields and each table's column fields.
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        ' CType on a missing table gives Nothing, and the guard below then skips column binding. A
        ' table of this name that is not a dtMesureDataTable would make the cast throw
        ' InvalidCastException.
        Me.tabledtMesure = CType(MyBase.Tables("dtMesure"),dtMesureDataTable)
        ' initTable is False only on the binary deserialization path, where each table has already
        ' bound its own columns.
        If (initTable = true) Then
            If (Not (Me.tabledtMesure) Is Nothing) Then
                Me.tabledtMesure.InitVars
            End If
        End If
        ' Same lookup and optional column binding for the group table. The order of the two tables
        ' has no effect because neither depends on the other.
        Me.tabledtGroupe = CType(MyBase.Tables("dtGroupe"),dtGroupeDataTable)
        If (initTable = true) Then
            If (Not (Me.tabledtGroupe) Is Nothing) Then
                Me.tabledtGroupe.InitVars
            End If
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        ' Sets the dataset identity before creating the tables. EnforceConstraints True means the
        ' unique keys on FieldName and GroupName are checked on every add or edit of an attached
        ' row.
        Me.DataSetName = "dsMesureConfig"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/ds_CubeCategorie.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        ' Each table's parameterless constructor builds its own columns and key. Adding it to the
        ' base collection is what lets InitVars find it later by name.
        Me.tabledtMesure = New dtMesureDataTable()
        MyBase.Tables.Add(Me.tabledtMesure)
        Me.tabledtGroupe = New dtGroupeDataTable()
        MyBase.Tables.Add(Me.tabledtGroupe)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtMesure() As Boolean
        ' Returning False keeps designers from writing the measure table property separately from
        ' the dataset.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializedtGroupe() As Boolean
        ' Returning False does the same for the group table property.
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter. After a table or relation is removed, InitVars reads both table
        ' fields again, so a removed table's field becomes Nothing instead of still pointing at
        ' the detached table.
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        ' XML serialization reaches this method through the XmlSchemaProvider attribute on the
        ' class. It builds a complex type whose content is a single xs:any in the dataset
        ' namespace, then makes sure the full dataset schema is in xs at most once.
        Dim ds As dsMesureConfig = New dsMesureConfig()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        ' The xs:any namespace comes from a freshly built instance, so it is the namespace
        ' assigned in InitClass.
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        ' A duplicate check is only needed when xs already holds schemas with the same target
        ' namespace. Otherwise the schema is added directly at the end.
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                ' This schema is serialized once into s1, and each candidate is compared against
                ' those bytes.
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    ' s2 is reused for every candidate. Truncating it to zero length discards the
                    ' previous candidate's bytes before the next one is written.
                    s2.SetLength(0)
                    schema.Write(s2)
                    ' Lengths are compared first as a cheap filter. For example, 2048 bytes
                    ' against 2051 bytes skips the byte loop entirely and moves to the next
                    ' candidate.
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        ' Reads both streams one byte at a time until s1 runs out or a byte pair
                        ' differs. The loop has no body because the reads happen inside the
                        ' condition.
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        ' Ending at the end of s1 is taken as a match. The method then returns the
                        ' type without adding anything, so xs keeps its existing schema.
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                ' The Finally block closes both streams on every exit from the Try, including the
                ' early Return inside the loop.
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        ' Reached when xs had no schema for the namespace or no candidate matched. The dataset
        ' schema is then added once.
        xs.Add(dsSchema)
        Return type
    End Function
    
    ''' <summary>
    ''' Handler signature for the four typed row events on dtMesureDataTable. The argument carries
    ''' the typed row and the DataRowAction.
    ''' </summary>
    Public Delegate Sub dtMesureRowChangeEventHandler(ByVal sender As Object, ByVal e As dtMesureRowChangeEvent)
    
    ''' <summary>
    ''' Handler signature for the four typed row events on dtGroupeDataTable.
    ''' </summary>
    Public Delegate Sub dtGroupeRowChangeEventHandler(ByVal sender As Object, ByVal e As dtGroupeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtMesureDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields. InitClass creates each one and InitVars binds it again by name, so
        ''' renaming a column means changing both places, the matching row property and the value
        ''' array in AdddtMesureRow.
        ''' </summary>
        Private columnShortName As Global.System.Data.DataColumn
        
        Private columnLongName As Global.System.Data.DataColumn
        
        Private columnid_Style As Global.System.Data.DataColumn
        
        Private columnIndex As Global.System.Data.DataColumn
        
        Private columnOperat As Global.System.Data.DataColumn
        
        Private columnOperandA As Global.System.Data.DataColumn
        
        Private columnOperandB As Global.System.Data.DataColumn
        
        Private columnExpression As Global.System.Data.DataColumn
        
        Private columnCube_Field As Global.System.Data.DataColumn
        
        Private columnList_Field As Global.System.Data.DataColumn
        
        Private columnColorization As Global.System.Data.DataColumn
        
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnList_SumVisible As Global.System.Data.DataColumn
        
        Private columnList_Width As Global.System.Data.DataColumn
        
        Private columnList_DecimalDigits As Global.System.Data.DataColumn
        
        Private columnFieldName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        Private columnCube_DecimalDigits As Global.System.Data.DataColumn
        
        Private columnFieldCode As Global.System.Data.DataColumn
        
        Private columnStandard As Global.System.Data.DataColumn
        
        Private columnGeneric As Global.System.Data.DataColumn
        
        Private columnRacineCle As Global.System.Data.DataColumn
        
        Private columnGroupPath As Global.System.Data.DataColumn
        
        Private columnConfidentiel As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            ' The table name is set before the columns are built. dsMesureConfig.InitVars finds
            ' this table only by this exact name.
            MyBase.New
            Me.TableName = "dtMesure"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' CaseSensitive, Locale and Namespace are copied only when they differ from the
            ' source's DataSet, so otherwise the table follows the DataSet it joins. The source
            ' table must belong to a DataSet, or these reads throw NullReferenceException.
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            ' Prefix and MinimumCapacity are always copied, whatever the DataSet holds.
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            ' Binary deserialization: the base restores columns and rows, and InitVars then points
            ' the typed column fields at them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShortNameColumn() As Global.System.Data.DataColumn
            Get
                ' The column accessors return fields bound by InitClass or InitVars. The row
                ' properties and the Exists helpers all go through them, so a column missing from
                ' the schema shows up there as a failure.
                Return Me.columnShortName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_StyleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_Style
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperatColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperat
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperandAColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperandA
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OperandBColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnOperandB
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ExpressionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpression
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_FieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_Field
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_FieldColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Field
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ColorizationColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnColorization
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_SumVisibleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_SumVisible
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_WidthColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_Width
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property List_DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnList_DecimalDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Cube_DecimalDigitsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnCube_DecimalDigits
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FieldCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnFieldCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandard
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGeneric
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RacineCleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRacineCle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupPathColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGroupPath
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ConfidentielColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConfidentiel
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtMesureRow
            Get
                Return CType(Me.Rows(index),dtMesureRow)
            End Get
        End Property
        
        ''' <summary>
        ''' The typed events are raised from the OnRow overrides below, after the base DataTable
        ''' events of the same kind have fired.
        ''' </summary>
        Public Event dtMesureRowChanging As dtMesureRowChangeEventHandler
        
        Public Event dtMesureRowChanged As dtMesureRowChangeEventHandler
        
        Public Event dtMesureRowDeleting As dtMesureRowChangeEventHandler
        
        Public Event dtMesureRowDeleted As dtMesureRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtMesureRow(ByVal row As dtMesureRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtMesureRow( _
                    ByVal ShortName As String,  _
                    ByVal LongName As String,  _
                    ByVal id_Style As Short,  _
                    ByVal Index As Short,  _
                    ByVal Operat As String,  _
                    ByVal OperandA As String,  _
                    ByVal OperandB As String,  _
                    ByVal Expression As String,  _
                    ByVal Cube_Field As Boolean,  _
                    ByVal List_Field As Boolean,  _
                    ByVal Colorization As Integer,  _
                    ByVal GroupName As String,  _
                    ByVal List_SumVisible As Boolean,  _
                    ByVal List_Width As Short,  _
                    ByVal List_DecimalDigits As Short,  _
                    ByVal FieldName As String,  _
                    ByVal Position As Integer,  _
                    ByVal Cube_DecimalDigits As Short,  _
                    ByVal FieldCode As String,  _
                    ByVal Standard As Boolean,  _
                    ByVal Generic As Boolean,  _
                    ByVal RacineCle As String,  _
                    ByVal GroupPath As String,  _
                    ByVal Confidentiel As Boolean) As dtMesureRow
            ' Creating the row through NewRow applies the column defaults first, but every one of
            ' them is then overwritten by the value array.
            Dim rowdtMesureRow As dtMesureRow = CType(Me.NewRow,dtMesureRow)
            ' Values are assigned by position through ItemArray, so argument order must match the
            ' column order in InitClass: ShortName goes to column 0, FieldName to column 15 and
            ' Confidentiel to column 23. Reordering columns without reordering this array puts
            ' values in the wrong columns.
            Dim columnValuesArray() As Object = New Object() {ShortName, LongName, id_Style, Index, Operat, OperandA, OperandB, Expression, Cube_Field, List_Field, Colorization, GroupName, List_SumVisible, List_Width, List_DecimalDigits, FieldName, Position, Cube_DecimalDigits, FieldCode, Standard, Generic, RacineCle, GroupPath, Confidentiel}
            rowdtMesureRow.ItemArray = columnValuesArray
            ' Key and non-null checks run here, on the add, so a duplicate FieldName throws after
            ' the row was built but before the caller receives it.
            Me.Rows.Add(rowdtMesureRow)
            Return rowdtMesureRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByFieldName(ByVal FieldName As String) As dtMesureRow
            ' Looks up by the primary key dtMesureKey1 on FieldName and returns Nothing when no
            ' row matches. Rows.Find only works because InitClass declared that key as primary.
            Return CType(Me.Rows.Find(New Object() {FieldName}),dtMesureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Enumerates Rows. The items come out typed as DataRow but are dtMesureRow instances,
            ' and deleted rows are included.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The base Clone copies the schema into a new instance made by CreateInstance.
            ' InitVars then binds the clone's column fields to its own columns.
            Dim cln As dtMesureDataTable = CType(MyBase.Clone,dtMesureDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' The base class calls this whenever it needs an empty table of the same kind, so
            ' clones and copies stay dtMesureDataTable.
            Return New dtMesureDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Columns are looked up by name. A column missing from the current schema leaves its
            ' field Nothing rather than failing here.
            Me.columnShortName = MyBase.Columns("ShortName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnid_Style = MyBase.Columns("id_Style")
            Me.columnIndex = MyBase.Columns("Index")
            Me.columnOperat = MyBase.Columns("Operat")
            Me.columnOperandA = MyBase.Columns("OperandA")
            Me.columnOperandB = MyBase.Columns("OperandB")
            Me.columnExpression = MyBase.Columns("Expression")
            Me.columnCube_Field = MyBase.Columns("Cube_Field")
            Me.columnList_Field = MyBase.Columns("List_Field")
            Me.columnColorization = MyBase.Columns("Colorization")
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnList_SumVisible = MyBase.Columns("List_SumVisible")
            Me.columnList_Width = MyBase.Columns("List_Width")
            Me.columnList_DecimalDigits = MyBase.Columns("List_DecimalDigits")
            Me.columnFieldName = MyBase.Columns("FieldName")
            Me.columnPosition = MyBase.Columns("Position")
            Me.columnCube_DecimalDigits = MyBase.Columns("Cube_DecimalDigits")
            Me.columnFieldCode = MyBase.Columns("FieldCode")
            Me.columnStandard = MyBase.Columns("Standard")
            Me.columnGeneric = MyBase.Columns("Generic")
            Me.columnRacineCle = MyBase.Columns("RacineCle")
            Me.columnGroupPath = MyBase.Columns("GroupPath")
            Me.columnConfidentiel = MyBase.Columns("Confidentiel")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' The order of the Add calls fixes each column's position, which the value array in
            ' AdddtMesureRow relies on.
            Me.columnShortName = New Global.System.Data.DataColumn("ShortName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShortName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnid_Style = New Global.System.Data.DataColumn("id_Style", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_Style)
            Me.columnIndex = New Global.System.Data.DataColumn("Index", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndex)
            Me.columnOperat = New Global.System.Data.DataColumn("Operat", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperat)
            Me.columnOperandA = New Global.System.Data.DataColumn("OperandA", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperandA)
            Me.columnOperandB = New Global.System.Data.DataColumn("OperandB", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOperandB)
            Me.columnExpression = New Global.System.Data.DataColumn("Expression", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnExpression)
            Me.columnCube_Field = New Global.System.Data.DataColumn("Cube_Field", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_Field)
            Me.columnList_Field = New Global.System.Data.DataColumn("List_Field", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Field)
            Me.columnColorization = New Global.System.Data.DataColumn("Colorization", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnColorization)
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnList_SumVisible = New Global.System.Data.DataColumn("List_SumVisible", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_SumVisible)
            Me.columnList_Width = New Global.System.Data.DataColumn("List_Width", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_Width)
            Me.columnList_DecimalDigits = New Global.System.Data.DataColumn("List_DecimalDigits", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnList_DecimalDigits)
            Me.columnFieldName = New Global.System.Data.DataColumn("FieldName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldName)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnCube_DecimalDigits = New Global.System.Data.DataColumn("Cube_DecimalDigits", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCube_DecimalDigits)
            Me.columnFieldCode = New Global.System.Data.DataColumn("FieldCode", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFieldCode)
            Me.columnStandard = New Global.System.Data.DataColumn("Standard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandard)
            Me.columnGeneric = New Global.System.Data.DataColumn("Generic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeneric)
            Me.columnRacineCle = New Global.System.Data.DataColumn("RacineCle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRacineCle)
            Me.columnGroupPath = New Global.System.Data.DataColumn("GroupPath", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupPath)
            Me.columnConfidentiel = New Global.System.Data.DataColumn("Confidentiel", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnConfidentiel)
            ' Passing isPrimaryKey True makes FieldName the primary key, which Rows.Find in
            ' FindByFieldName needs.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtMesureKey1", New Global.System.Data.DataColumn() {Me.columnFieldName}, true))
            ' Defaults apply to every row from NewRow. Columns given none here (id_Style, Index,
            ' GroupName, List_Width, FieldName, Position, FieldCode, GroupPath) start as DBNull,
            ' and reading them through the typed properties throws.
            Me.columnShortName.DefaultValue = CType("",String)
            Me.columnLongName.DefaultValue = CType("",String)
            ' Index has no default but disallows DBNull, so a row reaching Rows.Add without Index
            ' set fails. InitNewRow always sets it.
            Me.columnIndex.AllowDBNull = false
            Me.columnOperat.DefaultValue = CType("",String)
            Me.columnOperandA.DefaultValue = CType("",String)
            Me.columnOperandB.DefaultValue = CType("",String)
            Me.columnExpression.DefaultValue = CType("",String)
            Me.columnCube_Field.DefaultValue = CType(false,Boolean)
            Me.columnList_Field.DefaultValue = CType(false,Boolean)
            ' Colorization defaults to 1, which matches the value InitNewRow assigns.
            Me.columnColorization.DefaultValue = CType(1,Integer)
            Me.columnList_SumVisible.DefaultValue = CType(false,Boolean)
            ' List_DecimalDigits defaults to 3, while InitNewRow sets it to 0, so rows made by
            ' NewRow and by InitNewRow differ here.
            Me.columnList_DecimalDigits.DefaultValue = CType(3,Short)
            ' FieldName must be non-null and unique, so two attached rows cannot share a name,
            ' including two empty strings.
            Me.columnFieldName.AllowDBNull = false
            Me.columnFieldName.Unique = true
            ' Cube_DecimalDigits defaults to 0, but InitNewRow assigns -1.
            Me.columnCube_DecimalDigits.DefaultValue = CType(0,Short)
            Me.columnStandard.DefaultValue = CType(true,Boolean)
            Me.columnGeneric.DefaultValue = CType(true,Boolean)
            Me.columnRacineCle.DefaultValue = CType("",String)
            ' Confidentiel disallows DBNull but defaults to False, so a plain NewRow row passes
            ' this check without being set.
            Me.columnConfidentiel.AllowDBNull = false
            Me.columnConfidentiel.DefaultValue = CType(false,Boolean)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtMesureRow() As dtMesureRow
            ' Returns a detached row carrying the column defaults. It is not in the table until
            ' AdddtMesureRow or Rows.Add is called.
            Return CType(Me.NewRow,dtMesureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, which is why casting NewRow's result to dtMesureRow
            ' succeeds for this table.
            Return New dtMesureRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Tells the base class which row type this table produces, matching NewRowFromBuilder.
            Return GetType(dtMesureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base handler runs first, so the untyped RowChanged event fires before the typed
            ' one. The typed argument object is created only when a handler is subscribed.
            MyBase.OnRowChanged(e)
            If (Not (Me.dtMesureRowChangedEvent) Is Nothing) Then
                RaiseEvent dtMesureRowChanged(Me, New dtMesureRowChangeEvent(CType(e.Row,dtMesureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The same order applies before a change. An exception thrown by a typed RowChanging
            ' handler propagates out of the base operation that raised it.
            MyBase.OnRowChanging(e)
            If (Not (Me.dtMesureRowChangingEvent) Is Nothing) Then
                RaiseEvent dtMesureRowChanging(Me, New dtMesureRowChangeEvent(CType(e.Row,dtMesureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The deleted event is forwarded in the same way. The row is in the Deleted state when
            ' it is wrapped.
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtMesureRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtMesureRowDeleted(Me, New dtMesureRowChangeEvent(CType(e.Row,dtMesureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Raised before deletion completes, after the base RowDeleting event.
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtMesureRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtMesureRowDeleting(Me, New dtMesureRowChangeEvent(CType(e.Row,dtMesureRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtMesureRow(ByVal row As dtMesureRow)
            ' Removes the row from Rows outright, unlike Delete, so no deleted-state row is kept
            ' for later change tracking.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' XML serialization calls this for the table type. The complex type accepts zero or
            ' more schema-namespace elements followed by exactly one diffgram element, both
            ' processed laxly, and carries fixed attributes giving the dataset namespace and the
            ' table type name.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            ' A full dsMesureConfig is built only to read its namespace and produce its schema, so
            ' each call pays for constructing both tables.
            Dim ds As dsMesureConfig = New dsMesureConfig()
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
            attribute2.FixedValue = "dtMesureDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The schema is added to xs only if no byte-identical schema with the same target
            ' namespace is already there, using the same stream comparison as the dataset-level
            ' method.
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
            ' Reached when no stored schema matched. Returning the type alone would leave xs
            ' without the definitions it refers to.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Returns a detached row with every column given a value. It overrides several defaults:
        ''' Cube_Field, List_Field and List_SumVisible become True, Cube_DecimalDigits becomes -1
        ''' and List_DecimalDigits 0. The caller must give it a distinct FieldName and then add it.
        ''' </summary>
        Public Function InitNewRow() As dtMesureRow
            Dim NewdtMesureRow As dtMesureRow = CType(Me.NewRow, dtMesureRow)
            With NewdtMesureRow
                ' FieldName starts empty, so only one such row can be attached before the others
                ' are renamed, for example by one of the SetFieldName methods on the row.
                .FieldName = ""
                .Index = 0
                .Position = 0
                .LongName = ""
                .ShortName = ""
                .GroupName = ""
                .GroupPath = ""
                .id_Style = 1
                .Operat = ""
                .OperandA = ""
                .OperandB = ""
                .Expression = ""
                .Colorization = 1
                .Cube_Field = True
                .Cube_DecimalDigits = -1
                .List_Field = True
                .List_DecimalDigits = 0
                .List_SumVisible = True
                .List_Width = 75
                .FieldCode = ""
                .Generic = True
                .Standard = True
                .Confidentiel = False
                .RacineCle = ""
            End With
            Return NewdtMesureRow
        End Function
        
        ''' <summary>
        ''' Builds a filter of the form column=value for DataTable.Select, with the value passed
        ''' through the kernel helper PrepareString. The check works only if that helper yields a
        ''' valid filter literal for the given code.
        ''' </summary>
        Public Function ExistsFieldCode(ByVal p_FieldCode As String) As Boolean
            Dim sCriteres As String = Me.FieldCodeColumn.ColumnName & "=" & CalreVo.Kernel.SqlTools.PrepareString(p_FieldCode)
            Dim tDataRow() As System.Data.DataRow
            ' CurrentRows restricts the search to rows that are not deleted, including added and
            ' modified ones. An empty table gives an empty array and so False.
            tDataRow = Me.Select(sCriteres, "", System.Data.DataViewRowState.CurrentRows)
            If tDataRow.Length > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
        
        Public Function ExistsRacineCle(ByVal p_RacineCle As String) As Boolean
            ' Same filter-and-select check as ExistsFieldCode, applied to RacineCle. A row whose
            ' RacineCle is DBNull does not match a non-null value.
            Dim sCriteres As String = Me.RacineCleColumn.ColumnName & "=" & CalreVo.Kernel.SqlTools.PrepareString(p_RacineCle)
            Dim tDataRow() As System.Data.DataRow
            tDataRow = Me.Select(sCriteres, "", System.Data.DataViewRowState.CurrentRows)
            If tDataRow.Length > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class dtGroupeDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        ''' <summary>
        ''' Column fields for the group table. InitClass and InitVars set them, and the typed group
        ''' row reads them through the accessors below.
        ''' </summary>
        Private columnGroupName As Global.System.Data.DataColumn
        
        Private columnParentName As Global.System.Data.DataColumn
        
        Private columnLongName As Global.System.Data.DataColumn
        
        Private columnPosition As Global.System.Data.DataColumn
        
        Private columnRacineCle As Global.System.Data.DataColumn
        
        Private columnIndex As Global.System.Data.DataColumn
        
        Private columnStandard As Global.System.Data.DataColumn
        
        Private columnGeneric As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            ' The table name must stay dtGroupe because dsMesureConfig.InitVars looks it up by
            ' that name.
            MyBase.New
            Me.TableName = "dtGroupe"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            ' As with dtMesure, settings are copied only when they differ from the source's
            ' DataSet, and a source table without a DataSet would throw NullReferenceException
            ' here.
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
            ' Binary deserialization restores the columns, and InitVars binds the typed fields to
            ' them.
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GroupNameColumn() As Global.System.Data.DataColumn
            Get
                ' Accessor for the key column. FindByGroupName and the typed row both depend on it
                ' being bound.
                Return Me.columnGroupName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ParentNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnParentName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property LongNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLongName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PositionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPosition
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RacineCleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRacineCle
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IndexColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnIndex
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StandardColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStandard
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property GenericColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnGeneric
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As dtGroupeRow
            Get
                Return CType(Me.Rows(index),dtGroupeRow)
            End Get
        End Property
        
        ''' <summary>
        ''' Typed events for the group table, raised by the OnRow overrides below after the base
        ''' events.
        ''' </summary>
        Public Event dtGroupeRowChanging As dtGroupeRowChangeEventHandler
        
        Public Event dtGroupeRowChanged As dtGroupeRowChangeEventHandler
        
        Public Event dtGroupeRowDeleting As dtGroupeRowChangeEventHandler
        
        Public Event dtGroupeRowDeleted As dtGroupeRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AdddtGroupeRow(ByVal row As dtGroupeRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AdddtGroupeRow(ByVal GroupName As String, ByVal ParentName As String, ByVal LongName As String, ByVal Position As Integer, ByVal RacineCle As String, ByVal Index As Integer, ByVal Standard As Boolean, ByVal Generic As Boolean) As dtGroupeRow
            ' Values are assigned by position, so the order GroupName, ParentName, LongName,
            ' Position, RacineCle, Index, Standard, Generic must match the column order in
            ' InitClass.
            Dim rowdtGroupeRow As dtGroupeRow = CType(Me.NewRow,dtGroupeRow)
            Dim columnValuesArray() As Object = New Object() {GroupName, ParentName, LongName, Position, RacineCle, Index, Standard, Generic}
            rowdtGroupeRow.ItemArray = columnValuesArray
            ' A duplicate GroupName throws here, after the row is built but before it is returned.
            Me.Rows.Add(rowdtGroupeRow)
            Return rowdtGroupeRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByGroupName(ByVal GroupName As String) As dtGroupeRow
            ' Primary-key lookup on GroupName (dtGroupeKey1). It returns Nothing when no row has
            ' that name.
            Return CType(Me.Rows.Find(New Object() {GroupName}),dtGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            ' Yields every row in Rows as DataRow, including deleted ones.
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            ' The clone's typed column fields are bound to its own columns, as in the measure
            ' table.
            Dim cln As dtGroupeDataTable = CType(MyBase.Clone,dtGroupeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            ' Keeps base-class copies of this table typed as dtGroupeDataTable.
            Return New dtGroupeDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            ' Name-based lookup, so a column missing from the schema leaves its field Nothing.
            Me.columnGroupName = MyBase.Columns("GroupName")
            Me.columnParentName = MyBase.Columns("ParentName")
            Me.columnLongName = MyBase.Columns("LongName")
            Me.columnPosition = MyBase.Columns("Position")
            Me.columnRacineCle = MyBase.Columns("RacineCle")
            Me.columnIndex = MyBase.Columns("Index")
            Me.columnStandard = MyBase.Columns("Standard")
            Me.columnGeneric = MyBase.Columns("Generic")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            ' Column order here fixes the value positions used by AdddtGroupeRow. Index is an
            ' Integer here, whereas the measure table's Index is a Short.
            Me.columnGroupName = New Global.System.Data.DataColumn("GroupName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGroupName)
            Me.columnParentName = New Global.System.Data.DataColumn("ParentName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnParentName)
            Me.columnLongName = New Global.System.Data.DataColumn("LongName", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnLongName)
            Me.columnPosition = New Global.System.Data.DataColumn("Position", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPosition)
            Me.columnRacineCle = New Global.System.Data.DataColumn("RacineCle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnRacineCle)
            Me.columnIndex = New Global.System.Data.DataColumn("Index", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnIndex)
            Me.columnStandard = New Global.System.Data.DataColumn("Standard", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStandard)
            Me.columnGeneric = New Global.System.Data.DataColumn("Generic", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnGeneric)
            ' The primary key on GroupName enables Rows.Find and rejects two attached rows with
            ' the same name.
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("dtGroupeKey1", New Global.System.Data.DataColumn() {Me.columnGroupName}, true))
            Me.columnGroupName.AllowDBNull = false
            Me.columnGroupName.Unique = true
            ' ParentName and LongName disallow DBNull but default to empty strings, so rows from
            ' NewRow pass the check without setting them.
            Me.columnParentName.AllowDBNull = false
            Me.columnParentName.DefaultValue = CType("",String)
            Me.columnLongName.AllowDBNull = false
            Me.columnLongName.DefaultValue = CType("",String)
            Me.columnRacineCle.DefaultValue = CType("",String)
            ' Index disallows DBNull and has no default, so it must be set before the row is
            ' added. InitNewRow sets it to 0.
            Me.columnIndex.AllowDBNull = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewdtGroupeRow() As dtGroupeRow
            ' Returns a detached row with column defaults. GroupName and Index are still DBNull
            ' and must be set before adding.
            Return CType(Me.NewRow,dtGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            ' The base NewRow calls this, which makes every row of this table a dtGroupeRow.
            Return New dtGroupeRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            ' Declares the row type to the base class, matching NewRowFromBuilder.
            Return GetType(dtGroupeRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The base event fires first. The typed wrapper is created only when the typed event
            ' has subscribers.
            MyBase.OnRowChanged(e)
            If (Not (Me.dtGroupeRowChangedEvent) Is Nothing) Then
                RaiseEvent dtGroupeRowChanged(Me, New dtGroupeRowChangeEvent(CType(e.Row,dtGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The typed changing event runs after the base one. An exception from a handler aborts
            ' the pending change.
            MyBase.OnRowChanging(e)
            If (Not (Me.dtGroupeRowChangingEvent) Is Nothing) Then
                RaiseEvent dtGroupeRowChanging(Me, New dtGroupeRowChangeEvent(CType(e.Row,dtGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' The deleted row is passed in the Deleted state.
            MyBase.OnRowDeleted(e)
            If (Not (Me.dtGroupeRowDeletedEvent) Is Nothing) Then
                RaiseEvent dtGroupeRowDeleted(Me, New dtGroupeRowChangeEvent(CType(e.Row,dtGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            ' Fires before the row is deleted, after the base RowDeleting event.
            MyBase.OnRowDeleting(e)
            If (Not (Me.dtGroupeRowDeletingEvent) Is Nothing) Then
                RaiseEvent dtGroupeRowDeleting(Me, New dtGroupeRowChangeEvent(CType(e.Row,dtGroupeRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovedtGroupeRow(ByVal row As dtGroupeRow)
            ' Removes rather than deletes, so the row leaves Rows entirely and no change is kept
            ' for it.
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            ' Same schema provider shape as the measure table: schema elements, then one diffgram
            ' element, plus fixed namespace and tableTypeName attributes that identify
            ' dtGroupeDataTable.
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsMesureConfig = New dsMesureConfig()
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
            attribute2.FixedValue = "dtGroupeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' The dataset schema is added to xs only when no byte-identical one is already stored
            ' under its target namespace.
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
            ' Reached when no identical schema exists in xs. The schema is added once.
            xs.Add(dsSchema)
            Return type
        End Function
        
        ''' <summary>
        ''' Returns a detached row with all columns set. Position is -1 and Index 0, and the caller
        ''' must choose a unique GroupName before adding it.
        ''' </summary>
        Public Function InitNewRow() As dtGroupeRow
            Dim NewdtGroupeRow As dtGroupeRow = CType(Me.NewRow, dtGroupeRow)
            With NewdtGroupeRow
                ' GroupName starts empty, so a second row made this way collides with the first
                ' unless one of them is renamed before adding.
                .GroupName = ""
                .ParentName = ""
                .Index = 0
                .Position = -1
                .LongName = ""
                .Standard = True
                .Generic = True
                .RacineCle = ""
            End With
            Return NewdtGroupeRow
        End Function
        
        ''' <summary>
        ''' Builds the same column=value filter as the measure table helpers, through PrepareString.
        ''' Only current, non-deleted rows count, and an empty table yields False.
        ''' </summary>
        Public Function ExistsRacineCle(ByVal p_RacineCle As String) As Boolean
            Dim sCriteres As String = Me.RacineCleColumn.ColumnName & "=" & CalreVo.Kernel.SqlTools.PrepareString(p_RacineCle)
            Dim tDataRow() As System.Data.DataRow
            tDataRow = Me.Select(sCriteres, "", System.Data.DataViewRowState.CurrentRows)
            If tDataRow.Length > 0 Then
                Return True
            Else
                Return False
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtMesureRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning typed table, cached once when the row is built, which the property accessors
        ''' use to find their columns.
        ''' </summary>
        Private tabledtMesure As dtMesureDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' Me.Table is the table whose NewRowFromBuilder created this row, so the cast to
            ' dtMesureDataTable matches that table's row type.
            Me.tabledtMesure = CType(Me.Table,dtMesureDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShortName() As String
            Get
                ' If the column holds DBNull, the cast fails, and the InvalidCastException is
                ' rethrown as a StrongTypingException whose message names the column and table.
                ' IsShortNameNull checks first without throwing.
                Try 
                    Return CType(Me(Me.tabledtMesure.ShortNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ShortName' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                ' The setter writes through the row indexer, so on an attached row any constraint
                ' or change event fires immediately.
                Me(Me.tabledtMesure.ShortNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.LongNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'LongName' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_Style() As Short
            Get
                Try 
                    ' id_Style has no default, so rows from NewRow throw here until it is set.
                    ' InitNewRow sets it to 1.
                    Return CType(Me(Me.tabledtMesure.id_StyleColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'id_Style' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.id_StyleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Index() As Short
            Get
                ' No DBNull guard here because the column disallows DBNull. A detached NewRow row
                ' whose Index was never set still holds DBNull and makes this cast throw
                ' InvalidCastException directly.
                Return CType(Me(Me.tabledtMesure.IndexColumn),Short)
            End Get
            Set
                ' Changing Index does not update FieldName. The SetFieldName methods must be
                ' called again if the name should follow the new Index.
                Me(Me.tabledtMesure.IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Operat() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.OperatColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Operat' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.OperatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OperandA() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.OperandAColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OperandA' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.OperandAColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OperandB() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.OperandBColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'OperandB' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.OperandBColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Expression() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.ExpressionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Expression' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.ExpressionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_Field() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.Cube_FieldColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_Field' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.Cube_FieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Field() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.List_FieldColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'List_Field' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.List_FieldColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Colorization() As Integer
            Get
                Try 
                    ' Colorization is an Integer column, unlike the Short columns id_Style, Index,
                    ' List_Width and the two digit counts.
                    Return CType(Me(Me.tabledtMesure.ColorizationColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Colorization' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.ColorizationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.GroupNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GroupName' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_SumVisible() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.List_SumVisibleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'List_SumVisible' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.List_SumVisibleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_Width() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.List_WidthColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'List_Width' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.List_WidthColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property List_DecimalDigits() As Short
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.List_DecimalDigitsColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'List_DecimalDigits' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.List_DecimalDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldName() As String
            Get
                ' FieldName disallows DBNull, so there is no guard. On an attached row it always
                ' holds a string, possibly empty.
                Return CType(Me(Me.tabledtMesure.FieldNameColumn),String)
            End Get
            Set
                ' FieldName is the primary key, so on an attached row, setting it to a name
                ' another row already uses throws a constraint exception.
                Me(Me.tabledtMesure.FieldNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Cube_DecimalDigits() As Short
            Get
                Try 
                    ' Cube_DecimalDigits defaults to 0 on NewRow but is -1 after InitNewRow.
                    ' Either way it has a value unless explicitly set to DBNull.
                    Return CType(Me(Me.tabledtMesure.Cube_DecimalDigitsColumn),Short)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Cube_DecimalDigits' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.Cube_DecimalDigitsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FieldCode() As String
            Get
                Try 
                    ' FieldCode has no default, so it stays DBNull on NewRow rows.
                    ' SetFieldName_Mesure_Agregee reads it and throws in that case.
                    Return CType(Me(Me.tabledtMesure.FieldCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'FieldCode' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.FieldCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Standard() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.StandardColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Standard' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.StandardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Generic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.GenericColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Generic' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.GenericColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RacineCle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.RacineCleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RacineCle' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.RacineCleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupPath() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtMesure.GroupPathColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'GroupPath' dans la table 'dtMesure' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtMesure.GroupPathColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Confidentiel() As Boolean
            Get
                ' Confidentiel disallows DBNull and defaults to False, so this getter does not
                ' wrap the cast.
                Return CType(Me(Me.tabledtMesure.ConfidentielColumn),Boolean)
            End Get
            Set
                Me(Me.tabledtMesure.ConfidentielColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsShortNameNull() As Boolean
            ' The IsNull and SetNull pairs exist only for columns that accept DBNull. Index,
            ' FieldName and Confidentiel have none.
            Return Me.IsNull(Me.tabledtMesure.ShortNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetShortNameNull()
            ' Stores DBNull, replacing any default. Later reads of the typed property then throw
            ' until a value is written.
            Me(Me.tabledtMesure.ShortNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLongNameNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.LongNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLongNameNull()
            Me(Me.tabledtMesure.LongNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Isid_StyleNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.id_StyleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Setid_StyleNull()
            Me(Me.tabledtMesure.id_StyleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperatNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.OperatColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperatNull()
            Me(Me.tabledtMesure.OperatColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperandANull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.OperandAColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperandANull()
            Me(Me.tabledtMesure.OperandAColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOperandBNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.OperandBColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOperandBNull()
            Me(Me.tabledtMesure.OperandBColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsExpressionNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.ExpressionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetExpressionNull()
            Me(Me.tabledtMesure.ExpressionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_FieldNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.Cube_FieldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_FieldNull()
            Me(Me.tabledtMesure.Cube_FieldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsList_FieldNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.List_FieldColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetList_FieldNull()
            Me(Me.tabledtMesure.List_FieldColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsColorizationNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.ColorizationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetColorizationNull()
            Me(Me.tabledtMesure.ColorizationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupNameNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.GroupNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupNameNull()
            Me(Me.tabledtMesure.GroupNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsList_SumVisibleNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.List_SumVisibleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetList_SumVisibleNull()
            Me(Me.tabledtMesure.List_SumVisibleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsList_WidthNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.List_WidthColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetList_WidthNull()
            Me(Me.tabledtMesure.List_WidthColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsList_DecimalDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.List_DecimalDigitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetList_DecimalDigitsNull()
            ' Clearing List_DecimalDigits stores DBNull rather than restoring the column default
            ' of 3.
            Me(Me.tabledtMesure.List_DecimalDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            Me(Me.tabledtMesure.PositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCube_DecimalDigitsNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.Cube_DecimalDigitsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCube_DecimalDigitsNull()
            Me(Me.tabledtMesure.Cube_DecimalDigitsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFieldCodeNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.FieldCodeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFieldCodeNull()
            Me(Me.tabledtMesure.FieldCodeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStandardNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.StandardColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStandardNull()
            Me(Me.tabledtMesure.StandardColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGenericNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.GenericColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGenericNull()
            Me(Me.tabledtMesure.GenericColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRacineCleNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.RacineCleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRacineCleNull()
            Me(Me.tabledtMesure.RacineCleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGroupPathNull() As Boolean
            Return Me.IsNull(Me.tabledtMesure.GroupPathColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGroupPathNull()
            Me(Me.tabledtMesure.GroupPathColumn) = Global.System.Convert.DBNull
        End Sub
        
        Public Sub SetFieldName_Mesure_ERP()
            ' Index is formatted with at least three digits: Index 7 gives mesure_erp_007, and
            ' Index 1234 gives mesure_erp_1234. Because FieldName is the primary key, the result
            ' must not match another attached row's name.
            Me.FieldName = "mesure_erp_" + Me.Index.ToString("000")
        End Sub
        
        Public Sub SetFieldName_Mesure_Calc()
            ' The prefix depends on the two flags, and Index is appended without padding. Standard
            ' True with Generic True and Index 7 gives mesure_calc_gen_std_7, Standard False with
            ' Generic True gives mesure_calc_gen_spe_7, and both False gives mesure_calc_7. A
            ' DBNull flag throws StrongTypingException.
            If Me.Standard Then
                If Me.Generic Then
                    Me.FieldName = "mesure_calc_gen_std_" & Me.Index
                Else
                    ' Standard True with Generic False and Index 12 gives mesure_calc_typ_std_12.
                    Me.FieldName = "mesure_calc_typ_std_" & Me.Index
                End If
            ElseIf Me.Generic Then
                Me.FieldName = "mesure_calc_gen_spe_" & Me.Index
            Else
                Me.FieldName = "mesure_calc_" & Me.Index
            End If
        End Sub
        
        Public Sub SetFieldName_Mesure_Agregee()
            ' Same two-flag split, but FieldCode is appended instead of Index. Standard False,
            ' Generic False and FieldCode X1 give mesure_typ_spe_X1. A DBNull FieldCode or flag
            ' throws before FieldName changes.
            If Me.Standard = True Then
                If Me.Generic Then
                    ' Standard True, Generic True and FieldCode X1 give mesure_gen_std_X1. Two
                    ' rows with the same flags and FieldCode would produce the same key and
                    ' collide.
                    Me.FieldName = "mesure_gen_std_" & Me.FieldCode
                Else
                    Me.FieldName = "mesure_typ_std_" & Me.FieldCode
                End If
            ElseIf Me.Generic Then
                Me.FieldName = "mesure_gen_spe_" & Me.FieldCode
            Else
                Me.FieldName = "mesure_typ_spe_" & Me.FieldCode
            End If
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtGroupeRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The owning group table, cached at construction for column access.
        ''' </summary>
        Private tabledtGroupe As dtGroupeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast relies on dtGroupeDataTable.NewRowFromBuilder being the only creator of
            ' this row type.
            Me.tabledtGroupe = CType(Me.Table,dtGroupeDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property GroupName() As String
            Get
                ' GroupName disallows DBNull and has no default, so a NewRow row that has not been
                ' given a name makes this cast throw InvalidCastException.
                Return CType(Me(Me.tabledtGroupe.GroupNameColumn),String)
            End Get
            Set
                Me(Me.tabledtGroupe.GroupNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ParentName() As String
            Get
                ' ParentName defaults to an empty string and cannot be DBNull, so this getter
                ' needs no guard on rows made by NewRow.
                Return CType(Me(Me.tabledtGroupe.ParentNameColumn),String)
            End Get
            Set
                Me(Me.tabledtGroupe.ParentNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LongName() As String
            Get
                Return CType(Me(Me.tabledtGroupe.LongNameColumn),String)
            End Get
            Set
                Me(Me.tabledtGroupe.LongNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Position() As Integer
            Get
                Try 
                    ' Position has no default and accepts DBNull. The getter converts the failed
                    ' cast into a StrongTypingException, and IsPositionNull avoids it.
                    Return CType(Me(Me.tabledtGroupe.PositionColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Position' dans la table 'dtGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtGroupe.PositionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property RacineCle() As String
            Get
                Try 
                    Return CType(Me(Me.tabledtGroupe.RacineCleColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'RacineCle' dans la table 'dtGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtGroupe.RacineCleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Index() As Integer
            Get
                ' Index is an Integer column that disallows DBNull. As with GroupName, an unset
                ' detached row throws here.
                Return CType(Me(Me.tabledtGroupe.IndexColumn),Integer)
            End Get
            Set
                Me(Me.tabledtGroupe.IndexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Standard() As Boolean
            Get
                Try 
                    ' Standard has no default in this table, unlike the measure table, so a NewRow
                    ' row throws here until it is set. InitNewRow sets it to True.
                    Return CType(Me(Me.tabledtGroupe.StandardColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Standard' dans la table 'dtGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtGroupe.StandardColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Generic() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tabledtGroupe.GenericColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'Generic' dans la table 'dtGroupe' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabledtGroupe.GenericColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPositionNull() As Boolean
            ' Null checks exist only for the four columns that accept DBNull: Position, RacineCle,
            ' Standard and Generic.
            Return Me.IsNull(Me.tabledtGroupe.PositionColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPositionNull()
            ' Writing DBNull makes the next Position read throw until a value is stored again.
            Me(Me.tabledtGroupe.PositionColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsRacineCleNull() As Boolean
            Return Me.IsNull(Me.tabledtGroupe.RacineCleColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetRacineCleNull()
            Me(Me.tabledtGroupe.RacineCleColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStandardNull() As Boolean
            Return Me.IsNull(Me.tabledtGroupe.StandardColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStandardNull()
            Me(Me.tabledtGroupe.StandardColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsGenericNull() As Boolean
            Return Me.IsNull(Me.tabledtGroupe.GenericColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetGenericNull()
            Me(Me.tabledtGroupe.GenericColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class dtMesureRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The row the event concerns, passed to handlers already cast to the typed row.
        ''' </summary>
        Private eventRow As dtMesureRow
        
        ''' <summary>
        ''' What happened to the row, as reported by the base DataTable event.
        ''' </summary>
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtMesureRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the row and action once. The argument object is read-only after construction.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtMesureRow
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
    Public Class dtGroupeRowChangeEvent
        Inherits Global.System.EventArgs
        
        ''' <summary>
        ''' The group row the event concerns, already typed for handlers.
        ''' </summary>
        Private eventRow As dtGroupeRow
        
        Private eventAction As Global.System.Data.DataRowAction
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As dtGroupeRow, ByVal action As Global.System.Data.DataRowAction)
            MyBase.New
            ' Stores the row and action once, as the measure event argument does.
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As dtGroupeRow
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
