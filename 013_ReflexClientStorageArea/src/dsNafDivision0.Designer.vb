Option Strict Off
Option Explicit On

'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<Global.System.Serializable(),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
Partial Public Class dsNafDivision0
    Inherits Global.System.Data.DataSet
    
    Private tablecrmp_naf_division As crmp_naf_divisionDataTable
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public ReadOnly Property crmp_naf_division() As crmp_naf_divisionDataTable
        Get
            Return Me.tablecrmp_naf_division
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsNafDivision0 = CType(MyBase.Clone,dsNafDivision0)
        cln.InitVars
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Sub InitVars()
        Me.tablecrmp_naf_division = CType(MyBase.Tables("crmp_naf_division"),crmp_naf_divisionDataTable)
        If (Not (Me.tablecrmp_naf_division) Is Nothing) Then
            Me.tablecrmp_naf_division.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsNafDivision0"
        Me.EnforceConstraints = true
        Me.tablecrmp_naf_division = New crmp_naf_divisionDataTable
        MyBase.Tables.Add(Me.tablecrmp_naf_division)
    End Sub
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_naf_divisionDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private columncod_naf_division As Global.System.Data.DataColumn
        
        Private columnlib_naf_division As Global.System.Data.DataColumn
        
        Private columnrevision As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "crmp_naf_division"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property cod_naf_divisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncod_naf_division
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property lib_naf_divisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnlib_naf_division
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property revisionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnrevision
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As crmp_naf_divisionRow
            Get
                Return CType(Me.Rows(index),crmp_naf_divisionRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub Addcrmp_naf_divisionRow(ByVal row As crmp_naf_divisionRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function FindBycod_naf_division(ByVal cod_naf_division As String) As crmp_naf_divisionRow
            Return CType(Me.Rows.Find(New Object() {cod_naf_division}),crmp_naf_divisionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As crmp_naf_divisionDataTable = CType(MyBase.Clone,crmp_naf_divisionDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New crmp_naf_divisionDataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columncod_naf_division = MyBase.Columns("cod_naf_division")
            Me.columnlib_naf_division = MyBase.Columns("lib_naf_division")
            Me.columnrevision = MyBase.Columns("revision")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columncod_naf_division = New Global.System.Data.DataColumn("cod_naf_division", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncod_naf_division)
            Me.columnlib_naf_division = New Global.System.Data.DataColumn("lib_naf_division", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnlib_naf_division)
            Me.columnrevision = New Global.System.Data.DataColumn("revision", GetType(Byte), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrevision)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columncod_naf_division}, true))
            Me.columncod_naf_division.AllowDBNull = false
            Me.columncod_naf_division.Unique = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function Newcrmp_naf_divisionRow() As crmp_naf_divisionRow
            Return CType(Me.NewRow,crmp_naf_divisionRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New crmp_naf_divisionRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(crmp_naf_divisionRow)
        End Function
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Partial Public Class crmp_naf_divisionRow
        Inherits Global.System.Data.DataRow
        
        Private tablecrmp_naf_division As crmp_naf_divisionDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablecrmp_naf_division = CType(Me.Table,crmp_naf_divisionDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property cod_naf_division() As String
            Get
                Return CType(Me(Me.tablecrmp_naf_division.cod_naf_divisionColumn),String)
            End Get
            Set
                Me(Me.tablecrmp_naf_division.cod_naf_divisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property lib_naf_division() As String
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_naf_division.lib_naf_divisionColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'lib_naf_division' dans la table 'crmp_naf_division' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_naf_division.lib_naf_divisionColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property revision() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablecrmp_naf_division.revisionColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("La valeur pour la colonne 'revision' dans la table 'crmp_naf_division' est DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablecrmp_naf_division.revisionColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
