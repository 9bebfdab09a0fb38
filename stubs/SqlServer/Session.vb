Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports Microsoft.Data.Sqlite

''' <summary>Lecture des champs d'un message TDS reçu.</summary>
Public Class claLecteur
    Public Donnees As Byte()
    Public Position As Integer

    Public Sub New(ByVal p_Donnees As Byte(), Optional ByVal p_Position As Integer = 0)
        Donnees = p_Donnees : Position = p_Position
    End Sub
    Public ReadOnly Property Fin() As Boolean
        Get
            Return Position >= Donnees.Length
        End Get
    End Property
    Public Function Octet() As Byte
        Position += 1 : Return Donnees(Position - 1)
    End Function
    Public Function Court() As UShort
        Position += 2 : Return BitConverter.ToUInt16(Donnees, Position - 2)
    End Function
    Public Function Entier() As Integer
        Position += 4 : Return BitConverter.ToInt32(Donnees, Position - 4)
    End Function
    Public Function Octets(ByVal n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Array.Copy(Donnees, Position, b, 0, n) : Position += n
        Return b
    End Function
    Public Function Unicode(ByVal p_Caracteres As Integer) As String
        Return Encoding.Unicode.GetString(Octets(p_Caracteres * 2))
    End Function
    ''' <summary>Saute l'en-tête ALL_HEADERS des requêtes SQLBatch, RPC et gestion de transaction.</summary>
    Public Sub SauterEntetes()
        Dim l_Total As Integer = BitConverter.ToInt32(Donnees, Position)
        If l_Total >= 4 AndAlso l_Total <= Donnees.Length - Position Then Position += l_Total
    End Sub
End Class

''' <summary>Erreur rendue au client comme une erreur SQL Server (numéro, classe, message).</summary>
Public Class claErreurSql
    Inherits Exception
    Public Numero As Integer
    Public Classe As Byte
    Public Sub New(ByVal p_Numero As Integer, ByVal p_Message As String, Optional ByVal p_Classe As Byte = 16)
        MyBase.New(p_Message)
        Numero = p_Numero : Classe = p_Classe
    End Sub
End Class

''' <summary>Erreur déjà écrite dans la réponse (instruction d'un bloc ou d'un sp_executesql).</summary>
Public Class claErreurRendue
    Inherits Exception
End Class

''' <summary>Une connexion cliente : ouverture de session, puis lots, RPC, transactions et attentions.</summary>
Partial Public Class claSession

    Private Shared _DernierSpid As Integer = 50
    Private Shared _DernierTransaction As Long = 0

    Private _Client As TcpClient
    Private _Flux As claTdsFlux
    Private _Cnx As SqliteConnection
    Private _BaseLogin As String = "master"
    Private _EnTransaction As Boolean = False
    Private _IdTransaction As Long = 0
    Private _NoCount As Boolean = False
    Private _Attachees As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private _Laissees As New Dictionary(Of String, SqliteConnection)(StringComparer.OrdinalIgnoreCase)

    Public Base As String = "master"
    Public Utilisateur As String = ""
    Public Machine As String = ""
    Public Spid As Integer
    Public Activite As String = "AWAITING COMMAND"

    Public Sub New(ByVal p_Client As TcpClient)
        _Client = p_Client
        _Flux = New claTdsFlux(p_Client.GetStream)
        Spid = Threading.Interlocked.Increment(_DernierSpid)
    End Sub

    Public Sub Executer()
        SyncLock claServeur.Sessions : claServeur.Sessions.Add(Me) : End SyncLock
        Try
            Dim l_Type As Byte, l_Statut As Byte
            Do
                Dim l_Donnees As Byte() = _Flux.LireMessage(l_Type, l_Statut)
                If l_Donnees Is Nothing Then Exit Do
                ' Either reset flag (0x08, or 0x10 for a reset that keeps the transaction) rolls
                ' back an open transaction, clears NOCOUNT and returns to the login database. SQL
                ' Server keeps the transaction under 0x10 and resets far more session state.
                If (l_Statut And &H18) <> 0 Then Reinitialiser()
                Dim w As New claTdsEcrivain
                Activite = "SELECT"
                Select Case l_Type
                    Case &H12 : _Flux.EcrireMessage(4, Prelogin()) : Continue Do
                    Case &H10
                        If Not Login(l_Donnees, w) Then _Flux.EcrireMessage(4, w.Octets) : Exit Do
                    Case &H1 : Lot(l_Donnees, w)
                    Case &H3 : Rpc(l_Donnees, w)
                    Case &HE : Transaction(l_Donnees, w)
                    ' An attention gets a DONE with the attention flag straight away. Requests on
                    ' a session run one after another, so no running statement is cancelled,
                    ' unlike SQL Server, which interrupts the current request.
                    Case &H6 : w.Done(&HFD, &H20, 0, 0)
                    Case Else
                        w.Message(True, 50000, 16, "Unsupported TDS message type " & l_Type)
                        w.Done(&HFD, 2, 0, 0)
                End Select
                Activite = "AWAITING COMMAND"
                _Flux.EcrireMessage(4, w.Octets)
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session " & Spid & ": " & ex.ToString)
        Finally
            SyncLock claServeur.Sessions : claServeur.Sessions.Remove(Me) : End SyncLock
            If _Cnx IsNot Nothing Then _Cnx.Dispose()
            For Each c In _Laissees.Values : c.Dispose() : Next
            _Client.Close()
        End Try
    End Sub

    ''' <summary>KILL : la connexion est coupée, sa transaction annulée par SQLite à la fermeture.</summary>
    Public Sub Couper()
        _Client.Close()
        Base = ""
    End Sub

