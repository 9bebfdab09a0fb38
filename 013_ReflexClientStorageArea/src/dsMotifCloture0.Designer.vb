Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsMotifCloture0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmp_motif_cloture As crmp_motif_clotureDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property crmp_motif_cloture() As crmp_motif_clotureDataTable
        Get
            Return Me.tablecrmp_motif_cloture
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsMotifCloture0 = CType(MyBase.Clone,dsMotifCloture0)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
        Me.tablecrmp_motif_cloture = CType(MyBase.Tables("crmp_motif_cloture"),crmp_motif_clotureDataTable)
        If (Not (Me.tablecrmp_motif_cloture) Is Nothing) Then
            Me.tablecrmp_motif_cloture.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsMotifCloture0"
        Me.EnforceConstraints = true
        Me.tablecrmp_motif_cloture = New crmp_motif_clotureDataTable
        MyBase.Tables.Add(Me.tablecrmp_motif_cloture)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_motif_clotureDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columnid_motif_cloture As Global.System.Data.DataColumn
        
        Private columnannule As Global.System.Data.DataColumn
        
        Private columnlib_motif_cloture As Global.System.Data.DataColumn
        
        Private columnnum_ordre As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_motif_cloture"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property id_motif_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnid_motif_cloture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property annuleColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnannule
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_motif_clotureColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_motif_cloture
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property num_ordreColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnnum_ordre
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_motif_clotureRow
            Get
                Return CType(Me.Rows(index),crmp_motif_clotureRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_motif_clotureRow(ByVal row As crmp_motif_clotureRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindByid_motif_cloture(ByVal id_motif_cloture As Byte) As crmp_motif_clotureRow
            Return CType(Me.Rows.Find(New Object() {id_motif_cloture}),crmp_motif_clotureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_motif_clotureDataTable = CType(MyBase.Clone,crmp_motif_clotureDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_motif_clotureDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnid_motif_cloture = MyBase.Columns("id_motif_cloture")
            Me.columnannule = MyBase.Columns("annule")
            Me.columnlib_motif_cloture = MyBase.Columns("lib_motif_cloture")
            Me.columnnum_ordre = MyBase.Columns("num_ordre")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnid_motif_cloture = New Global.System.Data.DataColumn("id_motif_cloture", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnid_motif_cloture)
            Me.columnannule = New Global.System.Data.DataColumn("annule", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnannule)
            Me.columnlib_motif_cloture = New Global.System.Data.DataColumn("lib_motif_cloture", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_motif_cloture)
            Me.columnnum_ordre = New Global.System.Data.DataColumn("num_ordre", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnum_ordre)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnid_motif_cloture}, true))
            Me.columnid_motif_cloture.AllowDBNull = false
            Me.columnid_motif_cloture.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_motif_clotureRow() As crmp_motif_clotureRow
            Return CType(Me.NewRow,crmp_motif_clotureRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_motif_clotureRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_motif_clotureRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_motif_clotureRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_motif_cloture As crmp_motif_clotureDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_motif_cloture = CType(Me.Table,crmp_motif_clotureDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property id_motif_cloture() As Byte
            Get
                Return CType(Me(Me.tablecrmp_motif_cloture.id_motif_clotureColumn),Byte)
            End Get
            Set
                Me(Me.tablecrmp_motif_cloture.id_motif_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property annule() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_motif_cloture.annuleColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'annule' dans la table 'crmp_motif_cloture' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_motif_cloture.annuleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_motif_cloture() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_motif_cloture.lib_motif_clotureColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_motif_cloture' dans la table 'crmp_motif_cloture' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_motif_cloture.lib_motif_clotureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property num_ordre() As Integer
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_motif_cloture.num_ordreColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'num_ordre' dans la table 'crmp_motif_cloture' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_motif_cloture.num_ordreColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
