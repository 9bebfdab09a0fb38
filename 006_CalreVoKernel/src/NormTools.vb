Imports System.math

Public Class NormTools
    ''' <summary>
    ''' Luhn check on the 9-digit SIREN after spaces and dots are removed. Even ranks count
    ''' once, odd ranks are doubled, and the total must be a multiple of 10. For example,
    ''' "123456782" gives 1+3+5+7+2 = 18 plus 4+8+3+7 = 22, a total of 40.
    ''' </summary>
    Public Shared Function Validate_Siren(ByVal p_siren As String) As Boolean
        Dim total As Integer = 0
        Dim rang As Integer
        Dim valeur As Integer
        Dim siren As String

        siren = p_siren.Replace(" ", "").Replace(".", "")
        If siren.Length <> 9 Then
            Return False
        End If

        ' On boucle sur les 5 chiffres de rang pair du SIREN
        For rang = 0 To 8 Step 2

            ' On verifie si le chiffre courant est numerique
            If Not Char.IsDigit(siren.Chars(rang)) Then
                Return False
            End If

            ' Multiplie par 1
            total += Val(siren.Chars(rang))
        Next

        ' Multiplie par 2 les 4 chiffres de rang impair
        For rang = 1 To 7 Step 2

            ' On verifie si le chiffre courant est numerique
            If Not Char.IsDigit(siren.Chars(rang)) Then
                Return False
            End If

            ' Multiplie par 2
            valeur = Val(siren.Chars(rang)) * 2

            ' Supprime le 9
            If valeur < 10 Then
                total = total + valeur
            Else
                ' Subtracting 9 adds the two digits of the product: 7 doubled is 14, counted
                ' as 5.
                total = total + (valeur - 9)
            End If
        Next

        ' On verifie la validite du siren
        Return ((total Mod 10) = 0)

    End Function

    ''' <summary>
    ''' The first 9 digits must form a valid SIREN, then the Luhn check runs over all 14 digits.
    ''' With an even length the doubled ranks are 0 to 12, so the last digit still counts once.
    ''' </summary>
    Public Shared Function Validate_Siret(ByVal p_siret As String) As Boolean
        Dim total As Integer = 0
        Dim rang As Integer
        Dim valeur As Integer
        Dim siret As String

        siret = p_siret.Replace(" ", "").Replace(".", "")

        If siret.Length <> 14 Then
            Return False
        End If

        If Not Validate_Siren(siret.Substring(0, 9)) Then
            Return False
        End If

        ' On boucle sur les 7 chiffres de rang impair
        For rang = 1 To 13 Step 2

            ' On verifie si le chiffre courant est numerique
            If Not Char.IsDigit(siret.Chars(rang)) Then
                Return False
            End If

            ' Multiplie par 1
            total += Val(siret.Chars(rang))
        Next

        ' On boucle sur les 7 chiffres de rang pair du SIRET
        For rang = 0 To 12 Step 2

            ' On verifie si le chiffre courant est numerique
            If Not Char.IsDigit(siret.Chars(rang)) Then
                Return False
            End If

            ' Multiplie par 2
            valeur = Val(siret.Chars(rang)) * 2

            ' Supprime le 9
            If valeur < 10 Then
                total = total + valeur
            Else
                total = total + (valeur - 9)
            End If
        Next

        ' On verifie la validite du siret
        Return ((total Mod 10) = 0)

    End Function
End Class
