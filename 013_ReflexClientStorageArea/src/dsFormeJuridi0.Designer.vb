Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsFormeJuridi0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmp_forme_juridi As crmp_forme_juridiDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property crmp_forme_juridi() As crmp_forme_juridiDataTable
        Get
            Return Me.tablecrmp_forme_juridi
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsFormeJuridi0 = CType(MyBase.Clone,dsFormeJuridi0)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
        Me.tablecrmp_forme_juridi = CType(MyBase.Tables("crmp_forme_juridi"),crmp_forme_juridiDataTable)
        If (Not (Me.tablecrmp_forme_juridi) Is Nothing) Then
            Me.tablecrmp_forme_juridi.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsFormeJuridi0"
        Me.EnforceConstraints = true
        Me.tablecrmp_forme_juridi = New crmp_forme_juridiDataTable
        MyBase.Tables.Add(Me.tablecrmp_forme_juridi)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_forme_juridiDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_forme_juridique As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_forme_juridi As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        Private columncod_erp As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_forme_juridi"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_forme_juridiqueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_forme_juridique
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_forme_juridiColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_forme_juridi
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_erpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_erp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_forme_juridiRow
            Get
                Return CType(Me.Rows(index),crmp_forme_juridiRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_forme_juridiRow(ByVal row As crmp_forme_juridiRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_forme_juridique(ByVal id_forme_juridique As Integer) As crmp_forme_juridiRow
            Return CType(Me.Rows.Find(New Object() {id_forme_juridique}),crmp_forme_juridiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_forme_juridiDataTable = CType(MyBase.Clone,crmp_forme_juridiDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_forme_juridiDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_forme_juridique = MyBase.Columns("id_forme_juridique")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_forme_juridi = MyBase.Columns("lib_forme_juridi")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
            Me.columncod_erp = MyBase.Columns("cod_erp")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_forme_juridique = New Global.System.Data.DataColumn("id_forme_juridique", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_forme_juridique)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_forme_juridi = New Global.System.Data.DataColumn("lib_forme_juridi", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_forme_juridi)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.columncod_erp = New Global.System.Data.DataColumn("cod_erp", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_erp)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_forme_juridique}, true))
            Me.columnid_forme_juridique.AllowDBNull = false
            Me.columnid_forme_juridique.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_forme_juridiRow() As crmp_forme_juridiRow
            Return CType(Me.NewRow,crmp_forme_juridiRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_forme_juridiRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_forme_juridiRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_forme_juridiRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_forme_juridi As crmp_forme_juridiDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_forme_juridi = CType(Me.Table,crmp_forme_juridiDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_forme_juridique() As Integer
            Get
                Return CType(Me(Me.tablecrmp_forme_juridi.id_forme_juridiqueColumn),Integer)
            End Get
            Set
                Me(Me.tablecrmp_forme_juridi.id_forme_juridiqueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_forme_juridi.annuleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annule' dans la table 'crmp_forme_juridi' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_forme_juridi.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_forme_juridi() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_forme_juridi.lib_forme_juridiColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_forme_juridi' dans la table 'crmp_forme_juridi' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_forme_juridi.lib_forme_juridiColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_forme_juridi.num_ordreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_ordre' dans la table 'crmp_forme_juridi' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_forme_juridi.num_ordreColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_erp() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_forme_juridi.cod_erpColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'cod_erp' dans la table 'crmp_forme_juridi' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_forme_juridi.cod_erpColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
