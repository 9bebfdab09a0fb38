''' <summary>
''' Turns free text into phonetic codes and ranks how closely another text matches a stored
''' reference text. Text is split into words by f_Diviser_Mots, and each word is normalised by
''' f_Remplacer_Accents and f_Preparer_Mot. Each word is then coded by a spelling routine (marker
''' "!") and/or one of four soundex routines (marker ":"). CalcSpellingSoundex_byMethod concatenates
''' the per-word codes, and the CalcSoundex, CalcSpelling and CalcSpellingSoundex overloads all go
''' through it. For ranking, InitSearchRank must run first: it fills three index-aligned arrays with
''' each reference word, its spelling code and its soundex code. CalcSearchRank then matches the
''' words of another text against those arrays and returns a score from 0 to 8.
''' </summary>
Public Class claSoundex

  Public ReadOnly Property Ref_Exactly() As String()
    Get
      Return _Ref_Exactly
    End Get
  End Property
  ''' <summary>
  ''' Uppercase reference words kept by InitSearchRank after splitting and selection; index i here
  ''' lines up with index i of _Ref_Spelling and _Ref_Soundex. A single empty element means there is
  ''' no usable reference, which makes CalcSearchRank return 0.
  ''' </summary>
  Private _Ref_Exactly() As String

  Public ReadOnly Property Ref_Spelling() As String()
    Get
      Return _Ref_Spelling
    End Get
  End Property
  ''' <summary>
  ''' Spelling code of each reference word as returned by CalcSpelling, including its leading "!",
  ''' or an empty string when the word yields no code, such as a one-letter word.
  ''' </summary>
  Private _Ref_Spelling() As String

  Public ReadOnly Property Ref_Soundex() As String()
    Get
      Return _Ref_Soundex
    End Get
  End Property
  ''' <summary>
  ''' Soundex code of each reference word from CalcSoundex (method 4, leading ":"), or an empty
  ''' string when the word yields no code; an empty code makes StartsWith true for any candidate in
  ''' CalcSearchRank.
  ''' </summary>
  Private _Ref_Soundex() As String

  Public Sub New()
    ' Starts each reference array with one empty element, so CalcSearchRank returns 0 until
    ' InitSearchRank has stored usable words.
    f_Init_tableaux_ref()
  End Sub

  ''' <summary>
  ''' Wraps the four soundex routines. Spaces are removed, and the word must keep at least two
  ''' characters both before and after f_Preparer_Mot; otherwise the bare ":" marker is returned,
  ''' which CalcSpellingSoundex_byMethod turns into an empty code. For example "EAU" prepares to "O"
  ''' and returns ":". A method number other than 1 to 4 also returns ":".
  ''' </summary>
  Private Function f_Calculer_Soundex_Mot(ByVal p_Mot As String, ByVal p_Methode As Integer) As String

    Dim iMot As String = ""
    Dim iMotFormate As String = ""
    Dim iMotSoundex As String = ":"

    ' Traitement du mot avant calcul
    iMot = p_Mot.Replace(" ", "")
    If iMot.Length < 2 Then Return iMotSoundex
    iMotFormate = f_Preparer_Mot(iMot)
    If iMotFormate.Length < 2 Then Return iMotSoundex

    ' Calcul en fonction de la méthode choisie
    Select Case p_Methode

      Case 1 : iMotSoundex = f_Soundex_Methode_1(iMotFormate)
      Case 2 : iMotSoundex = f_Soundex_Methode_2(iMotFormate)
      Case 3 : iMotSoundex = f_Soundex_Methode_3(iMotFormate)
      Case 4 : iMotSoundex = f_Soundex_Methode_4(iMotFormate)

    End Select

    Return iMotSoundex

  End Function

  ''' <summary>
  ''' Letters outside the listed cases (vowels, H, W, digits) change nothing, so the previous class
  ''' survives them, and a repeated class is dropped even across vowels: "BAB" gives ":1". Example:
  ''' "MARTIN" codes M 5, R 6, T 3, N 5, giving ":5635".
  ''' </summary>
  Private Function f_Soundex_Methode_1(ByVal p_Mot As String) As String

    ' La méthode 1 classe les consonnes par mode d'articulation
    ' D : codage des consonnes occlusives
    ' F : codage des consonnes constrictives
    ' L : codage des consonnes liquides
    ' M : codage des consonnes nasales

    Dim iConsonneCourante As Char = "0"
    Dim iConsonnePrecedente As Char = "0"
    Dim iIndexMaxMot As Integer
    Dim iLngMaxSoundex As Integer = 4
    Dim iIndexMot As Integer
    ' Counts the ":" marker, so the exit test iLngSoundex > 4 stops the loop as soon as four
    ' digits have been appended.
    Dim iLngSoundex As Integer = 1
    Dim iMotSoundex As String

    Dim iTabLettresMot() As Char = p_Mot.ToCharArray
    iIndexMaxMot = p_Mot.Length - 1
    iMotSoundex = ":"

    For iIndexMot = 0 To iIndexMaxMot

      Select Case iTabLettresMot(iIndexMot)

        Case "B", "F", "P", "V"
          ' Labiales
          iConsonneCourante = "1"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "C", "G", "J", "K", "Q", "S", "X", "Z"
          ' Sifflantes et chuintantes
          iConsonneCourante = "2"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "D", "T"
          ' Dentales
          iConsonneCourante = "3"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "L"
          ' Liquides
          iConsonneCourante = "4"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "M", "N"
          ' Nasales
          iConsonneCourante = "5"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "R"
          ' Fricatives
          iConsonneCourante = "6"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

      End Select

      ' The class is carried forward even when this letter matched no case, which is why vowels do
      ' not break a run of one class in methods 1 and 2.
      iConsonnePrecedente = iConsonneCourante

      'Optimisation : Si le nb de lettres maximum est atteint, on arrête le calcul
      If iLngSoundex > iLngMaxSoundex Then Exit For

    Next iIndexMot

    Return iMotSoundex

  End Function

  ''' <summary>
  ''' Same loop as method 1 with nine classes instead of six; vowels again do not separate
  ''' same-class consonants. Example: "PIERRE" prepares to "PERRE" and codes P 1 and R 6, and the
  ''' second R is dropped as the same class: ":16".
  ''' </summary>
  Private Function f_Soundex_Methode_2(ByVal p_Mot As String) As String

    ' La méthode 2 classe les consonnes par ordre alphabétique.
    '   B, P                  1
    '   C, K, Q               2
    '   D, T                  3
    '   L                     4
    '   M, N                  5
    '   R                     6
    '   G, J                  7
    '   S, X, Z               8
    '   F, V                  9

    Dim iConsonneCourante As Char = "0"
    Dim iConsonnePrecedente As Char = "0"
    Dim iIndexMaxMot As Integer
    Dim iLngMaxSoundex As Integer = 4
    Dim iIndexMot As Integer
    Dim iLngSoundex As Integer = 1
    Dim iMotSoundex As String

    Dim iTabLettresMot() As Char = p_Mot.ToCharArray
    iIndexMaxMot = p_Mot.Length - 1
    iMotSoundex = ":"

    For iIndexMot = 0 To iIndexMaxMot

      Select Case iTabLettresMot(iIndexMot)

        Case "B", "P"
          iConsonneCourante = "1"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "C", "K", "Q"
          iConsonneCourante = "2"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "D", "T"
          iConsonneCourante = "3"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "L"
          iConsonneCourante = "4"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "M", "N"
          iConsonneCourante = "5"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "R"
          iConsonneCourante = "6"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "G", "J"
          iConsonneCourante = "7"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "S", "X", "Z"
          iConsonneCourante = "8"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "F", "V"
          iConsonneCourante = "9"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

      End Select

      iConsonnePrecedente = iConsonneCourante

      'Optimisation : Si le nb de lettres maximum est atteint, on arrête le calcul
      If iLngSoundex > iLngMaxSoundex Then Exit For

    Next iIndexMot

    Return iMotSoundex

  End Function

  ''' <summary>
  ''' Unlike methods 1 and 2, a vowel sets the current class to "1", so a vowel between two
  ''' consonants of one class lets both be coded. A vowel is only written while nothing has been
  ''' appended yet, so at most one vowel code appears, and only ahead of every consonant code.
  ''' </summary>
  Private Function f_Soundex_Methode_3(ByVal p_Mot As String) As String

    ' La méthode 3 classe les consonnes par ordre alphabétique 
    ' et les voyelles en première position seulement.
    '   A, E, I, O, U         1
    '   B, D, P, T            2
    '   C, K, Q               3
    '   F, V                  4
    '   G, J                  5
    '   L                     6
    '   M, N                  7
    '   R                     8
    '   S, X, Z               9

    Dim iVoyelles As String = "AEIOU"
    Dim iConsonneCourante As Char = "0"
    Dim iConsonnePrecedente As Char = "0"
    Dim iIndexMaxMot As Integer
    Dim iLngMaxSoundex As Integer = 4
    Dim iIndexMot As Integer
    Dim iLngSoundex As Integer = 1
    Dim iMotSoundex As String

    Dim iTabLettresMot() As Char = p_Mot.ToCharArray
    iIndexMaxMot = p_Mot.Length - 1
    iMotSoundex = ":"

    For iIndexMot = 0 To iIndexMaxMot

      Select Case iTabLettresMot(iIndexMot)

        Case "A", "E", "I", "O", "U"
          ' Voyelles
          iConsonneCourante = "1"
          If iLngSoundex = 1 Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "B", "D", "P", "T"
          ' Labiales
          iConsonneCourante = "2"
          ' A B, D, P or T that is the last letter is not coded; the same holds below for G and J
          ' and for S, X and Z.
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "C", "K", "Q"
          iConsonneCourante = "3"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "F", "V"
          iConsonneCourante = "4"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "G", "J"
          iConsonneCourante = "5"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "L"
          iConsonneCourante = "6"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "M", "N"
          iConsonneCourante = "7"
          ' M and N ignore the previous class. They are coded only when not last and either first
          ' in the word or followed by a vowel, so a nasal before a consonant is silent. Example:
          ' "ANNE" codes A as 1, skips the first N, codes the second N (before E) as 7 and skips
          ' the final E as a later vowel: ":17".
          If iIndexMot < iIndexMaxMot Then
            If iIndexMot = 0 OrElse iVoyelles.IndexOf(iTabLettresMot(iIndexMot + 1)) > -1 Then
              iMotSoundex = iMotSoundex & iConsonneCourante
              iLngSoundex = iLngSoundex + 1
            End If
          End If

        Case "R"
          iConsonneCourante = "8"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "S", "X", "Z"
          iConsonneCourante = "9"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

      End Select

      iConsonnePrecedente = iConsonneCourante

      'Optimisation : Si le nb de lettres maximum est atteint, on arrête le calcul
      If iLngSoundex > iLngMaxSoundex Then Exit For

    Next iIndexMot

    Return iMotSoundex

  End Function

  Private Function f_Soundex_Methode_4(ByVal p_Mot As String) As String

    ' La méthode 4 classe les consonnes par ordre alphabétique
    ' et les voyelles en première position, codées séparement.
    '   A, E                  A
    '   I                     I
    '   O, U                  U
    '   B, D, P, T            2
    '   C, K, Q               3
    '   F, V                  4
    '   G, J                  5
    '   L                     6
    '   M, N                  7
    '   R                     8
    '   S, X, Z               9

    Dim iVoyelles As String = "AEIOU"
    Dim iConsonneCourante As Char = "0"
    Dim iConsonnePrecedente As Char = "0"
    Dim iIndexMaxMot As Integer
    Dim iLngMaxSoundex As Integer = 5
    Dim iIndexMot As Integer
    Dim iLngSoundex As Integer = 1
    ' Starts at 1 and becomes 2 after the first coded vowel, which closes the three vowel cases
    ' for the rest of the word.
    Dim iNbVoyelles As Integer = 1
    Dim iMotSoundex As String

    Dim iTabLettresMot() As Char = p_Mot.ToCharArray
    iIndexMaxMot = p_Mot.Length - 1
    iMotSoundex = ":"

    For iIndexMot = 0 To iIndexMaxMot

      Select Case iTabLettresMot(iIndexMot)

        Case "A", "E"
          ' Voyelles priorité 1
          iConsonneCourante = "A"
          If iNbVoyelles = 1 AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
            iNbVoyelles = iNbVoyelles + 1
          End If

        Case "I"
          ' Voyelles priorité 2
          iConsonneCourante = "I"
          If iNbVoyelles = 1 AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
            iNbVoyelles = iNbVoyelles + 1
          End If

        Case "O", "U"
          ' Voyelles priorité 3
          iConsonneCourante = "U"
          If iNbVoyelles = 1 AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
            iNbVoyelles = iNbVoyelles + 1
          End If

        Case "B", "D", "P", "T"
          ' Labiales
          iConsonneCourante = "2"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "C", "K", "Q"
          iConsonneCourante = "3"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "F", "V"
          iConsonneCourante = "4"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "G", "J"
          iConsonneCourante = "5"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "L"
          iConsonneCourante = "6"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "M", "N"
          iConsonneCourante = "7"
          If iIndexMot < iIndexMaxMot Then
            If iIndexMot = 0 OrElse iVoyelles.IndexOf(iTabLettresMot(iIndexMot + 1)) > -1 Then
              iMotSoundex = iMotSoundex & iConsonneCourante
              iLngSoundex = iLngSoundex + 1
            End If
          End If

        Case "R"
          iConsonneCourante = "8"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

        Case "S", "X", "Z"
          iConsonneCourante = "9"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSoundex = iMotSoundex & iConsonneCourante
            iLngSoundex = iLngSoundex + 1
          End If

      End Select

      iConsonnePrecedente = iConsonneCourante

      'Optimisation : Si le nb de lettres maximum est atteint, on arrête le calcul
      If iLngSoundex > iLngMaxSoundex Then Exit For

    Next iIndexMot

    Return iMotSoundex

  End Function

  ''' <summary>
  ''' Uses the same guards as f_Calculer_Soundex_Mot, with "!" as the no-code marker; only method 1
  ''' exists, so any other method number yields "!".
  ''' </summary>
  Private Function f_Calculer_Spelling_Mot(ByVal p_Mot As String, ByVal p_Methode As Integer) As String

    Dim iMot As String = ""
    Dim iMotFormate As String = ""
    Dim iMotSpelling As String = "!"

    ' Traitement du mot avant calcul
    iMot = p_Mot.Replace(" ", "")
    If iMot.Length < 2 Then Return iMotSpelling
    iMotFormate = f_Preparer_Mot(iMot)
    If iMotFormate.Length < 2 Then Return iMotSpelling

    ' Calcul en fonction de la méthode choisie
    Select Case p_Methode

      Case 1 : iMotSpelling = f_Spelling_Methode_1(iMotFormate)

    End Select

    Return iMotSpelling

  End Function

  ''' <summary>
  ''' Produces up to six characters after "!". Vowels, B/D/P/T, F/V and digits keep the letter
  ''' actually read; the other classes write their class letter (C and Q as K, G as J, M as N, S and
  ''' X as Z). Consecutive letters of one class give a single character, so "EA" keeps only E and a
  ''' run of digits keeps only its first digit. Example: "MARTIN" gives "!NARTIN"; "JEAN" gives J,
  ''' E, drops the A as the same class, then N: "!JEN".
  ''' </summary>
  Private Function f_Spelling_Methode_1(ByVal p_Mot As String) As String

    'cf. CORDIS_03.pdf
    '   A, E, I, O, U         A
    '   B, D, P, T            B
    '   C, K, Q               K
    '   F, V                  F
    '   G, J                  J
    '   L                     L
    '   M, N                  N
    '   R                     R
    '   S, X, Z               Z
    '   Chiffres              9

    Dim iConsonneCourante As Char = "0"
    Dim iConsonnePrecedente As Char = "0"
    Dim iIndexMaxMot As Integer
    Dim iLngMaxSpelling As Integer = 6
    Dim iIndexMot As Integer
    Dim iLngSpelling As Integer = 1
    Dim iMotSpelling As String

    Dim iTabLettresMot() As Char = p_Mot.ToCharArray
    iIndexMaxMot = p_Mot.Length - 1
    iMotSpelling = "!"

    For iIndexMot = 0 To iIndexMaxMot

      Select Case iTabLettresMot(iIndexMot)

        Case "A", "E", "I", "O", "U"
          ' Voyelles
          iConsonneCourante = "A"
          ' A vowel is skipped when it is the last letter and is E, so a final E is dropped while
          ' a final A, I, O or U is kept.
          If iConsonneCourante <> iConsonnePrecedente AndAlso (iIndexMot < iIndexMaxMot Or Not (iTabLettresMot(iIndexMot) = "E")) Then
            iMotSpelling = iMotSpelling & iTabLettresMot(iIndexMot)
            iLngSpelling = iLngSpelling + 1
          End If

        Case "B", "D", "P", "T"
          ' Labiales
          iConsonneCourante = "B"
          ' A final B, D, P or T is not written; the same holds for S, X and Z below. The class is
          ' still recorded as the previous one.
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSpelling = iMotSpelling & iTabLettresMot(iIndexMot)
            iLngSpelling = iLngSpelling + 1
          End If

        Case "C", "K", "Q"
          'Occlusives palatales
          iConsonneCourante = "K"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "F", "V"
          ' Labio-dentales
          iConsonneCourante = "F"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iTabLettresMot(iIndexMot)
            iLngSpelling = iLngSpelling + 1
          End If

        Case "G", "J"
          ' Chuintantes
          iConsonneCourante = "J"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "L"
          ' Liquides
          iConsonneCourante = "L"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "M", "N"
          ' Nasales
          iConsonneCourante = "N"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "R"
          ' Fricatives
          iConsonneCourante = "R"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "S", "X", "Z"
          ' Sifflantes
          iConsonneCourante = "Z"
          If iConsonneCourante <> iConsonnePrecedente AndAlso iIndexMot < iIndexMaxMot Then
            iMotSpelling = iMotSpelling & iConsonneCourante
            iLngSpelling = iLngSpelling + 1
          End If

        Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
          ' Chiffres
          iConsonneCourante = "9"
          If iConsonneCourante <> iConsonnePrecedente Then
            iMotSpelling = iMotSpelling & iTabLettresMot(iIndexMot)
            iLngSpelling = iLngSpelling + 1
          End If

      End Select

      iConsonnePrecedente = iConsonneCourante

      'Optimisation : Si le nb de lettres maximumale est atteinte, on arrête le calcul
      If iLngSpelling > iLngMaxSpelling Then Exit For

    Next iIndexMot

    Return iMotSpelling

  End Function

  ''' <summary>
  ''' The order of the replacements matters: longer groups come before shorter groups they contain
  ''' ("SCH" and "CHR" before "CH", "EAU" before "AU", "IEU" before "IE"), otherwise the shorter
  ''' rule would consume them first. Output is uppercase; an apostrophe after L or D becomes "LE" or
  ''' "DE", and any other apostrophe is removed. Example: "Beau" becomes "BO".
  ''' </summary>
  Private Function f_Preparer_Mot(ByVal p_Mot As String) As String

    ' Remplace toutes les lettres, consonnes et voyelles, par des graphèmes de même prononciation
    ' cf. CORDIS_03.pdf

    Dim iMotFormate As String
    Dim iMot As String = ""

    iMotFormate = ""
    iMot = f_Remplacer_Accents(p_Mot)
    iMotFormate = iMot.ToUpper
    iMotFormate = iMotFormate.Replace("ç", "S")
    iMotFormate = iMotFormate.Replace("Y", "I")
    iMotFormate = iMotFormate.Replace("PH", "F")
    iMotFormate = iMotFormate.Replace("SCH", "S")
    iMotFormate = iMotFormate.Replace("CHR", "KR")
    iMotFormate = iMotFormate.Replace("CH", "J")
    iMotFormate = iMotFormate.Replace("QU", "Q")
    iMotFormate = iMotFormate.Replace("GU", "K")
    iMotFormate = iMotFormate.Replace("GA", "KA")
    iMotFormate = iMotFormate.Replace("GO", "KO")
    iMotFormate = iMotFormate.Replace("GR", "KR")
    iMotFormate = iMotFormate.Replace("CE", "SE")
    iMotFormate = iMotFormate.Replace("CI", "SI")
    iMotFormate = iMotFormate.Replace("EAU", "O")
    iMotFormate = iMotFormate.Replace("AU", "O")
    iMotFormate = iMotFormate.Replace("AI", "E")
    iMotFormate = iMotFormate.Replace("IEU", "E")
    iMotFormate = iMotFormate.Replace("OE", "E")
    iMotFormate = iMotFormate.Replace("OI", "A")
    iMotFormate = iMotFormate.Replace("OU", "O")
    iMotFormate = iMotFormate.Replace("UI", "I")
    iMotFormate = iMotFormate.Replace("IE", "E")
    iMotFormate = iMotFormate.Replace("IA", "A")
    iMotFormate = iMotFormate.Replace("IO", "O")
    iMotFormate = iMotFormate.Replace("IU", "U")
    iMotFormate = iMotFormate.Replace("L'", "LE")
    iMotFormate = iMotFormate.Replace("D'", "DE")
    iMotFormate = iMotFormate.Replace("'", "")

    ' TrimEnd removes every trailing R before "E" is added, so "BERGER" becomes "BERGE".
    If iMotFormate.EndsWith("ER") Then
      iMotFormate = iMotFormate.TrimEnd("R"c) & "E"
    End If

    ' Drops every trailing S, so "DAMES" becomes "DAME"; this runs after the ER rule, whose result
    ' ends in E and so cannot end in ES.
    If iMotFormate.EndsWith("ES") Then
      iMotFormate = iMotFormate.TrimEnd("S"c)
    End If

    Return iMotFormate

  End Function

  ''' <summary>
  ''' Maps the listed lowercase accented vowels to their plain letter one character at a time and
  ''' copies every other character as it is; it runs before ToUpper in f_Preparer_Mot.
  ''' </summary>
  Private Function f_Remplacer_Accents(ByVal p_Texte As String) As String

    Dim iIndex As Integer
    Dim iTexte As String = ""

    Dim tablettres() As Char = p_Texte.ToCharArray

    For iIndex = 0 To p_Texte.Length - 1

      Select Case tablettres(iIndex)

        Case "à", "â", "ä"
          iTexte = iTexte & "a"

        Case "è", "é", "ê", "ë"
          iTexte = iTexte & "e"

        Case "î", "ï"
          iTexte = iTexte & "i"

        Case "ô", "ö"
          iTexte = iTexte & "o"

        Case "ù", "û", "ü"
          iTexte = iTexte & "u"

        Case Else
          iTexte = iTexte & tablettres(iIndex)

      End Select

    Next iIndex

    Return iTexte

  End Function

  ''' <summary>
  ''' Periods are removed first, so "S.A." becomes the word "SA", and "&amp;" becomes the word ET.
  ''' Every character that is not a letter or digit becomes a separator, but an apostrophe is kept
  ''' and closes its word, so "L'ARBRE" gives "L'" and "ARBRE". Text with no letters or digits
  ''' returns one empty element rather than an empty array, and callers test for that.
  ''' </summary>
  Private Function f_Diviser_Mots(ByVal p_Texte As String) As String()

    Dim iIndex As Integer
    Dim iIndexMaxTexte As Integer
    Dim iMots As String
    Dim iTexte1 As String = ""
    Dim iTexte2 As String = ""

    iMots = ""
    iTexte1 = p_Texte.Replace(".", "")
    iTexte1 = iTexte1.Replace("&", " ET ")

    Dim tablettres() As Char = iTexte1.ToCharArray
    iIndexMaxTexte = tablettres.Length - 1

    For iIndex = 0 To iIndexMaxTexte
      If Char.IsLetterOrDigit(tablettres(iIndex)) Then
        iTexte2 = iTexte2 & tablettres(iIndex)
      Else
        If tablettres(iIndex) = "'"c Then
          iTexte2 = iTexte2 & tablettres(iIndex) & " "
        Else
          iTexte2 = iTexte2 & " "
        End If
      End If
    Next iIndex

    ' Words may still be separated by runs of spaces; Split with RemoveEmptyEntries drops any
    ' empty pieces left between them.
    iMots = iTexte2.Trim(" "c).Replace("  ", " ").Replace("  ", " ")

    If iMots.Length = 0 Then
      Dim iArrChaineVide(0) As String
      iArrChaineVide(0) = ""
      Return iArrChaineVide
    End If

    Return iMots.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

  End Function

  ''' <summary>
  ''' An upper bound greater than 1 means three or more words. Example: LE PETIT CHAT DE LA RUE
  ''' keeps all six words after the one-letter pass, PETIT CHAT RUE after the two-letter pass and
  ''' PETIT CHAT after the three-letter pass. Input of one or two words is returned as given.
  ''' </summary>
  Private Function f_Selectionner_Mots(ByVal p_TabIn() As String) As String()

    ' Élimine successivement les mots d'une, deux puis trois lettres tant que le tableau
    ' comporte plus de deux mots. On conserve le dernier tableau comportant au moins deux mots.

    Dim iNbLettresMin As Integer = 0
    Dim iListeMotsOut() As String
    Dim iListeMotsIn() As String = p_TabIn
    iListeMotsOut = p_TabIn

    While iListeMotsIn.GetUpperBound(0) > 1 AndAlso iNbLettresMin < 3
      iNbLettresMin = iNbLettresMin + 1
      iListeMotsIn = f_Eliminer_Mots(iListeMotsIn, iNbLettresMin)
      ' An empty result has upper bound -1 and a single word has 0; neither replaces the output,
      ' and either one also ends the loop.
      If iListeMotsIn.GetUpperBound(0) > 0 Then iListeMotsOut = iListeMotsIn
    End While

    Return iListeMotsOut

  End Function

  ''' <summary>
  ''' Returns the words longer than p_NbLettres in their original order; the result can be an empty
  ''' array.
  ''' </summary>
  Private Function f_Eliminer_Mots(ByVal p_TabIn() As String, ByVal p_NbLettres As Integer) As String()

    Dim iMots As New ArrayList
    Dim iIndex As Integer

    For iIndex = 0 To p_TabIn.GetUpperBound(0)
      If p_TabIn(iIndex).Length > p_NbLettres Then iMots.Add(p_TabIn(iIndex))
    Next iIndex

    ' Type.GetType resolves String, so ToArray builds a String array that CType can cast directly.
    Return CType(iMots.ToArray(Type.GetType("System.String")), String())

  End Function

  Private Sub f_Init_tableaux_ref()
    ReDim _Ref_Exactly(0)
    ReDim _Ref_Spelling(0)
    ReDim _Ref_Soundex(0)
    _Ref_Exactly(0) = ""
    _Ref_Spelling(0) = ""
    _Ref_Soundex(0) = ""
  End Sub

  ''' <summary>
  ''' These overloads fix the methods: CalcSoundex uses soundex method 4 alone, CalcSpelling uses
  ''' spelling method 1 alone, and CalcSpellingSoundex uses both. Without p_LongueurMax the limit is
  ''' Integer.MaxValue.
  ''' </summary>
  Public Function CalcSoundex(ByVal p_Mot As String) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, Integer.MaxValue, 0, 4)

  End Function

  Public Function CalcSoundex(ByVal p_Mot As String, ByVal p_LongueurMax As Integer) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, p_LongueurMax, 0, 4)

  End Function

  Public Function CalcSpelling(ByVal p_Mot As String) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, Integer.MaxValue, 1, 0)

  End Function

  Public Function CalcSpelling(ByVal p_Mot As String, ByVal p_LongueurMax As Integer) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, p_LongueurMax, 1, 0)

  End Function

  Public Function CalcSpellingSoundex(ByVal p_Mot As String) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, Integer.MaxValue, 1, 4)

  End Function

  Public Function CalcSpellingSoundex(ByVal p_Mot As String, ByVal p_LongueurMax As Integer) As String

    Return CalcSpellingSoundex_byMethod(p_Mot, p_LongueurMax, 1, 4)

  End Function

  ''' <summary>
  ''' Codes each word of p_Texte and appends its spelling code, then its soundex code; "MARTIN" with
  ''' methods 1 and 4 gives "!NARTIN:7A82". A method of 0 leaves that part out, and a word whose
  ''' code is only the marker adds nothing for that part. Once a word's codes would push the total
  ''' past p_LongueurMax, that word and all later ones are left out whole; with a limit of 10,
  ''' "MARTIN" needs 7 + 5 = 12, so the result is empty.
  ''' </summary>
  Public Function CalcSpellingSoundex_byMethod(ByVal p_Texte As String, ByVal p_LongueurMax As Integer, _
    ByVal p_MethodeSpelling As Integer, ByVal p_MethodeSoundex As Integer) As String

    Dim iIndexMot As Integer
    Dim iIndexMotMax As Integer
    Dim iResultat As String = ""

    If p_Texte.Length = 0 Then Return iResultat

    Dim iSoundex As String
    Dim iSpelling As String
    Dim iTabMots() As String = f_Diviser_Mots(p_Texte)
    iIndexMotMax = iTabMots.GetUpperBound(0)
    ' f_Diviser_Mots returns one empty element when the text has no letters or digits, for example
    ' "--".
    If iIndexMotMax = 0 AndAlso iTabMots(0).Length = 0 Then Return iResultat

    For iIndexMot = 0 To iIndexMotMax

      ' Calcul Spelling du mot x
      If p_MethodeSpelling > 0 Then
        iSpelling = f_Calculer_Spelling_Mot(iTabMots(iIndexMot), p_MethodeSpelling)
        If iSpelling = "!" Then iSpelling = ""
      Else
        iSpelling = ""
      End If

      ' Calcul soundex du mot x
      If p_MethodeSoundex > 0 Then
        iSoundex = f_Calculer_Soundex_Mot(iTabMots(iIndexMot), p_MethodeSoundex)
        If iSoundex = ":" Then iSoundex = ""
      Else
        iSoundex = ""
      End If

      If iResultat.Length + iSpelling.Length + iSoundex.Length > p_LongueurMax Then Exit For
      iResultat = iResultat & iSpelling & iSoundex

    Next iIndexMot

    Return iResultat

  End Function

  ''' <summary>
  ''' Returns True when at least one word was stored. Words are split after ToUpper and reduced by
  ''' f_Selectionner_Mots, and each kept word gets its spelling and soundex code. A lone one-letter
  ''' word is stored with empty codes and still returns True. Text with no letters or digits leaves
  ''' one empty word and returns False.
  ''' </summary>
  Public Function InitSearchRank(ByVal p_RefText As String) As Boolean
    Dim iIndex As Integer
    Dim iIndexMax As Integer
    Dim iOK As Boolean = False

    ' Conversion du texte de référence en 3 tableaux (exact, spelling et soundex), avec parcours 
    ' des mots et nettoyage (suppression des mots trop courts) et calcul de leur code soundex et spelling
    ' Remarque : le texte de référence doit impérativement contenir au moins 2 chiffres ou lettres
    ' faute de quoi il ne sera pas coder et les 3 tableaux resteront vides (sans erreur)

    iIndexMax = 0

    If p_RefText.Trim.Length > 0 Then

      _Ref_Exactly = f_Diviser_Mots(p_RefText.ToUpper)

      _Ref_Exactly = f_Selectionner_Mots(_Ref_Exactly)
      iIndexMax = _Ref_Exactly.GetUpperBound(0)

      ' ReDim without Preserve creates fresh arrays with the same bound as _Ref_Exactly, keeping
      ' the three arrays index-aligned.
      ReDim _Ref_Spelling(iIndexMax)
      ReDim _Ref_Soundex(iIndexMax)

      If iIndexMax > 0 Then

        For iIndex = 0 To iIndexMax
          _Ref_Spelling(iIndex) = CalcSpelling(_Ref_Exactly(iIndex))
          _Ref_Soundex(iIndex) = CalcSoundex(_Ref_Exactly(iIndex))
        Next iIndex
        iOK = True

      ElseIf _Ref_Exactly(0).Length > 1 Then
        _Ref_Spelling(0) = CalcSpelling(_Ref_Exactly(0))
        _Ref_Soundex(0) = CalcSoundex(_Ref_Exactly(0))
        iOK = True

      ElseIf _Ref_Exactly(0).Length = 1 Then
        _Ref_Spelling(0) = ""
        _Ref_Soundex(0) = ""
        iOK = True

      Else
        _Ref_Spelling(0) = ""
        _Ref_Soundex(0) = ""
      End If
    Else
      ' Blank text resets the arrays to one empty word, so CalcSearchRank then returns 0.
      f_Init_tableaux_ref()
    End If

    Return iOK

  End Function

  ''' <summary>
  ''' Each found word is tried against the unclaimed reference words in order: first as an exact
  ''' prefix, then by spelling code, then by soundex code. The first hit claims that reference word,
  ''' so no other found word can match it. The counts of exact, spelling, soundex and successive
  ''' hits are then mapped to a score, and the branch depends on whether the reference holds one,
  ''' two or more words. Returns 0 only for an empty reference; otherwise the lowest score is 1.
  ''' </summary>
  Public Function CalcSearchRank(ByVal p_FindText As String) As Integer
    Dim iIndexMotFind As Integer
    Dim iIndexMotRef As Integer
    Dim iNbItemsFind As Integer
    Dim iNbItemsFindSoundex As Integer
    Dim iNbItemsFindSpelling As Integer
    Dim iNbItemsSuccessif As Integer
    Dim iArrFindExactly() As String
    Dim iArrFindBool() As Boolean
    Dim iCodeCurrent As String
    Dim iNbMotsFindMax As Integer
    Dim iNbMotsRef As Integer = 0

    iNbMotsFindMax = 0
    iNbItemsFind = 0
    iNbItemsFindSpelling = 0
    iNbItemsFindSoundex = 0
    iNbItemsSuccessif = 0

    Dim iRDP As Integer = 0

    ' Calcul du NRP du texte trouvé selon la recherche effectuée par rapport au texte de référence
    ' Plusieurs niveaux de pertinence : 
    '    Soundex seul          3 et moins
    '    Spelling + Soundex    4 et plus 
    '    Exacte + Successif    5
    '    Exacte + Spelling     6
    '    Exacte + Successif    7 , 8 et plus
    ' Cette procédure suppose avoir déjà chargé les critères de recherche avec la procédure "InitSearchRank"
    ' Les mots du texte de la recherche qui sont codés exacts ou spelling ne sont pas à nouveau recherchés
    ' en codes spelling ou soundex pour optimiser le temps de calcul

    iNbMotsRef = _Ref_Exactly.GetUpperBound(0)
    If iNbMotsRef = 0 AndAlso _Ref_Exactly(0).Length = 0 Then Return 0

    ' The found text is uppercased like the reference but not passed through f_Selectionner_Mots,
    ' so its short words also take part in matching.
    iArrFindExactly = f_Diviser_Mots(p_FindText.ToUpper)
    iNbMotsFindMax = iArrFindExactly.GetUpperBound(0)
    ' One flag per reference word, set to True once a found word has claimed it.
    ReDim iArrFindBool(iNbMotsRef)

    Dim iMotFindTrouve As Boolean
    Dim iMotRefTrouve As Boolean

    For iIndexMotRef = 0 To iNbMotsRef
      iArrFindBool(iIndexMotRef) = False
    Next

    For iIndexMotFind = 0 To iNbMotsFindMax

      iMotFindTrouve = False
      iMotRefTrouve = False
      iCodeCurrent = iArrFindExactly(iIndexMotFind)

      For iIndexMotRef = 0 To iNbMotsRef
        ' StartsWith makes this a prefix test: MARTINEZ matches the reference MARTIN, but MARTIN
        ' does not match MARTINEZ.
        If Not iArrFindBool(iIndexMotRef) AndAlso iCodeCurrent.StartsWith(_Ref_Exactly(iIndexMotRef)) Then
          iArrFindBool(iIndexMotRef) = True
          iMotFindTrouve = True
          iMotRefTrouve = True
          iNbItemsFind = iNbItemsFind + 1
          Exit For
        End If
      Next

      If Not iMotFindTrouve Then
        ' Spelling and soundex codes are computed only when the previous stage found nothing. An
        ' empty stored code makes StartsWith true, so such a reference word is claimed by the
        ' first found word that reaches that stage.
        iCodeCurrent = CalcSpelling(iArrFindExactly(iIndexMotFind))
        For iIndexMotRef = 0 To iNbMotsRef
          If Not iArrFindBool(iIndexMotRef) AndAlso iCodeCurrent.StartsWith(_Ref_Spelling(iIndexMotRef)) Then
            iArrFindBool(iIndexMotRef) = True
            iMotFindTrouve = True
            iMotRefTrouve = True
            iNbItemsFindSpelling = iNbItemsFindSpelling + 1
            Exit For
          End If
        Next
        If Not iMotFindTrouve Then
          iCodeCurrent = CalcSoundex(iArrFindExactly(iIndexMotFind))
          For iIndexMotRef = 0 To iNbMotsRef
            ' A soundex hit is counted but leaves iMotRefTrouve False, so it never starts a
            ' successive-pair check.
            If Not iArrFindBool(iIndexMotRef) AndAlso iCodeCurrent.StartsWith(_Ref_Soundex(iIndexMotRef)) Then
              iArrFindBool(iIndexMotRef) = True
              iMotFindTrouve = True
              iNbItemsFindSoundex = iNbItemsFindSoundex + 1
              Exit For
            End If
          Next
        End If
      End If

      ' After Exit For the loop variable still holds the claimed reference index, so this checks
      ' that both texts have a following word. Example with reference JEAN MARTIN: the found text
      ' JEAN MARTINEZ claims index 0, and MARTINEZ starts with MARTIN, giving one pair and score
      ' 8. MARTIN JEAN claims index 1 first, so no pair is counted and its two exact hits give 7.
      If iMotRefTrouve AndAlso iIndexMotFind < iNbMotsFindMax AndAlso iIndexMotRef < iNbMotsRef Then
        ' A successive pair is counted when the next found word begins with the next reference
        ' word, or when its soundex code begins with that word's non-empty stored soundex code. The
        ' next found word is not claimed here and is still matched on its own turn.
        If iArrFindExactly(iIndexMotFind + 1).StartsWith(_Ref_Exactly(iIndexMotRef + 1)) OrElse _
        (_Ref_Soundex(iIndexMotRef + 1).Length > 0 AndAlso CalcSoundex(iArrFindExactly(iIndexMotFind + 1)).StartsWith(_Ref_Soundex(iIndexMotRef + 1))) Then
          iNbItemsSuccessif = iNbItemsSuccessif + 1
        End If
      End If

    Next

    ' Traduire ici les résultats par rapport au NRP et au sens de la recherche fait par l'appelant

    If iNbMotsRef = 0 Then

      ' La recherche a été faite sur la hors norme (une seule ref) cf. DAT-09/11/2005

      If iNbItemsFind = 1 Then

        If _Ref_Exactly(0).Length = 1 Then

          iRDP = 4    ' Initiales de client 1ère lettre de prénom si spelling sur col hors norme cf. DAT-10/11/2011

        Else
          ' Otherwise an exact hit on the single reference word scores 8 when the found text is
          ' one word and 6 when it has more.
          iRDP = IIf(iNbMotsFindMax = 0, 8, 6)

        End If

      ElseIf iNbItemsFindSpelling = 1 Then
        iRDP = 4

      Else
        ' Reached by a soundex-only hit as well as by no hit at all.
        iRDP = 1

      End If

    ElseIf iNbMotsRef = 1 Then
      ' la recherche a été faite sur un texte à une seule mot

      If iNbItemsSuccessif > 0 Then
        ' Two reference words: a successive pair scores 8, two exact hits score 7, and one exact
        ' hit scores 6 with a spelling hit, 5 with a soundex hit or 4 alone. Hits with no exact
        ' one score from 4 down to 1.
        iRDP = 8

      ElseIf iNbItemsFind > 1 Then
        iRDP = 7

      ElseIf iNbItemsFind = 1 And iNbItemsFindSpelling > 0 Then
        iRDP = 6

      ElseIf iNbItemsFind = 1 And iNbItemsFindSoundex > 0 Then
        iRDP = 5

      ElseIf iNbItemsFind = 1 Then
        iRDP = 4

      ElseIf iNbItemsFindSpelling > 1 Then
        iRDP = 4

      ElseIf iNbItemsFindSpelling = 1 And iNbItemsFindSoundex > 0 Then
        iRDP = 3

      ElseIf iNbItemsFindSpelling = 1 Then
        iRDP = 2

      ElseIf iNbItemsFindSoundex > 1 Then
        iRDP = 2

      Else
        iRDP = 1
      End If

    ' la recherche a été faite sur un texte de plusieurs mot
    ElseIf iNbItemsSuccessif > 0 Then
      ' Three or more reference words: a successive pair or more than two exact hits gives 8. Two
      ' exact hits give 7 with a spelling hit and 6 without, since a soundex hit does not raise
      ' this case.
      iRDP = 8

    ElseIf iNbItemsFind > 2 Then
      iRDP = 8

    ElseIf iNbItemsFind = 2 Then
      If iNbItemsFindSpelling > 0 Then
        iRDP = 7
      Else
        iRDP = 6
      End If

    ElseIf iNbItemsFind = 1 Then
      ' One exact hit scores 6 with a spelling hit, otherwise 5 with a soundex hit, otherwise 4.
      If iNbItemsFindSpelling > 0 Then
        iRDP = 6
      ElseIf iNbItemsFindSoundex > 0 Then
        iRDP = 5
      Else
        iRDP = 4
      End If

    ElseIf iNbItemsFindSpelling > 1 Then
      iRDP = 4

    ElseIf iNbItemsFindSpelling = 1 Then
      iRDP = 3

    ElseIf iNbItemsFindSoundex > 1 Then
      iRDP = 2

    Else
      ' Also reached when only a single soundex hit occurred.
      iRDP = 1

    End If

    Return iRDP
  End Function

End Class
