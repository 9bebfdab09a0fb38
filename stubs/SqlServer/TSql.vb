Imports System.Text

Public Enum eGenreJeton
    Mot
    Crochet       ' [nom]
    Guillemet     ' "nom"
    Chaine        ' 'texte' ou N'texte'
    Nombre
    Variable      ' @nom, @@nom
    Symbole
End Enum

Public Class claJeton
    Public Genre As eGenreJeton
    Public Texte As String        ' texte SQLite à émettre
    Public Valeur As String       ' nom sans délimiteurs, contenu d'une chaîne

    Public Sub New(ByVal p_Genre As eGenreJeton, ByVal p_Texte As String, ByVal p_Valeur As String)
        Genre = p_Genre : Texte = p_Texte : Valeur = p_Valeur
    End Sub

    Public Function Est(ByVal ParamArray p_Mots As String()) As Boolean
        If Genre <> eGenreJeton.Mot AndAlso Genre <> eGenreJeton.Symbole Then Return False
        For Each m In p_Mots
            If String.Equals(Valeur, m, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function

    Public ReadOnly Property EstNom() As Boolean
        Get
            Return Genre = eGenreJeton.Mot OrElse Genre = eGenreJeton.Crochet OrElse Genre = eGenreJeton.Guillemet
        End Get
    End Property

    Public Shared Function Nom(ByVal p_Nom As String) As claJeton
        Return New claJeton(eGenreJeton.Guillemet, """" & p_Nom.Replace("""", """""") & """", p_Nom)
    End Function
End Class

''' <summary>
''' Lecture du T-SQL en jetons, découpage d'un lot en instructions et réécriture pour SQLite : [dbo].,
''' ON [PRIMARY], TEXTIMAGE_ON, CLUSTERED, WITH (NOLOCK) ôtés ; TOP n en LIMIT n ; + en tsql_plus ;
''' CONVERT/CAST en tsql_convert ; LEFT/RIGHT ; parties de date en chaînes ; @@IDENTITY ;
''' alias = expression d'une liste de SELECT en expression AS alias.
''' </summary>
Public Class claTSql

    Private Shared ReadOnly _TypesTexte As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname"}
    Private Shared ReadOnly _Types As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "bit", "tinyint", "smallint", "int", "integer", "bigint", "decimal", "numeric", "money", "smallmoney", "float", "real", "datetime", "smalldatetime", "date", "time", "datetime2", "binary", "varbinary", "image", "uniqueidentifier", "timestamp"}
    Private Shared ReadOnly _MotsCles As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "AS", "ON", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER", "CROSS", "FULL", "WHEN", "THEN", "ELSE", "END", "CASE", "IS", "LIKE", "IN", "BETWEEN", "ORDER", "BY", "GROUP", "HAVING", "SET", "VALUES", "INTO", "UNION", "ALL", "DISTINCT", "LIMIT", "ASC", "DESC", "ESCAPE", "UPDATE", "DELETE", "INSERT", "EXISTS", "COLLATE", "TOP", "OFFSET", "EXCEPT", "INTERSECT"}
    Private Shared ReadOnly _Debuts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "DROP", "ALTER", "USE", "EXEC", "EXECUTE", "DECLARE", "SET", "TRUNCATE", "BACKUP", "RESTORE", "DBCC", "BEGIN", "COMMIT", "ROLLBACK", "IF", "PRINT", "GRANT", "KILL", "WHILE", "BREAK", "OPEN", "FETCH", "CLOSE", "DEALLOCATE"}

