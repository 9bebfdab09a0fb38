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

    ''' <summary>Colonne dont une cellule est peinte comme la grille la peint.</summary>
    Private Class ColonnePeinte
        Inherits VSDataGridTextBoxColumn
        Public Sub New()
            MyBase.New(1)
        End Sub
        Public Sub Peindre(ByVal g As Graphics, ByVal p_Cellule As Rectangle, ByVal p_Ligne As Integer)
            Paint(g, p_Cellule, CType(DataGridTableStyle.DataGrid.BindingContext(DataGridTableStyle.DataGrid.DataSource), CurrencyManager), p_Ligne)
        End Sub
    End Class

    ' Une colonne à qui le formulaire donne une liste d'images et pas de type (le sens des actions, l'étape courante)
    ' montre l'image de sa valeur, sans le texte « True »
    <Fact>
    Public Sub Colonne_D_Images_Sans_Type_Montre_L_Image_Seule()
        Dim col As VSDataGridTextBoxColumn = Nothing
        Dim gri As VSDataGrid = Grille(col)
        Dim l_Rouge As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(l_Rouge)
            g.Clear(Color.Red)
        End Using
        Dim l_Images As New ImageList With {.ImageSize = New Size(16, 16)}
        l_Images.Images.Add(l_Rouge)
        Dim l_Col As New ColonnePeinte With {.MappingName = "favori", .Width = 60, .ImageList = l_Images}
        AddHandler l_Col.CellFormat, Sub(s, e) e.ImageIndex = 0
        gri.TableStyles(0).GridColumnStyles.RemoveAt(1)
        gri.TableStyles(0).GridColumnStyles.Add(l_Col)
        Using l_Cellule As New Bitmap(60, 20)
            Using g As Graphics = Graphics.FromImage(l_Cellule)
                l_Col.Peindre(g, New Rectangle(0, 0, 60, 20), 1)
            End Using
            Dim l_Couleurs As List(Of Color) = (From x In Enumerable.Range(0, 60) From y In Enumerable.Range(0, 20) Select l_Cellule.GetPixel(x, y)).Distinct.ToList
            Assert.Equal({Color.Red.ToArgb, Color.White.ToArgb}, l_Couleurs.Select(Function(c) c.ToArgb).OrderBy(Function(c) c))
        End Using
    End Sub

    ' Imprimé, un en-tête plus large que sa colonne (« Type de / relation ») tient ses deux lignes au-dessus du trait : les
    ' lignes de la liste viennent plus bas que sous un en-tête d'une ligne
    <Fact>
    Public Sub En_Tete_Replie_Imprime_En_Entier()
        Dim col As VSDataGridTextBoxColumn = Nothing
        Dim gri As VSDataGrid = Grille(col)
        Using l_Page As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(l_Page)
            Dim e As New Printing.PrintPageEventArgs(g, New Rectangle(50, 50, 750, 1000), New Rectangle(0, 0, 850, 1100), Nothing)
            col.Width = 200
            gri.PrintFrame(e, New Point(50, 50), 1)
            Dim l_Une_Ligne As Integer = gri.CurrentYPrint
            col.HeaderText = "Type de relation"
            col.Width = 60
            gri.PrintFrame(e, New Point(50, 50), 1)
            Assert.True(gri.CurrentYPrint - l_Une_Ligne >= gri.Font.GetHeight(g), l_Une_Ligne & " / " & gri.CurrentYPrint)
        End Using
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

    ' La cellule courante d'une case à cocher ou d'une colonne d'images n'ouvre pas de zone de texte (« rue », « lse »
    ' sur la page des actions) ; une colonne de texte garde la sienne
    <Fact>
    Public Sub Cellule_Courante_Sans_Zone_De_Texte_Pour_Case_Et_Image()
        Dim dt As New DataTable("t")
        dt.Columns.Add("lib", GetType(String))
        dt.Columns.Add("favori", GetType(Boolean))
        dt.Columns.Add("recu", GetType(Boolean))
        dt.Rows.Add("a", False, True)
        Dim l_Cols() As VSDataGridTextBoxColumn = {New VSDataGridTextBoxColumn(0) With {.MappingName = "lib"},
            New VSDataGridTextBoxColumn(1) With {.MappingName = "favori", .ColumnType = eTextBoxColumnType.Boolean},
            New VSDataGridTextBoxColumn(2) With {.MappingName = "recu", .ImageList = New ImageList}}
        Dim ts As New DataGridTableStyle With {.MappingName = "t", .ReadOnly = True}
        ts.GridColumnStyles.AddRange(l_Cols)
        Using f As New Form
            Dim gri As New VSDataGrid With {.Dock = DockStyle.Fill}
            gri.TableStyles.Add(ts)
            f.Controls.Add(gri)
            f.Show()
            gri.DataSource = dt
            Dim l_Ouvertes As New List(Of Boolean)
            For Each k As Integer In {1, 2, 0}
                gri.CurrentCell = New DataGridCell(0, k)
                l_Ouvertes.Add(l_Cols(k).TextBox.Visible)
            Next
            Assert.Equal({False, False, True}, l_Ouvertes)
        End Using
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
