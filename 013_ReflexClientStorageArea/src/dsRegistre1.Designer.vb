Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsRegistre1
    Inherits Global.System.Data.DataSet
    
    Private tablecrms_registre As crms_registreDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property crms_registre() As crms_registreDataTable
        Get
            Return Me.tablecrms_registre
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsRegistre1 = CType(MyBase.Clone,dsRegistre1)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
        Me.tablecrms_registre = CType(MyBase.Tables("crms_registre"),crms_registreDataTable)
        If (Not (Me.tablecrms_registre) Is Nothing) Then
            Me.tablecrms_registre.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsRegistre1"
        Me.EnforceConstraints = true
        Me.tablecrms_registre = New crms_registreDataTable
        MyBase.Tables.Add(Me.tablecrms_registre)
    End Sub
    
    ''' <summary>
    ''' Value of a key read by FillRegistryLike or FillRegistryTextLike, or p_ValeurDefaut when the
    ''' key is not in the table.
    ''' </summary>
    Public Function ReadKey(ByVal p_Cle As String, ByVal p_ValeurDefaut As String) As String
        Dim l_Row As crms_registreRow = Me.crms_registre.FindBycle(p_Cle)
        If l_Row Is Nothing OrElse l_Row.IsNull(Me.crms_registre.valeurColumn) Then Return p_ValeurDefaut
        Return l_Row.valeur
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crms_registreDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncle As Global.System.Data.DataColumn
        
        Private columnvaleur As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crms_registre"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crms_registreRow
            Get
                Return CType(Me.Rows(index),crms_registreRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrms_registreRow(ByVal row As crms_registreRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBycle(ByVal cle As String) As crms_registreRow
            Return CType(Me.Rows.Find(New Object() {cle}),crms_registreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crms_registreDataTable = CType(MyBase.Clone,crms_registreDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crms_registreDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncle = MyBase.Columns("cle")
            Me.columnvaleur = MyBase.Columns("valeur")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncle = New Global.System.Data.DataColumn("cle", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncle)
            Me.columnvaleur = New Global.System.Data.DataColumn("valeur", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnvaleur)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columncle}, true))
            Me.columncle.AllowDBNull = false
            Me.columncle.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrms_registreRow() As crms_registreRow
            Return CType(Me.NewRow,crms_registreRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crms_registreRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crms_registreRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crms_registreRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrms_registre As crms_registreDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrms_registre = CType(Me.Table,crms_registreDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cle() As String
            Get
                Return CType(Me(Me.tablecrms_registre.cleColumn),String)
            End Get
            Set
                Me(Me.tablecrms_registre.cleColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property valeur() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrms_registre.valeurColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'valeur' dans la table 'crms_registre' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrms_registre.valeurColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
