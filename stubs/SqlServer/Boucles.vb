Imports Microsoft.Data.Sqlite

''' <summary>
''' Ce que demandent les lots de maintenance du projet (réorganisation des index) : variables de type
''' table (tables temporaires SQLite du nom de la variable), curseurs statiques (lignes lues à leur
''' DECLARE, FETCH NEXT ... INTO, @@FETCH_STATUS), WHILE avec BREAK, SELECT @variable = expression,
''' EXEC (@commande) et ALTER INDEX ... REBUILD/REORGANIZE (REINDEX de SQLite).
''' </summary>
Partial Public Class claSession

    Private Class claCurseur
        Public Lignes As List(Of Object())
        Public Position As Integer
    End Class

    Private ReadOnly _Curseurs As New Dictionary(Of String, claCurseur)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _TablesVariables As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private _Sortie As Boolean = False
    ''' <summary>@@FETCH_STATUS : 0 quand le dernier FETCH a rendu une ligne, -1 sinon.</summary>
    Public EtatFetch As Integer = -1

    ''' <summary>Les variables de type table nommées dans l'instruction deviennent leur table temporaire.</summary>
    Private Function TablesVariables(ByVal j As List(Of claJeton)) As List(Of claJeton)
        If _TablesVariables.Count = 0 Then Return j
        Return j.Select(Function(x) If(x.Genre = eGenreJeton.Variable AndAlso _TablesVariables.Contains(x.Valeur), claJeton.Nom(x.Valeur.ToLowerInvariant), x)).ToList
    End Function

    ''' <summary>Lignes d'une requête T-SQL (variables du lot en paramètres).</summary>
    Private Function Lignes(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter)) As List(Of Object())
        Dim l_Bases As New List(Of String)
        Dim l_Sql As String = claTSql.Joindre(claTSql.Traduire(TablesVariables(j), l_Bases))
        PreparerBases(l_Bases)
        Using c = Commande(l_Sql)
            For Each p In p_Params
                If l_Sql.IndexOf(p.ParameterName, StringComparison.OrdinalIgnoreCase) >= 0 Then c.Parameters.AddWithValue(p.ParameterName, p.Value)
            Next
            Return Lire_Lignes(c)
        End Using
    End Function

    ''' <summary>DECLARE @t TABLE (...) ou DECLARE nom CURSOR FOR SELECT ... ; False pour une autre déclaration.</summary>
    Private Function DeclarerTableOuCurseur(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter)) As Boolean
        If j.Count > 3 AndAlso j(1).Genre = eGenreJeton.Variable AndAlso j(2).Est("TABLE") Then
            Dim l_Nom As String = j(1).Valeur.ToLowerInvariant
            Dim f As Integer = claTSql.Fermante(j, 3)
            Dim l_Defs = claTSql.Scinder(claTSql.Traduire(j.GetRange(4, f - 4), New List(Of String))).Select(Function(d) claTSql.Joindre(claTSql.DefinitionColonne(d)))
            ExecuterDdl("DROP TABLE IF EXISTS temp." & claJeton.Nom(l_Nom).Texte)
            ExecuterDdl("CREATE TEMP TABLE " & claJeton.Nom(l_Nom).Texte & " ( " & String.Join(", ", l_Defs) & " )")
            ' Unlike a SQL Server table variable, which lasts only for its batch, nothing here
            ' drops the temporary table or forgets its name when the batch ends.
            _TablesVariables.Add(l_Nom)
            Return True
        End If
        Dim k As Integer = j.FindIndex(Function(x) x.Est("CURSOR"))
        If k < 2 Then Return False
        Dim l_Pour As Integer = j.FindIndex(k, Function(x) x.Est("FOR"))
        ' SQL Server runs a cursor's query when the cursor is opened; here the rows are fixed at
        ' DECLARE, so changes made between DECLARE and OPEN are not seen.
        _Curseurs(j(1).Valeur) = New claCurseur With {.Lignes = Lignes(j.Skip(l_Pour + 1).ToList, p_Params)}
        Return True
    End Function

    ''' <summary>OPEN, FETCH, CLOSE, DEALLOCATE, WHILE, BREAK ; False pour une autre instruction.</summary>
    Private Function Boucle(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte) As Boolean
        Select Case Mot(j, 0)
            Case "OPEN"
                ' OPEN only rewinds, even on a cursor that is already open, where SQL Server
                ' raises an error.
                Curseur(j(1).Valeur).Position = 0
            Case "CLOSE"
                ' CLOSE only checks that the cursor exists, so unlike SQL Server, a FETCH after
                ' CLOSE still returns the following rows.
                Curseur(j(1).Valeur)
            Case "DEALLOCATE"
                Curseur(j(1).Valeur)
                _Curseurs.Remove(j(1).Valeur)
            Case "FETCH"
                Dim l_De As Integer = j.FindIndex(Function(x) x.Est("FROM"))
                Dim l_Dans As Integer = j.FindIndex(Function(x) x.Est("INTO"))
                Dim l_Curseur As claCurseur = Curseur(j(l_De + 1).Valeur)
                EtatFetch = If(l_Curseur.Position < l_Curseur.Lignes.Count, 0, -1)
                If EtatFetch = 0 Then
                    Dim l_Ligne As Object() = l_Curseur.Lignes(l_Curseur.Position)
                    l_Curseur.Position += 1
                    If l_Dans > 0 Then
                        Dim l_Variables = claTSql.Scinder(j.Skip(l_Dans + 1).ToList)
                        ' Extra variables or columns are skipped, where SQL Server requires the
                        ' INTO list to match the selected columns.
                        For i As Integer = 0 To Math.Min(l_Variables.Count, l_Ligne.Length) - 1
                            Affecter(p_Params, l_Variables(i)(0).Texte, l_Ligne(i))
                        Next
                    End If
                End If
            Case "BREAK"
                _Sortie = True
            Case "WHILE"
                Dim l_Condition As List(Of claJeton) = Nothing, l_Corps As List(Of claJeton) = Nothing, l_Reste As List(Of claJeton) = Nothing
                claTSql.DecouperSi(j, l_Condition, l_Corps, l_Reste)
                If l_Corps.Count > 0 AndAlso l_Corps(0).Est("BEGIN") Then l_Corps = l_Corps.GetRange(1, Math.Max(0, claTSql.FinBloc(l_Corps, 0) - 1))
                Dim l_Test As New List(Of claJeton)(claTSql.Decouper("CASE WHEN"))
                l_Test.AddRange(l_Condition)
                l_Test.AddRange(claTSql.Decouper("THEN 1 ELSE 0 END"))
                _Sortie = False
                While Not _Sortie AndAlso CLng(Evaluer(l_Test, p_Params)) = 1
                    For Each l_Instruction In claTSql.Instructions(l_Corps)
                        If Not Protege(w, p_Jeton, Sub() ExecuterInstruction(l_Instruction, p_Params, w, p_Jeton)) Then Throw New claErreurRendue
                        If _Sortie Then Exit For
                    Next
                End While
                _Sortie = False
            Case Else
                Return False
        End Select
        w.Done(p_Jeton, 1, 0, 0)
        Return True
    End Function

    Private Function Curseur(ByVal p_Nom As String) As claCurseur
        If Not _Curseurs.ContainsKey(p_Nom) Then Throw New claErreurSql(16916, "A cursor with the name '" & p_Nom & "' does not exist.")
        Return _Curseurs(p_Nom)
    End Function

    ''' <summary>SELECT @a = expression, @b = expression FROM ... : la dernière ligne lue donne les valeurs.</summary>
    Private Function SelectionnerDansVariables(ByVal j As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte) As Boolean
        If Not (j.Count > 3 AndAlso j(1).Genre = eGenreJeton.Variable AndAlso j(2).Est("=")) Then Return False
        Dim l_Niveau As Integer = 0, l_De As Integer = j.Count
        For i As Integer = 1 To j.Count - 1
            If j(i).Est("(") Then l_Niveau += 1
            If j(i).Est(")") Then l_Niveau -= 1
            If l_Niveau = 0 AndAlso j(i).Est("FROM") Then l_De = i : Exit For
        Next
        Dim l_Items = claTSql.Scinder(j.GetRange(1, l_De - 1))
        Dim l_Requete As New List(Of claJeton) From {j(0)}
        For Each l_Item In l_Items
            If l_Requete.Count > 1 Then l_Requete.Add(New claJeton(eGenreJeton.Symbole, ",", ","))
            l_Requete.AddRange(l_Item.Skip(2))
        Next
        l_Requete.AddRange(j.Skip(l_De))
        For Each l_Ligne In Lignes(l_Requete, p_Params)
            For i As Integer = 0 To l_Items.Count - 1
                Affecter(p_Params, l_Items(i)(0).Texte, l_Ligne(i))
            Next
        Next
        w.Done(p_Jeton, 1, 0, 0)
        Return True
    End Function

    ''' <summary>ALTER INDEX nom|ALL ON table REBUILD|REORGANIZE ... : l'index (ou ceux de la table) est reconstruit.</summary>
    Private Sub ReconstruireIndex(ByVal j As List(Of claJeton))
        Dim l_Sur As Integer = j.FindIndex(Function(x) x.Est("ON"))
        Dim l_Table As Integer = l_Sur + 1
        While l_Table + 2 < j.Count AndAlso j(l_Table + 1).Est(".") : l_Table += 2 : End While
        ExecuterDdl("REINDEX " & claJeton.Nom(If(j(2).Est("ALL"), j(l_Table), j(2)).Valeur).Texte)
    End Sub

End Class
