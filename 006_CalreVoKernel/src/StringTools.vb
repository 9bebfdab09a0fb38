' Provides stateless text helpers: shortening text to its first line, normalising and checking
' codes made of letters, digits and _ . / -, grouping characters into separated blocks, formatting
' error numbers, stripping comment text, comparing dotted versions and counting substrings. The
' functions are independent of one another. Valider_Format_Code is the only one that changes its
' argument, because it takes the code ByRef. Transformer_en_Code builds codes from free text and
' Valider_Format_Code checks them, but neither calls the other.
Option Explicit On

Imports System.Text.RegularExpressions

Public Class StringTools

    ''' <summary>
    ''' Cuts the text at its first CR or LF. A break at position 0 gives an empty string.
    ''' </summary>
    Public Shared Function Get_1stLine(ByVal p_chaine As String) As String
        Dim l_index As Integer
        l_index = p_chaine.IndexOfAny(Constants.vbCrLf.ToCharArray)
        Select Case l_index
            Case -1
                Get_1stLine = p_chaine
            Case 0
                Get_1stLine = ""
            ' This case applies when only spaces and line breaks follow the break, so "abc" &
            ' vbCrLf gives "abc", while "abc" & vbCrLf & "def" gives "abc (...)".
            Case Is >= p_chaine.TrimEnd(" ", ControlChars.Cr, ControlChars.Lf).Length
                Get_1stLine = p_chaine.Substring(0, l_index)
            Case Else
                Get_1stLine = p_chaine.Substring(0, l_index) + " (...)"
        End Select
    End Function

    ''' <summary>
    ''' Trims and uppercases the caller's variable even when the code turns out invalid. The pattern
    ''' needs at least two characters, with ASCII letters or digits at both ends, so "A" and "-AB"
    ''' fail while "AB-1" passes.
    ''' </summary>
    Public Shared Function Valider_Format_Code(ByRef p_code As String) As Boolean
        Dim Regex_Code As Regex
        p_code = p_code.Trim.ToUpper
        If p_code.Length = 0 Then Return False
        Regex_Code = New Regex("^[A-Z0-9][A-Z0-9_./-]*[A-Z0-9]$", RegexOptions.IgnoreCase)
        Return Regex_Code.IsMatch(p_code)
    End Function

    Public Shared Function Transformer_en_Code(ByVal p_Chaine As String) As String
        Dim l_Caractere_individuel As Char
        Dim l_Chaine_transformee As String = ""
        Dim l_Caracteres_speciaux_acceptes As String = "_./-"
        ' The two passes shrink runs of up to four spaces to one. Longer runs leave several
        ' spaces, and each becomes its own underscore.
        p_Chaine = p_Chaine.Trim.ToUpper.Replace("  ", " ").Replace("  ", " ")
        If p_Chaine.Length = 0 Then Return ""
        Dim i As Integer
        Dim l_Chars() As Char = p_Chaine.ToCharArray
        ' Letters and digits are kept, accented ones included. Each whitespace character becomes
        ' "_". The characters _ . / - are kept except at the first or last position, and others
        ' are dropped: " ab  c/d-" gives "AB_C/D".
        For i = 0 To l_Chars.GetUpperBound(0)
            l_Caractere_individuel = l_Chars(i)
            If Char.IsLetterOrDigit(l_Caractere_individuel) Then
                l_Chaine_transformee += l_Caractere_individuel
            ElseIf Char.IsWhiteSpace(l_Caractere_individuel) Then
                l_Chaine_transformee += "_"
            ElseIf l_Caracteres_speciaux_acceptes.IndexOf(l_Caractere_individuel) > -1 Then
                If i > 0 AndAlso i < l_Chars.GetUpperBound(0) Then
                    l_Chaine_transformee += l_Caractere_individuel
                End If
            End If
        Next
        Return l_Chaine_transformee
    End Function


    ''' <summary>
    ''' Removes separators and spaces, then cuts blocks from the right, so any short block is the
    ''' leftmost. "1234567890" with the defaults moves the index through 10, 6, 2 and -2 and gives
    ''' "12-3456-7890".
    ''' </summary>
    Public Shared Function Grouper(ByVal p_Chaine As String, _
                                   Optional ByVal p_Nombre As Short = 4, _
                                   Optional ByVal p_Separateur As String = "-") As String
        Dim l_Result As String = ""
        Dim l_Sub_String As String
        Dim l_Chaine As String = p_Chaine.Replace(p_Separateur, "").Replace(" ", "")
        ' The length test uses the uncleaned input. A count below 1 returns the cleaned text
        ' ungrouped.
        If p_Chaine.Length <= p_Nombre OrElse p_Nombre < 1 Then Return l_Chaine
        Dim Index As Short
        ' Text longer than Short.MaxValue raises an overflow on this conversion.
        Index = CType(l_Chaine.Length, Short)
        While Index > 0
            Index -= p_Nombre
            If Index >= 0 Then
                l_Sub_String = l_Chaine.Substring(Index, p_Nombre)
            Else
                ' A negative index means fewer than p_Nombre characters remain; 4 + -2 takes the
                ' first 2.
                l_Sub_String = l_Chaine.Substring(0, CType(p_Nombre + Index, Short))
            End If
            If l_Result.Length = 0 Then
                l_Result = l_Sub_String
            Else
                l_Result = l_Sub_String + p_Separateur + l_Result
            End If
        End While
        Return l_Result
    End Function

    ''' <summary>
    ''' Longer codes are not cut. For example, 3, 12, "E#42" gives "0312-0042".
    ''' </summary>
    Public Shared Function Format_Error(ByVal p_IL As Integer, _
                                         ByVal p_Domaine As Integer, _
                                         ByVal p_Code_Erreur As String) As String
        If p_Code_Erreur.StartsWith("E#") Then
            p_Code_Erreur = p_Code_Erreur.Substring(2)
        End If
        If p_Code_Erreur.Length < 4 Then
            p_Code_Erreur = p_Code_Erreur.PadLeft(4, "0")
        End If
        Return p_IL.ToString("00") + p_Domaine.ToString("00") + "-" + p_Code_Erreur
    End Function

    ''' <summary>
    ''' Removes text from each comment symbol (# by default) to the end of its line. Line breaks must be CRLF to end a comment.
    ''' </summary>
    Public Shared Function Retirer_Lignes_Commentaire(ByVal p_Chaine As String, Optional ByVal p_Symbole As String = "#") As String
        Dim l_Symbole_index As Integer
        Dim l_Return_Carriage_index As Integer
        ' Any occurrence counts, including one inside quoted text.
        l_Symbole_index = p_Chaine.IndexOf(p_Symbole)
        While l_Symbole_index > -1
            l_Return_Carriage_index = p_Chaine.IndexOf(vbNewLine, l_Symbole_index)
            Select Case l_Return_Carriage_index
                Case -1
                    p_Chaine = p_Chaine.Substring(0, l_Symbole_index)
                ' A CRLF that ends the whole text is dropped together with the comment.
                Case p_Chaine.Length - 2
                    p_Chaine = p_Chaine.Substring(0, l_Symbole_index)
                Case Else
                    ' A comment at the very start removes its whole line, CRLF included.
                    If l_Symbole_index = 0 Then
                        p_Chaine = p_Chaine.Substring(0, l_Symbole_index) + p_Chaine.Substring(l_Return_Carriage_index + 2)
                    ElseIf l_Symbole_index = 1 Then
                        p_Chaine = p_Chaine.Substring(0, l_Symbole_index) + p_Chaine.Substring(l_Return_Carriage_index)
                    ElseIf p_Chaine.Substring(l_Symbole_index - 2, 2) = ControlChars.CrLf Then
                        'retour a la ligne juste avant
                        p_Chaine = p_Chaine.Substring(0, l_Symbole_index) + p_Chaine.Substring(l_Return_Carriage_index + 2)
                    Else
                        ' A comment after content keeps its CRLF, so that line still ends: "a=1 #
                        ' x" & vbCrLf & "# y" & vbCrLf & "b=2" becomes "a=1 " & vbCrLf & "b=2".
                        p_Chaine = p_Chaine.Substring(0, l_Symbole_index) + p_Chaine.Substring(l_Return_Carriage_index)
                    End If
            End Select
            ' Searching again from the start ends because each pass removes the symbol it found.
            l_Symbole_index = p_Chaine.IndexOf(p_Symbole)
        End While
        Return p_Chaine
    End Function

    ''' <summary>
    ''' Returns -1 when the first version is higher, 1 when the second is higher, and 0 when they
    ''' are equal or either is empty. Only three dotted parts count, a missing part counts as 0, and
    ''' Val reads each part's leading number. "2.10" against "2.9" gives -1.
    ''' </summary>
    Public Shared Function Comparer_Versions(ByVal p_version_1 As String, ByVal p_version_2 As String) As SByte
        Dim l_Version_1() As String
        Dim l_Version_2() As String
        Dim l_Version_1_M As Integer
        Dim l_Version_2_M As Integer
        If p_version_1.Length = 0 Or p_version_2.Length = 0 Then Return 0
        l_Version_1 = p_version_1.Split(".")
        l_Version_2 = p_version_2.Split(".")
        l_Version_1_M = CType(Val(l_Version_1(0)), Integer)
        l_Version_2_M = CType(Val(l_Version_2(0)), Integer)
        If l_Version_1_M > l_Version_2_M Then
            Return -1
        ElseIf l_Version_1_M < l_Version_2_M Then
            Return 1
        Else
            If l_Version_1.Length > 1 Then
                l_Version_1_M = CType(Val(l_Version_1(1)), Integer)
            Else
                l_Version_1_M = 0
            End If
            If l_Version_2.Length > 1 Then
                l_Version_2_M = CType(Val(l_Version_2(1)), Integer)
            Else
                l_Version_2_M = 0
            End If
            If l_Version_1_M > l_Version_2_M Then
                Return -1
            ElseIf l_Version_1_M < l_Version_2_M Then
                Return 1
            Else
                If l_Version_1.Length > 2 Then
                    l_Version_1_M = CType(Val(l_Version_1(2)), Integer)
                Else
                    l_Version_1_M = 0
                End If
                If l_Version_2.Length > 2 Then
                    l_Version_2_M = CType(Val(l_Version_2(2)), Integer)
                Else
                    l_Version_2_M = 0
                End If
                If l_Version_1_M > l_Version_2_M Then
                    Return -1
                ElseIf l_Version_1_M < l_Version_2_M Then
                    Return 1
                Else
                    Return 0
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Counts non-overlapping matches, resuming after each one, so "aaaa" holds "aa" twice.
    ''' </summary>
    Public Shared Function Compter_Occurences(ByVal p_Chaine As String, _
                                              ByVal p_Sous_Chaine As String) As Integer
        Dim l_Occurences As Integer = 0
        Dim l_index As Integer = p_Chaine.IndexOf(p_Sous_Chaine)
        While l_index > -1
            l_Occurences += 1
            If l_index + p_Sous_Chaine.Length < p_Chaine.Length Then
                l_index = p_Chaine.IndexOf(p_Sous_Chaine, l_index + p_Sous_Chaine.Length)
            Else
                l_index = -1
            End If
        End While
        Return l_Occurences
    End Function

End Class
