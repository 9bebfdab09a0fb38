Imports CalreVo.Kernel
Imports ReflexClient.StorageArea

''' <summary>
''' Construction, connexion au serveur de synchronisation (g_Cnx2, via _DataServeur), début des
''' synchronisations, options du serveur et propriétés lues par les fenêtres de progression.
''' </summary>
Partial Public Class claAppSynchro

    Private _Registry_Srv_Option_GRC As Boolean = False
    Private _Liste_Cube_Serveur As New List(Of eTypeCube)
    Private _TypeClient As String = ctClientStandard
    Private _Flag_Fusionne_Colonne_vers_Serveur As Boolean
    ''' <summary>
    ''' Tables dont les modifications sont tracées pour l'ERP (registre de la base sur le serveur).
    ''' </summary>
    Private _Liste_Table_Tracabilite_ERP As New List(Of eSchemaTable)

#Region "Newandinit"
    ''' <summary>
    ''' p_Flag_SynchroAvecCRM : quand il est faux, les étapes CRM n'affichent pas de libellé.
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag, ByVal p_Flag_SynchroAvecCRM As Boolean)
        ' Builds a new server object of its own and passes it to the other constructor, so this
        ' instance does not share connection state with any caller.
        MyClass.New(p_oBag, New DataLayer.claDataServeur, p_Flag_SynchroAvecCRM)
    End Sub

    ''' <summary>
    ''' Réutilise l'objet serveur d'un appelant déjà connecté (claAppServeur).
    ''' </summary>
    Public Sub New(ByVal p_oBag As claBag, ByVal p_DataServeur As DataLayer.claDataServeur, ByVal p_Flag_SynchroAvecCRM As Boolean)
        ' The server object may be shared with the caller, so Initialize, Terminate and the
        ' session properties below act on that same connection.
        _oBag = p_oBag
        _DataServeur = p_DataServeur
        _Flag_SynchroAvecCRM = p_Flag_SynchroAvecCRM
        ' Les tables que la synchronisation parcourt, paramètres d'abord (1 à _NbTablesParametre)
        Dim l_Tables As New claTables
        ' The fields are read from a single claTables instance, so the table list and the two
        ' counts match each other.
        _Tables = l_Tables.Tables
        _NbTables = l_Tables.NbTables
        _NbTablesParametre = l_Tables.NbTablesParametre
        ' When g_DataLayer is Nothing, _NomBaseLocale keeps its previous value, and
        ' _BasesProgression later shows that value after the arrow.
        If Global.g_DataLayer IsNot Nothing Then _NomBaseLocale = Global.g_DataLayer.NomBaseClient
        ' 60 dashes followed by a newline, appended to the session report to close each failure
        ' block when not in batch mode.
        _Trait_separation_msg = StrDup(60, "-") & vbNewLine
        ' Starting these strings as "" lets the read-only properties return an empty text rather
        ' than Nothing before any session runs.
        _ErrorMsg = ""
        _BasesProgression = ""
        _PhaseProgression = ""
        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""
    End Sub
#End Region

