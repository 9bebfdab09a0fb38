Imports System.Data.Odbc
Imports Calrevo.Data
Imports Xunit

''' <summary>
''' La traduction des paramètres nommés (@nom) en marqueurs ? de l'ODBC, faite avant chaque envoi.
''' </summary>
Public Class claODBCConnectionTests

    <Fact>
    Public Sub Parametre_Repete_Et_Suivi_D_Un_Saut_De_Ligne()
        Dim l_Bag As New Hashtable
        ' The bag is keyed by the parameter name including "@", as it appears in the SQL.
        l_Bag.Add("@id_env", New claBagParameter With {.Name = "@id_env", .type = eDataType.Integer, .Column = "id_env"})
        l_Bag.Add("@code", New claBagParameter With {.Name = "@code", .type = eDataType.String, .Column = "code"})
        Dim l_Cmd As New OdbcCommand
        ' @code appears twice, and @id_env is followed directly by a line break, so the name must
        ' end at the CR LF.
        Dim l_Sql As String = "SELECT lib FROM crmp_param WHERE id_env = @id_env" & vbCrLf & "AND (code = @code OR code_pere = @code)"

        ' ExtractParameters writes the rewritten SQL into the command's CommandText.
        Assert.True(New claODBCConnection(eDataEngine.InformixServer).ExtractParameters(l_Cmd, l_Sql, l_Bag))
        Assert.Equal("SELECT lib FROM crmp_param WHERE id_env = ?" & vbCrLf & "AND (code = ? OR code_pere = ?)", l_Cmd.CommandText)
        ' There are three parameters, one per "?", so the repeated @code adds two entries in order
        ' of appearance.
        Assert.Equal(3, l_Cmd.Parameters.Count)
    End Sub

End Class
