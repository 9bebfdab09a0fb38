' Coordinates the client-side synchronisation with the central server: an exclusive server lock, a
' full sync session, full server or client rebuilds, and the start and end of the user, parameter,
' profile and password administration sessions. Each entry point connects to the server, takes the
' lock, runs its steps, then releases the lock and disconnects. Administration flows are split in
' two. A Debute_* call keeps the lock after a successful start, and the matching Termine_* call
' sends the edited tables and releases it. Errors are counted in _Nb_error, and the text shown to
' the user is built up in _CompteRendu_session and the status message fields.
Imports CalreVo.Kernel

Partial Public Class claAppSynchro

#Region " _DataServeur "
    ''' <summary>
    ''' Its GlobalInfo.ModeBatch flag decides whether the separator line is added to the session
    ''' report.
    ''' </summary>
    Private _oBag As StorageArea.claBag
    ''' <summary>
    ''' Data-layer gateway for every server call in this class: lock creation, server clock, lock
    ''' owner details and the ERP base list.
    ''' </summary>
    Private _DataServeur As DataLayer.claDataServeur
    ''' <summary>
    ''' Each Debute_* administration entry point sets this to the localised word for "local" before
    ''' connecting.
    ''' </summary>
    Private _NomBaseLocale As String
    ''' <summary>
    ''' When set, " VIA " plus the machine name is added to every status message written by the sync
    ''' session.
    ''' </summary>
    Private _Flag_BaseCliente_ERP As Boolean
    ''' <summary>
    ''' Set by the rebuild questions about the French communes table, and reset to False at the
    ''' start of each sync session.
    ''' </summary>
    Private _Flag_Ignorer_commune_fr As Boolean
    '
    Private _Flag_NouvelleNewsDetectee As Boolean
    ''' <summary>
    ''' Reset to 0 at the start of each sync session.
    ''' </summary>
    Private _Histo_Num_Modif As Integer
    ''' <summary>
    ''' These four detection flags are all cleared at the start of each sync session, before any
    ''' step runs.
    ''' </summary>
    Private _DocHeader_CreaClientDetectee As Boolean
    Private _DocHeader_CreaServeurDetectee As Boolean
    Private _DocHeader_AnnuClientDetectee As Boolean
    Private _DocHeader_AnnuServeurDetectee As Boolean
    '
    Private _Nb_enr_out As Integer
    ''' <summary>
    ''' The record counters and the error count are reset only in
    ''' Effectue_Session_Synchro_Client_Serveur. Rebuild and administration flows read _Nb_error
    ''' without resetting it first.
    ''' </summary>
    Private _Nb_enr_in As Integer
    ''' <summary>
    ''' Any failed step adds one. Callers then test for zero to pick the success or failure message,
    ''' or the return value.
    ''' </summary>
    Private _Nb_error As Integer
    '
    Private _Type_session As String
    ''' <summary>
    ''' Holds the outcome text, e.g. "SYNC OK" or "SYNC ERROR ON SENDING TO SERVER". It is set
    ''' before each Termine_Session call, so that call sees the final outcome.
    ''' </summary>
    Private _MessageStatut_session As String
    Private _MessageErreur_Session As String
    Private _MessageWarning_session As String
    ''' <summary>
    ''' Report text shown by f_AffMsg when connection or availability checks fail. A lock failure
    ''' overwrites it rather than appending to it.
    ''' </summary>
    Private _CompteRendu_session As String
    '
    Private _Trait_separation_msg As String
#End Region

