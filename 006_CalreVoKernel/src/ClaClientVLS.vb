' Manages a licensed client's session with a licence server over short-lived TCP connections. Each
' exchange is formatted and interpreted by the protocol object and carried by the TCP client. A
' session opens in two steps. First a query (request 010) resets session state, creates a new GUID
' and marks the server ready. Then a start request (020) needs that ready flag and, once accepted,
' starts a ten-minute keep-alive timer whose ticks send 030 from a background worker, while
' Arreter_Session sends 040. Any failure shows an error form and sets _Arret_Programme, which the
' timer turns into Evt_Arret_Application.
Option Explicit On 

Imports CalreVo.Kernel.ClaLicenceManagerRoot

Public Class claClientVLS

	Private _oLocal As ClaLocalisation
       Private _IL As Integer
       Private _Cle_Licence As String
       Private _oClientTCP As ClaTcpClient
	''' <summary>
	''' _Serveur_Pret is set only by a successful query and is required by f_Demarrer_Session;
	''' _Session_Etablie gates keep-alive work and Arreter_Session; _Arret_Programme is polled on
	''' each timer tick.
	''' </summary>
	Private _Serveur_Pret As Boolean
	Private _Session_Etablie As Boolean
	Private _Arret_Programme As Boolean
	''' <summary>
	''' Consecutive keep-alive ticks whose connection could not be opened; reset to zero by each
	''' successful keep-alive and whenever the timer is restarted.
	''' </summary>
	Private _Nb_KeepAlive_Manques As Integer
	Private _GUID As String
	Private _MachineName As String
	Private _SystemUserName As String
       Private _AppUserName As String
       Private _Nom_Produit As String
	Private _AppVersion As String
	Private _NU As Byte
	Private _Open As Boolean
	Private _Temporaire As Boolean
	Private _DL_Date As Date
	Private _oOptions As claChaineOptions
	''' <summary>
	''' Tokens last sent with request 020, kept so BW_DoWork can restart the session with the same
	''' value when the protocol asks for it.
	''' </summary>
	Private _Jetons As String

	Private _oProtocole_client As claProtocoleClientVLS

	Private _Nom_Serveur As String
	Private _Num_Port As Integer

	Private _Code_Erreur As String = ""
       Private _Message_Erreur As String = ""
       Private _Titre_MsgBox As String = ""

       Private _TimerKeepAlive As Timers.Timer
       ''' <summary>
       ''' Guards disposing, replacing and re-enabling _TimerKeepAlive between the timer thread and
       ''' the caller's thread.
       ''' </summary>
       Private ReadOnly _VerrouTimer As New Object

	Public Event Evt_Arret_Application()
	''' <summary>
	''' Raised by Demarrer_Session_Rapide; the handler fills TokenString by reference, and that
	''' value is sent as the session tokens.
	''' </summary>
	Public Event Evt_Demande_Jeton(ByVal OptionString As String, ByRef TokenString As String)

	Private Const DOMAINE_ERREUR As Integer = 10

	''' <summary>
	''' Keep-alive period in milliseconds: 600000 ms is ten minutes.
	''' </summary>
	Public Const INTERVAL_TIMER_KEEPALIVE As Double = 600000
	''' <summary>
	''' The counter goes from 0 to 5 over the first five failed connections, and the sixth finds it
	''' at 5 and ends the session, about sixty minutes after the last successful keep-alive.
	''' </summary>
	Public Const MAX_KEEPALIVE_MANQUES As Integer = 5
       Public Const TPS_DECONNEXION_SLEEP As Double = 1000

       ''' <summary>
       ''' Builds the licence key from p_IL, p_VL and p_CRCE through ClaLicenceManagerRoot. It
       ''' creates the TCP client and protocol object once; both are reused for every request, and
       ''' the protocol object is given this instance.
       ''' </summary>
       Public Sub New(ByVal p_Local As ClaLocalisation, ByVal p_IL As Byte, ByVal p_VL As Byte, Optional ByVal p_CRCE As String = "0000")

		_oLocal = p_Local

		_IL = p_IL

		_Cle_Licence = ClaLicenceManagerRoot.Construire_Cle_Licence(p_IL, p_VL, p_CRCE)

		_oClientTCP = New ClaTcpClient()
		_oProtocole_client = New claProtocoleClientVLS(_oLocal, Me)

           _GUID = ""
		_MachineName = ""
		_SystemUserName = ""
		_AppUserName = ""
		_AppVersion = ""

		_Serveur_Pret = False
		_Session_Etablie = False
		_Arret_Programme = False

		_Nb_KeepAlive_Manques = 0

		_Jetons = ""

		_Code_Erreur = ""
		_Message_Erreur = ""

           ' Default dialog title; f_Demarrer_Session rebuilds it with Nom_Produit as prefix, so
           ' set Nom_Produit before starting a session.
           _Titre_MsgBox = _oLocal.GetText("_#0192", "Connexion VLS")

       End Sub

       Public ReadOnly Property Cle_Licence() As String
           Get
               Return _Cle_Licence
           End Get
       End Property

       Public Property NU() As Byte
           Get
               Return _NU
           End Get
           Set(ByVal Value As Byte)
               _NU = Value
           End Set
       End Property

       Public Property Open() As Boolean
           Get
               Return _Open
           End Get
           Set(ByVal Value As Boolean)
               _Open = Value
           End Set
       End Property

       Public Property Temporaire() As Boolean
           Get
               Return _Temporaire
           End Get
           Set(ByVal Value As Boolean)
               _Temporaire = Value
           End Set
       End Property
	Public Property DL_Date() As Date
           Get
               DL_Date = _DL_Date
           End Get
           Set(ByVal Value As Date)
               _DL_Date = Value
           End Set
       End Property

       Public Property Options() As claChaineOptions
           Get
               Options = _oOptions
           End Get
           Set(ByVal Value As claChaineOptions)
               _oOptions = Value
           End Set
       End Property

       Public ReadOnly Property GUID() As String
           Get
               Return _GUID
           End Get
       End Property

       Public Property MachineName() As String
           Get
               MachineName = _MachineName
           End Get
           Set(ByVal Value As String)
               _MachineName = Value
           End Set
       End Property

       Public Property SystemUserName() As String
           Get
               SystemUserName = _SystemUserName
           End Get
           Set(ByVal Value As String)
               _SystemUserName = Value
           End Set
       End Property

	Public Property AppUserName() As String
		Get
			AppUserName = _AppUserName
		End Get
		Set(ByVal Value As String)
			_AppUserName = Value
		End Set
	End Property

	Public Property Nom_Produit() As String
		Get
               Nom_Produit = _Nom_Produit
           End Get
           Set(ByVal Value As String)
               _Nom_Produit = Value
           End Set
	End Property

	Public Property AppVersion() As String
		Get
			AppVersion = _AppVersion
		End Get
		Set(ByVal Value As String)
			_AppVersion = Value
		End Set
	End Property

	''' <summary>
	''' Checks reachability only: it connects, sends request 000 and disconnects, leaving session
	''' state and GUID untouched. An unreachable server is reported with a plain MsgBox and leaves
	''' _Arret_Programme unchanged; a failing exchange is reported by f_Envoi_Demande_Client, which
	''' also closes the connection.
	''' </summary>
	Public Function Tester_Connexion(ByVal p_Nom_Serveur As String, ByVal p_Num_Port As Integer) As Boolean

		_Nom_Serveur = p_Nom_Serveur
		_Num_Port = p_Num_Port

		_oClientTCP.Nom_serveur = p_Nom_Serveur
		_oClientTCP.Numero_Port = CStr(p_Num_Port)

		If Not (_oClientTCP.Connexion_Serveur()) Then
			_oClientTCP.Deconnexion_Serveur()

               _Message_Erreur = _oLocal.GetText("_#0193", "Le serveur ne répond pas, veuillez paramétrer un autre serveur ou vérifier le numéro de port.")
               MsgBox(_Message_Erreur, MsgBoxStyle.Information, _Titre_MsgBox)
               Return False

           End If

           If Not (f_Envoi_Demande_Client("000")) Then
			Return False
		End If

		_oClientTCP.Deconnexion_Serveur()

		Return True

	End Function

	Public Function Interroger_Serveur(ByVal p_Nom_Serveur As String, ByVal p_Num_Port As Integer) As Boolean

		Return f_Interroger_Serveur(p_Nom_Serveur, p_Num_Port, True)

	End Function

	Public Function Demarrer_Session(ByVal p_Jetons As String) As Boolean

		Return f_Demarrer_Session(p_Jetons, True)

	End Function

	''' <summary>
	''' Runs query and start over one connection. The query leaves it open (p_Deconnecter False),
	''' the host supplies tokens through Evt_Demande_Jeton, and the start request reuses it
	''' (p_Connecter False).
	''' </summary>
	Public Function Demarrer_Session_Rapide(ByVal p_Nom_Serveur As String, ByVal p_Num_Port As Integer) As Boolean

           Dim l_Token As String = ""

           If Not (f_Interroger_Serveur(p_Nom_Serveur, p_Num_Port, False)) Then
               Return False
           End If

           ' f_Interroger_Serveur cleared _oOptions, so it must have been set again through
           ' Options while the 010 reply was handled, or this line fails on Nothing.
           RaiseEvent Evt_Demande_Jeton(_oOptions.OPT, l_Token)

           Return f_Demarrer_Session(l_Token, False)

	End Function

	''' <summary>
	''' Resets every per-session value before contacting the server, so a failed query leaves the
	''' client not ready, with a new GUID and no options.
	''' </summary>
	Private Function f_Interroger_Serveur(ByVal p_Nom_Serveur As String, ByVal p_Num_Port As Integer, ByVal p_Deconnecter As Boolean) As Boolean

		_Nom_Serveur = p_Nom_Serveur
		_Num_Port = p_Num_Port

		_Serveur_Pret = False
		_Session_Etablie = False
		_Arret_Programme = False

		_oClientTCP.Nom_serveur = p_Nom_Serveur
		_oClientTCP.Numero_Port = CStr(p_Num_Port)

		_GUID = System.Guid.NewGuid.ToString()

		_NU = 0
		_Open = False
		_DL_Date = Nothing
		_Temporaire = False

		_oOptions = Nothing

		_Jetons = ""

		If Not (_oClientTCP.Connexion_Serveur()) Then
			_oClientTCP.Deconnexion_Serveur()

			_Arret_Programme = True
			_Code_Erreur = "E#0701"
               _Message_Erreur = _oLocal.GetText("_#0194", "Volume Licence Server ne répond pas, veuillez paramétrer un autre serveur ou vérifier le numéro de port.")
               frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)

               Return False

           End If

           ' With p_Deconnecter False a successful query leaves the connection open for the start
           ' request; on failure f_Envoi_Demande_Client has already closed it.
           If Not (f_Envoi_Demande_Client("010")) Then
			Return False
           ElseIf p_Deconnecter Then
               _oClientTCP.Deconnexion_Serveur()
           End If

           _Serveur_Pret = True

           Return True

       End Function

       ''' <summary>
       ''' p_Connecter False relies on the connection left open by f_Interroger_Serveur; the dialog
       ''' title is rebuilt here for every later error of the session.
       ''' </summary>
       Private Function f_Demarrer_Session(ByVal p_Jetons As String, ByVal p_Connecter As Boolean) As Boolean

           Dim l_Message_Erreur As String = ""

           _Jetons = p_Jetons

           _Titre_MsgBox = _Nom_Produit & " - " & _oLocal.GetText("_#0192", "Connexion VLS")

           If Not (_Serveur_Pret) Then
               _Arret_Programme = True
               _Code_Erreur = "E#0705"
               _Message_Erreur = "Internal Error, Client VLS not ready"
               frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
               Return False
           End If

           ' On this path _Session_Etablie stays False and no keep-alive starts, so a later
           ' Arreter_Session returns without sending 040.
           If _Open Then
               ' In this case, session has been open with an error
               ' during tests, so we don't need to reopen it
               ' (also _Jetons may not be useful for Volume Licence Server)
               _oClientTCP.Deconnexion_Serveur()
               Return True
           End If

           If p_Connecter AndAlso Not (_oClientTCP.Connexion_Serveur()) Then
               _oClientTCP.Deconnexion_Serveur()

               _Arret_Programme = True
               _Code_Erreur = "E#0706"
               _Message_Erreur = _oLocal.GetText("_#0194", "Volume Licence Server ne répond pas, veuillez paramétrer un autre serveur ou vérifier le numéro de port.")
               frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
               Return False

           End If

           If Not (f_Envoi_Demande_Client("020", p_Jetons)) Then
               Return False
           End If

           ' The connection is closed after each successful exchange; keep-alive and stop requests
           ' each open a new one.
           _oClientTCP.Deconnexion_Serveur()

           _Session_Etablie = True

           ' f_Demarrer_KeepAlive first disposes any existing timer, so a restart from BW_DoWork
           ' replaces the timer instead of adding a second one.
           f_Demarrer_KeepAlive()

           Return True

       End Function

       ''' <summary>
       ''' Does nothing unless a session was established. Clearing _Session_Etablie first means a
       ''' tick that fires before the timer closes starts no worker. After a one-second wait, the
       ''' lock on _oClientTCP makes request 040 wait for any keep-alive worker still using the
       ''' connection. Its result only goes through f_Envoi_Demande_Client's own error handling.
       ''' </summary>
       Public Sub Arreter_Session()

           Dim l_Return As Boolean
           Dim l_Reponse_Serveur As String = ""
           Dim l_Message_Erreur As String = ""

           If Not (_Session_Etablie) Then
               Return
           End If

           _Session_Etablie = False
           _Arret_Programme = True

           f_Arreter_KeepAlive()

           System.Threading.Thread.Sleep(CInt(TPS_DECONNEXION_SLEEP))

           SyncLock _oClientTCP
               If Not (_oClientTCP.Connexion_Serveur()) Then
                   _oClientTCP.Deconnexion_Serveur()
                   Return
               End If

               l_Return = f_Envoi_Demande_Client("040")

               _oClientTCP.Deconnexion_Serveur()
           End SyncLock

       End Sub

       Private Sub f_Demarrer_KeepAlive()

           f_Arreter_KeepAlive()

           _Nb_KeepAlive_Manques = 0

           ' Creation des timers de declenchement de l'analyse de l'etat de la connexion
           _TimerKeepAlive = New Timers.Timer
           AddHandler _TimerKeepAlive.Elapsed, AddressOf OnTimer_KeepAlive
           ' Timers.Timer repeats by default (AutoReset True) and raises Elapsed on a thread-pool
           ' thread, so OnTimer_KeepAlive and BW_DoWork run off the caller's thread.
           _TimerKeepAlive.Interval = INTERVAL_TIMER_KEEPALIVE

           ' Declenchement des timers de declenchement de l'analyse de l'etat de la connexion
           _TimerKeepAlive.Start()

       End Sub

       ''' <summary>
       ''' Runs under _VerrouTimer, so OnTimer_KeepAlive cannot re-enable a timer during teardown.
       ''' Setting the field to Nothing makes that handler's identity check fail for the old timer.
       ''' </summary>
       Private Sub f_Arreter_KeepAlive()

           SyncLock _VerrouTimer
               If Not (_TimerKeepAlive Is Nothing) Then
                   _TimerKeepAlive.AutoReset = False
                   _TimerKeepAlive.Close()
                   _TimerKeepAlive.Dispose()
                   _TimerKeepAlive = Nothing
               End If
           End SyncLock

       End Sub
       ''' <summary>
       ''' Disables the timer while the tick is handled and re-enables it only if it is still the
       ''' current _TimerKeepAlive, so a timer stopped or replaced meanwhile stays off. The worker
       ''' is not awaited, so the _Arret_Programme check below can miss a flag set by this tick's
       ''' worker and see it only on a later tick.
       ''' </summary>
       Private Sub OnTimer_KeepAlive(ByVal source As Object, ByVal e As System.Timers.ElapsedEventArgs)

           Dim l_Timer As Timers.Timer = CType(source, Timers.Timer)

           ' Arreter le timer
           l_Timer.Enabled = False

           If _Session_Etablie Then
               Dim oBGW As New System.ComponentModel.BackgroundWorker()
               ' Traitement a faire quand le timer se declenche
               With oBGW
                   .WorkerReportsProgress = False
                   .WorkerSupportsCancellation = True
                   AddHandler .DoWork, AddressOf BW_DoWork
                   .RunWorkerAsync()
                   .Dispose()
               End With
               oBGW = Nothing
           End If

           ' Activer le timer
           SyncLock _VerrouTimer
               If l_Timer Is _TimerKeepAlive Then l_Timer.Enabled = True
           End SyncLock


           ' The timer is disposed before the host is told to close the application; the event is
           ' raised on the timer's thread.
           If _Arret_Programme Then
               f_Arreter_KeepAlive()
               RaiseEvent Evt_Arret_Application()
           End If

       End Sub
       ''' <summary>
       ''' Holds the lock on _oClientTCP for the whole exchange and restores server name and port
       ''' first, since Tester_Connexion and the query also set them on the same TCP client.
       ''' </summary>
       Private Sub BW_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

           Dim l_Reponse_Serveur As String = ""

           SyncLock _oClientTCP
           ' Si on est ici, c'est que la session est etablie et il faut donc envoyer
           ' une demande de keepalive a Volume Licence Server

           _oClientTCP.Nom_serveur = _Nom_Serveur
           _oClientTCP.Numero_Port = CStr(_Num_Port)

           If Not (_oClientTCP.Connexion_Serveur()) Then
               If _Nb_KeepAlive_Manques >= MAX_KEEPALIVE_MANQUES Then
                   ' Effectuer la verification si on a aussi raté un certains nombres de fois de suite

                   _oClientTCP.Deconnexion_Serveur()

                   _Arret_Programme = True
                   _Session_Etablie = False
                   _Code_Erreur = "E#0704"
                   _Message_Erreur = _oLocal.GetText("_#0195", "Volume Licence Server n'est plus accessible depuis trop longtemps. L'application va se fermer.")
                   frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
                   Return

               Else
                   ' A missed connection is only counted: the session stays up and no error is
                   ' shown until the counter has reached MAX_KEEPALIVE_MANQUES.
                   _Nb_KeepAlive_Manques += 1
                   Return

               End If

           End If

           ' A failed 030 exchange ends the session at once, without a retry count;
           ' f_Envoi_Demande_Client has already shown its own error, and _Code_Erreur keeps the
           ' code that call set.
           If Not (f_Envoi_Demande_Client("030")) Then
               _oClientTCP.Deconnexion_Serveur()

               _Arret_Programme = True
               _Session_Etablie = False
               _Message_Erreur = _oLocal.GetText("_#0012", "%1 a rencontré un problème de communication avec Volume Licence Server. L'application va se fermer.", _Nom_Produit)
               frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
               Return

           End If

           _oClientTCP.Deconnexion_Serveur()

           _Nb_KeepAlive_Manques = 0

           ' The restart runs while this worker still holds the lock on _oClientTCP, which is
           ' re-entrant on the same thread, and Demarrer_Session reconnects and starts a new
           ' keep-alive timer.
           If _oProtocole_client.Redemarrage_Session_Necessaire Then
               Demarrer_Session(_Jetons)
           End If
           End SyncLock

       End Sub

	''' <summary>
	''' Sends one request on the connection the caller opened, in stages: format, send, read,
	''' interpret. Each failing stage closes the connection, sets _Arret_Programme, records code and
	''' message, and shows the error form. On success the connection stays open for the caller to
	''' close.
	''' </summary>
	Private Function f_Envoi_Demande_Client(ByVal p_Code_Demande As String, Optional ByVal p_Arguments As String = "") As Boolean

		Dim l_Message_Erreur As String = ""
		Dim l_Reponse_Serveur As String = ""

		If Not (_oProtocole_client.Format_Demande_Client(p_Code_Demande, p_Arguments)) Then
			_oClientTCP.Deconnexion_Serveur()

			_Arret_Programme = True
			_Code_Erreur = _oProtocole_client.Code_Erreur
			_Message_Erreur = _oProtocole_client.Message_Erreur
			frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
			Return False

		End If

		If Not (_oClientTCP.Envoi_Demande_Client(_oProtocole_client.Demande_Client, l_Message_Erreur)) Then
			_oClientTCP.Deconnexion_Serveur()

			_Arret_Programme = True
			_Code_Erreur = "E#0702"
			_Message_Erreur = l_Message_Erreur
			frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
			Return False

		End If

		If Not (_oClientTCP.Lire_Reponse_Serveur(l_Reponse_Serveur, l_Message_Erreur)) Then
			_oClientTCP.Deconnexion_Serveur()

			_Arret_Programme = True
			_Code_Erreur = "E#0703"
			_Message_Erreur = l_Message_Erreur
			frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)
			Return False

		End If

		' The interpreted reply sets _Arret_Programme either way, so a successful reply clears a
		' True set earlier, for example by Arreter_Session before its 040 request.
		_Arret_Programme = Not (_oProtocole_client.Gestion_Reponse_Serveur(l_Reponse_Serveur))

		If _Arret_Programme Then
			_oClientTCP.Deconnexion_Serveur()

			_Code_Erreur = _oProtocole_client.Code_Erreur
			_Message_Erreur = _oProtocole_client.Message_Erreur
			frmErreurSimple.afficherErreur(_IL, DOMAINE_ERREUR, _Code_Erreur, _Message_Erreur, _Titre_MsgBox)

			Return False

		End If

		Return True

	End Function

   End Class
