Imports System.IO
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Paquets TDS (en-tête de 8 octets, messages découpés en paquets de 4096 octets) et écriture des
''' jetons de réponse (LOGINACK, ENVCHANGE, COLMETADATA, ROW, DONE, ERROR, INFO, RETURNSTATUS).
''' </summary>
Public Class claTdsFlux

    Public Const ctTaillePaquet As Integer = 4096
    Private _Flux As NetworkStream

    Public Sub New(ByVal p_Flux As NetworkStream)
        _Flux = p_Flux
    End Sub

    ''' <summary>Lit un message complet (jusqu'au paquet marqué EOM). Nothing en fin de flux.</summary>
    Public Function LireMessage(ByRef p_Type As Byte, ByRef p_Statut As Byte) As Byte()
        Dim l_Donnees As New MemoryStream
        Dim l_Entete(7) As Byte
        Dim l_Premier As Boolean = True
        Do
            If Not LireExact(l_Entete, 8) Then Return Nothing
            If l_Premier Then p_Type = l_Entete(0) : p_Statut = l_Entete(1) : l_Premier = False
            Dim l_Longueur As Integer = (CInt(l_Entete(2)) << 8) Or l_Entete(3)
            Dim l_Corps(l_Longueur - 9) As Byte
            If l_Longueur > 8 AndAlso Not LireExact(l_Corps, l_Longueur - 8) Then Return Nothing
            If l_Longueur > 8 Then l_Donnees.Write(l_Corps, 0, l_Longueur - 8)
            If (l_Entete(1) And 1) = 1 Then Exit Do
        Loop
        Return l_Donnees.ToArray
    End Function

    Private Function LireExact(ByVal p_Tampon As Byte(), ByVal p_Nombre As Integer) As Boolean
        Dim l_Lu As Integer = 0
        While l_Lu < p_Nombre
            Dim n As Integer = _Flux.Read(p_Tampon, l_Lu, p_Nombre - l_Lu)
            If n <= 0 Then Return False
            l_Lu += n
        End While
        Return True
    End Function

    Public Sub EcrireMessage(ByVal p_Type As Byte, ByVal p_Donnees As Byte())
        Dim l_Position As Integer = 0
        Dim l_NumPaquet As Byte = 1
        Do
            ' Packets are always cut at 4096 bytes here, whereas SQL Server uses the packet size
            ' negotiated at login.
            Dim l_Taille As Integer = Math.Min(ctTaillePaquet - 8, p_Donnees.Length - l_Position)
            Dim l_Dernier As Boolean = (l_Position + l_Taille >= p_Donnees.Length)
            Dim l_Paquet(l_Taille + 7) As Byte
            l_Paquet(0) = p_Type
            l_Paquet(1) = CByte(If(l_Dernier, 1, 0))
            l_Paquet(2) = CByte((l_Taille + 8) >> 8)
            l_Paquet(3) = CByte((l_Taille + 8) And &HFF)
            ' Bytes 4 and 5 stay zero in this stub, whereas SQL Server puts the session's SPID
            ' there.
            l_Paquet(6) = l_NumPaquet
            Array.Copy(p_Donnees, l_Position, l_Paquet, 8, l_Taille)
            _Flux.Write(l_Paquet, 0, l_Paquet.Length)
            l_Position += l_Taille
            l_NumPaquet = CByte((l_NumPaquet + 1) And &HFF)
            If l_Dernier Then Exit Do
        Loop
        _Flux.Flush()
    End Sub

End Class

''' <summary>Description d'une colonne de résultat, typée comme SQL Server la déclare.</summary>
Public Class claColonne
    Public Nom As String
    Public TypeSql As String      ' bit, tinyint, int, nvarchar, ntext, datetime...
    Public Longueur As Integer    ' en caractères ou octets ; -1 = max
    Public Precision As Byte = 18
    Public Echelle As Byte = 0

    Public Sub New(ByVal p_Nom As String, ByVal p_TypeSql As String, Optional ByVal p_Longueur As Integer = 0, Optional ByVal p_Precision As Byte = 18, Optional ByVal p_Echelle As Byte = 0)
        Nom = p_Nom : TypeSql = p_TypeSql : Longueur = p_Longueur : Precision = p_Precision : Echelle = p_Echelle
        If (TypeSql = "nvarchar" OrElse TypeSql = "varchar" OrElse TypeSql = "varbinary") AndAlso Longueur < 0 Then
            TypeSql = If(TypeSql = "nvarchar", "ntext", If(TypeSql = "varchar", "text", "image"))
        End If
        If Longueur <= 0 Then Longueur = If(TypeSql.StartsWith("n"), 4000, 8000)
        If TypeSql.StartsWith("n") AndAlso Longueur > 4000 AndAlso TypeSql <> "ntext" Then TypeSql = "ntext"
        If (TypeSql = "varchar" OrElse TypeSql = "char") AndAlso Longueur > 8000 Then TypeSql = "text"
        If (TypeSql = "varbinary" OrElse TypeSql = "binary") AndAlso Longueur > 8000 Then TypeSql = "image"
    End Sub