#Region " Partie Lock "
    '#################################################################################
    'This function return false if serveur can't be lock
    '#################################################################################
    Public Function Creation_Lock_Synchronisation() As Boolean
        ' Server clock value, so the lock age is compared on the server's time rather than the
        ' local machine's.
        Dim Now_date As Date
        Dim Message As String
        ' Age in hours after which an existing lock counts as stale and is removed automatically.
        Dim Delai As Short = 1 'heure
        '
        'Creation systématique physique du lock
        Dim l_Resultat As Short = _DataServeur.Creation_Lock_Synchronisation(CShort(g_DataLayer.Id_Base))
        Select Case l_Resultat
            ' Already locked: if the lock is older than Delai, it is deleted and requested once
            ' more. Example: locked at 10:00 and the server clock reads 11:05, so 10:00 + 1h <
            ' 11:05 and the lock is taken over. At 10:30 the lock is kept, and the result stays 0.
            Case 0
                Now_date = _DataServeur.GetDate
                If _DataServeur.Lock_date.AddHours(Delai) < Now_date Then
                    Suppression_Lock_Synchronisation()
                    l_Resultat = _DataServeur.Creation_Lock_Synchronisation(CShort(g_DataLayer.Id_Base))
                End If
        End Select
        ' The second Select reads the possibly retried result, so a stale lock that was replaced
        ' successfully falls through to Case 1.
        Select Case l_Resultat
            ' Technical failure. The report is replaced by a short message, and the separator is
            ' added only outside batch mode.
            Case -1
                _Nb_error += 1
                _CompteRendu_session = g_Local.GetText("_#0199", "Problème rencontré lors de la réservation du serveur") & vbNewLine
                If _oBag.GlobalInfo.ModeBatch = False Then _CompteRendu_session &= _Trait_separation_msg
                Return False
            ' Held by another user. The dialog shows when the lock was taken, on which machine and
            ' by whom, using the Lock_* properties read from the data layer.
            Case 0
                _Nb_error += 1
                Dim l_Coord As String = g_Local.GetText("_#0200", "Serveur déjà reservé")
                Message = g_Local.GetText("_#0451", "Afin de procéder à une synchronisation, %1 doit se connecter de manière exclusive au serveur.", "ReflexClient") & vbNewLine & vbNewLine
                Message &= g_Local.GetText("_#0201", "Le serveur est déjà réservé de manière exclusive par un autre utilisateur.") & vbNewLine
                Message &= g_Local.GetText("_#0202", "Merci de réessayer dans quelques instants ...") & vbNewLine & vbNewLine
                Message = String.Concat(Message, g_Local.GetText("_#0452", "Cependant, si cette réservation vous semble être d'une durée anormale,"), vbNewLine, g_Local.GetText("_#0453", "veuillez contacter votre administrateur."), vbNewLine & vbNewLine)
                Message = String.Concat(Message, g_Local.GetText("_#0203", "Information sur cette réservation : "), vbNewLine & " -> ", g_Local.GetText("_#0204", "Heure de début : "), vbTab, CStr(_DataServeur.Lock_date), vbNewLine & " -> ", g_Local.GetText("_#0205", "Nom de la machine : "), vbTab, _DataServeur.Lock_NomMachine, vbNewLine & " -> ", g_Local.GetText("_#0206", "Nom du propriétaire : "), vbTab, _DataServeur.Lock_NomProprietaire, vbNewLine)
                f_AffMsg(Message, MsgBoxStyle.Information, l_Coord)
                _CompteRendu_session = l_Coord & vbNewLine
                If _oBag.GlobalInfo.ModeBatch = False Then _CompteRendu_session &= _Trait_separation_msg
                Return False
            Case 1
                'OK
        End Select

        Return True
    End Function
