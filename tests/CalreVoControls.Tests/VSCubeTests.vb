Imports CalreVo.Controls
Imports Xunit

Public Class VSCubeTests

    <Fact>
    Public Sub Tableau_Croise_Avec_Totaux_Ecart_Et_Repartition()
        Dim dt As New DataTable("dt_cube")
        dt.Columns.Add("client", GetType(String))
        dt.Columns.Add("annee", GetType(String))
        dt.Columns.Add("ca", GetType(Decimal))
        dt.Rows.Add("A", "2023", 10D)
        dt.Rows.Add("A", "2024", 30D)
        dt.Rows.Add("B", "2024", 60D)
        dt.Rows.Add("A", "2024", 0D)
        ' Four input rows become two client rows plus a Total row; the two ("A", "2024") rows fall
        ' into one cell, so 30 plus 0 gives 30.
        Dim cube As New VSCube
        cube.CubeTable = dt
        cube.RowLevel2.FieldName = "client"
        cube.ColumnLevel2.FieldName = "annee"
        cube.AddMeasure(New VSCubeMeasure With {.FieldName = "ca"})
        cube.AddCalc(New VSCubeCalc With {.UpFieldName = "REPORT_R", .CalcName = "Total", .Operat = "SUM"})
        Dim ecart As New VSCubeCalc With {.UpFieldName = "annee", .CalcName = "N/N-1", .Operat = "-", .LevelCode2 = "2024"}
        ' The gap is OperandA minus OperandB, i.e. 2024 minus 2023: A gives 30 - 10 = 20, and B,
        ' with no 2023 value, gives 60.
        ecart.OperandA.LevelCode2 = "2024"
        ecart.OperandB.LevelCode2 = "2023"
        cube.AddCalc(ecart)
        cube.AddCalc(New VSCubeCalc With {.UpFieldName = "REPORT_C", .CalcName = "%", .Operat = "%SUM"})
        Assert.True(cube.Build())
        ' colonnes : client, 2023, 2024, N/N-1, % ; une case sans donnée reste vide (zéro "Smart")
        Dim l As New List(Of String)
        For Each r As DataRow In cube.ReportTable.Rows
            l.Add(String.Join("|", Array.ConvertAll(r.ItemArray, Function(o) CStr(o))))
        Next
        ' The % figures equal each row's 2023 plus 2024 over the grand total: A is (10 + 30) / 100
        ' = 40 and B is 60 / 100 = 60.
        Assert.Equal(New String() {"A|10|30|20|40", "B||60|60|60", "Total|10|90|80|100"}, l.ToArray)
        ' The expected list matches the % column of the client rows, without the Total row.
        Assert.Equal(New Double() {40, 60}, cube.GetGraphicList_ByReportSumColumn(False))
        ' sans données, pas de tableau
        dt.Rows.Clear()
        Assert.False(cube.Build())
    End Sub

    Private Class MenuTri
        Inherits VSToolStripAreaMenuItem
        Public Sub Cliquer(ByVal p_X As Integer)
            ' The mouse-down comes first so the click handler reads an AreaIndex set by this X
            ' position.
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, p_X, 10, 0))
            OnClick(EventArgs.Empty)
        End Sub
    End Class

    <Fact>
    Public Sub Menu_De_Tri_Donne_La_Zone_Cliquee_Sinon_La_Zone_Par_Defaut()
        ' With AutoSize off, the fixed 300-pixel width keeps the test X positions inside known
        ' zones.
        Dim mnu As New MenuTri With {.AutoSize = False, .Size = New Size(300, 22), .DefaultIndex = 1}
        mnu.Area(0).Text = "Asc"
        mnu.Area(1).Text = "Desc"
        Dim zones As New List(Of Integer)
        AddHandler mnu.Click, Sub() zones.Add(mnu.AreaIndex)
        mnu.Cliquer(220)  ' Asc
        mnu.Cliquer(10)   ' libellé : zone par défaut
        ' With the default now 0, the last expected 1 can only come from the Desc zone.
        mnu.DefaultIndex = 0
        mnu.Cliquer(285)  ' Desc, à droite
        Assert.Equal(New Integer() {0, 1, 1}, zones.ToArray)
    End Sub

End Class
