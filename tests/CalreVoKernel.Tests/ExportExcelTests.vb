Imports System.IO
Imports System.Windows.Forms
Imports CalreVo.Controls
Imports Xunit

Public Class ExportExcelTests

    ''' <summary>
    ''' The grid's export goes through CreateObject("Excel.Application"), here the Office stand-in,
    ''' whose SaveAs writes the cells to the file.
    ''' </summary>
    <Fact>
    Public Sub ExportExcelData_Ecrit_Entete_Et_Lignes()
        Dim l_Table As New DataTable("liste")
        l_Table.Columns.Add("nom")
        l_Table.Columns.Add("ville")
        l_Table.Rows.Add("Dupont", "Lyon")
        ' MappingName must equal the table name "liste", or the grid ignores this style and its
        ' headers.
        Dim l_Style As New DataGridTableStyle()
        l_Style.MappingName = "liste"
        For Each l_Colonne As String In {"nom", "ville"}
            Dim l_Col As New DataGridTextBoxColumn()
            l_Col.MappingName = l_Colonne
            ' Uppercase headers make the expected file show that the export writes HeaderText and
            ' not the column names.
            l_Col.HeaderText = l_Colonne.ToUpper()
            l_Col.Width = 80
            l_Style.GridColumnStyles.Add(l_Col)
        Next
        Dim l_Grille As New VSDataGrid()
        ' The grid sits on no form, so it needs its own BindingContext for DataSource to bind.
        l_Grille.BindingContext = New BindingContext()
        l_Grille.TableStyles.Add(l_Style)
        l_Grille.DataSource = l_Table
        ' A unique temp name avoids clashes; the Finally block deletes the file even when an
        ' assertion fails.
        Dim l_Fichier As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Try
            Assert.True(l_Grille.ExportExcelData(l_Fichier))
            ' Each line is one row of cells joined by tabs, the header line first.
            Assert.Equal({"NOM" & vbTab & "VILLE", "Dupont" & vbTab & "Lyon"}, File.ReadAllLines(l_Fichier))
        Finally
            File.Delete(l_Fichier)
        End Try
    End Sub

End Class
