Imports System.Data
Imports CalreVo.Kernel
Imports Xunit

Public Class DataviewToolsTests

    ''' <summary>
    ''' A town without a postcode in the list does not stop the search.
    ''' </summary>
    <Fact>
    Public Sub Recherche_Avec_Une_Valeur_Nulle()
        Dim l_dt As New DataTable("commune")
        l_dt.Columns.Add("code_postal", GetType(String))
        l_dt.Rows.Add(DBNull.Value)
        l_dt.Rows.Add("69001")
        l_dt.Rows.Add("75001")
        Dim l_dv As New DataView(l_dt, "", "code_postal", DataViewRowState.CurrentRows)
        Assert.Equal(2, DataviewTools.Find_Exactly(l_dv, "code_postal", "75001"))
        Assert.Equal(1, DataviewTools.Find_Approx(l_dv, "code_postal", "69"))
    End Sub

End Class
