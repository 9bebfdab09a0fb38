' Builds text filter expressions in which single quotes are doubled, '*' is the LIKE wildcard and
' dates sit between '#' signs. Callers pass a filter string ByRef, and each helper appends
' conditions to it through addOr or addAnd, which both go through addOperateur. The LIKE helpers
' strip one outer pair of parentheses and then restore it, so terms from repeated calls land in a
' single OR group. The Prepare functions turn single values into literals.
Option Explicit On


Public Class SqlTools

    Public Shared Sub addParentheses(ByRef p_chaine1 As String)
        p_chaine1 = "(" + p_chaine1 + ")"
    End Sub


    Public Shared Sub addOr(ByRef p_chaine1 As String, ByVal p_chaine2 As String)
        p_chaine1 = addOperateur("OR", p_chaine1, p_chaine2)
    End Sub

    Public Shared Sub addAnd(ByRef p_chaine1 As String, ByVal p_chaine2 As String)
        p_chaine1 = addOperateur("AND", p_chaine1, p_chaine2)
    End Sub

    ''' <summary>
    ''' Brackets the right side first when it holds " OR " or " AND " in any case, so the new
    ''' operator does not bind into it; the left side is never bracketed. An empty side yields the
    ''' other side. Example: AND, "A = 1", "B = 2 or C = 3" gives "A = 1 AND (B = 2 or C = 3)".
    ''' </summary>
    Public Shared Function addOperateur(ByVal p_operateur As String, ByVal p_chaine1 As String, ByVal p_chaine2 As String) As String
        If p_chaine2.IndexOf(" OR ", StringComparison.OrdinalIgnoreCase) > 0 Or _
           p_chaine2.IndexOf(" AND ", StringComparison.OrdinalIgnoreCase) > 0 Then
            addParentheses(p_chaine2)
        End If
        If p_chaine1.Length > 0 Then
            If p_chaine2.Length > 0 Then
                Return p_chaine1 + " " + p_operateur + " " + p_chaine2
            Else
                Return p_chaine1
            End If
        Else
            If p_chaine2.Length > 0 Then Return p_chaine2 Else Return ""
        End If
    End Function

    ''' <summary>
    ''' Each search text ORs onto the same group, so a row matching any one of the texts passes.
    ''' </summary>
    Public Shared Sub addLikeStartFilter(ByRef p_filtre As String, ByRef p_chaine_recherche() As String, ByVal ParamArray p_champ() As String)
        Dim i As Integer
        For i = 0 To p_chaine_recherche.GetUpperBound(0)
            addLikeStartFilter(p_filtre, p_chaine_recherche(i), p_champ)
        Next
    End Sub

    Public Shared Sub addLikeStartFilter(ByRef p_filtre As String, _
                                         ByVal p_chaine_recherche As String, ByVal ParamArray p_champ() As String)
        ' Blank search text leaves the filter untouched, parentheses included.
        If p_chaine_recherche.Trim.Length = 0 Then Exit Sub
        Dim i As Integer
        Dim operande_1, operande_2 As String
        p_chaine_recherche = p_chaine_recherche.Replace("'", "''")
        p_filtre = p_filtre.TrimStart("(").TrimEnd(")")
        operande_1 = " LIKE '" + p_chaine_recherche + "*'"
        ' Matches text at the start of the field or at the start of a later word. For fields X and
        ' Y and the text ab, the result is (X LIKE 'ab*' OR X LIKE '* ab*' OR Y LIKE 'ab*' OR Y
        ' LIKE '* ab*').
        operande_2 = " LIKE '* " + p_chaine_recherche + "*'"
        For i = 0 To p_champ.GetUpperBound(0)
            addOr(p_filtre, p_champ(i) + operande_1)
            addOr(p_filtre, p_champ(i) + operande_2)
        Next
        addParentheses(p_filtre)
    End Sub

    Public Shared Sub addLikeMidFilter(ByRef p_filtre As String, ByRef p_chaine_recherche() As String, _
                                       ByVal ParamArray p_champ() As String)
        Dim i As Integer
        For i = 0 To p_chaine_recherche.GetUpperBound(0)
            addLikeMidFilter(p_filtre, p_chaine_recherche(i), p_champ)
        Next
    End Sub

    Public Shared Sub addLikeMidFilter(ByRef p_filtre As String, _
                                       ByVal p_chaine_recherche As String, ByVal ParamArray p_champ() As String)
        If p_chaine_recherche.Trim.Length = 0 Then Exit Sub
        Dim i As Integer
        Dim operande As String
        p_filtre = p_filtre.TrimStart("(").TrimEnd(")")
        ' Matches anywhere in the field, so field X with the text o'k gives X LIKE '*o''k*'.
        operande = " LIKE '*" + p_chaine_recherche.Replace("'", "''") + "*'"
        For i = 0 To p_champ.GetUpperBound(0)
            addOr(p_filtre, p_champ(i) + operande)
        Next
        addParentheses(p_filtre)
    End Sub

    ''' <summary>
    ''' Checked values are ORed into one filter as equality tests, and unchecked values are ANDed
    ''' into another as inequality tests. The caller combines the two filters.
    ''' </summary>
    Public Shared Sub addCheckedFilter(ByRef p_filtre_checked As String, _
                                       ByRef p_filtre_unchecked As String, _
                                       ByVal p_combo_checked As Boolean, _
                                       ByVal p_champ As String, _
                                       ByVal p_valeur_champ As Integer)
        If p_combo_checked Then
            addOr(p_filtre_checked, p_champ + " = " + CType(p_valeur_champ, String))
        Else
            addAnd(p_filtre_unchecked, p_champ + " <> " + CType(p_valeur_champ, String))
        End If
    End Sub
    Public Shared Sub addCheckedFilter(ByRef p_filtre_checked As String, _
                                       ByRef p_filtre_unchecked As String, _
                                       ByVal p_combo_checked As Boolean, _
                                       ByVal p_champ As String, _
                                       ByVal p_valeur_champ As String)
        ' A Nothing value concatenates as an empty string, which gives a test against ''.
        If p_valeur_champ IsNot Nothing Then p_valeur_champ = p_valeur_champ.Replace("'", "''")
        If p_combo_checked Then
            addOr(p_filtre_checked, p_champ + " = '" + p_valeur_champ + "'")
        Else
            addAnd(p_filtre_unchecked, p_champ + " <> '" + p_valeur_champ + "'")
        End If
    End Sub

    Public Shared Function PrepareString(ByVal p_String As String) As String
        Return "'" + p_String.Replace("'", "''") + "'"
    End Function

    ''' <summary>
    ''' ToString follows the current culture, so a comma decimal separator becomes a dot: 12,5 gives
    ''' 12.5.
    ''' </summary>
    Public Shared Function PrepareDecimal(ByVal p_Value As Decimal) As String
        Return Replace(p_Value.ToString, ",", ".")
    End Function

    Public Shared Function PrepareDate(ByVal p_Date As Date) As String
        ' The invariant culture keeps the month before the day, with '/' separators, whatever the
        ' machine settings are.
        Return "#" + p_Date.ToString("MM/dd/yyyy", System.Globalization.CultureInfo.InvariantCulture) + "#"
    End Function

    Public Shared Function PrepareDateTime(ByVal p_Date As DateTime) As String
        Return "#" + p_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) + "#"
    End Function

End Class
