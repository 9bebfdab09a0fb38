''' <summary>
''' SQL Server Agent jobs of a base, one row a job, as claDataServeur.Fill_Liste_Jobs reads them
''' and claAppServeur labels them (lib_last_run_outcome, next_run_day).
''' </summary>
<Global.System.Serializable()> _
Partial Public Class dsJobList0
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' The set's only table. It is created once in the constructor and added to Tables, so the
    ''' typed joblist property and Tables("joblist") return the same instance and the same rows.
    ''' </summary>
    Private tablejoblist As joblistDataTable

    ''' <summary>
    ''' Builds the DataSet with its single table already in place, so callers can fill joblist right
    ''' after New with no schema step.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.DataSetName = "dsJobList0"
        Me.tablejoblist = New joblistDataTable()
        ' Registering the table in MyBase.Tables puts it under the DataSet's own Clear,
        ' AcceptChanges and serialization.
        MyBase.Tables.Add(Me.tablejoblist)
    End Sub

    Public ReadOnly Property joblist() As joblistDataTable
        Get
            Return Me.tablejoblist
        End Get
    End Property

    Partial Public Class joblistDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' Columns are added in this order, so by index name is 0 and next_run_day is 8. No column
        ''' sets a DefaultValue, so any field not assigned on a new row holds DBNull.
        ''' </summary>
        Public Sub New()
            MyBase.New("joblist")
            Me.Columns.Add("name", GetType(String))
            Me.Columns.Add("enabled", GetType(Boolean))
            Me.Columns.Add("description", GetType(String))
            Me.Columns.Add("category", GetType(String))
            Me.Columns.Add("last_run_date", GetType(Date))
            Me.Columns.Add("last_run_outcome", GetType(Integer))
            Me.Columns.Add("lib_last_run_outcome", GetType(String))
            Me.Columns.Add("next_run_date", GetType(Date))
            Me.Columns.Add("next_run_day", GetType(String))
        End Sub

        ''' <summary>
        ''' Rows.Add rejects a row that belongs to another table, so the row should come from this
        ''' table's NewRow.
        ''' </summary>
        Public Sub AddjoblistRow(ByVal row As joblistRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' NewRow builds its rows through this override, so every row from this table is a
        ''' joblistRow, which the typed properties rely on.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New joblistRow(builder)
        End Function

        ''' <summary>
        ''' Tells the DataTable which row class to use when it builds typed arrays of its rows.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(joblistRow)
        End Function
    End Class

    Partial Public Class joblistRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property name() As String
            Get
                ' Each getter casts the stored value with CType, so reading a column that holds
                ' DBNull throws InvalidCastException. Test the row with IsNull(column) before
                ' reading any field that may be unset.
                Return CType(Me("name"), String)
            End Get
            Set(ByVal value As String)
                Me("name") = value
            End Set
        End Property

        Public Property enabled() As Boolean
            Get
                Return CType(Me("enabled"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("enabled") = value
            End Set
        End Property

        Public Property description() As String
            Get
                Return CType(Me("description"), String)
            End Get
            Set(ByVal value As String)
                Me("description") = value
            End Set
        End Property

        Public Property category() As String
            Get
                Return CType(Me("category"), String)
            End Get
            Set(ByVal value As String)
                Me("category") = value
            End Set
        End Property

        Public Property last_run_date() As Date
            Get
                Return CType(Me("last_run_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("last_run_date") = value
            End Set
        End Property

        Public Property last_run_outcome() As Integer
            Get
                Return CType(Me("last_run_outcome"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("last_run_outcome") = value
            End Set
        End Property

        Public Property lib_last_run_outcome() As String
            Get
                Return CType(Me("lib_last_run_outcome"), String)
            End Get
            Set(ByVal value As String)
                Me("lib_last_run_outcome") = value
            End Set
        End Property

        Public Property next_run_date() As Date
            Get
                Return CType(Me("next_run_date"), Date)
            End Get
            Set(ByVal value As Date)
                Me("next_run_date") = value
            End Set
        End Property

        Public Property next_run_day() As String
            Get
                Return CType(Me("next_run_day"), String)
            End Get
            Set(ByVal value As String)
                Me("next_run_day") = value
            End Set
        End Property

        ''' <summary>
        ''' Stores DBNull for a job with no recorded run. The last_run_date getter would then throw,
        ''' so readers must check IsNull("last_run_date") first.
        ''' </summary>
        Public Sub Setlast_run_dateNull()
            Me("last_run_date") = Global.System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same as Setlast_run_dateNull, for a job with no next run planned.
        ''' </summary>
        Public Sub Setnext_run_dateNull()
            Me("next_run_date") = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
