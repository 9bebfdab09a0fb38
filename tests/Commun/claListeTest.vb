''' <summary>
''' Lignes des listes de paramètres d'une base, saisies comme les listes génériques de l'administration.
''' </summary>
Public Class claListeTest

    ''' <summary>
    ''' La ligne p_Cle de la liste p_Table, aux codes « zéro » et à l'environnement 1 ; p_Completer
    ''' donne en plus leur valeur à d'autres colonnes.
    ''' </summary>
    Public Shared Sub Ajouter_Ligne(ByVal p_Table As String, ByVal p_Cle As Object, Optional ByVal p_Completer As Action(Of DataRow, DataColumn) = Nothing)
        Dim l_App As New claAppGenerique(1, 1)
        Dim l_AvecEnv As Boolean
        Dim l_Cle As String = claTables.Get_PrimaryKeyTable(p_Table, l_AvecEnv)
        Dim ds As New DataSet
        ds.Tables.Add(p_Table)
        l_App.Fill_Liste_Generique_Triee(ds, l_Cle)
        Dim l_Row As DataRow = l_App.Add_Row_Liste_Generique(ds, CInt(Val(p_Cle)))
        For Each l_Col As DataColumn In ds.Tables(0).Columns
            If l_Col.ColumnName = "id_env" Then l_Row(l_Col) = 1
            If l_Col.ColumnName = "cod_pays" Then l_Row(l_Col) = "FR"
            If l_Col.ColumnName.StartsWith("code_") Then l_Row(l_Col) = "0"
            If p_Completer IsNot Nothing Then p_Completer(l_Row, l_Col)
        Next
        l_Row(l_Cle) = p_Cle
        Assert.True(l_App.Update_Liste_Generique(ds), p_Table)
    End Sub

End Class