End Class

Public Class claTdsEcrivain

    ''' <summary>
    ''' The same fixed collation goes into every character column and ENVCHANGE, whereas SQL Server
    ''' sends the collation of each database or column.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' Latin1_General, CP1252, CI_AS
    Public Shared ReadOnly Ansi As Encoding = ChargerAnsi()
    Private Shared ReadOnly _Origine1900 As New DateTime(1900, 1, 1)

    Private _M As New MemoryStream
    Private _W As BinaryWriter

    Public Sub New()
        _W = New BinaryWriter(_M)
    End Sub

    Private Shared Function ChargerAnsi() As Encoding
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance)
        Return Encoding.GetEncoding(1252)
    End Function

    Public Function Octets() As Byte()
        _W.Flush()
        Return _M.ToArray
    End Function

    Public ReadOnly Property Longueur() As Long
        Get
            Return _M.Length
        End Get
    End Property

#Region "Primitives"
    Private Sub BVarChar(ByVal p_Texte As String)
        If p_Texte Is Nothing Then p_Texte = ""
        _W.Write(CByte(p_Texte.Length))
        _W.Write(Encoding.Unicode.GetBytes(p_Texte))
    End Sub

    Private Sub UsVarChar(ByVal p_Texte As String)
        If p_Texte Is Nothing Then p_Texte = ""
        _W.Write(CUShort(p_Texte.Length))
        _W.Write(Encoding.Unicode.GetBytes(p_Texte))
    End Sub

    ''' <summary>Jeton à longueur USHORT : le corps est écrit par p_Corps dans un écrivain séparé.</summary>
    Private Sub JetonLong(ByVal p_Jeton As Byte, ByVal p_Corps As Action(Of claTdsEcrivain))
        Dim l_Corps As New claTdsEcrivain
        p_Corps(l_Corps)
        Dim l_Octets As Byte() = l_Corps.Octets
        _W.Write(p_Jeton)
        _W.Write(CUShort(l_Octets.Length))
        _W.Write(l_Octets)
    End Sub
#End Region

