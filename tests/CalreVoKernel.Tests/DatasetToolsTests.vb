Imports System.Data
Imports CalreVo.Kernel
Imports Xunit

Public Class DatasetToolsTests

    ''' <summary>
    ''' A row deleted in a detail window is a change to save.
    ''' </summary>
    <Fact>
    Public Sub HasChanges_Ligne_Supprimee()
        Dim l_ds As New DataSet
        Dim l_dt As DataTable = l_ds.Tables.Add("commercial")
        l_dt.Columns.Add("nom", GetType(String))
        l_dt.Rows.Add("Martin")
        l_dt.Rows.Add("Durand")
        l_ds.AcceptChanges()
        l_dt.Rows(1).Delete()
        Assert.True(DatasetTools.HasChanges(l_ds))
    End Sub

End Class
