Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsCommuneFr0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmp_commune_fr As crmp_commune_frDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property crmp_commune_fr() As crmp_commune_frDataTable
        Get
            Return Me.tablecrmp_commune_fr
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsCommuneFr0 = CType(MyBase.Clone,dsCommuneFr0)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
        Me.tablecrmp_commune_fr = CType(MyBase.Tables("crmp_commune_fr"),crmp_commune_frDataTable)
        If (Not (Me.tablecrmp_commune_fr) Is Nothing) Then
            Me.tablecrmp_commune_fr.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsCommuneFr0"
        Me.EnforceConstraints = true
        Me.tablecrmp_commune_fr = New crmp_commune_frDataTable
        MyBase.Tables.Add(Me.tablecrmp_commune_fr)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_commune_frDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_commune_fr As Global.System.Data.DataColumn
        
        Private columncode_postal As Global.System.Data.DataColumn
        
        Private columnville As Global.System.Data.DataColumn
        
        Private columnsoundex_ville As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_commune_fr"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_commune_frColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_commune_fr
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property code_postalColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncode_postal
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property soundex_villeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnsoundex_ville
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_commune_frRow
            Get
                Return CType(Me.Rows(index),crmp_commune_frRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_commune_frRow(ByVal row As crmp_commune_frRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_commune_fr(ByVal id_commune_fr As Integer) As crmp_commune_frRow
            Return CType(Me.Rows.Find(New Object() {id_commune_fr}),crmp_commune_frRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_commune_frDataTable = CType(MyBase.Clone,crmp_commune_frDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_commune_frDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_commune_fr = MyBase.Columns("id_commune_fr")
            Me.columncode_postal = MyBase.Columns("code_postal")
            Me.columnville = MyBase.Columns("ville")
            Me.columnsoundex_ville = MyBase.Columns("soundex_ville")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_commune_fr = New Global.System.Data.DataColumn("id_commune_fr", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_commune_fr)
            Me.columncode_postal = New Global.System.Data.DataColumn("code_postal", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncode_postal)
            Me.columnville = New Global.System.Data.DataColumn("ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnville)
            Me.columnsoundex_ville = New Global.System.Data.DataColumn("soundex_ville", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsoundex_ville)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_commune_fr}, true))
            Me.columnid_commune_fr.AllowDBNull = false
            Me.columnid_commune_fr.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_commune_frRow() As crmp_commune_frRow
            Return CType(Me.NewRow,crmp_commune_frRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_commune_frRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_commune_frRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_commune_frRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_commune_fr As crmp_commune_frDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_commune_fr = CType(Me.Table,crmp_commune_frDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_commune_fr() As Integer
            Get
                Return CType(Me(Me.tablecrmp_commune_fr.id_commune_frColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_commune_fr.id_commune_frColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property code_postal() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_commune_fr.code_postalColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'code_postal' dans la table 'crmp_commune_fr' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_commune_fr.code_postalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_commune_fr.villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'ville' dans la table 'crmp_commune_fr' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_commune_fr.villeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property soundex_ville() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_commune_fr.soundex_villeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'soundex_ville' dans la table 'crmp_commune_fr' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_commune_fr.soundex_villeColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
