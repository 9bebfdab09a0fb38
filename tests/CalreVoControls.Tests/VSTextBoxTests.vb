Imports System.Globalization
Imports CalreVo.Controls
Imports Xunit

' One test at a time: Mono's Windows Forms and its loading of assemblies are not safe across the
' threads of parallel tests.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class VSTextBoxTests

    ''' <summary>
    ''' Returns the text of the first inner TextBox of the VSTextBox, which is what the user sees,
    ''' so tests can compare that formatted display with BoxText, which keeps the raw value.
    ''' </summary>
    Private Shared Function Affiche(ByVal p_Box As VSTextBox) As String
        Return p_Box.Controls.OfType(Of TextBox)().First().Text
    End Function

    <Fact>
    Public Sub BoxText_Numerique_Garde_Le_Nombre_Et_Affiche_Le_Format()
        ' Numeric with two decimals and thousands separators, so the display and BoxText differ on
        ' the same input.
        Dim txt As New VSTextBox With {.BoxDataType = eTextBoxDataType.Numeric, .DecimalDigits = 2, .ThousandsVisible = True}
        ' la saisie française (virgule, espace des milliers) est lue comme un nombre
        txt.BoxText = "1 234,5"
        ' BoxText gives the number with a dot and no grouping or padding, so "1 234,5" comes back
        ' as "1234.5" and not as "1234.50".
        Assert.Equal("1234.5", txt.BoxText)
        ' Val reads only a dot as the decimal separator, so this proves that BoxText can go
        ' straight to Val.
        Assert.Equal(1234.5, Val(txt.BoxText))
        ' The display uses N2 in the current culture, so under en-US the same value shows as
        ' "1,234.50".
        Assert.Equal(1234.5D.ToString("N2", CultureInfo.CurrentCulture), Affiche(txt))
        ' un entier perd ses décimales, un texte qui n'est pas un nombre vide la boîte
        txt.BoxDataType = eTextBoxDataType.Integer
        ' Switching to Integer truncates rather than rounds, so "12.7" becomes "12", not "13".
        txt.BoxText = "12.7"
        Assert.Equal("12", txt.BoxText)
        ' Text that does not parse as a number leaves BoxText empty instead of keeping the raw
        ' characters.
        txt.BoxText = "abc"
        Assert.Equal("", txt.BoxText)
    End Sub

    <Fact>
    Public Sub Zero_Vide_Ou_Affiche_Selon_ZeroValue()
        Dim txt As New VSTextBox With {.BoxDataType = eTextBoxDataType.Numeric, .DecimalDigits = 1, .ZeroValue = eTextBoxZero.Display_EmptyString}
        ' With Display_EmptyString, zero shows as nothing while BoxText still holds "0", so a
        ' bound field gets zero and not null.
        txt.BoxText = "0"
        Assert.Equal("", Affiche(txt))
        Assert.Equal("0", txt.BoxText)
        ' Changing ZeroValue redraws the current value at once, with one decimal from
        ' DecimalDigits (F1).
        txt.ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
        Assert.Equal(0D.ToString("F1", CultureInfo.CurrentCulture), Affiche(txt))
        ' la colonne de grille suit la même règle et ajoute son unité
        Dim col As New VSDataGridTextBoxColumn(0) With {.ColumnType = eTextBoxColumnType.Integer, .RightUnit = "%", .ZeroValue = eTextBoxZero.Display_EmptyString}
        ' The grid column's FormatValue applies the same zero rule, and it puts a space before
        ' RightUnit: 45 gives "45 %".
        Assert.Equal("", col.FormatValue(0))
        Assert.Equal("45 %", col.FormatValue(45))
    End Sub

    <Fact>
    Public Sub BindData_Ecrit_Le_Nombre_Dans_La_Ligne()
        Dim dt As New DataTable("t")
        dt.Columns.Add("montant", GetType(Decimal))
        dt.Rows.Add(12.5D)
        Dim ds As New DataSet : ds.Tables.Add(dt)
        Using frm As New Form
            Dim txt As New VSTextBox With {.BoxDataType = eTextBoxDataType.Numeric, .DecimalDigits = 2}
            frm.Controls.Add(txt)
            ' The binding path is "table.column" within the DataSet, set up before the form is
            ' shown.
            txt.BindData(ds, "t.montant")
            frm.Show()
            Assert.Equal("12.5", txt.BoxText)
            ' Comma input is accepted here as well, and WriteValue then pushes the parsed 7.25
            ' into the row.
            txt.BoxText = "7,25"
            txt.DataBindings(0).WriteValue()
            ' EndCurrentEdit through the form's CurrencyManager for the same source and member
            ' commits the edit that the binding opened on the row.
            frm.BindingContext(ds, "t").EndCurrentEdit()
            Assert.Equal(7.25D, dt.Rows(0)("montant"))
            ' Empty text written back stores DBNull in the Decimal column, not zero.
            txt.BoxText = ""
            txt.DataBindings(0).WriteValue()
            frm.BindingContext(ds, "t").EndCurrentEdit()
            Assert.True(IsDBNull(dt.Rows(0)("montant")))
        End Using
    End Sub

    <Fact>
    Public Sub FilterTextBox_Filtre_La_Vue()
        Dim dt As New DataTable
        dt.Columns.Add("nom", GetType(String))
        dt.Columns.Add("nb", GetType(Integer))
        dt.Columns.Add("le", GetType(Date))
        dt.Rows.Add("Dupont", 5, #1/2/2024 10:30:00 AM#)
        dt.Rows.Add("Durand", 12, #1/3/2024#)
        dt.Rows.Add("Martin", 20, #1/2/2024#)
        Dim dv As New DataView(dt)
        Dim f As New VSFilterTextBox With {.ColumnName = "nom"}
        ' "du" on a text column matches both Dupont and Durand regardless of case, giving 2 rows.
        f.BoxText = "du"
        Assert.True(f.BuildFilter())
        dv.RowFilter = f.Filter
        Assert.Equal(2, dv.Count)
        f.ColumnName = "nb" : f.ColumnType = eFilterTextBoxColumnType.Integer
        ' Criteria separated by ";" are OR-ed: >10 matches 12 and 20, and 5 matches 5, giving 3
        ' rows; ContainsOneValue is False because there are two criteria.
        f.BoxText = ">10;5"
        Assert.True(f.BuildFilter())
        Assert.False(f.ContainsOneValue)
        dv.RowFilter = f.Filter
        Assert.Equal(3, dv.Count)
        f.BoxText = ">=12"
        f.BuildFilter()
        dv.RowFilter = f.Filter
        Assert.Equal(2, dv.Count)
        ' une date prend toute la journée, heures comprises
        f.ColumnName = "le" : f.ColumnType = eFilterTextBoxColumnType.DateOnly
        ' A DateOnly criterion covers the whole day, so Dupont at 10:30 and Martin at midnight on
        ' the same date both match, giving 2 rows.
        f.BoxText = New Date(2024, 1, 2).ToShortDateString
        Assert.True(f.BuildFilter())
        dv.RowFilter = f.Filter
        Assert.Equal(2, dv.Count)
        ' un critère illisible est refusé
        f.ColumnType = eFilterTextBoxColumnType.Numeric
        f.BoxText = "abc"
        ' On a Numeric column, text that is not a number makes BuildFilter return False.
        Assert.False(f.BuildFilter())
    End Sub

End Class
