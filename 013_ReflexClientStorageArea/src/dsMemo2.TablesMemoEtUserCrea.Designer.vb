Option Strict Off
Option Explicit On

Partial Public Class dsMemo2
    Inherits Global.System.Data.DataSet
    
    Partial Public Class crmd_memoDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Public Event crmd_memoRowDeleting As crmd_memoRowChangeEventHandler
        
        Public Event crmd_memoRowDeleted As crmd_memoRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmd_memoRow(ByVal row As crmd_memoRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmd_memoRow( _
                    ByVal id_memo As Integer,  _
                    ByVal id_table As Byte,  _
                    ByVal id_cle_table As Integer,  _
                    ByVal parentcrmp_categorie_memRowBycrmp_categorie_mem_crmd_memo As crmp_categorie_memRow,  _
                    ByVal code_couleur As Integer,  _
                    ByVal memo As String,  _
                    ByVal date_creation As Date,  _
                    ByVal parentcrmp_user_creaRowBycrmp_user_crea_crmd_memo As crmp_user_creaRow,  _
                    ByVal date_modif As Date,  _
                    ByVal premiere_ligne As String,  _
                    ByVal parentcrmp_user_modifRowBycrmp_user_modif_crmd_memo As crmp_user_modifRow,  _
                    ByVal premier_id_doc As Integer,  _
                    ByVal filtre_mes As Boolean,  _
                    ByVal objet_concerne As String,  _
                    ByVal filtre_equipe As Boolean,  _
                    ByVal filtre_tous As Boolean) As crmd_memoRow
            Dim rowcrmd_memoRow As crmd_memoRow = CType(Me.NewRow,crmd_memoRow)
            Dim columnValuesArray() As Object = New Object() {id_memo, id_table, id_cle_table, Nothing, code_couleur, memo, date_creation, Nothing, date_modif, premiere_ligne, Nothing, premier_id_doc, filtre_mes, objet_concerne, filtre_equipe, filtre_tous}
            If (Not (parentcrmp_categorie_memRowBycrmp_categorie_mem_crmd_memo) Is Nothing) Then
                columnValuesArray(3) = parentcrmp_categorie_memRowBycrmp_categorie_mem_crmd_memo(0)
            End If
            If (Not (parentcrmp_user_creaRowBycrmp_user_crea_crmd_memo) Is Nothing) Then
                columnValuesArray(7) = parentcrmp_user_creaRowBycrmp_user_crea_crmd_memo(0)
            End If
            If (Not (parentcrmp_user_modifRowBycrmp_user_modif_crmd_memo) Is Nothing) Then
                columnValuesArray(10) = parentcrmp_user_modifRowBycrmp_user_modif_crmd_memo(0)
            End If
            rowcrmd_memoRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmd_memoRow)
            Return rowcrmd_memoRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_memo(ByVal id_memo As Integer) As crmd_memoRow
            Return CType(Me.Rows.Find(New Object() {id_memo}),crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmd_memoDataTable = CType(MyBase.Clone,crmd_memoDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmd_memoDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_memo = MyBase.Columns("id_memo")
            Me.columnid_table = MyBase.Columns("id_table")
            Me.columnid_cle_table = MyBase.Columns("id_cle_table")
            Me.columnid_categorie_memo = MyBase.Columns("id_categorie_memo")
            Me.columncode_couleur = MyBase.Columns("code_couleur")
            Me.columnmemo = MyBase.Columns("memo")
            Me.columndate_creation = MyBase.Columns("date_creation")
            Me.columnid_user_creation = MyBase.Columns("id_user_creation")
            Me.columndate_modif = MyBase.Columns("date_modif")
            Me.columnpremiere_ligne = MyBase.Columns("premiere_ligne")
            Me.columnid_user_modif = MyBase.Columns("id_user_modif")
            Me.columnpremier_id_doc = MyBase.Columns("premier_id_doc")
            Me.columnfiltre_mes = MyBase.Columns("filtre_mes")
            Me.columnobjet_concerne = MyBase.Columns("objet_concerne")
            Me.columnfiltre_equipe = MyBase.Columns("filtre_equipe")
            Me.columnfiltre_tous = MyBase.Columns("filtre_tous")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_memo = New Global.System.Data.DataColumn("id_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_memo)
            Me.columnid_table = New Global.System.Data.DataColumn("id_table", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_table)
            Me.columnid_cle_table = New Global.System.Data.DataColumn("id_cle_table", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_cle_table)
            Me.columnid_categorie_memo = New Global.System.Data.DataColumn("id_categorie_memo", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_categorie_memo)
            Me.columncode_couleur = New Global.System.Data.DataColumn("code_couleur", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_couleur)
            Me.columnmemo = New Global.System.Data.DataColumn("memo", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmemo)
            Me.columndate_creation = New Global.System.Data.DataColumn("date_creation", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_creation)
            Me.columnid_user_creation = New Global.System.Data.DataColumn("id_user_creation", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_creation)
            Me.columndate_modif = New Global.System.Data.DataColumn("date_modif", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_modif)
            Me.columnpremiere_ligne = New Global.System.Data.DataColumn("premiere_ligne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpremiere_ligne)
            Me.columnid_user_modif = New Global.System.Data.DataColumn("id_user_modif", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user_modif)
            Me.columnpremier_id_doc = New Global.System.Data.DataColumn("premier_id_doc", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpremier_id_doc)
            Me.columnfiltre_mes = New Global.System.Data.DataColumn("filtre_mes", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_mes)
            Me.columnobjet_concerne = New Global.System.Data.DataColumn("objet_concerne", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnobjet_concerne)
            Me.columnfiltre_equipe = New Global.System.Data.DataColumn("filtre_equipe", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_equipe)
            Me.columnfiltre_tous = New Global.System.Data.DataColumn("filtre_tous", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnfiltre_tous)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_memo}, true))
            Me.columnid_memo.AllowDBNull = false
            Me.columnid_memo.Unique = true
            Me.columnid_table.AllowDBNull = false
            Me.columnid_cle_table.AllowDBNull = false
            Me.columnid_categorie_memo.AllowDBNull = false
            Me.columncode_couleur.AllowDBNull = false
            Me.columnmemo.AllowDBNull = false
            Me.columnmemo.MaxLength = 2147483647
            Me.columndate_creation.AllowDBNull = false
            Me.columnid_user_creation.AllowDBNull = false
            Me.columndate_modif.AllowDBNull = false
            Me.columnid_user_modif.AllowDBNull = false
            Me.columnpremier_id_doc.ReadOnly = true
            Me.columnfiltre_mes.DefaultValue = false
            Me.columnfiltre_equipe.DefaultValue = false
            Me.columnfiltre_tous.DefaultValue = false
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmd_memoRow() As crmd_memoRow
            Return CType(Me.NewRow,crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmd_memoRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmd_memoRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmd_memoRowChangedEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowChanged(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmd_memoRowChangingEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowChanging(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmd_memoRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowDeleted(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmd_memoRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmd_memoRowDeleting(Me, New crmd_memoRowChangeEvent(CType(e.Row,crmd_memoRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmd_memoRow(ByVal row As crmd_memoRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsMemo2 = New dsMemo2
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
            attribute2.FixedValue = "crmd_memoDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmp_user_creaDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_user As Global.System.Data.DataColumn
        
        Private columnnom_prenom_user As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_user_crea"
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
        Public ReadOnly Property id_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_user
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property nom_prenom_userColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnom_prenom_user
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_user_creaRow
            Get
                Return CType(Me.Rows(index),crmp_user_creaRow)
            End Get
        End Property
        
        Public Event crmp_user_creaRowChanging As crmp_user_creaRowChangeEventHandler
        
        Public Event crmp_user_creaRowChanged As crmp_user_creaRowChangeEventHandler
        
        Public Event crmp_user_creaRowDeleting As crmp_user_creaRowChangeEventHandler
        
        Public Event crmp_user_creaRowDeleted As crmp_user_creaRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_user_creaRow(ByVal row As crmp_user_creaRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function Addcrmp_user_creaRow(ByVal id_user As Short, ByVal nom_prenom_user As String) As crmp_user_creaRow
            Dim rowcrmp_user_creaRow As crmp_user_creaRow = CType(Me.NewRow,crmp_user_creaRow)
            Dim columnValuesArray() As Object = New Object() {id_user, nom_prenom_user}
            rowcrmp_user_creaRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowcrmp_user_creaRow)
            Return rowcrmp_user_creaRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_user(ByVal id_user As Short) As crmp_user_creaRow
            Return CType(Me.Rows.Find(New Object() {id_user}),crmp_user_creaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_user_creaDataTable = CType(MyBase.Clone,crmp_user_creaDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_user_creaDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_user = MyBase.Columns("id_user")
            Me.columnnom_prenom_user = MyBase.Columns("nom_prenom_user")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_user = New Global.System.Data.DataColumn("id_user", GetType(Short), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_user)
            Me.columnnom_prenom_user = New Global.System.Data.DataColumn("nom_prenom_user", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnom_prenom_user)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_user}, true))
            Me.columnid_user.AllowDBNull = false
            Me.columnid_user.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_user_creaRow() As crmp_user_creaRow
            Return CType(Me.NewRow,crmp_user_creaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_user_creaRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_user_creaRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.crmp_user_creaRowChangedEvent) Is Nothing) Then
                RaiseEvent crmp_user_creaRowChanged(Me, New crmp_user_creaRowChangeEvent(CType(e.Row,crmp_user_creaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.crmp_user_creaRowChangingEvent) Is Nothing) Then
                RaiseEvent crmp_user_creaRowChanging(Me, New crmp_user_creaRowChangeEvent(CType(e.Row,crmp_user_creaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.crmp_user_creaRowDeletedEvent) Is Nothing) Then
                RaiseEvent crmp_user_creaRowDeleted(Me, New crmp_user_creaRowChangeEvent(CType(e.Row,crmp_user_creaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.crmp_user_creaRowDeletingEvent) Is Nothing) Then
                RaiseEvent crmp_user_creaRowDeleting(Me, New crmp_user_creaRowChangeEvent(CType(e.Row,crmp_user_creaRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub Removecrmp_user_creaRow(ByVal row As crmp_user_creaRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsMemo2 = New dsMemo2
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
            attribute2.FixedValue = "crmp_user_creaDataTable"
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
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Serializable(),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class crmp_categorie_memDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_categorie_memo As Global.System.Data.DataColumn
        
        Private columnlib_categorie_memo As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_categorie_mem"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
    End Class
    
End Class
