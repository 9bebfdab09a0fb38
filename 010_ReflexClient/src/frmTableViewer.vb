''' <summary>
''' Shows any DataTable in a grid whose columns are built from the table and sized to their content.
''' </summary>
Public Class frmTableViewer

    Public Sub Formulaire_Configurer(ByVal p_Table As DataTable)


        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeight = 20
        Me.DataGridView1.ColumnHeadersVisible = True
        Me.DataGridView1.AllowUserToResizeColumns = True


        ' connecte la datasource au binding source
        BindingSource1.DataSource = p_Table

        ' Generation is switched on only after the data source is set, so the grid builds one
        ' column per table column, which AutoResizeColumns then fits to content.
        Me.DataGridView1.AutoGenerateColumns = True
        Me.DataGridView1.AutoResizeColumns()

    End Sub

End Class