#Region "Propriétés"
    Public ReadOnly Property ErrorMsg() As String
        Get
            Return _ErrorMsg
        End Get
    End Property
    Public ReadOnly Property CompteRendu_Session() As String
        Get
            Return _CompteRendu_session
        End Get
    End Property
    Public ReadOnly Property Nb_enr_out() As Integer
        Get
            Return _Nb_enr_out
        End Get
    End Property
    Public ReadOnly Property NouvelleNewsDetectee() As Boolean
        Get
            Return _Flag_NouvelleNewsDetectee
        End Get
    End Property
    Public ReadOnly Property ID_Base_Attribue() As Integer
        Get
            Return _ID_Base_Attribue
        End Get
    End Property
    ''' <summary>
    ''' Id_Session, Srv_Base_Description and Srv_Organisation are read live from _DataServeur rather
    ''' than cached, so they follow whatever that object holds at the moment of the call.
    ''' </summary>
    Public ReadOnly Property Id_Session() As Integer
        Get
            Return _DataServeur.Id_Session
        End Get
    End Property
    Public ReadOnly Property Srv_Base_Description() As String
        Get
            Return _DataServeur.Srv_Base_Description
        End Get
    End Property
    Public ReadOnly Property Srv_Organisation() As String
        Get
            Return _DataServeur.Srv_Organisation
        End Get
    End Property
    Public ReadOnly Property Registry_Srv_Option_GRC() As Boolean
        Get
            Return _Registry_Srv_Option_GRC
        End Get
    End Property
    ''' <summary>
    ''' Returns the list itself, not a copy; f_Lire_OptionsCube_Serveur replaces it with a new list,
    ''' so a reference taken earlier keeps the old content.
    ''' </summary>
    Public ReadOnly Property Liste_Cube_Serveur() As List(Of eTypeCube)
        Get
            Return _Liste_Cube_Serveur
        End Get
    End Property
    Public Property SuperUser() As Boolean
        Get
            Return _Flag_Super_User
        End Get
        Set(ByVal Value As Boolean)
            _Flag_Super_User = Value
        End Set
    End Property
    Public Property Flag_BaseCliente_ERP() As Boolean
        Get
            Return _Flag_BaseCliente_ERP
        End Get
        Set(ByVal Value As Boolean)
            _Flag_BaseCliente_ERP = Value
        End Set
    End Property
    Public Property TypeClient() As String
        Get
            Return _TypeClient
        End Get
        Set(ByVal Value As String)
            _TypeClient = Value
        End Set
    End Property
    Public Property DocHeader_CreaClientDetectee() As Boolean
        Get
            Return _DocHeader_CreaClientDetectee
        End Get
        Set(ByVal Value As Boolean)
            _DocHeader_CreaClientDetectee = Value
        End Set
    End Property
    Public Property DocHeader_CreaServeurDetectee() As Boolean
        Get
            Return _DocHeader_CreaServeurDetectee
        End Get
        Set(ByVal Value As Boolean)
            _DocHeader_CreaServeurDetectee = Value
        End Set
    End Property
    Public Property DocHeader_AnnuClientDetectee() As Boolean
        Get
            Return _DocHeader_AnnuClientDetectee
        End Get
        Set(ByVal Value As Boolean)
            _DocHeader_AnnuClientDetectee = Value
        End Set
    End Property
    Public Property DocHeader_AnnuServeurDetectee() As Boolean
        Get
            Return _DocHeader_AnnuServeurDetectee
        End Get
        Set(ByVal Value As Boolean)
            _DocHeader_AnnuServeurDetectee = Value
        End Set
    End Property

    Public Property PhaseProgression() As String
        Get
            Return _PhaseProgression
        End Get
        Set(ByVal Value As String)
            _PhaseProgression = Value
        End Set
    End Property
    Public ReadOnly Property BasesProgression() As String
        Get
            Return _BasesProgression
        End Get
    End Property
    Public ReadOnly Property EtatProgression() As String
        Get
            Return _EtatProgression
        End Get
    End Property
    Public ReadOnly Property PourcentageProgression() As Integer
        Get
            Return _PourcentageProgression
        End Get
    End Property
    Public ReadOnly Property ChaineCompteurProgressionSynchro() As String
        Get
            Return _ChaineCompteurProgressionSynchro
        End Get
    End Property
#End Region