#Region "Ouverture de session"
    Private Function Prelogin() As Byte()
        ' VERSION, ENCRYPTION (non gérée), INSTOPT, MARS, fin
        Dim l_Options As Byte()() = {New Byte() {11, 0, &HB, &HB8, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {0}}
        Dim l_Jetons As Byte() = {0, 1, 2, 4}
        Dim m As New MemoryStream
        Dim l_Position As Integer = l_Options.Length * 5 + 1
        For i As Integer = 0 To l_Options.Length - 1
            m.WriteByte(l_Jetons(i))
            m.WriteByte(CByte(l_Position >> 8)) : m.WriteByte(CByte(l_Position And &HFF))
            m.WriteByte(0) : m.WriteByte(CByte(l_Options(i).Length))
            l_Position += l_Options(i).Length
        Next
        m.WriteByte(&HFF)
        For Each o In l_Options : m.Write(o, 0, o.Length) : Next
        Return m.ToArray
    End Function

    Private Function Champ(ByVal p_Donnees As Byte(), ByVal p_Position As Integer) As String
        Dim l_Debut As Integer = BitConverter.ToUInt16(p_Donnees, p_Position)
        Dim l_Longueur As Integer = BitConverter.ToUInt16(p_Donnees, p_Position + 2)
        Return Encoding.Unicode.GetString(p_Donnees, l_Debut, l_Longueur * 2)
    End Function

    Private Function Login(ByVal d As Byte(), ByVal w As claTdsEcrivain) As Boolean
        Machine = Champ(d, 36)
        Utilisateur = Champ(d, 40)
        Dim l_Brut As Byte() = Encoding.Unicode.GetBytes(Champ(d, 44))
        For i As Integer = 0 To l_Brut.Length - 1
            Dim b As Integer = l_Brut(i) Xor &HA5
            l_Brut(i) = CByte(((b << 4) Or (b >> 4)) And &HFF)
        Next
        Dim l_MotDePasse As String = Encoding.Unicode.GetString(l_Brut)
        Dim l_Base As String = Champ(d, 68)
        If l_Base = "" Then l_Base = "master"
        If Not claServeur.VerifierLogin(Utilisateur, l_MotDePasse) Then
            w.Message(True, 18456, 14, "Login failed for user '" & Utilisateur & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return False
        End If
        If claServeur.Fichier(l_Base) Is Nothing Then
            w.Message(True, 4060, 11, "Cannot open database """ & l_Base & """ requested by the login. The login failed.")
            w.Message(True, 18456, 14, "Login failed for user '" & Utilisateur & "'.")
            w.Done(&HFD, 2, 0, 0)
            Return False
        End If
        OuvrirBase(l_Base)
        _BaseLogin = Base
        w.EnvChangeTexte(1, Base, "master")
        w.Message(False, 5701, 0, "Changed database context to '" & Base & "'.")
        w.EnvChangeOctets(7, claTdsEcrivain.Collation, New Byte() {})
        w.EnvChangeTexte(2, "us_english", "")
        w.LoginAck()
        ' The packet size sent back is always the server's fixed value. The size the client asked
        ' for in LOGIN7 is ignored, whereas SQL Server negotiates it.
        w.EnvChangeTexte(4, claTdsFlux.ctTaillePaquet.ToString, claTdsFlux.ctTaillePaquet.ToString)
        w.Done(&HFD, 0, 0, 0)
        Return True
    End Function

    ''' <summary>Connexion rendue au pool par le client : transaction annulée, base de départ reprise.</summary>
    Private Sub Reinitialiser()
        If _EnTransaction Then Terminer(New claTdsEcrivain, False)
        _NoCount = False
        If Not String.Equals(Base, _BaseLogin, StringComparison.OrdinalIgnoreCase) Then OuvrirBase(_BaseLogin)
    End Sub

    Private Sub OuvrirBase(ByVal p_Base As String)
        Dim l_Fichier As String = claServeur.Fichier(p_Base)
        If l_Fichier Is Nothing Then Throw New claErreurSql(911, "Database '" & p_Base & "' does not exist. Make sure that the name is entered correctly.")
        ' Une transaction couvre toutes les bases de la session : la connexion de la base quittée garde sa part
        ' jusqu'au COMMIT ou au ROLLBACK, et la reprend si la session y revient.
        If _Cnx IsNot Nothing Then
            If _EnTransaction Then _Laissees(claServeur.Fichier(Base)) = _Cnx Else _Cnx.Dispose()
        End If
        If _EnTransaction AndAlso _Laissees.TryGetValue(l_Fichier, _Cnx) Then
            _Laissees.Remove(l_Fichier)
        Else
            _Cnx = claServeur.Connexion(l_Fichier, Me)
            If _EnTransaction Then Sqlite("BEGIN")
        End If
        _Attachees.Clear()
        For Each l In Requete(_Cnx, "PRAGMA database_list")
            If CLng(l(0)) > 1 Then _Attachees.Add(CStr(l(1)))
        Next
        Base = Path.GetFileNameWithoutExtension(l_Fichier)
        EnregistrerFonctions()
    End Sub

    Private Sub Sqlite(ByVal p_Sql As String)
        Using c As SqliteCommand = _Cnx.CreateCommand
            c.CommandText = p_Sql
            c.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Requêtes"
    Private Sub Lot(ByVal d As Byte(), ByVal w As claTdsEcrivain)
        Dim r As New claLecteur(d)
        r.SauterEntetes()
        Dim l_Sql As String = Encoding.Unicode.GetString(d, r.Position, d.Length - r.Position)
        ExecuterLot(l_Sql, New List(Of SqliteParameter), w, &HFD)
        w.TerminerDernierDone()
    End Sub

    Private Sub Rpc(ByVal d As Byte(), ByVal w As claTdsEcrivain)
        Dim r As New claLecteur(d)
        r.SauterEntetes()
        While Not r.Fin
            Dim l_Nom As String
            Dim l_Longueur As UShort = r.Court
            If l_Longueur = &HFFFF Then
                Dim l_Id As UShort = r.Court
                ' Of the well-known procedure IDs, only 10 is mapped to sp_executesql. Any other
                ' ID, such as those for sp_prepare or sp_execute, becomes a name like proc11,
                ' which SQL Server would run as the system procedure.
                l_Nom = If(l_Id = 10, "sp_executesql", "proc" & l_Id)
            Else
                l_Nom = r.Unicode(l_Longueur)
            End If
            ' The RPC option flags, such as WITH RECOMPILE or no metadata, are read and ignored.
            r.Court()
            Dim l_Args As New List(Of KeyValuePair(Of String, Object))
            While Not r.Fin AndAlso r.Donnees(r.Position) <> &H80 AndAlso r.Donnees(r.Position) < &HFE
                Dim l_NomParam As String = r.Unicode(r.Octet).ToLowerInvariant
                ' The status byte that marks output parameters in TDS is discarded. The value is
                ' never passed on, so output values cannot be sent back.
                r.Octet()
                l_Args.Add(New KeyValuePair(Of String, Object)(l_NomParam, claParametres.Lire(r)))
            End While
            If Not r.Fin Then r.Octet()
            Dim l_Erreur As Boolean
            If l_Nom.ToLowerInvariant = "sp_executesql" Then
                Dim l_Params As New List(Of SqliteParameter)
                For i As Integer = 2 To l_Args.Count - 1
                    l_Params.Add(New SqliteParameter(l_Args(i).Key, If(l_Args(i).Value, DBNull.Value)))
                Next
                l_Erreur = Not ExecuterLot(CStr(l_Args(0).Value), l_Params, w, &HFF)
            Else
                l_Erreur = Not Protege(w, &HFF, Sub() ExecuterProcedure(l_Nom, l_Args, w, &HFF))
            End If
            w.ReturnStatus(If(l_Erreur, -6, 0))
            w.Done(&HFE, CUShort(If(l_Erreur, 2, 0) Or If(r.Fin, 0, 1)), &HE0, 0)
        End While
    End Sub

    Private Sub Transaction(ByVal d As Byte(), ByVal w As claTdsEcrivain)
        Dim r As New claLecteur(d)
        r.SauterEntetes()
        Dim l_Type As UShort = r.Court
        Protege(w, &HFD, Sub()
                             Select Case l_Type
                                 Case 5 : Debuter(w)
                                 Case 7 : Terminer(w, True)
                                 ' The transaction is rolled back in full. A savepoint name
                                 ' carried by the request is not read, unlike SQL Server, which
                                 ' rolls back only to that savepoint.
                                 Case 8 : Terminer(w, False)
                                 ' A save-transaction request is accepted but creates no
                                 ' savepoint.
                                 Case 9
                                 Case Else : Throw New claErreurSql(50000, "Unsupported transaction manager request " & l_Type)
                             End Select
                             w.Done(&HFD, 0, 0, 0)
                         End Sub)
        w.TerminerDernierDone()
    End Sub

    Private Sub Debuter(ByVal w As claTdsEcrivain)
        If _EnTransaction Then Return
        Sqlite("BEGIN")
        _EnTransaction = True
        _IdTransaction = Threading.Interlocked.Increment(_DernierTransaction)
        w.EnvChangeOctets(8, BitConverter.GetBytes(_IdTransaction), New Byte() {})
    End Sub

    Private Sub Terminer(ByVal w As claTdsEcrivain, ByVal p_Valider As Boolean)
        If Not _EnTransaction Then
            If p_Valider Then Throw New claErreurSql(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            Throw New claErreurSql(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        End If
        _EnTransaction = False
        Sqlite(If(p_Valider, "COMMIT", "ROLLBACK"))
        For Each c In _Laissees.Values
            Using l_Cmd = c.CreateCommand
                l_Cmd.CommandText = If(p_Valider, "COMMIT", "ROLLBACK")
                l_Cmd.ExecuteNonQuery()
            End Using
            c.Dispose()
        Next
        _Laissees.Clear()
        w.EnvChangeOctets(CByte(If(p_Valider, 9, 10)), New Byte() {}, BitConverter.GetBytes(_IdTransaction))
    End Sub

    ''' <summary>Exécute p_Action ; une erreur devient un jeton ERROR suivi d'un DONE en erreur.</summary>
    Private Function Protege(ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte, ByVal p_Action As Action) As Boolean
        Try
            p_Action()
            Return True
        Catch ex As claErreurRendue
            Return False
        Catch ex As claErreurSql
            w.Message(True, ex.Numero, ex.Classe, ex.Message)
        Catch ex As SqliteException
            Dim l_Err As claErreurSql = claServeur.ErreurSqlite(ex)
            w.Message(True, l_Err.Numero, l_Err.Classe, l_Err.Message)
        Catch ex As Exception
            Dim l_Interne As Exception = If(ex.InnerException, ex)
            w.Message(True, If(TypeOf l_Interne Is InvalidCastException, 245, 50000), 16, l_Interne.Message)
        End Try
        w.Done(p_Jeton, 3, 0, 0)
        Return False
    End Function

    ''' <summary>Exécute chaque instruction du lot ; la première erreur arrête le lot.</summary>
    Public Function ExecuterLot(ByVal p_Sql As String, ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte) As Boolean
        Dim l_Jetons As List(Of claJeton)
        Try
            l_Jetons = claTSql.Decouper(p_Sql)
        Catch ex As Exception
            Return Protege(w, p_Jeton, Sub() Throw New claErreurSql(102, "Incorrect syntax: " & ex.Message))
        End Try
        Return ExecuterJetons(l_Jetons, New List(Of SqliteParameter)(p_Params), w, p_Jeton)
    End Function

    Private Function ExecuterJetons(ByVal p_Jetons As List(Of claJeton), ByVal p_Params As List(Of SqliteParameter), ByVal w As claTdsEcrivain, ByVal p_Jeton As Byte) As Boolean
        Dim l_Instructions As List(Of List(Of claJeton)) = claTSql.Instructions(p_Jetons)
        If l_Instructions.Count = 0 Then w.Done(p_Jeton, 1, 0, 0)
        For Each l_Instruction In l_Instructions
            If Not Protege(w, p_Jeton, Sub() ExecuterInstruction(l_Instruction, p_Params, w, p_Jeton)) Then Return False
        Next
        Return True
    End Function
#End Region

End Class
