''' <summary>
''' Converts between integers, hexadecimal strings and a 32-symbol base32 alphabet, and also
''' produces random hex strings, a 16-bit CRC and a digit-by-digit hex XOR. The base32 members share
''' _Codage32, where a character's index is its digit value. Convert_Hexa_To_Base32 and
''' Convert_Base32_To_Hexa pair 5 hex digits with 4 base32 digits, since both hold 20 bits, and pass
''' each group to Convert_Integer_To_Base32 or Convert_Base32_To_Integer.
''' </summary>
Public Class NumerationTools

    ''' <summary>
    ''' Ten digits plus 22 letters, leaving out I, O, S and U, for exactly 32 symbols; position is
    ''' the digit value, so 'Z' is 31.
    ''' </summary>
    Private Shared _Codage32 As String = "0123456789ABCDEFGHJKLMNPQRTVWXYZ"

    '====================================================================
    Public Shared Function Generer_Chaine_Hexa_Aleatoire_Random(ByRef p_longueur As Short) As String
        Dim t_index As Short
        Dim t_Chaine As String
        ' Randomize reseeds from the system timer on every call, and each truncated Rnd()*16 gives
        ' one digit from 0 to F; a length of 0 returns an empty string.
        Randomize()

        t_Chaine = ""
        For t_index = 1 To p_longueur
            t_Chaine = t_Chaine & Hex(Int(Rnd() * 16))
        Next t_index

        Return t_Chaine
    End Function

    '====================================================================
    Public Shared Function Generer_Chaine_Hexa_Aleatoire_Guid(ByVal p_Longueur As Integer) As String
        Dim t_Chaine As String

        t_Chaine = System.Guid.NewGuid.ToString
        t_Chaine = t_Chaine.ToUpper.Replace("-", "")
        ' A GUID without dashes has 32 hex digits, so longer requests are capped at 32.
        p_Longueur = Math.Min(p_Longueur, t_Chaine.Length)

        Return t_Chaine.Substring(0, p_Longueur)
    End Function

    '====================================================================
    Public Shared Function Calculer_CRC_16(ByVal p_Chaine As String) As String
        Dim t_Index As Integer
        Dim t_Octet As Integer
        Dim t_CRC As Integer
        Dim t_Bit As Integer

        p_Chaine = p_Chaine.Trim
        If String.IsNullOrEmpty(p_Chaine) Then Return "0000"

        ' Input is read as hex byte pairs, so an odd length is padded on the left: "ABC" becomes
        ' "0ABC", the bytes 0x0A and 0xBC.
        If p_Chaine.Length Mod 2 = 1 Then p_Chaine = "0" + p_Chaine

        ' Starts at 0xFFFF and shifts right one bit at a time, XORing the reflected polynomial
        ' 0xA001 whenever the bit shifted out is 1; there is no final XOR, and the result is
        ' written as at least four uppercase hex digits.
        t_CRC = 65535
        For t_Index = 0 To p_Chaine.Length - 2 Step 2
            t_Octet = Val("&H" + p_Chaine.Substring(t_Index, 2))
            t_CRC = t_CRC Xor t_Octet

            For t_BIdx As Integer = 0 To 7
                t_Bit = t_CRC Mod 2
                t_CRC \= 2

                If t_Bit = 1 Then t_CRC = t_CRC Xor &HA001
            Next t_BIdx
        Next t_Index

        Return t_CRC.ToString("X").PadLeft(4, "0"c)
    End Function

    '====================================================================
    Public Shared Function XorHexa(ByVal p_Chaine As String, ByVal p_Cle As String) As String
        Dim t_Index As Short
        Dim t_Octet As Short
        Dim t_Str As String
        Dim t_lg_c As Short
        Dim t_lg_k As Short
        Dim t_lg_k2 As Short

        t_lg_c = Len(p_Chaine)
        t_lg_k = Len(p_Cle)

        t_Str = p_Cle
        t_lg_k2 = t_lg_k

        XorHexa = ""
        If Len(p_Chaine) = 0 Or Len(p_Cle) = 0 Then
            Return p_Chaine
        End If

        ' The key is repeated until it is at least as long as the input, so key digit i lines up
        ' with input digit i.
        While (t_lg_k2 < t_lg_c)
            t_Str = t_Str & p_Cle
            t_lg_k2 = t_lg_k2 + t_lg_k
        End While

        For t_Index = 0 To t_lg_c - 1
            ' Each hex digit is XORed on its own and Hex returns one digit: "A5" with key "3"
            ' gives A xor 3 = 9 and 5 xor 3 = 6, so "96". An empty input or key returns the input
            ' unchanged.
            t_Octet = Val("&H" + CStr(p_Chaine.Chars(t_Index))) Xor Val("&H" + CStr(t_Str.Chars(t_Index)))
            XorHexa = XorHexa & Hex(t_Octet)
        Next t_Index
    End Function

    '====================================================================
    Public Shared Function IsHexaString(ByVal p_Hexa As String) As Boolean
        Dim t_Index As Integer
        Dim t_char As Char

        ' Only uppercase 0-9 and A-F pass, and an empty string returns True.
        For t_Index = 0 To p_Hexa.Length - 1
            t_char = p_Hexa.Chars(t_Index)
            If t_char >= "0"c AndAlso t_char <= "9"c Then Continue For
            If t_char >= "A"c AndAlso t_char <= "F"c Then Continue For

            Return False
        Next t_Index

        Return True
    End Function

    '====================================================================
    Public Shared Function IsHexaChar(ByVal p_Hexa As Char) As Boolean
        ' Any other character reaches End Function and returns the Boolean default, False.
        Select Case p_Hexa
            Case "0"c To "9"c, "A"c To "F"c
                Return True

        End Select
    End Function

    '====================================================================
    Public Shared Function Convert_Integer_To_Hexa(ByVal p_UInteger As UInt32, ByVal p_Longueur As Byte) As String
        ' Rejects values needing more than p_Longueur digits: with length 2, 255 gives "FF" and
        ' 256 throws.
        If p_UInteger >= 16 ^ p_Longueur Then Throw New Exception("Convert_Integer_To_Hexa Fatal Error : Too high value (" & p_UInteger & ")")

        Dim t_Hexa As String = p_UInteger.ToString("X")
        Return t_Hexa.PadLeft(p_Longueur, "0"c)
    End Function

    '====================================================================
    Public Shared Function Convert_Hexa_To_Integer(ByVal p_Hexa As String) As Integer
        ' The trailing & makes Val read the digits as a Long, so "FFFF" yields 65535 instead of
        ' -1.
        Return Val("&H" & p_Hexa & "&")
    End Function

    '====================================================================
    Public Shared Function Convert_Hexa_To_Base32(ByVal p_hexa As String) As String
        Dim t_res As String
        Dim t_Dec As Integer
        Dim t_Index As Integer
        Dim t_tmod5 As Integer

        t_res = ""
        p_hexa = p_hexa.Trim
        If String.IsNullOrEmpty(p_hexa) Then Return "00000"

        t_tmod5 = p_hexa.Length Mod 5
        ' Left-pads to a multiple of 5 hex digits, and each 20-bit group becomes exactly 4 base32
        ' digits, so "FFFFF" is 1048575 and gives "ZZZZ".
        If t_tmod5 > 0 Then p_hexa = StrDup(5 - t_tmod5, "0"c) & p_hexa

        For t_Index = 0 To p_hexa.Length - 5 Step 5
            t_Dec = Val("&H" + p_hexa.Substring(t_Index, 5) + "&")
            t_res = t_res & Convert_Integer_To_Base32(t_Dec, 4)
        Next t_Index

        Return t_res
    End Function

    '====================================================================
    Public Shared Function Convert_Base32_To_Hexa(ByVal p_base32 As String) As String
        Dim t_Res As String
        Dim t_Dec As Integer
        Dim t_Index As Integer
        Dim t_tmod4 As Integer

        t_Res = ""
        p_base32 = p_base32.Trim
        If String.IsNullOrEmpty(p_base32) Then Return "0000"

        t_tmod4 = p_base32.Length Mod 4
        ' Left-pads to a multiple of 4 base32 digits and writes each group back as 5 hex digits,
        ' reversing Convert_Hexa_To_Base32 up to leading zeros.
        If t_tmod4 > 0 Then p_base32 = StrDup(4 - t_tmod4, "0"c) & p_base32

        For t_Index = 0 To p_base32.Length - 4 Step 4
            t_Dec = Convert_Base32_To_Integer(p_base32.Substring(t_Index, 4))
            t_Res = t_Res & t_Dec.ToString("X").PadLeft(5, "0"c)
        Next t_Index

        Return t_Res
    End Function

    '====================================================================
    Public Shared Function Convert_Base32x3_To_Hexa4(ByVal p_base32x3 As String) As String
        Dim t_res As String

        If p_base32x3.Length > 3 Then Throw New Exception("ConvertBase_32x3_To_Hexa4 Fatal Error : '" & p_base32x3 & "' is too long")

        ' Three base32 digits hold at most 32767, so the 5 hex digits decoded from the padded
        ' group always start with 0, which is dropped: "ZZZ" gives "07FFF" and then "7FFF".
        t_res = Convert_Base32_To_Hexa(p_base32x3.PadLeft(3, "0"c))
        Return t_res.Substring(1)
    End Function

    '====================================================================
    Public Shared Function Convert_Integer_To_Base32(ByVal p_UInteger As UInt32, ByVal p_Longueur As Byte) As String
        Dim t_Position As Integer
        Dim t_Digit As Integer
        Dim t_Base32 As String = ""

        If p_UInteger >= 32 ^ p_Longueur Then Throw New Exception("Convert_Integer_To_Base32 Fatal Error : Too high value (" & p_UInteger & ")")

        For t_Position = p_Longueur - 1 To 0 Step -1
            ' Emits the most significant digit first: 1000 with length 2 gives Int(1000/32) = 31
            ' ('Z') and remainder 8 ('8'), so "Z8".
            t_Digit = Int(p_UInteger / (32 ^ t_Position))
            t_Base32 = t_Base32 & _Codage32.Chars(t_Digit)
            p_UInteger = p_UInteger - t_Digit * (32 ^ t_Position)
        Next t_Position

        Return t_Base32
    End Function

    '====================================================================
    Public Shared Function Convert_Base32_To_Integer(ByVal p_Base32 As String) As Integer
        Dim t_Position As Integer
        Dim t_Dec As Integer
        Dim t_char As Integer
        Dim t_Res As Integer

        t_Position = -1
        t_Res = 0
        t_Dec = 0
        t_char = 0
        If String.IsNullOrEmpty(p_Base32) Then Return 0

        p_Base32 = p_Base32.ToUpper
        ' Walks right to left with the position rising from 0, so "Z8" gives 8 + 31*32 = 1000.
        ' Input is uppercased first, and characters outside the alphabet, including I, O, S and U,
        ' throw.
        For t_char = p_Base32.Length - 1 To 0 Step -1
            t_Dec = _Codage32.IndexOf(p_Base32.Chars(t_char))
            If t_Dec = -1 Then Throw New Exception("Convert_Base32_To_Integer Fatal Error : '" & p_Base32 & "' is not a valid base32 string")

            t_Position = t_Position + 1

            t_Res = t_Res + t_Dec * 32 ^ t_Position
        Next t_char

        Return t_Res
    End Function

    '====================================================================
    Public Shared Function IsBase32String(ByVal p_Base32 As String) As Boolean
        ' Unlike Convert_Base32_To_Integer, this check does not uppercase, so lowercase letters
        ' fail; an empty string returns True.
        For t_Index As Integer = 0 To p_Base32.Length - 1
            If _Codage32.IndexOf(p_Base32.Chars(t_Index)) = -1 Then Return False
        Next t_Index

        Return True
    End Function

    '====================================================================
    Public Shared Function IsBase32Char(ByVal p_Base32 As Char) As Boolean
        Return _Codage32.IndexOf(p_Base32) > -1
    End Function

End Class