#Region "Jetons"
    Public Sub LoginAck()
        JetonLong(&HAD, Sub(c)
                             c._W.Write(CByte(1))
                             ' The TDS and server version bytes are fixed here, whereas SQL Server
                             ' answers with the TDS version it agreed on from the client's LOGIN7
                             ' and with its own build.
                             c._W.Write(New Byte() {&H74, 0, 0, 4})
                             c.BVarChar("Microsoft SQL Server")
                             c._W.Write(New Byte() {11, 0, &HB, &HB8})
                         End Sub)
    End Sub

    Public Sub EnvChangeTexte(ByVal p_Type As Byte, ByVal p_Nouveau As String, ByVal p_Ancien As String)
        JetonLong(&HE3, Sub(c)
                             c._W.Write(p_Type)
                             c.BVarChar(p_Nouveau)
                             c.BVarChar(p_Ancien)
                         End Sub)
    End Sub

    Public Sub EnvChangeOctets(ByVal p_Type As Byte, ByVal p_Nouveau As Byte(), ByVal p_Ancien As Byte())
        JetonLong(&HE3, Sub(c)
                             c._W.Write(p_Type)
                             c._W.Write(CByte(p_Nouveau.Length)) : c._W.Write(p_Nouveau)
                             c._W.Write(CByte(p_Ancien.Length)) : c._W.Write(p_Ancien)
                         End Sub)
    End Sub

    Public Sub Message(ByVal p_Erreur As Boolean, ByVal p_Numero As Integer, ByVal p_Classe As Byte, ByVal p_Texte As String, Optional ByVal p_Procedure As String = "")
        JetonLong(If(p_Erreur, &HAA, &HAB), Sub(c)
                                                c._W.Write(p_Numero)
                                                c._W.Write(CByte(1))
                                                c._W.Write(p_Classe)
                                                c.UsVarChar(p_Texte)
                                                ' The server name is fixed in this stub, unlike SQL
                                                ' Server, which sends its own name.
                                                c.BVarChar("STANDIN")
                                                c.BVarChar(p_Procedure)
                                                ' The line number is always 1 here, whereas SQL
                                                ' Server reports the line of the batch that raised
                                                ' the message.
                                                c._W.Write(1)
                                            End Sub)
    End Sub

    ''' <summary>DONE (FD), DONEPROC (FE) ou DONEINPROC (FF).</summary>
    Public Sub Done(ByVal p_Jeton As Byte, ByVal p_Statut As UShort, ByVal p_Commande As UShort, ByVal p_Nombre As Long)
        _W.Flush()
        _PositionDone = _M.Position
        _W.Write(p_Jeton)
        _W.Write(p_Statut)
        _W.Write(p_Commande)
        _W.Write(p_Nombre)
    End Sub

    Private _PositionDone As Long = -1

    ''' <summary>Le dernier DONE d'une réponse ne porte pas DONE_MORE.</summary>
    Public Sub TerminerDernierDone()
        If _PositionDone < 0 Then Return
        _W.Flush()
        Dim l_Tampon As Byte() = _M.GetBuffer
        l_Tampon(CInt(_PositionDone) + 1) = CByte(l_Tampon(CInt(_PositionDone) + 1) And &HFE)
    End Sub

    Public Sub ReturnStatus(ByVal p_Valeur As Integer)
        _W.Write(CByte(&H79))
        _W.Write(p_Valeur)
    End Sub

    Public Sub ColMetadata(ByVal p_Colonnes As List(Of claColonne))
        _W.Write(CByte(&H81))
        _W.Write(CUShort(p_Colonnes.Count))
        For Each c In p_Colonnes
            _W.Write(0)                     ' UserType
            ' Every column is flagged nullable and updatable here, whereas SQL Server sends each
            ' column's real flags.
            _W.Write(CUShort(&H9))          ' nullable, updatable
            Select Case c.TypeSql
                Case "bit" : _W.Write(CByte(&H68)) : _W.Write(CByte(1))
                Case "tinyint" : _W.Write(CByte(&H26)) : _W.Write(CByte(1))
                Case "smallint" : _W.Write(CByte(&H26)) : _W.Write(CByte(2))
                Case "int" : _W.Write(CByte(&H26)) : _W.Write(CByte(4))
                Case "bigint" : _W.Write(CByte(&H26)) : _W.Write(CByte(8))
                Case "real" : _W.Write(CByte(&H6D)) : _W.Write(CByte(4))
                Case "float" : _W.Write(CByte(&H6D)) : _W.Write(CByte(8))
                Case "decimal", "numeric", "money", "smallmoney"
                    ' Money types go out as DECIMALN with length 17 in this stub, whereas SQL
                    ' Server uses MONEYN with 8 or 4 bytes and sizes decimal and numeric by
                    ' precision (5, 9, 13 or 17).
                    _W.Write(CByte(If(c.TypeSql = "numeric", &H6C, &H6A))) : _W.Write(CByte(17)) : _W.Write(c.Precision) : _W.Write(c.Echelle)
                Case "datetime" : _W.Write(CByte(&H6F)) : _W.Write(CByte(8))
                Case "smalldatetime" : _W.Write(CByte(&H6F)) : _W.Write(CByte(4))
                Case "uniqueidentifier" : _W.Write(CByte(&H24)) : _W.Write(CByte(16))
                Case "char", "varchar"
                    _W.Write(CByte(If(c.TypeSql = "char", &HAF, &HA7))) : _W.Write(CUShort(c.Longueur)) : _W.Write(Collation)
                Case "nchar", "nvarchar"
                    _W.Write(CByte(If(c.TypeSql = "nchar", &HEF, &HE7))) : _W.Write(CUShort(c.Longueur * 2)) : _W.Write(Collation)
                Case "binary", "varbinary"
                    _W.Write(CByte(If(c.TypeSql = "binary", &HAD, &HA5))) : _W.Write(CUShort(c.Longueur))
                Case "text", "ntext", "image"
                    _W.Write(CByte(If(c.TypeSql = "text", &H23, If(c.TypeSql = "ntext", &H63, &H22))))
                    _W.Write(If(c.TypeSql = "ntext", &H7FFFFFFE, &H7FFFFFFF))
                    If c.TypeSql <> "image" Then _W.Write(Collation)
                    ' The table name is always the one-part name "t" here, whereas SQL Server
                    ' names the real table.
                    _W.Write(CByte(1)) : UsVarChar("t")
            End Select
            BVarChar(c.Nom)
        Next
    End Sub

    ''' <summary>Écrit une ligne ; chaque valeur SQLite est convertie vers le type déclaré de sa colonne.</summary>
    Public Sub Ligne(ByVal p_Colonnes As List(Of claColonne), ByVal p_Valeurs As Object())
        _W.Write(CByte(&HD1))
        For i As Integer = 0 To p_Colonnes.Count - 1
            Valeur(p_Colonnes(i), p_Valeurs(i))
        Next
    End Sub

    Private Sub Valeur(ByVal c As claColonne, ByVal v As Object)
        Dim l_Nul As Boolean = (v Is Nothing OrElse TypeOf v Is DBNull)
        Select Case c.TypeSql
            Case "bit", "tinyint", "smallint", "int", "bigint"
                Dim l_Taille As Byte = CByte(ValeurSelonCle(c.TypeSql, "bit", 1, "tinyint", 1, "smallint", 2, "int", 4, 8))
                If l_Nul Then _W.Write(CByte(0)) : Return
                Dim l_Entier As Long = claConversion.VersEntier(v)
                _W.Write(l_Taille)
                Select Case l_Taille
                    Case 1 : _W.Write(CByte(If(c.TypeSql = "bit", If(l_Entier <> 0, 1, 0), l_Entier And &HFF)))
                    Case 2 : _W.Write(CShort(l_Entier))
                    Case 4 : _W.Write(CInt(l_Entier))
                    Case 8 : _W.Write(l_Entier)
                End Select
            Case "real", "float"
                If l_Nul Then _W.Write(CByte(0)) : Return
                Dim d As Double = claConversion.VersDouble(v)
                If c.TypeSql = "real" Then _W.Write(CByte(4)) : _W.Write(CSng(d)) Else _W.Write(CByte(8)) : _W.Write(d)
            Case "decimal", "numeric", "money", "smallmoney"
                If l_Nul Then _W.Write(CByte(0)) : Return
                Dim d As Decimal = Math.Round(claConversion.VersDecimal(v), c.Echelle, MidpointRounding.AwayFromZero)
                Dim l_Echelle As Decimal = 1D
                For i As Integer = 1 To c.Echelle : l_Echelle *= 10D : Next
                Dim l_Bits As Integer() = Decimal.GetBits(Decimal.Truncate(Math.Abs(d) * l_Echelle))
                _W.Write(CByte(17)) : _W.Write(CByte(If(d < 0, 0, 1)))
                _W.Write(l_Bits(0)) : _W.Write(l_Bits(1)) : _W.Write(l_Bits(2)) : _W.Write(0)
            Case "datetime", "smalldatetime"
                If l_Nul Then _W.Write(CByte(0)) : Return
                Dim l_Date As DateTime = claConversion.VersDate(v)
                Dim l_Jours As Integer = CInt(Math.Floor((l_Date.Date - _Origine1900).TotalDays))
                If c.TypeSql = "datetime" Then
                    _W.Write(CByte(8)) : _W.Write(l_Jours)
                    _W.Write(CUInt(Math.Round(l_Date.TimeOfDay.TotalMilliseconds * 3 / 10)))
                Else
                    _W.Write(CByte(4)) : _W.Write(CUShort(l_Jours)) : _W.Write(CUShort(Math.Floor(l_Date.TimeOfDay.TotalMinutes)))
                End If
            Case "uniqueidentifier"
                If l_Nul Then _W.Write(CByte(0)) : Return
                _W.Write(CByte(16)) : _W.Write(If(TypeOf v Is Byte(), DirectCast(v, Byte()), New Guid(v.ToString).ToByteArray))
            Case "char", "varchar", "nchar", "nvarchar"
                If l_Nul Then _W.Write(CUShort(&HFFFF)) : Return
                Dim s As String = claConversion.VersTexte(v)
                If s.Length > c.Longueur Then s = s.Substring(0, c.Longueur)
                If c.TypeSql = "char" OrElse c.TypeSql = "nchar" Then s = s.PadRight(c.Longueur)
                Dim b As Byte() = If(c.TypeSql.StartsWith("n"), Encoding.Unicode.GetBytes(s), Ansi.GetBytes(s))
                _W.Write(CUShort(b.Length)) : _W.Write(b)
            Case "binary", "varbinary"
                If l_Nul Then _W.Write(CUShort(&HFFFF)) : Return
                Dim b As Byte() = claConversion.VersOctets(v)
                _W.Write(CUShort(b.Length)) : _W.Write(b)
            Case "text", "ntext", "image"
                If l_Nul Then _W.Write(CByte(0)) : Return
                Dim b As Byte() = If(c.TypeSql = "image", claConversion.VersOctets(v), If(c.TypeSql = "ntext", Encoding.Unicode.GetBytes(claConversion.VersTexte(v)), Ansi.GetBytes(claConversion.VersTexte(v))))
                ' The text pointer and timestamp are zero-filled here, whereas SQL Server sends
                ' the value's actual pointer and timestamp.
                _W.Write(CByte(16)) : _W.Write(New Byte(15) {}) : _W.Write(New Byte(7) {})
                _W.Write(b.Length) : _W.Write(b)
        End Select
    End Sub

    Private Shared Function ValeurSelonCle(ByVal p_Cle As String, ParamArray p_Paires As Object()) As Object
        For i As Integer = 0 To p_Paires.Length - 2 Step 2
            If CStr(p_Paires(i)) = p_Cle Then Return p_Paires(i + 1)
        Next
        Return p_Paires(p_Paires.Length - 1)
    End Function
#End Region

End Class