#Region "Connexion au serveur"
    ''' <summary>
    ''' Ouvre la base serveur nommée dans le registre de la base cliente (srv_host, srv_base).
    ''' </summary>
    Public Function Initialize() As Boolean
        With _DataServeur
            ' The client registry must be initialised before ReadRegistry(False, ...) can read the
            ' server host and base name stored in the client database.
            .Initialize_Registre_Client()
            .Srv_Host = .ReadRegistry(False, CleReg_Srv_Host, "")
            .Srv_DataBaseName = .ReadRegistry(False, CleReg_Srv_Base, "")
            ' A missing host or base name fails at once, without any connection attempt and
            ' without changing the credentials.
            If .Srv_Host = "" OrElse .Srv_DataBaseName = "" Then Return False
            .Srv_Login = ctUserCRM
            .Srv_Password = ctPasswordCRM
            ' Both attempts use the same login; only the password differs. After a second attempt,
            ' Srv_Password stays on the second value whether it succeeds or not.
            If .Initialize() Then Return True
            ' Le second mot de passe est essayé une fois.
            .Srv_Password = ctPasswordCRM_New
            Return .Initialize()
        End With
    End Function

    Public Sub Terminate()
        _DataServeur.Terminate()
    End Sub

    ''' <summary>
    ''' Remet à zéro le compte rendu de la session puis se connecte ; en échec le compte rendu
    ''' dit pourquoi.
    ''' </summary>
    Private Function f_Connexion_Serveur(ByVal p_Message As String) As Boolean
        ' The counters and messages of the previous session are cleared before connecting. On
        ' failure _Nb_error is therefore exactly 1, and the report holds only this failure.
        _Nb_enr_out = 0
        _Nb_enr_in = 0
        _Nb_error = 0
        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""

        ' The progress window is updated before the connection attempt, so the message shows
        ' during a slow or failing connection.
        ActualiseFenetreProgression(1, p_Message)
        If Initialize() Then
            ' Built only on success, e.g. server base "SrvA" and local base "LocB" give "SrvA
            ' <---> LocB".
            _BasesProgression = _DataServeur.Srv_DataBaseName & " <---> " & _NomBaseLocale
            Return True
        End If

        _Nb_error += 1
        ' The report is overwritten, not appended. It reads: current phase, a space, the localised
        ' failure text, then the server's own error on a second line when there is one.
        _CompteRendu_session = _PhaseProgression & " " & g_Local.GetText("_#0157", "La connexion avec le serveur n'a pas pu être réalisée.") & vbNewLine
        If _DataServeur.ErrorMsg <> "" Then _CompteRendu_session &= _DataServeur.ErrorMsg & vbNewLine
        If Not _oBag.GlobalInfo.ModeBatch Then _CompteRendu_session &= _Trait_separation_msg
        Return False
    End Function

    Private Sub f_Deconnexion_Serveur(ByVal p_Message As String)
        Terminate()
        ' An empty message skips the 100 update. The -1 call is always made after it, also when
        ' the message is empty.
        If p_Message <> "" Then ActualiseFenetreProgression(100, p_Message)
        ActualiseFenetreProgression(-1, "")
    End Sub

    ''' <summary>
    ''' Refuse un serveur en maintenance ou dans une autre version, puis lit ses options. La
    ''' connexion est fermée en cas de refus.
    ''' </summary>
    Private Function f_Verification_Serveur_Disponible() As Boolean
        Dim l_Msg As String = ""

        ' Maintenance is tested first, and the version check runs only on an enabled server, so a
        ' server in maintenance reports only the maintenance message.
        If Not _DataServeur.Srv_Enabled Then
            l_Msg = g_Local.GetText("_#0198", "Le serveur est actuellement en maintenance.")
        ElseIf Not Verification_Version_Serveur_A_Jour() Then
            l_Msg = g_Local.GetText("_#0253", "La base serveur doit auparavant être mise à jour.")
        End If
        If l_Msg <> "" Then
            _Nb_error += 1
            ' As with a connection failure, this replaces the session report with a single
            ' phase-prefixed line.
            _CompteRendu_session = _PhaseProgression & " " & l_Msg & vbNewLine
            If Not _oBag.GlobalInfo.ModeBatch Then _CompteRendu_session &= _Trait_separation_msg
            ' The connection is closed here on refusal, so callers that get False need not call
            ' Terminate themselves.
            Terminate()
            Return False
        End If

        ' Options are read only once the server is accepted, so a refused server leaves the option
        ' fields and lists from the previous session unchanged.
        f_Lire_Options_Serveur()
        f_Lire_OptionsCube_Serveur()
        Return True
    End Function

    Private Sub f_Lire_Options_Serveur()
        ' Val turns a missing or non-numeric id into 0. That id is then passed unchecked to
        ' ReadBaseRegistry.
        Dim l_Id_Base As Integer = CInt(Val(_DataServeur.ReadRegistry(False, CleReg_id_base, "0")))
        ' Mêmes clés et mêmes tables que claAppServeur.Fill_Table_Tracabilite_ERP.
        Dim l_Cles() As String = {CleBaseReg_Tracabilite_ERP_Societe, CleBaseReg_Tracabilite_ERP_Etablissement, CleBaseReg_Tracabilite_ERP_Contact, _
                                  CleBaseReg_Tracabilite_ERP_Groupe, CleBaseReg_Tracabilite_ERP_Projet, CleBaseReg_Tracabilite_ERP_Opport_Info, _
                                  CleBaseReg_Tracabilite_ERP_Opport_Etape, CleBaseReg_Tracabilite_ERP_Action, CleBaseReg_Tracabilite_ERP_Memo, _
                                  CleBaseReg_Tracabilite_ERP_Meta_Data, CleBaseReg_Tracabilite_ERP_Doc_Header}
        ' Parallel to l_Cles by position: key i enables table l_Tables(i). Both arrays hold 11
        ' entries, and adding a key without its table, or the reverse, shifts the mapping or
        ' raises an index error.
        Dim l_Tables() As Integer = {1, 3, 2, 4, 125, 7, 8, 43, 45, 50, 100}

        ' CBool accepts "True"/"False" and numeric strings. Any other stored text raises an
        ' InvalidCastException out of this method.
        _Registry_Srv_Option_GRC = CBool(_DataServeur.ReadRegistry(True, CleReg_Srv_Option_GRC, "False"))
        ' The list is rebuilt on each read, so a table whose key was switched off on the server
        ' drops out at the next connection.
        _Liste_Table_Tracabilite_ERP = New List(Of eSchemaTable)
        For i As Integer = 0 To l_Cles.Length - 1
            ' A flag stored as "1" or "True" enables the table. A missing key falls back to "0",
            ' which gives False.
            If CBool(_DataServeur.ReadBaseRegistry(l_Id_Base, l_Cles(i), "0")) Then
                _Liste_Table_Tracabilite_ERP.Add(CType(l_Tables(i), eSchemaTable))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Cubes proposés par le serveur : clé autosync_option_cube suivie du nom du cube.
    ''' </summary>
    Private Sub f_Lire_OptionsCube_Serveur()
        _Liste_Cube_Serveur = New List(Of eTypeCube)
        ' The available cubes are loaded again on each read, so the loop below checks only cubes
        ' the provider currently lists.
        claAppCubeProvider.f_Charger_Cube_Dispo()
        For Each l_Cube As eTypeCube In claAppCubeProvider.Liste_Cube_Dispo
            ' The registry key is the prefix followed by the enum member's name, so renaming an
            ' eTypeCube member changes which key is read.
            If CBool(_DataServeur.ReadRegistry(True, CleReg_AutoSync_Option_Cube & l_Cube.ToString, "False")) Then
                _Liste_Cube_Serveur.Add(l_Cube)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Connexion, serveur disponible et réservation exclusive du serveur (lock), que
    ''' Termine_Synchro_Client_Serveur libère.
    ''' </summary>
    Public Function Debute_Synchro_Client_Serveur() As Boolean
        If Not f_Connexion_Serveur(g_Local.GetText("_#0143", "Connexion au serveur")) Then Return False
        ' A refused server has already been disconnected by f_Verification_Serveur_Disponible, so
        ' only the lock failure below needs its own Terminate.
        If Not f_Verification_Serveur_Disponible() Then Return False
        ' The lock is taken last, after the server is known to be available. A False result from
        ' this method therefore never leaves a lock to release.
        If Not Creation_Lock_Synchronisation() Then
            Terminate()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Synchronisation ponctuelle (pièces jointes d'une note) : sans réservation du serveur.
    ''' </summary>
    Public Function Debute_Synchro_Client_Serveur_Ponctuelle() As Boolean
        If Not f_Connexion_Serveur(g_Local.GetText("_#0143", "Connexion au serveur")) Then Return False
        ' No lock is created here, so this path must not be paired with
        ' Termine_Synchro_Client_Serveur's lock release.
        Return f_Verification_Serveur_Disponible()
    End Function
#End Region

#Region "Messages"
    ''' <summary>
    ''' En mode batch le message va au journal et une question reçoit Non, sinon il est affiché.
    ''' </summary>
    Private Function f_AffMsg(ByVal p_Message As String, ByVal p_Style As MsgBoxStyle, Optional ByVal p_Titre As String = "") As MsgBoxResult
        If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Journal.AjouterInfo(p_Message)
            ' Tests the YesNo bit: YesNo Or Question (4 Or 32 = 36) gives 36 And 4 = 4, so the
            ' answer is No. YesNoCancel (3) gives 3 And 4 = 0, so in batch mode it returns Ok.
            If (p_Style And MsgBoxStyle.YesNo) = MsgBoxStyle.YesNo Then Return MsgBoxResult.No
            Return MsgBoxResult.Ok
        End If
        Return MsgBox(p_Message, p_Style, p_Titre)
    End Function

    Private Sub f_Add_MessageWarning_Session(ByVal p_Message As String)
        ' CrLf is added only between messages, so the warning text never starts or ends with a
        ' line break.
        If _MessageWarning_session.Length > 0 Then _MessageWarning_session &= ControlChars.CrLf
        _MessageWarning_session &= p_Message
    End Sub
#End Region

End Class
