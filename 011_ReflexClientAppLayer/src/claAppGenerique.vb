' Generic list maintenance for a DataSet whose first table names the database table: loading it
' sorted, saving its changes, and appending a row filled with default values. Each public method
' first calls Initialiser_Adapter_Liste on the shared claDataGenerique with the first table's
' name, so the adapter matches the DataSet passed in. New rows stay in the DataSet until
' Update_Liste_Generique saves them.
Imports ReflexClient.StorageArea
Imports ReflexClient.DataLayer

Public Class claAppGenerique

    Private _DataGenerique As claDataGenerique

    Private _Id_env As Integer
    Private _Id_user As Integer

    Private Const TEXT_ERROR As String = "* Critical Error *"
    Private _ErrorMsg As String = ""

    ' Constructeur --------------------------------------------------------------------------------
    Public Sub New(ByVal p_Id_env As Integer, ByVal p_Id_user As Integer)

        Me._Id_env = p_Id_env
        Me._Id_user = p_Id_user
        _DataGenerique = New claDataGenerique(p_Id_env)

    End Sub

    Public Function Update_Liste_Generique(ByVal ds As DataSet) As Boolean
        With _DataGenerique

            .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)
            ' The result mirrors Update_Liste, so False means the data layer did not save the
            ' pending changes in ds.
            If Not .Update_Liste(ds) Then Return False
            Return True
        End With
    End Function

    Public Sub Fill_Liste_Generique_Triee(ByVal ds As DataSet, ByVal p_nom_colonne_tri As String)
        With _DataGenerique
            ' Clearing first keeps earlier rows from mixing with the reloaded ones; the order-by
            ' is added after the adapter is initialised and before Fill_Liste runs.
            ds.Clear()
            .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)
            .Ajouter_Orderby_Adapter_Liste(ds, p_nom_colonne_tri)
            .Fill_Liste(ds)
        End With
    End Sub

    ''' <summary>
    ''' Scans only rows already in the first table and returns the largest num_ordre plus one:
    ''' values 3, 7 and 5 give 8, and an empty table gives 1.
    ''' </summary>
    Private Function f_GetNext_Num_ordre(ByVal ds As DataSet) As Integer
        Dim ret As Integer = 0
        Dim Row As DataRow

        For Each Row In ds.Tables(0).Rows
            If Row("num_ordre") > ret Then
                ret = CType(Row("num_ordre"), Integer)
            End If
        Next
        Return ret + 1

    End Function

    ''' <summary>
    ''' A p_NextId of -1 means no id was supplied, so the key comes from g_DataLayer.GetNextId for
    ''' the schema table matching the first table's name.
    ''' </summary>
    Public Function Add_Row_Liste_Generique(ByVal ds As DataSet, Optional ByVal p_NextId As Integer = -1) As DataRow
        With _DataGenerique
            Dim NewRow As DataRow
            Dim col As DataColumn

            .Initialiser_Adapter_Liste(ds, ds.Tables(0).TableName)

            NewRow = ds.Tables(0).NewRow

            For Each col In ds.Tables(0).Columns

                ' Only a first column whose name starts with id_ is treated as the key, and this
                ' test comes first, so a first column named id_env gets the key value.
                If col.Ordinal = 0 _
                AndAlso col.ColumnName.ToLower.StartsWith("id_") Then
                    If p_NextId = -1 Then
                        NewRow(0) = g_DataLayer.GetNextId(claTables.Get_eSchemaTable(ds.Tables(0).TableName))
                    Else
                        NewRow(0) = p_NextId
                    End If
                ElseIf col.ColumnName.ToLower = "id_env" Then
                    NewRow(col.ColumnName) = Me._Id_env
                ElseIf col.ColumnName.ToLower = "num_ordre" Then
                    ' Computed before NewRow is added, so the new row is not counted.
                    NewRow(col.ColumnName) = Me.f_GetNext_Num_ordre(ds)
                ElseIf col.DataType Is System.Type.GetType("System.Boolean") Then
                    NewRow(col.ColumnName) = CType(0, Boolean)
                ElseIf col.DataType Is System.Type.GetType("System.Byte") Then
                    NewRow(col.ColumnName) = CType(0, Byte)
                ElseIf col.DataType Is System.Type.GetType("System.Int16") Then
                    NewRow(col.ColumnName) = CType(0, Int16)
                ElseIf col.DataType Is System.Type.GetType("System.Int32") Then
                    NewRow(col.ColumnName) = CType(0, Int32)
                ElseIf col.DataType Is System.Type.GetType("System.Int64") Then
                    NewRow(col.ColumnName) = CType(0, Int64)
                ElseIf col.DataType Is System.Type.GetType("System.Decimal") Then
                    NewRow(col.ColumnName) = CType(0, Decimal)
                ElseIf col.DataType Is System.Type.GetType("System.Double") Then
                    NewRow(col.ColumnName) = CType(0, Double)
                ElseIf col.DataType Is System.Type.GetType("System.DateTime") Then
                    NewRow(col.ColumnName) = Today
                Else
                    NewRow(col.ColumnName) = ""
                End If

            Next

            ' The row becomes a pending insert, written only when Update_Liste_Generique saves ds.
            ds.Tables(0).Rows.Add(NewRow)

            Return NewRow

        End With
    End Function

    Public Function GetNextId(ByVal p_SchemaTable As eSchemaTable) As Long
        Return g_DataLayer.GetNextId(p_SchemaTable)
    End Function

End Class