#End Region

    ''' <summary>
    ''' The dataset is cleared first, so after the call it holds only the rows the data layer
    ''' returns.
    ''' </summary>
    Public Sub Fill_Liste_Base_ERP_sync_a_distance(ByVal p_ds_ListeBaseERP As StorageArea.dsBase0)
        p_ds_ListeBaseERP.Clear()
        _DataServeur.Fill_Liste_Base_ERP_sync_a_distance(p_ds_ListeBaseERP)
    End Sub

    ''' <summary>
    ''' Full client/server sync. It returns False at the first failing step and counts that step in
    ''' _Nb_error. It does not take the lock itself, so a lock should already be held when it is
    ''' called.
    ''' </summary>
    Public Function Effectue_Session_Synchro_Client_Serveur() As Boolean


        ' All counters, flags and messages are reset, so no state from an earlier session or
        ' administration flow leaks into this session's report.
        _Nb_enr_out = 0
        _Nb_enr_in = 0
        _Nb_error = 0
        '
        _Flag_NouvelleNewsDetectee = False
        _DocHeader_CreaClientDetectee = False
        _DocHeader_CreaServeurDetectee = False
        _DocHeader_AnnuClientDetectee = False
        _DocHeader_AnnuServeurDetectee = False
        '
        _Histo_Num_Modif = 0

        _MessageStatut_session = ""
        _MessageErreur_Session = ""
        _MessageWarning_session = ""
        _CompteRendu_session = ""

        _Flag_Ignorer_commune_fr = False

        ' Session type code for a normal sync. The administration flows pass their own codes, such
        ' as "ADUS", "ADPA", "ADPR" and "PASS", to Debute_Administration_Start.
        _Type_session = "SYNC"

        ' ----------------------------------------------
        '' Controle que la base locale et distante sont
        '' dans la meme version
        ' ----------------------------------------------
        If Verification_Compatibilité_Versions_Bases() = False Then
            ' The three checks before Creation_Session fail without calling Termine_Session,
            ' because no session exists yet.
            _Nb_error += 1
            Return False
        End If

        If Controle_Identification_Base() = False Then
            'récupération du _CompteRendu_session
            _Nb_error += 1
            Return False
        End If

        If Epuration_Automatique_Tables_Reference_et_Traitement() = False Then
            _Nb_error += 1
            Return False
        End If

        ' The percentage arguments (5 here, 48 later) place each step on the progress window.
        ActualiseFenetreProgression(5, g_Local.GetText("_#0104", "Création de la session"))

        ' The status is set before Creation_Session, so the session starts with the in-progress
        ' text.
        _MessageStatut_session = "SYNC IN PROGRESS"
        If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName
        If Creation_Session() = False Then
            _Nb_error += 1
            f_AffMsg(g_Local.GetText("_#0105", "Erreur rencontree en creation de session."), MsgBoxStyle.Exclamation)
            Return False
        End If

        ' Parameters come down from the server first. The pending treatments and the data
        ' exchanges run after them, on the refreshed parameters.
        If Envoi_de_Toutes_les_tables_Parametres_vers_Client(1) = False Then
            f_AffMsg(g_Local.GetText("_#0106", "Une erreur a été rencontrée lors de la récuperation des tables de paramétrage."), MsgBoxStyle.Critical)
            _MessageStatut_session = "SYNC ERROR ON RECIEVING PARAMETERS"
            If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName
            _Nb_error += 1
            Termine_Session()
            Return False
        End If
        '
        ActualiseFenetreProgression(48, g_Local.GetText("_#0222", "Synchronisation du registre serveur"))
        ' Its return value is not tested, so the session continues whatever the registry step
        ' reports.
        Envoi_du_registre_vers_Client()
        '
        If Traitement_Executer_Sur_Client_Entre_2_Sessions() = False Then
            f_AffMsg(g_Local.GetText("_#0178", "Une erreur a été rencontrée lors l'éxécution des traitements en attente."), MsgBoxStyle.Critical)
            _MessageStatut_session = "SYNC ERROR ON THE DATABASE UPDATE PROCESS"
            If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName
            _Nb_error += 1
            Termine_Session()
            Return False
        End If

        ' Client data is sent up before server data is sent down. Each failure from here on sets a
        ' specific status and closes the session with Termine_Session before returning False.
        If Envoi_Toutes_les_tables_Donnees_vers_Serveur() = False Then
            f_AffMsg(g_Local.GetText("_#0179", "Une erreur a été rencontrée lors de l'envoi des données vers le serveur"), MsgBoxStyle.Critical)
            _MessageStatut_session = "SYNC ERROR ON SENDING TO SERVER"
            If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName
            _Nb_error += 1
            Termine_Session()
            Return False
        End If

        If Envoi_Toutes_les_tables_Donnees_vers_Client() = False Then
            f_AffMsg(g_Local.GetText("_#0180", "Une erreur a été rencontrée lors de l'envoi des données vers le client"), MsgBoxStyle.Exclamation)
            _MessageStatut_session = "SYNC ERROR ON SENDING TO CLIENT"
            If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName
            _Nb_error += 1
            If Termine_Session() = False Then f_AffMsg("Internal error : Terminating session", MsgBoxStyle.Exclamation, "Error")
            Return False
        End If

        ' Success status is written just before the final Termine_Session. If that call fails, the
        ' method still returns False.
        _MessageStatut_session = "SYNC OK"
        If _Flag_BaseCliente_ERP Then _MessageStatut_session &= " VIA " & System.Environment.MachineName

        If Termine_Session() = False Then
            f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation, "Error")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Releases the lock before disconnecting. The flag only chooses whether the disconnect shows
    ''' the end-of-sync text or an empty one.
    ''' </summary>
    Public Sub Termine_Synchro_Client_Serveur(ByVal p_avec_message As Boolean)
        Suppression_Lock_Synchronisation()

        If p_avec_message = True Then
            f_Deconnexion_Serveur(g_Local.GetText("_#0181", "Fin de la synchronisation"))
        Else
            f_Deconnexion_Serveur("")
        End If
    End Sub

    ''' <summary>
    ''' Disconnects only. Unlike Termine_Synchro_Client_Serveur, it does not remove the lock.
    ''' </summary>
    Public Sub Termine_Synchro_Client_Serveur_Ponctuelle()
        f_Deconnexion_Serveur(g_Local.GetText("_#0181", "Fin de la synchronisation"))
    End Sub

    ''' <summary>
    ''' Destructive server rebuild. It needs two Yes answers before connecting, and any other answer
    ''' exits with nothing changed.
    ''' </summary>
    Public Sub Reconstruction_Complete_du_Serveur()
        If f_AffMsg(g_Local.GetText("_#0182", "ATTENTION ! Etes-vous certain de vouloir lancer une reconstruction complète du SERVEUR ?!"), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        If f_AffMsg(g_Local.GetText("_#0183", "Etes vous VRAIMENT certain de vouloir détruire et reconstruire le serveur !?"), MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        ' On a failed connection, the report built during the attempt is shown and the method
        ' exits before any lock is requested.
        If f_Connexion_Serveur("") = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Exit Sub
        End If

        ' Answering Yes leaves the French communes table out of this rebuild.
        If f_AffMsg(g_Local.GetText("_#0184", "La table des communes françaises est longue a traiter. Voulez-vous l'ignorer dans cette reconstruction ?"), MsgBoxStyle.YesNo, g_Local.GetText("_#0185", "Question")) = MsgBoxResult.Yes Then
            _Flag_Ignorer_commune_fr = True
        Else
            _Flag_Ignorer_commune_fr = False
        End If

        ' The rebuild runs only while the lock is held, and the lock is released right after. If
        ' the lock is refused, the rebuild is skipped, but _Nb_error was already raised, so the
        ' failure message below is shown.
        If Creation_Lock_Synchronisation() Then
            Reconstruction_Complete_du_Serveur_start()
            Suppression_Lock_Synchronisation()
        End If

        ' The disconnect runs whether or not the lock was obtained. The final message is then
        ' chosen from the error count.
        f_Deconnexion_Serveur(g_Local.GetText("_#0186", "Fin de la reconstruction du serveur"))
        If _Nb_error = 0 Then
            f_AffMsg(g_Local.GetText("_#0187", "La reconstruction du serveur s'est terminée avec succès."), MsgBoxStyle.Information)
        Else
            f_AffMsg(g_Local.GetText("_#0188", "La reconstruction du serveur s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Client rebuild. The communes question is asked only when p_PoserQuestionCommunes is True,
    ''' and otherwise the table is always included.
    ''' </summary>
    Public Function Reconstruction_Complete_du_Client(ByVal p_PoserQuestionCommunes As Boolean) As Boolean

        If f_Connexion_Serveur("") = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        ' Unlike the server rebuild, this also checks that the server is available before asking
        ' anything.
        If f_Verification_Serveur_Disponible() = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        If p_PoserQuestionCommunes Then
            If f_AffMsg(g_Local.GetText("_#0184", "La table des communes françaises est longue a traiter. Voulez-vous l'ignorer dans cette reconstruction ?"), MsgBoxStyle.YesNo, g_Local.GetText("_#0185", "Question")) = MsgBoxResult.Yes Then
                _Flag_Ignorer_commune_fr = True
            Else
                _Flag_Ignorer_commune_fr = False
            End If
        Else
            _Flag_Ignorer_commune_fr = False
        End If

        ' Same lock/run/unlock pattern as the server rebuild. A refused lock leaves _Nb_error
        ' above zero, so the function returns False.
        If Creation_Lock_Synchronisation() Then
            Reconstruction_Complete_du_Client_start()
            Suppression_Lock_Synchronisation()
        End If

        f_Deconnexion_Serveur(g_Local.GetText("_#0142", "Fin de l'initialisation du poste client."))

        ' The result is just whether the error count is still zero after the rebuild and
        ' disconnect.
        Return _Nb_error = 0
    End Function

#Region " MISES A JOUR DES TABLES PD SUR LE CLIENT A DISTANCE "

#Region " Administration Users "
    ''' <summary>
    ''' Opens a user administration session. On success the connection and lock stay held until
    ''' Termine_Administration_Users is called.
    ''' </summary>
    Public Function Debute_Administration_Users() As Boolean
        _NomBaseLocale = g_Local.GetText("_#0350", "locale")

        ' The text passed to f_Connexion_Serveur describes the step being started.
        If f_Connexion_Serveur(g_Local.GetText("_#0145", "Initialisation de l'administration des utilisateurs.")) = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        If f_Verification_Serveur_Disponible() = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        ' The lock is released here only when the start fails. After a successful start the lock
        ' is kept for the editing phase.
        If Creation_Lock_Synchronisation() Then
            If Debute_Administration_Start("ADUS") = False Then
                Suppression_Lock_Synchronisation()
            End If
        End If

        ' The window is first moved to 100 with a closing message, then sent -1 with empty text.
        ActualiseFenetreProgression(100, g_Local.GetText("_#0146", "Fin de l'initialisation de l'administration des utilisateurs."))
        ActualiseFenetreProgression(-1, "")
        ' A start failure or a refused lock both leave _Nb_error above zero, and either one gives
        ' the error message and False.
        If _Nb_error = 0 Then
            Return True
        Else
            f_AffMsg(g_Local.GetText("_#0147", "L'initialisation de l'administration des utilisateurs s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Second half of the user administration flow. It saves the users, then releases the lock
    ''' taken by Debute_Administration_Users.
    ''' </summary>
    Public Sub Termine_Administration_Users()

        ActualiseFenetreProgression(3, g_Local.GetText("_#0148", "Sauvegarde des utilisateurs sur le serveur"))
        Termine_Administration_Users_start()
        ' The lock is removed even when the save step fails, so a failed save does not leave the
        ' server reserved.
        Suppression_Lock_Synchronisation()

        f_Deconnexion_Serveur(g_Local.GetText("_#0149", "Fin de la sauvegarde utilisateurs sur le serveur."))
        ' Only failure is reported to the user. Success ends silently after the disconnect
        ' message.
        If _Nb_error <> 0 Then
            f_AffMsg(g_Local.GetText("_#0150", "La sauvegarde des utilisateurs sur le serveur s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
        End If
    End Sub
#End Region

#Region " Administration Parametres "
    ''' <summary>
    ''' Same open pattern as the user administration, with session code "ADPA".
    ''' </summary>
    Public Function Debute_Administration_Parametres() As Boolean
        _NomBaseLocale = g_Local.GetText("_#0350", "locale")

        If f_Connexion_Serveur(g_Local.GetText("_#0151", "Initialisation de l'administration des paramètres.")) = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        If f_Verification_Serveur_Disponible() = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        ' The lock stays held after a successful start until Termine_Administration_Parametres
        ' releases it.
        If Creation_Lock_Synchronisation() Then
            If Debute_Administration_Start("ADPA") = False Then
                Suppression_Lock_Synchronisation()
            End If
        End If

        ActualiseFenetreProgression(100, g_Local.GetText("_#0152", "Fin de l'initialisation de l'administration des paramètres."))
        ActualiseFenetreProgression(-1, "")
        If _Nb_error = 0 Then
            Return True
        Else
            f_AffMsg(g_Local.GetText("_#0153", "L'initialisation de l'administration des paramètres s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' p_Flag_Modif is passed straight to the save step. The lock is then always released and the
    ''' connection closed.
    ''' </summary>
    Public Sub Termine_Administration_Parametres(ByVal p_Flag_Modif As Boolean)
        ActualiseFenetreProgression(3, g_Local.GetText("_#0154", "Sauvegarde des paramètres sur le serveur"))
        Termine_Administration_Parametres_start(p_Flag_Modif)
        Suppression_Lock_Synchronisation()

        f_Deconnexion_Serveur(g_Local.GetText("_#0155", "Fin de la sauvegarde paramètres sur le serveur !"))
        If _Nb_error <> 0 Then
            f_AffMsg(g_Local.GetText("_#0156", "La sauvegarde des parametres sur le serveur s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
        End If

    End Sub
#End Region

#Region " Administration Profils "
    ''' <summary>
    ''' Same open pattern, with session code "ADPR". Pair it with Termine_Administration_Profils.
    ''' </summary>
    Public Function Debute_Administration_Profils() As Boolean
        _NomBaseLocale = g_Local.GetText("_#0350", "locale")

        If f_Connexion_Serveur(g_Local.GetText("_#0311", "Initialisation de l'administration des profils.")) = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        If f_Verification_Serveur_Disponible() = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        ' The lock is released early only when the profile start fails.
        If Creation_Lock_Synchronisation() Then
            If Debute_Administration_Start("ADPR") = False Then
                Suppression_Lock_Synchronisation()
            End If
        End If

        ActualiseFenetreProgression(100, g_Local.GetText("_#0312", "Fin de l'initialisation de l'administration des profils."))
        ActualiseFenetreProgression(-1, "")
        If _Nb_error = 0 Then
            Return True
        Else
            f_AffMsg(g_Local.GetText("_#0313", "L'initialisation de l'administration des profils s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Progress restarts at 3 for the save phase. Lock release and disconnect follow whatever the
    ''' save returns.
    ''' </summary>
    Public Sub Termine_Administration_Profils()
        ActualiseFenetreProgression(3, g_Local.GetText("_#0314", "Sauvegarde des profils sur le serveur"))
        Termine_Administration_Profils_start()
        Suppression_Lock_Synchronisation()

        f_Deconnexion_Serveur(g_Local.GetText("_#0315", "Fin de la sauvegarde profils sur le serveur."))
        If _Nb_error <> 0 Then
            f_AffMsg(g_Local.GetText("_#0316", "La sauvegarde des profils sur le serveur s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Sends the three profile tables to the server in array order and stops at the first failure.
    ''' Tables after the failing one are not sent.
    ''' </summary>
    Private Function Termine_Administration_Profils_start() As Boolean

        Dim Nom_table As String()
        Dim I As Integer

        ' ReDim with upper bound 2 gives three slots, indices 0 to 2, filled just below.
        ReDim Nom_table(2)
        Nom_table(0) = "crmp_profil"
        Nom_table(1) = "crmp_profil_champ"
        Nom_table(2) = "crmp_profil_regis"

        '-------------------------------------------------
        'Envoi des tables parametres modifiees chez client
        '-------------------------------------------------
        For I = 0 To Nom_table.GetUpperBound(0)
            ' On failure the error status is recorded and the session is closed before returning,
            ' so Termine_Session runs exactly once on either path.
            If Envoi_Une_table_Parametre_vers_Serveur(Nom_table(I)) = False Then
                f_AffMsg(g_Local.GetText("_#0317", "Une erreur a été rencontrée lors de la sauvegarde des profils sur le serveur."), MsgBoxStyle.Critical)
                _MessageStatut_session = "ADMIN PROFILES ERROR ON SENDING PROFILES TO SERVER"
                _Nb_error += 1
                Termine_Session()
                Return False
            End If
        Next
        ' The success status is set only after all three tables were sent.
        _MessageStatut_session = "ADMIN PROFILES OK"

        ' A failure to close the session turns an otherwise successful save into False.
        If Termine_Session() = False Then
            f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function
#End Region

#Region " Modification du mot de passe "
    ''' <summary>
    ''' Password change reuses the administration open pattern with session code "PASS". The lock
    ''' stays held until Termine_Changement_Password.
    ''' </summary>
    Public Function Debute_Changement_Password() As Boolean
        _NomBaseLocale = g_Local.GetText("_#0350", "locale")

        If f_Connexion_Serveur(g_Local.GetText("_#0373", "Initialisation du changement de mot de passe.")) = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        If f_Verification_Serveur_Disponible() = False Then
            f_AffMsg(_CompteRendu_session, MsgBoxStyle.Critical)
            Return False
        End If

        ' The lock is released here only if the start fails.
        If Creation_Lock_Synchronisation() Then
            If Debute_Administration_Start("PASS") = False Then
                Suppression_Lock_Synchronisation()
            End If
        End If

        ActualiseFenetreProgression(100, g_Local.GetText("_#0374", "Fin de l'initialisation du changement de mot de passe."))
        ActualiseFenetreProgression(-1, "")
        If _Nb_error = 0 Then
            Return True
        Else
            f_AffMsg(g_Local.GetText("_#0375", "L'initialisation du changement de mot de passe s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
            Return False
        End If
    End Function

    ''' <summary>
    ''' Saves the password, then always releases the lock and disconnects, and reports only an error
    ''' outcome.
    ''' </summary>
    Public Sub Termine_Changement_Password()
        ActualiseFenetreProgression(3, g_Local.GetText("_#0376", "Sauvegarde du mot de passe sur le serveur"))
        Termine_Changement_Password_start()
        ' The lock is released after the save whatever its result.
        Suppression_Lock_Synchronisation()

        f_Deconnexion_Serveur(g_Local.GetText("_#0377", "Fin de la sauvegarde du mot de passe sur le serveur."))
        If _Nb_error <> 0 Then
            f_AffMsg(g_Local.GetText("_#0247", "La sauvegarde du mot de passe sur le serveur s'est terminée en erreur !"), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Sends only the crmp_user table to the server. Its status values follow the same OK / ERROR
    ''' pattern as the profile save.
    ''' </summary>
    Private Function Termine_Changement_Password_start() As Boolean

        '-------------------------------------------------
        'Envoi des tables parametres modifiees chez client
        '-------------------------------------------------
        If Envoi_Une_table_Parametre_vers_Serveur("crmp_user") = False Then
            f_AffMsg(g_Local.GetText("_#0255", "Une erreur a été rencontrée lors de la sauvegarde du mot de passe sur le serveur."), MsgBoxStyle.Critical)
            _MessageStatut_session = "CHANGE PASSWORD ERROR ON SENDING USERS TO SERVER"
            _Nb_error += 1
            Termine_Session()
            Return False
        End If
        ' The OK status is set only once the user table has reached the server.
        _MessageStatut_session = "CHANGE PASSWORD OK"

        ' Closing the session is the last step. If it fails, the method returns False even though
        ' the table was sent.
        If Termine_Session() = False Then
            f_AffMsg("Internal error : Updating session", MsgBoxStyle.Exclamation)
            Return False
        End If

        Return True
    End Function
#End Region

#End Region

End Class