#Region "Jetons"
    Public Shared Function Decouper(ByVal p_Sql As String) As List(Of claJeton)
        Dim l_Jetons As New List(Of claJeton)
        Dim i As Integer = 0, n As Integer = p_Sql.Length
        While i < n
            Dim c As Char = p_Sql(i)
            If Char.IsWhiteSpace(c) Then
                i += 1
            ElseIf c = "-"c AndAlso i + 1 < n AndAlso p_Sql(i + 1) = "-"c Then
                While i < n AndAlso p_Sql(i) <> vbLf : i += 1 : End While
            ElseIf c = "/"c AndAlso i + 1 < n AndAlso p_Sql(i + 1) = "*"c Then
                Dim f As Integer = p_Sql.IndexOf("*/", i + 2)
                i = If(f < 0, n, f + 2)
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso p_Sql(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim l_Contenu As New StringBuilder
                i += 1
                While i < n
                    If p_Sql(i) = "'"c Then
                        If i + 1 < n AndAlso p_Sql(i + 1) = "'"c Then l_Contenu.Append("'"c) : i += 2 : Continue While
                        Exit While
                    End If
                    l_Contenu.Append(p_Sql(i)) : i += 1
                End While
                i += 1
                l_Jetons.Add(New claJeton(eGenreJeton.Chaine, "'" & l_Contenu.ToString.Replace("'", "''") & "'", l_Contenu.ToString))
            ElseIf c = "["c OrElse c = """"c Then
                Dim l_Fin As Char = If(c = "["c, "]"c, """"c)
                Dim l_Contenu As New StringBuilder
                i += 1
                While i < n
                    If p_Sql(i) = l_Fin Then
                        If i + 1 < n AndAlso p_Sql(i + 1) = l_Fin Then l_Contenu.Append(l_Fin) : i += 2 : Continue While
                        Exit While
                    End If
                    l_Contenu.Append(p_Sql(i)) : i += 1
                End While
                i += 1
                Dim j As claJeton = claJeton.Nom(l_Contenu.ToString)
                If c = "["c Then j.Genre = eGenreJeton.Crochet
                l_Jetons.Add(j)
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(p_Sql(i + 1))) Then
                Dim d As Integer = i
                ' As SQL Server reads it, a number ends at a letter (« 1AND ») other than 0x's hex digits and an exponent.
                While i < n AndAlso (Char.IsDigit(p_Sql(i)) OrElse p_Sql(i) = "."c OrElse (i = d + 1 AndAlso p_Sql(d) = "0"c AndAlso Char.ToLower(p_Sql(i)) = "x"c) OrElse
                                     If(p_Sql.Substring(d, i - d).StartsWith("0x", StringComparison.OrdinalIgnoreCase), Uri.IsHexDigit(p_Sql(i)),
                                        (Char.ToLower(p_Sql(i)) = "e"c AndAlso i + 1 < n AndAlso (Char.IsDigit(p_Sql(i + 1)) OrElse p_Sql(i + 1) = "+"c OrElse p_Sql(i + 1) = "-"c)) OrElse
                                        ((p_Sql(i) = "+"c OrElse p_Sql(i) = "-"c) AndAlso Char.ToLower(p_Sql(i - 1)) = "e"c))) : i += 1 : End While
                Dim s As String = p_Sql.Substring(d, i - d)
                l_Jetons.Add(New claJeton(eGenreJeton.Nombre, If(s.StartsWith("0x", StringComparison.OrdinalIgnoreCase), "X'" & s.Substring(2) & "'", s), s))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim d As Integer = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(p_Sql(i)) OrElse p_Sql(i) = "_"c OrElse p_Sql(i) = "@"c OrElse p_Sql(i) = "#"c OrElse p_Sql(i) = "$"c) : i += 1 : End While
                Dim s As String = p_Sql.Substring(d, i - d)
                If c = "@"c Then
                    l_Jetons.Add(New claJeton(eGenreJeton.Variable, If(s.StartsWith("@@"), s, s.ToLowerInvariant), s))
                Else
                    l_Jetons.Add(New claJeton(eGenreJeton.Mot, s, s))
                End If
            Else
                Dim s As String = c.ToString
                If i + 1 < n AndAlso {"<=", ">=", "<>", "!=", "||", "!<", "!>"}.Contains(p_Sql.Substring(i, 2)) Then s = p_Sql.Substring(i, 2)
                i += s.Length
                l_Jetons.Add(New claJeton(eGenreJeton.Symbole, s, s))
            End If
        End While
        Return l_Jetons
    End Function

    Public Shared Function Joindre(ByVal p_Jetons As IEnumerable(Of claJeton)) As String
        Return String.Join(" ", p_Jetons.Select(Function(j) j.Texte))
    End Function

    ''' <summary>Index de la parenthèse fermante qui répond à celle de p_Debut.</summary>
    Public Shared Function Fermante(ByVal p_Jetons As List(Of claJeton), ByVal p_Debut As Integer) As Integer
        Dim l_Niveau As Integer = 0
        For i As Integer = p_Debut To p_Jetons.Count - 1
            If p_Jetons(i).Est("(") Then l_Niveau += 1
            If p_Jetons(i).Est(")") Then l_Niveau -= 1 : If l_Niveau = 0 Then Return i
        Next
        Return p_Jetons.Count - 1
    End Function

    ''' <summary>Sépare aux virgules de premier niveau.</summary>
    Public Shared Function Scinder(ByVal p_Jetons As List(Of claJeton)) As List(Of List(Of claJeton))
        Dim l_Res As New List(Of List(Of claJeton)) From {New List(Of claJeton)}
        Dim l_Niveau As Integer = 0
        For Each j In p_Jetons
            If j.Est("(") Then l_Niveau += 1
            If j.Est(")") Then l_Niveau -= 1
            If l_Niveau = 0 AndAlso j.Est(",") Then l_Res.Add(New List(Of claJeton)) Else l_Res(l_Res.Count - 1).Add(j)
        Next
        Return l_Res
    End Function
