Imports CalreVo.Controls
Imports Xunit

Public Class VSDataGridTests

    ''' <summary>Grille liée à une table de trois lignes, avec une colonne de style.</summary>
    Private Shared Function Grille(ByRef p_Col As VSDataGridTextBoxColumn) As VSDataGrid
        Dim dt As New DataTable("t")
        dt.Columns.Add("lib", GetType(String))
        dt.Columns.Add("favori", GetType(Boolean))
        dt.Rows.Add("a", False)
        dt.Rows.Add("b", True)
        dt.Rows.Add("c", False)
        Dim gri As New VSDataGrid With {.RowSelectionEnabled = True, .RowSelectionBackColor = Color.Navy, .RowSelectionForeColor = Color.White}
        Dim ts As New DataGridTableStyle With {.MappingName = "t"}
        p_Col = New VSDataGridTextBoxColumn(0) With {.MappingName = "lib", .HeaderText = "Libellé"}
        ts.GridColumnStyles.Add(p_Col)
        ' colonne cachée lue par les formats (position 1)
        ts.GridColumnStyles.Add(New VSDataGridTextBoxColumn(1) With {.MappingName = "favori", .Width = 0})
        gri.TableStyles.Add(ts)
        gri.BindingContext = New BindingContext
        gri.DataSource = dt
        Return gri
    End Function

    <Fact>
    Public Sub CellFormat_Donne_La_Ligne_Son_Etat_Et_Les_Couleurs()
        Dim col As VSDataGridTextBoxColumn = Nothing
        Dim gri As VSDataGrid = Grille(col)
        Dim vus As New List(Of String)
        AddHandler col.CellFormat, Sub(s, e)
                                       gri.SetRowBrushes(e)
                                       If CBool(gri(e.Row, 1)) AndAlso e.RowState <> eDataGridRowState.Selected Then e.ForeBrush = Brushes.Blue
                                       vus.Add(e.Row & ":" & e.RowState.ToString & ":" & CType(e.ForeBrush, SolidBrush).Color.Name)
                                   End Sub
        gri.Select(1)
        col.FormatCell(1, Brushes.White, Brushes.Black)
        gri.UnSelect(1)
        col.FormatCell(1, Brushes.White, Brushes.Black)
        Assert.Equal(New String() {"1:Selected:White", "1:Normal:Blue"}, vus.ToArray)
    End Sub

    <Fact>
    Public Sub Parcours_De_La_Selection()
        Dim col As VSDataGridTextBoxColumn = Nothing
        Dim gri As VSDataGrid = Grille(col)
        Assert.Equal(-1, gri.GetSelection_FirstRowIndex())
        gri.SelectRange(2, 1)
        Assert.Equal(2, gri.GetSelection_Count())
        Assert.Equal(1, gri.GetSelection_FirstRowIndex())
        Assert.Equal(2, gri.GetSelection_NextRowIndex(1))
        Assert.Equal(-1, gri.GetSelection_NextRowIndex(2))
        Assert.Equal(1, gri.GetSelection_PrevRowIndex(gri.GetSelection_LastRowIndex()))
        gri.UnSelectAllRows()
        Assert.Equal(0, gri.GetSelection_Count())
    End Sub

    ''' <summary>Grille d'une fenêtre montrée, dont le clic est celui de l'utilisateur.</summary>
    Private Class GrilleCliquee
        Inherits VSDataGrid
        Public Sub Cliquer(ByVal p_Ligne As Integer)
            Dim r As Rectangle = Me.GetCellBounds(p_Ligne, 0)
            Me.OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
            Me.OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, r.X + 2, r.Y + 2, 0))
        End Sub
    End Class

    ' Les listes que les formulaires ne règlent pas choisissent la ligne entière d'un clic, qui devient la ligne courante
    <Fact>
    Public Sub Clic_Choisit_La_Ligne_Courante()
        Dim dt As New DataTable("t")
        dt.Columns.Add("lib", GetType(String))
        For Each l_Lib As String In {"a", "b", "c"}
            dt.Rows.Add(l_Lib)
        Next
        Using f As New Form
            Dim gri As New GrilleCliquee With {.Dock = DockStyle.Fill, .ReadOnly = True}
            f.Controls.Add(gri)
            f.Show()
            gri.DataSource = New DataView(dt)
            gri.Cliquer(1)
            Assert.Equal(1, gri.CurrentRowIndex)
            Assert.Equal(1, gri.GetSelection_FirstRowIndex())
            Assert.Equal(1, gri.GetSelection_Count())
        End Using
    End Sub


End Class
