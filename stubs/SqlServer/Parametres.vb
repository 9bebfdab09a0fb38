Imports System.Text

''' <summary>Valeurs des paramètres RPC (TYPE_INFO puis valeur), rendues sous la forme que SQLite range.</summary>
Public Class claParametres

    Private Shared ReadOnly _Origine1900 As New DateTime(1900, 1, 1)

    Public Shared Function Lire(ByVal r As claLecteur) As Object
        Dim l_Type As Byte = r.Octet
        Select Case l_Type
            Case &H1F : Return Nothing
            Case &H30 : Return CLng(r.Octet)
            Case &H32 : Return CLng(r.Octet)
            Case &H34 : Return CLng(BitConverter.ToInt16(r.Octets(2), 0))
            Case &H38 : Return CLng(r.Entier)
            Case &H7F : Return BitConverter.ToInt64(r.Octets(8), 0)
            Case &H3B : Return CDbl(BitConverter.ToSingle(r.Octets(4), 0))
            Case &H3E : Return BitConverter.ToDouble(r.Octets(8), 0)
            Case &H3D, &H3A : Return Valeur(&H6F, r.Octets(If(l_Type = &H3D, 8, 4)), 0)
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24
                r.Octet()
                Dim n As Integer = r.Octet
                Return If(n = 0, Nothing, Valeur(l_Type, r.Octets(n), 0))
            Case &H6A, &H6C
                r.Octet() : r.Octet()
                Dim l_Echelle As Byte = r.Octet
                Dim n As Integer = r.Octet
                Return If(n = 0, Nothing, Valeur(l_Type, r.Octets(n), l_Echelle))
            Case &H28
                Dim n As Integer = r.Octet
                If n = 0 Then Return Nothing
                Dim b As Byte() = r.Octets(3)
                Return claConversion.TexteDate(New DateTime(1, 1, 1).AddDays(b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)))
            Case &H29, &H2A, &H2B
                Dim l_Echelle As Byte = r.Octet
                Dim n As Integer = r.Octet
                If n = 0 Then Return Nothing
                Dim b As Byte() = r.Octets(n)
                Dim l_LongTemps As Integer = If(l_Echelle <= 2, 3, If(l_Echelle <= 4, 4, 5))
                Dim l_Unites As Long = 0
                For i As Integer = l_LongTemps - 1 To 0 Step -1 : l_Unites = (l_Unites << 8) Or b(i) : Next
                Dim l_Temps As TimeSpan = TimeSpan.FromTicks(l_Unites * CLng(Math.Pow(10, 7 - l_Echelle)))
                ' Fractional seconds are dropped here, unlike SQL Server's time type, which keeps
                ' up to seven decimal places.
                If l_Type = &H29 Then Return l_Temps.ToString("hh\:mm\:ss")
                ' For datetimeoffset, the two offset bytes after the date are never read, so the
                ' offset is lost, unlike SQL Server, which keeps it.
                Dim l_Jours As Integer = b(l_LongTemps) Or (CInt(b(l_LongTemps + 1)) << 8) Or (CInt(b(l_LongTemps + 2)) << 16)
                Return claConversion.TexteDate(New DateTime(1, 1, 1).AddDays(l_Jours).Add(l_Temps))
            Case &HA7, &HAF, &HE7, &HEF, &HA5, &HAD
                Dim l_Max As UShort = r.Court
                If l_Type <> &HA5 AndAlso l_Type <> &HAD Then r.Octets(5)
                Dim b As Byte()
                If l_Max = &HFFFF Then
                    b = Plp(r)
                Else
                    Dim n As UShort = r.Court
                    b = If(n = &HFFFF, Nothing, r.Octets(n))
                End If
                Return Texte(l_Type, b)
            Case &H23, &H63, &H22
                r.Entier()
                If l_Type <> &H22 Then r.Octets(5)
                Dim n As Integer = r.Entier
                Return Texte(l_Type, If(n = -1, Nothing, r.Octets(n)))
        End Select
        Throw New claErreurSql(8016, "The incoming tabular data stream (TDS) remote procedure call (RPC) protocol stream is incorrect. Type 0x" & l_Type.ToString("X2") & " is not supported.")
    End Function

    Private Shared Function Plp(ByVal r As claLecteur) As Byte()
        Dim l_Total As ULong = BitConverter.ToUInt64(r.Octets(8), 0)
        If l_Total = ULong.MaxValue Then Return Nothing
        Dim m As New IO.MemoryStream
        Do
            Dim n As Integer = r.Entier
            If n = 0 Then Exit Do
            m.Write(r.Octets(n), 0, n)
        Loop
        Return m.ToArray
    End Function

    Private Shared Function Texte(ByVal p_Type As Byte, ByVal b As Byte()) As Object
        If b Is Nothing Then Return Nothing
        Select Case p_Type
            Case &HE7, &HEF, &H63 : Return Encoding.Unicode.GetString(b)
            ' The collation bytes skipped above play no part: varchar text is decoded with
            ' claTdsEcrivain.Ansi, whereas SQL Server uses the code page of the collation.
            Case &HA7, &HAF, &H23 : Return claTdsEcrivain.Ansi.GetString(b)
        End Select
        Return b
    End Function

    Private Shared Function Valeur(ByVal p_Type As Byte, ByVal b As Byte(), ByVal p_Echelle As Byte) As Object
        Select Case p_Type
            Case &H26
                Select Case b.Length
                    Case 1 : Return CLng(b(0))
                    Case 2 : Return CLng(BitConverter.ToInt16(b, 0))
                    Case 4 : Return CLng(BitConverter.ToInt32(b, 0))
                    Case Else : Return BitConverter.ToInt64(b, 0)
                End Select
            Case &H68 : Return CLng(If(b(0) <> 0, 1, 0))
            Case &H6D : Return If(b.Length = 4, CDbl(BitConverter.ToSingle(b, 0)), BitConverter.ToDouble(b, 0))
            Case &H6E
                If b.Length = 4 Then Return BitConverter.ToInt32(b, 0) / 10000.0
                Return ((CLng(BitConverter.ToInt32(b, 0)) << 32) Or BitConverter.ToUInt32(b, 4)) / 10000.0
            Case &H6F
                If b.Length = 4 Then Return claConversion.TexteDate(_Origine1900.AddDays(BitConverter.ToUInt16(b, 0)).AddMinutes(BitConverter.ToUInt16(b, 2)))
                Return claConversion.TexteDate(_Origine1900.AddDays(BitConverter.ToInt32(b, 0)).AddMilliseconds(Math.Round(BitConverter.ToUInt32(b, 4) * 10.0 / 3)))
            Case &H24 : Return New Guid(b).ToString.ToUpperInvariant
            Case &H6A, &H6C
                Dim l_Mots(3) As Integer
                For i As Integer = 0 To Math.Min(3, (b.Length - 1) \ 4 - 1) : l_Mots(i) = BitConverter.ToInt32(b, 1 + i * 4) : Next
                Dim d As New Decimal(l_Mots(0), l_Mots(1), l_Mots(2), b(0) = 0, p_Echelle)
                ' decimal and numeric come back as Double, so digits beyond its precision are
                ' lost, unlike SQL Server, which keeps them exact.
                Return CDbl(d)
        End Select
        Return b
    End Function

End Class