#End Region

#Region "Instructions d'un lot"
    ''' <summary>
    ''' Coupe un lot aux ; et GO, et avant chaque mot qui commence une instruction hors parenthèses
    ''' (sauf SELECT d'un INSERT ... SELECT ou d'une union, SET d'un UPDATE, UPDATE/DELETE d'un ON).
    ''' </summary>
    Public Shared Function Instructions(ByVal p_Jetons As List(Of claJeton)) As List(Of List(Of claJeton))
        Dim l_Res As New List(Of List(Of claJeton))
        Dim l_Courante As New List(Of claJeton)
        Dim l_Niveau As Integer = 0          ' parenthèses, BEGIN ... END et CASE ... END
        Dim l_Premier As claJeton = Nothing  ' début de l'instruction simple en cours (corps d'un IF compris)
        Dim l_Entete As Boolean = False      ' dans la condition d'un IF
        For i As Integer = 0 To p_Jetons.Count - 1
            Dim j As claJeton = p_Jetons(i)
            ' GO splits the batch wherever it appears as a bare word outside parentheses,
            ' BEGIN/END and CASE/END, while SQL Server client tools treat GO as a batch separator
            ' only on a line of its own.
            If l_Niveau = 0 AndAlso (j.Est(";") OrElse j.Est("GO")) Then
                If l_Courante.Count > 0 Then l_Res.Add(l_Courante)
                l_Courante = New List(Of claJeton)
                Continue For
            End If
            If l_Niveau = 0 AndAlso l_Courante.Count > 0 AndAlso j.Genre = eGenreJeton.Mot AndAlso _Debuts.Contains(j.Valeur) Then
                Dim l_Prec As claJeton = l_Courante(l_Courante.Count - 1)
                Dim l_Couper As Boolean = True
                If l_Entete Then
                    l_Couper = False : l_Entete = False : l_Premier = j
                ElseIf l_Prec.Est("ELSE") Then
                    l_Couper = False : l_Premier = j
                Else
                    If l_Prec.Est("ON", "FOR", "UNION", "ALL", "EXCEPT", "INTERSECT", "AS", "EXISTS", "IN", "NOT", "THEN") Then l_Couper = False
                    If j.Est("SELECT") AndAlso l_Premier.Est("INSERT") AndAlso Not l_Courante.Any(Function(x) x.Est("SELECT", "VALUES")) Then l_Couper = False
                    If j.Est("SET") AndAlso (l_Premier.Est("ALTER") OrElse (l_Premier.Est("UPDATE") AndAlso Not l_Courante.Any(Function(x) x.Est("SET")))) Then l_Couper = False
                    If l_Premier.Est("ALTER") AndAlso j.Est("ALTER", "DROP", "SET", "ROLLBACK") Then l_Couper = False
                    If l_Premier.Est("CREATE") AndAlso j.Est("BEGIN") Then l_Couper = False
                End If
                If l_Couper Then l_Res.Add(l_Courante) : l_Courante = New List(Of claJeton)
            End If
            If l_Courante.Count = 0 Then l_Premier = j : l_Entete = j.Est("IF", "WHILE")
            If j.Est("(") OrElse j.Est("CASE") OrElse (j.Est("BEGIN") AndAlso Not (i + 1 < p_Jetons.Count AndAlso p_Jetons(i + 1).Est("TRAN", "TRANSACTION"))) Then l_Niveau += 1
            If j.Est(")") OrElse j.Est("END") Then l_Niveau -= 1
            l_Courante.Add(j)
        Next
        If l_Courante.Count > 0 Then l_Res.Add(l_Courante)
        Return l_Res
    End Function

    ''' <summary>Index du END qui ferme le bloc BEGIN commençant en p_Debut.</summary>
    Public Shared Function FinBloc(ByVal p_Jetons As List(Of claJeton), ByVal p_Debut As Integer) As Integer
        Dim l_Niveau As Integer = 0
        For i As Integer = p_Debut To p_Jetons.Count - 1
            If p_Jetons(i).Est("BEGIN", "CASE", "(") Then l_Niveau += 1
            If p_Jetons(i).Est("END", ")") Then l_Niveau -= 1 : If l_Niveau = 0 Then Return i
        Next
        Return p_Jetons.Count
    End Function

    ''' <summary>IF : condition, puis corps jusqu'au ELSE de premier niveau.</summary>
    Public Shared Sub DecouperSi(ByVal p_Jetons As List(Of claJeton), ByRef p_Condition As List(Of claJeton), ByRef p_Alors As List(Of claJeton), ByRef p_Sinon As List(Of claJeton))
        Dim l_Niveau As Integer = 0, k As Integer = 1
        While k < p_Jetons.Count
            If p_Jetons(k).Est("(") Then l_Niveau += 1
            If p_Jetons(k).Est(")") Then l_Niveau -= 1
            If l_Niveau = 0 AndAlso p_Jetons(k).Genre = eGenreJeton.Mot AndAlso _Debuts.Contains(p_Jetons(k).Valeur) Then Exit While
            k += 1
        End While
        p_Condition = p_Jetons.GetRange(1, k - 1)
        Dim e As Integer = k
        l_Niveau = 0
        While e < p_Jetons.Count
            If p_Jetons(e).Est("(", "CASE") OrElse (p_Jetons(e).Est("BEGIN") AndAlso Not (e + 1 < p_Jetons.Count AndAlso p_Jetons(e + 1).Est("TRAN", "TRANSACTION"))) Then l_Niveau += 1
            If p_Jetons(e).Est(")", "END") Then l_Niveau -= 1
            If l_Niveau = 0 AndAlso p_Jetons(e).Est("ELSE") Then Exit While
            e += 1
        End While
        p_Alors = p_Jetons.GetRange(k, e - k)
        p_Sinon = If(e < p_Jetons.Count, p_Jetons.GetRange(e + 1, p_Jetons.Count - e - 1), New List(Of claJeton))
    End Sub
#End Region

#Region "Réécriture"
    ''' <summary>Réécrit une instruction pour SQLite. p_Bases reçoit les bases nommées en A.dbo.B ou A..B.</summary>
    Public Shared Function Traduire(ByVal p_Source As List(Of claJeton), ByVal p_Bases As List(Of String)) As List(Of claJeton)
        Dim t As New List(Of claJeton)(p_Source)
        Dim i As Integer = 0
        ' TOP n devient LIMIT n à la fin du SELECT qui le porte
        i = 0
        While i < t.Count
            If t(i).Est("TOP") AndAlso i > 0 AndAlso t(i - 1).Est("SELECT", "DISTINCT", "ALL") Then
                Dim l_Limite As New List(Of claJeton)
                Dim l_Fin As Integer = i + 1
                If t(i + 1).Est("(") Then l_Fin = Fermante(t, i + 1)
                l_Limite.AddRange(t.GetRange(i + 1, l_Fin - i))
                If l_Fin + 1 < t.Count AndAlso t(l_Fin + 1).Est("PERCENT") Then l_Fin += 1
                t.RemoveRange(i, l_Fin - i + 1)
                Dim l_Niveau As Integer = 0, k As Integer = i
                While k < t.Count
                    If t(k).Est("(") Then l_Niveau += 1
                    If t(k).Est(")") Then l_Niveau -= 1 : If l_Niveau < 0 Then Exit While
                    k += 1
                End While
                t.Insert(k, New claJeton(eGenreJeton.Mot, "LIMIT", "LIMIT"))
                t.InsertRange(k + 1, l_Limite)
            End If
            i += 1
        End While

        ' alias = expression, dans la liste d'un SELECT, devient expression AS alias
        i = 0
        While i + 1 < t.Count
            If i > 0 AndAlso t(i).EstNom AndAlso t(i + 1).Est("=") AndAlso t(i - 1).Est("SELECT", "DISTINCT", ",") AndAlso DansListeSelect(t, i) Then
                Dim l_Alias As claJeton = t(i)
                Dim k As Integer = i + 2, l_Niveau As Integer = 0
                While k < t.Count
                    If t(k).Est("(") Then l_Niveau += 1
                    If t(k).Est(")") Then l_Niveau -= 1 : If l_Niveau < 0 Then Exit While
                    If l_Niveau = 0 AndAlso t(k).Est(",", ";", "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "LIMIT") Then Exit While
                    k += 1
                End While
                t.InsertRange(k, {New claJeton(eGenreJeton.Mot, "AS", "AS"), l_Alias})
                t.RemoveRange(i, 2)
            End If
            i += 1
        End While

        Dim r As New List(Of claJeton)
        i = 0
        While i < t.Count
            Dim j As claJeton = t(i)
            Dim l_Suivant As claJeton = If(i + 1 < t.Count, t(i + 1), Nothing)
            Dim l_Prec As claJeton = If(r.Count > 0, r(r.Count - 1), Nothing)
            If j.EstNom AndAlso String.Equals(j.Valeur, "dbo", StringComparison.OrdinalIgnoreCase) AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est(".") Then
                If l_Prec IsNot Nothing AndAlso l_Prec.Est(".") AndAlso r.Count > 1 AndAlso r(r.Count - 2).EstNom Then
                    p_Bases.Add(r(r.Count - 2).Valeur) : r.RemoveAt(r.Count - 1)
                    r(r.Count - 1) = claJeton.Nom(r(r.Count - 1).Valeur)
                    r.Add(New claJeton(eGenreJeton.Symbole, ".", "."))
                End If
                i += 2 : Continue While
            End If
            If j.EstNom AndAlso (String.Equals(j.Valeur, "sys", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(j.Valeur, "INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)) AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est(".") AndAlso i + 2 < t.Count AndAlso t(i + 2).EstNom Then
                ' vue du catalogue : table temporaire remplie par la session avant l'exécution
                Dim l_Vue As String = (j.Valeur & "_" & t(i + 2).Valeur).ToLowerInvariant
                p_Bases.Add(l_Vue) : r.Add(claJeton.Nom(l_Vue)) : i += 3
                ' fonction du catalogue (sys.dm_db_index_physical_stats (...)) : ses arguments sont sans objet
                If i < t.Count AndAlso t(i).Est("(") Then i = Fermante(t, i) + 1
                Continue While
            End If
            If j.Est(".") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est(".") AndAlso l_Prec IsNot Nothing AndAlso l_Prec.EstNom Then
                p_Bases.Add(l_Prec.Valeur) : r(r.Count - 1) = claJeton.Nom(l_Prec.Valeur)
                r.Add(j) : i += 2 : Continue While
            End If
            ' échappements ODBC : {fn f(...)}, {d '...'}, {ts '...'}
            If j.Est("{") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est("fn") Then i += 2 : Continue While
            If j.Est("{") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est("d", "ts", "t") AndAlso i + 2 < t.Count AndAlso t(i + 2).Genre = eGenreJeton.Chaine Then
                Dim l_Date As String = If(l_Suivant.Est("t"), t(i + 2).Valeur, claConversion.TexteDate(claConversion.VersDate(t(i + 2).Valeur)))
                r.Add(New claJeton(eGenreJeton.Chaine, "'" & l_Date & "'", l_Date)) : i += 3 : Continue While
            End If
            If j.Est("}") Then i += 1 : Continue While
            If j.Est("OUTER", "CROSS") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est("APPLY") AndAlso i + 2 < t.Count AndAlso t(i + 2).Est("(") Then
                ' OUTER APPLY (SELECT ... FROM t a WHERE ... ORDER BY ... LIMIT 1) x
                ' devient LEFT JOIN t x ON x.rowid = (SELECT a.rowid FROM t a WHERE ... LIMIT 1)
                Dim f As Integer = Fermante(t, i + 2)
                Dim l_Interieur As List(Of claJeton) = t.GetRange(i + 3, f - i - 3)
                Dim l_From As Integer = l_Interieur.FindIndex(Function(x) x.Est("FROM"))
                Dim l_Table As claJeton = l_Interieur(l_From + 1)
                Dim l_AliasInt As claJeton = l_Table
                If l_From + 2 < l_Interieur.Count AndAlso l_Interieur(l_From + 2).EstNom AndAlso Not _MotsCles.Contains(l_Interieur(l_From + 2).Valeur) Then l_AliasInt = l_Interieur(l_From + 2)
                Dim l_Alias As claJeton = t(f + 1)
                Dim l_Nouveau As List(Of claJeton) = Decouper(If(j.Est("OUTER"), "LEFT JOIN ", "JOIN "))
                l_Nouveau.Add(l_Table) : l_Nouveau.Add(l_Alias)
                l_Nouveau.AddRange(Decouper("ON " & l_Alias.Texte & ".rowid = ( SELECT " & l_AliasInt.Texte & ".rowid"))
                l_Nouveau.AddRange(l_Interieur.Skip(l_From))
                l_Nouveau.AddRange(Decouper(")"))
                t.RemoveRange(i, f + 2 - i)
                t.InsertRange(i, l_Nouveau)
                Continue While
            End If
            If j.Est("WITH") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Est("(") AndAlso i + 2 < t.Count AndAlso t(i + 2).Est("NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READUNCOMMITTED", "TABLOCK") Then
                i = Fermante(t, i + 1) + 1 : Continue While
            End If
            If j.Est("ON", "TEXTIMAGE_ON") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Genre = eGenreJeton.Crochet AndAlso l_Suivant.Valeur.ToUpperInvariant = "PRIMARY" Then
                i += 2 : Continue While
            End If
            If j.Est("TEXTIMAGE_ON") Then i += 2 : Continue While
            If j.Est("CLUSTERED", "NONCLUSTERED") Then i += 1 : Continue While
            If j.Est("COLLATE") AndAlso l_Suivant IsNot Nothing AndAlso l_Suivant.Genre = eGenreJeton.Mot Then i += 2 : Continue While
            If j.Genre = eGenreJeton.Crochet AndAlso _Types.Contains(j.Valeur) AndAlso l_Prec IsNot Nothing AndAlso l_Prec.EstNom Then
                r.Add(New claJeton(eGenreJeton.Mot, j.Valeur.ToLowerInvariant, j.Valeur)) : i += 1 : Continue While
            End If
            If j.Genre = eGenreJeton.Crochet Then r.Add(claJeton.Nom(j.Valeur)) : i += 1 : Continue While
            If j.Est("@@IDENTITY") Then r.Add(New claJeton(eGenreJeton.Mot, "last_insert_rowid()", "")) : i += 1 : Continue While
            If j.Est("@@ROWCOUNT") Then r.Add(New claJeton(eGenreJeton.Mot, "changes()", "")) : i += 1 : Continue While
            If j.Genre = eGenreJeton.Variable AndAlso j.Valeur.StartsWith("@@") Then r.Add(New claJeton(eGenreJeton.Mot, j.Valeur.Substring(2).ToLowerInvariant & "()", "")) : i += 1 : Continue While
            If l_Suivant IsNot Nothing AndAlso l_Suivant.Est("(") AndAlso j.Genre = eGenreJeton.Mot Then
                If j.Est("SCOPE_IDENTITY", "IDENT_CURRENT") Then r.Add(New claJeton(eGenreJeton.Mot, "last_insert_rowid()", "")) : i = Fermante(t, i + 1) + 1 : Continue While
                If j.Est("ISNULL") Then r.Add(New claJeton(eGenreJeton.Mot, "ifnull", "ifnull")) : i += 1 : Continue While
                If j.Est("LEFT", "RIGHT") Then r.Add(New claJeton(eGenreJeton.Mot, "tsql_" & j.Valeur.ToLowerInvariant, "")) : i += 1 : Continue While
                If j.Est("DATEADD", "DATEDIFF", "DATEPART", "DATENAME") AndAlso i + 2 < t.Count AndAlso t(i + 2).Genre = eGenreJeton.Mot Then
                    r.Add(j) : r.Add(l_Suivant) : r.Add(New claJeton(eGenreJeton.Chaine, "'" & t(i + 2).Valeur & "'", t(i + 2).Valeur)) : i += 3 : Continue While
                End If
                If j.Est("CONVERT", "CAST") Then
                    Dim l_Fin As Integer = Fermante(t, i + 1)
                    Dim l_Interieur As List(Of claJeton) = t.GetRange(i + 2, l_Fin - i - 2)
                    Dim l_Type As List(Of claJeton), l_Reste As List(Of claJeton)
                    If j.Est("CONVERT") Then
                        Dim l_Parts = Scinder(l_Interieur)
                        l_Type = l_Parts(0)
                        l_Reste = New List(Of claJeton)
                        For p As Integer = 1 To l_Parts.Count - 1
                            If p > 1 Then l_Reste.Add(New claJeton(eGenreJeton.Symbole, ",", ","))
                            l_Reste.AddRange(l_Parts(p))
                        Next
                    Else
                        Dim l_As As Integer = l_Interieur.FindLastIndex(Function(x) x.Est("AS"))
                        l_Type = l_Interieur.GetRange(l_As + 1, l_Interieur.Count - l_As - 1)
                        l_Reste = l_Interieur.GetRange(0, l_As)
                    End If
                    Dim l_TexteType As String = String.Join("", l_Type.Select(Function(x) x.Valeur))
                    Dim l_Nouveau As New List(Of claJeton)
                    l_Nouveau.Add(New claJeton(eGenreJeton.Mot, "tsql_convert", ""))
                    l_Nouveau.Add(New claJeton(eGenreJeton.Symbole, "(", "("))
                    l_Nouveau.Add(New claJeton(eGenreJeton.Chaine, "'" & l_TexteType.Replace("'", "''") & "'", l_TexteType))
                    l_Nouveau.Add(New claJeton(eGenreJeton.Symbole, ",", ","))
                    l_Nouveau.AddRange(l_Reste)
                    l_Nouveau.Add(New claJeton(eGenreJeton.Symbole, ")", ")"))
                    t.RemoveRange(i, l_Fin - i + 1)
                    t.InsertRange(i, l_Nouveau)
                    r.Add(t(i)) : i += 1 : Continue While
                End If
            End If
            r.Add(j)
            i += 1
        End While
        Return ReecrirePlus(r)
    End Function

    ''' <summary>Vrai quand le jeton p_Index est au premier niveau de la liste d'un SELECT (non d'un SET, d'un VALUES...).</summary>
    Private Shared Function DansListeSelect(ByVal p_Jetons As List(Of claJeton), ByVal p_Index As Integer) As Boolean
        Dim l_Niveau As Integer = 0
        For k As Integer = p_Index - 1 To 0 Step -1
            If p_Jetons(k).Est(")") Then l_Niveau += 1
            If p_Jetons(k).Est("(") Then l_Niveau -= 1 : If l_Niveau < 0 Then Return False
            If l_Niveau = 0 AndAlso p_Jetons(k).Est("SELECT") Then Return True
            If l_Niveau = 0 AndAlso p_Jetons(k).Est("FROM", "WHERE", "SET", "ON", "VALUES", "BY", "HAVING", "JOIN", "INTO", "UPDATE", "DELETE", "INSERT", "UNION", "EXCEPT", "INTERSECT", ";") Then Return False
        Next
        Return False
    End Function

    ''' <summary>Remplace chaque a + b par tsql_plus(a, b), qui concatène ou additionne selon les valeurs.</summary>
    Private Shared Function ReecrirePlus(ByVal p_Jetons As List(Of claJeton)) As List(Of claJeton)
        If Not p_Jetons.Any(Function(u) u.Est("+")) Then Return p_Jetons
        ' unités : un jeton, ou un groupe entre parenthèses réécrit et fondu en un jeton
        Dim l_Unites As New List(Of claJeton)
        Dim i As Integer = 0
        While i < p_Jetons.Count
            If p_Jetons(i).Est("(") Then
                Dim f As Integer = Fermante(p_Jetons, i)
                Dim l_Interieur = ReecrirePlus(p_Jetons.GetRange(i + 1, Math.Max(0, f - i - 1)))
                l_Unites.Add(New claJeton(eGenreJeton.Symbole, "( " & Joindre(l_Interieur) & " )", "()"))
                i = f + 1
            Else
                l_Unites.Add(p_Jetons(i)) : i += 1
            End If
        End While
        If Not l_Unites.Any(Function(u) u.Est("+")) Then Return l_Unites

        Dim r As New List(Of claJeton)
        Dim l_Termes As New List(Of String)      ' termes de la chaîne additive en cours
        Dim l_Ops As New List(Of String)
        Dim l_Terme As New List(Of claJeton)
        Dim l_Vider = Sub()
                          If l_Terme.Count > 0 Then l_Termes.Add(Joindre(l_Terme))
                          If l_Termes.Count > 0 Then
                              Dim l_Acc As String = l_Termes(0)
                              For k As Integer = 1 To l_Termes.Count - 1
                                  If l_Ops(k - 1) = "+" Then l_Acc = "tsql_plus(" & l_Acc & ", " & l_Termes(k) & ")" Else l_Acc = l_Acc & " - " & l_Termes(k)
                              Next
                              r.Add(New claJeton(eGenreJeton.Mot, l_Acc, ""))
                          End If
                          l_Termes.Clear() : l_Ops.Clear() : l_Terme.Clear()
                      End Sub
        For Each u In l_Unites
            Dim l_Delim As Boolean = u.Est(",", ";", "=", "<", ">", "<=", ">=", "<>", "!=", "||", "!<", "!>") OrElse (u.Genre = eGenreJeton.Mot AndAlso _MotsCles.Contains(u.Valeur))
            If l_Delim Then
                l_Vider() : r.Add(u)
            ElseIf u.Est("+", "-") AndAlso l_Terme.Count > 0 Then
                l_Termes.Add(Joindre(l_Terme)) : l_Terme.Clear() : l_Ops.Add(u.Valeur)
            Else
                l_Terme.Add(u)
            End If
        Next
        l_Vider()
        Return r
    End Function

    Public Shared Function EstTypeTexte(ByVal p_Type As String) As Boolean
        Return _TypesTexte.Contains(p_Type)
    End Function

    ''' <summary>
    ''' Définition de colonne (CREATE TABLE, ADD, ALTER COLUMN) : type en minuscules, COLLATE NOCASE
    ''' pour les textes (SQL Server compare sans la casse), IDENTITY en INTEGER PRIMARY KEY AUTOINCREMENT.
    ''' </summary>
    Public Shared Function DefinitionColonne(ByVal p_Def As List(Of claJeton)) As List(Of claJeton)
        If p_Def.Count < 2 OrElse Not p_Def(0).EstNom OrElse Not p_Def(1).Genre = eGenreJeton.Mot OrElse Not _Types.Contains(p_Def(1).Valeur) Then Return p_Def
        Dim r As New List(Of claJeton) From {p_Def(0), New claJeton(eGenreJeton.Mot, p_Def(1).Valeur.ToLowerInvariant, p_Def(1).Valeur)}
        Dim i As Integer = 2
        If i < p_Def.Count AndAlso p_Def(i).Est("(") Then
            Dim f As Integer = Fermante(p_Def, i)
            ' (MAX) s'écrit (-1) : SQLite n'accepte que des nombres dans un type
            r.Add(New claJeton(eGenreJeton.Mot, "(" & Joindre(p_Def.GetRange(i + 1, f - i - 1)).Replace(" ", "").ToUpperInvariant.Replace("MAX", "-1") & ")", ""))
            i = f + 1
        End If
        Dim l_Identite As Integer = p_Def.FindIndex(Function(x) x.Est("IDENTITY"))
        If l_Identite >= 0 Then
            r.RemoveRange(1, r.Count - 1)
            r.Add(New claJeton(eGenreJeton.Mot, "INTEGER PRIMARY KEY AUTOINCREMENT", ""))
            Dim l_Reste As New List(Of claJeton)(p_Def.Skip(i))
            Dim k As Integer = l_Reste.FindIndex(Function(x) x.Est("IDENTITY"))
            l_Reste.RemoveRange(k, If(k + 1 < l_Reste.Count AndAlso l_Reste(k + 1).Est("("), Fermante(l_Reste, k + 1) - k + 1, 1))
            k = l_Reste.FindIndex(Function(x) x.Est("PRIMARY"))
            If k >= 0 Then l_Reste.RemoveRange(k, 2)
            r.AddRange(l_Reste)
            Return r
        End If
        If _TypesTexte.Contains(p_Def(1).Valeur) Then r.Add(New claJeton(eGenreJeton.Mot, "COLLATE NOCASE", ""))
        r.AddRange(p_Def.Skip(i))
        Return r
    End Function
#End Region

End Class
