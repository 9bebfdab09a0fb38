' Runs the main form's synchronisation between the local base, the server, any ERP bases and the
' documents, either interactively with a progress window and message boxes or in batch with output
' to the batch journal; it also hosts the attachment purge and the edit, create/modify/delete and
' favourites commands for the current screen. One sEtatSynchro value is passed ByRef through every
' phase, and each phase adds to its report text, advances its phase number and sets its flags.
' Each phase builds its own claAppSynchro in the _AppSynchro field, and the progress handlers read
' that field while the phase runs. Phases run in this order: the ERP list and ERP bases, then the
' local-to-server session, then an ERP return pass only if records went out, then documents when
' needed.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Resources
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports VSOffice7

Imports ReflexClient.DataAccessLayer
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports ReflexClient.SharedComponent

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '----------------------------------------------------------------------------------------------
    '--- DECLARATIONS.METHODES......................................................EVO 4468
    '----------------------------------------------------------------------------------------------

#Region "Synchronisation"

    ''' <summary>
    ''' Interactive run. At startup the server is tested first, and if it is unreachable the
    ''' function returns False without syncing or showing a report. At closing, the form state is
    ''' not saved and data is not reloaded. p_SansPJ_Force skips the document phase. It returns True
    ''' only when no phase set Flag_Erreur.
    ''' </summary>
    Private Function Synchro_Lancement_Interactif( _
            ByVal p_Debut_Application As Boolean, _
            ByVal p_Fin_Application As Boolean, _
            ByVal p_SansPJ_Force As Boolean) As Boolean
        ' The structure is passed ByRef to every phase, so all phases write into this one copy.
        Dim l_Etat As sEtatSynchro
        ' Filled once by Synchro_Charger_Bases_ERP_Serveur and reused by both ERP passes, so the
        ' return pass syncs the same bases as the first pass.
        Dim l_ds_ListeBaseERP As New dsBase0
        Dim l_msg_Titre As String
        Dim l_msg_Contact As String
        '---
        l_Etat = Nothing
        ' Assigning Nothing resets the structure to its defaults. CompteRendu is then set to an
        ' empty string so the later CompteRendu.Length check never reads a Nothing string, and
        ' phase numbering starts at 1.
        l_Etat.CompteRendu = ""
        l_Etat.Num_Phase_Progression = 1
        l_Etat.Flag_Erreur = False
        l_Etat.Flag_Recharger = False
        l_Etat.Flag_Synchro_Retour_ERP = False
        l_Etat.Flag_Nouvelle_News = False
        l_Etat.Flag_DocHeader_CreaClientDetectee = False
        l_Etat.Flag_DocHeader_CreaServeurDetectee = False
        l_Etat.Flag_DocHeader_AnnuClientDetectee = False
        l_Etat.Flag_DocHeader_AnnuServeurDetectee = False
        '----------------------------------------------------------------------------------------------
        '--- Fermer toutes les fenêtres de détail
        '----------------------------------------------------------------------------------------------
        Application_Fermer_Fenetres_Detail(Nothing)
        _AppMemo_ListeNotes = Nothing
        '----------------------------------------------------------------------------------------------
        '--- Verrouiller tous, et protéger l'utilisateur synchro en compte rendu
        '----------------------------------------------------------------------------------------------
        If p_Debut_Application = False Then
            ' At startup the form is left enabled. In every other run it stays disabled until the
            ' progress window closes, and both exits (server unreachable, normal end) re-enable
            ' it.
            Me.Enabled = False
        End If
        '-----------------------------------------------------------------------------
        If p_Debut_Application = False AndAlso p_Fin_Application = False Then
            ' Form state is saved only for a run that is neither at startup nor at closing.
            Formulaire_Sauver_Etat()
        End If
        '-----------------------------------------------------------------------------
        g_AppLayer.UserBaseSettings.Save() '--Sauvegarde l'état du besoin de synchro
        '-----------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------
        '--- Gestion du formulaire de progression de la synchronisation
        '----------------------------------------------------------------------------------------------
        _frmSynchro = New frmSynchro
        ' The progress window must exist before any claAppSynchro raises
        ' RafraichirFenetreProgression, because Synchro_Rafraichir_Fenetre_Progression writes into
        ' _frmSynchro.
        With _frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            If p_Debut_Application = True Then
                With _frmSynchro
                    ' At startup the window first shows a server-search status while the
                    ' connection is tested.
                    .EtatProgression = g_Local.GetText("_#0609", "Recherche du serveur pour synchronisation automatique")
                    .Formulaire_Configurer()
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                End With
                ' Lets the progress window paint before the blocking connection test.
                Application.DoEvents()
                ' If the server is unreachable, the progress window is released, the user display
                ' is initialised and the form is re-enabled and shown. The early return skips
                ' every sync phase and the report.
                If Synchro_Tester_Connexion_Serveur() = False Then
                    _frmSynchro.Close()
                    _frmSynchro.Dispose()
                    Formulaire_Init_User()
                    Me.Enabled = True
                    Me.Show()
                    Me.BringToFront()
                    Application.DoEvents()
                    Return False
                End If
            Else
                With _frmSynchro
                    .Formulaire_Configurer()
                    .StartPosition = FormStartPosition.CenterScreen
                    .Show()
                End With
            End If
        End With
        '-----------------------------------------------------------------------------
        '--- [synchro-ERP]
        '-----------------------------------------------------------------------------
        If g_AppLayer.UserBaseSettings.Pref_Synchronisation_ERP = True Then
            ' The ERP bases are synced only if their list was loaded from the server. A failed
            ' load has already set Flag_Erreur and added to the report.
            Call Synchro_Charger_Bases_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
            If l_Etat.Flag_Erreur = False Then
                Call Synchro_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
            End If
            Me.Refresh()
            ' The ERP passes connect through g_AppLayer.Connexion_Base_ERP, so the local base
            ' connection is re-established afterwards. A failure is shown, but the run continues
            ' and the user settings are reloaded.
            If g_AppLayer.ReConnexion_Base_Locale() = False Then
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0202", "Connexion"))
            End If
            ' Set even when the ERP phase failed, so the screen is reloaded after any ERP attempt.
            l_Etat.Flag_Recharger = True '--Forcer le rafraichissement a l'écran
            g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)
        End If
        '-----------------------------------------------------------------------------
        Call Synchro_Locale_Serveur(l_Etat)
        Me.Refresh()
        ' The return pass to ERP runs only when the local-server session sent records out
        ' (Nb_enr_out > 0 sets Flag_Synchro_Retour_ERP). It reuses the ERP list loaded in the
        ' first pass, then reconnects the local base and reloads the settings again.
        If g_AppLayer.UserBaseSettings.Pref_Synchronisation_ERP = True Then
            If l_Etat.Flag_Synchro_Retour_ERP = True Then
                Call Synchro_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
                Me.Refresh()
                If g_AppLayer.ReConnexion_Base_Locale() = False Then
                    MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0202", "Connexion"))
                End If
                g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)
            End If
        End If
        '-----------------------------------------------------------------------------
        If p_SansPJ_Force = False Then
            ' The GoTo chain works as an OR. The document phase runs if either extended-document
            ' preference is set or the local-server session detected any of the four
            ' document-header changes. For example, if only AnnuServeur is detected, the run falls
            ' through the first five tests and jumps from the sixth. When p_SansPJ_Force is True
            ' the whole block, label included, is skipped and control goes straight to xSuite_Doc.
            If g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Perm Then GoTo xSynchro_Doc
            If g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Next Then GoTo xSynchro_Doc
            If l_Etat.Flag_DocHeader_CreaClientDetectee Then GoTo xSynchro_Doc
            If l_Etat.Flag_DocHeader_CreaServeurDetectee Then GoTo xSynchro_Doc
            If l_Etat.Flag_DocHeader_AnnuClientDetectee Then GoTo xSynchro_Doc
            If l_Etat.Flag_DocHeader_AnnuServeurDetectee Then GoTo xSynchro_Doc
            GoTo xSuite_Doc
xSynchro_Doc:
            ' The document level comes from the user preferences in interactive mode.
            Call Synchro_Bases_Documents(l_Etat, g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level)
        End If
        '-----------------------------------------------------------------------------
        '--- Mise à jour terminée
xSuite_Doc:
        ' Reached both after the document phase and when it is skipped, so the progress window is
        ' always released here.
        With _frmSynchro '--- Décharger la fenetre de progression
            .Close()
            .Dispose()
        End With
        Me.Enabled = True
        '-----------------------------------------------------------------------------
        '--- Recharger données depuis base locale
        '-----------------------------------------------------------------------------
        If p_Debut_Application Or (l_Etat.Flag_Recharger = True AndAlso p_Fin_Application = False) Then
            ' Data is always reloaded at startup. Otherwise it is reloaded only when a phase set
            ' Flag_Recharger and the application is not closing. Every session that opens sets
            ' that flag.
            Call Application_Recharger_apres_synchro()
        End If
        Me.Refresh()
        '-----------------------------------------------------------------------------
        '---Compte rendu de la synchronisation
        '-----------------------------------------------------------------------------
        If l_Etat.CompteRendu.Length > 0 Then
            ' The report is shown only when some phase added text. Flag_Erreur chooses the heading
            ' and icon, and a line of 60 dashes separates the heading from the collected report.
            l_msg_Titre = g_Local.GetText("_#0402", "Bilan de synchronisation")
            If l_Etat.Flag_Erreur = False Then
                l_msg_Contact = g_Local.GetText("_#0403", "La synchronisation s'est terminée avec succès.")
                l_msg_Contact = l_msg_Contact & vbCrLf & StrDup(60, "-"c) & vbCrLf & l_Etat.CompteRendu
                MsgBox(l_msg_Contact, MsgBoxStyle.Information, l_msg_Titre)
            Else
                l_msg_Contact = g_Local.GetText("_#0404", "La synchronisation s'est terminée en erreur !")
                l_msg_Contact = l_msg_Contact & vbCrLf & StrDup(60, "-"c) & vbCrLf & l_Etat.CompteRendu
                MsgBox(l_msg_Contact, MsgBoxStyle.Exclamation, l_msg_Titre)
            End If
        End If
        '----------------------------------------------------------------------------------------------
        '--- Réactiver la fenetre principale
        '----------------------------------------------------------------------------------------------
        Me.Show()
        Me.BringToFront()
        Application.DoEvents()
        '-----------------------------------------------------------------------------
        '---Auto-Ouverture des 'news'
        '-----------------------------------------------------------------------------
        If l_Etat.Flag_Nouvelle_News Then
            ' Set only by the local-server session. The home screen switches to the news view
            ' before the reminder message appears.
            Call ChangementAffichage_Accueil_News()
            MsgBox(g_Local.GetText("_#0431", "Merci de prendre connaissance des dernières 'news'"), MsgBoxStyle.Information, "")
        End If

        '---Lancement_Interactif
        Return l_Etat.Flag_Erreur = False
    End Function


    ''' <summary>
    ''' Batch counterpart of the interactive run, with the same phase order. It is driven by
    ''' _oBag.Batch instead of preferences, shows no progress window and writes to the batch
    ''' journal. Unlike the interactive run, it always runs the document phase. It returns True only
    ''' when no phase set Flag_Erreur.
    ''' </summary>
    Private Function Synchro_Lancement_Batch() As Boolean
        Dim l_Etat As sEtatSynchro
        Dim l_ds_ListeBaseERP As New dsBase0
        '---
        l_Etat = Nothing
        ' Same reset as the interactive run. The four document-header flags keep their default
        ' False from the reset.
        l_Etat.CompteRendu = ""
        l_Etat.Num_Phase_Progression = 1
        l_Etat.Flag_Erreur = False
        l_Etat.Flag_Recharger = False
        l_Etat.Flag_Synchro_Retour_ERP = False
        l_Etat.Flag_Nouvelle_News = False
        '-----------------------------------------------------------------------------
        '--- [synchro-ERP]
        '-----------------------------------------------------------------------------
        If _oBag.Batch.Synchronisation_CRM_ERP = True Then
            Call Synchro_Charger_Bases_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
            If l_Etat.Flag_Erreur = False Then
                Call Synchro_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
            End If
            ' In batch mode a local reconnection failure is logged as a warning instead of a
            ' message box, and the run goes on.
            If g_AppLayer.ReConnexion_Base_Locale() = False Then
                _oBag.Batch.Journal.AjouterWarning(g_AppLayer.ErrorMsg)
            End If
            '--------------------------------------
            g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)
            '--------------------------------------
        End If
        '-----------------------------------------------------------------------------
        Call Synchro_Locale_Serveur(l_Etat)
        If _oBag.Batch.Synchronisation_CRM_ERP = True Then
            If l_Etat.Flag_Synchro_Retour_ERP = True Then
                Call Synchro_ERP_Serveur(l_ds_ListeBaseERP, l_Etat)
                If g_AppLayer.ReConnexion_Base_Locale() = False Then
                    _oBag.Batch.Journal.AjouterWarning(g_AppLayer.ErrorMsg)
                End If
                g_AppLayer.UserBaseSettings.Load_User(g_WinUser.ID_Env, g_WinUser.Option_CRM_Acceder)
            End If
        End If
        '-----------------------------------------------------------------------------
        If _oBag.Batch.Synchronisation_CRM_Level = -1 Then
            ' A batch level of -1 means the user's preference level is used. For example, -1 with
            ' a preference of 2 runs the document session at level 2, while a batch level of 1
            ' runs it at 1 whatever the preference.
            Call Synchro_Bases_Documents(l_Etat, g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level)
        Else
            Call Synchro_Bases_Documents(l_Etat, _oBag.Batch.Synchronisation_CRM_Level)
        End If
        '-----------------------------------------------------------------------------
        If l_Etat.CompteRendu.Length > 0 Then
            ' The report and the final status line both go to the journal as info, including when
            ' the run ended in error.
            _oBag.Batch.Journal.AjouterInfo(l_Etat.CompteRendu)
        End If
        If l_Etat.Flag_Erreur = False Then
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0403", "La synchronisation s'est terminée avec succès."))
        Else
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#0404", "La synchronisation s'est terminée en erreur !"))
        End If
        '-----------------------------------------------------------------------------
        '---Lancement_Batch
        Return l_Etat.Flag_Erreur = False
    End Function


    ''' <summary>
    ''' Purges attachments on the client side, with a minimal progress window and without the phased
    ''' state. The claAppSynchro is kept in _AppSynchro because
    ''' Synchro_Rafraichir_Fenetre_Progression_Minimaliste reads its PourcentageProgression.
    ''' </summary>
    Sub Synchro_Lancement_Epuration_PJ()
        '----------------------------------------------------------------------------------------------
        '--- Fermer toutes les fenêtres de détail
        '----------------------------------------------------------------------------------------------
        Application_Fermer_Fenetres_Detail(Nothing)
        _AppMemo_ListeNotes = Nothing
        '----------------------------------------------------------------------------------------------
        '--- Verrouiller tous, et protéger l'utilisateur synchro en compte rendu
        '----------------------------------------------------------------------------------------------
        Me.Enabled = False
        '----------------------------------------------------------------------------------------------
        '--- Gestion du formulaire de progression de la synchronisation
        '----------------------------------------------------------------------------------------------
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        _AppSynchro.PhaseProgression = g_Local.GetText("_#0522", "Phase %1 :", 1)
        _frmProg = New frmProgression
        _frmProg.Titre = g_Local.GetText("_#1153", "Epuration des pièces jointes")
        _frmProg.ConfigurerMinimum()
        _frmProg.Show()
        _frmProg.ModifierProgression1(10, "")
        ' Registered after _frmProg is created and shown, since the minimalist handler writes into
        ' _frmProg with no Nothing check.
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf Synchro_Rafraichir_Fenetre_Progression_Minimaliste
        Application.DoEvents()
        '----------------------------------------------------------------------------------------------
        '--- Nettoyer les PJ
        '----------------------------------------------------------------------------------------------
        Call _AppSynchro.Effectue_AutoEpuration_Client()
        '----------------------------------------------------------------------------------------------
        '--- Décharger la fenetre de progression
        '----------------------------------------------------------------------------------------------
        _frmProg.Close()
        _frmProg.Dispose()
        Me.Enabled = True
        '----------------------------------------------------------------------------------------------
        '--- Réactiver la fenetre principale
        '----------------------------------------------------------------------------------------------
        Me.Show()
        Me.BringToFront()
        Application.DoEvents()
    End Sub


    ''' <summary>
    ''' Opens a server session only to read the list of ERP bases into p_ds_ListeBaseERP. The phase
    ''' number is not incremented here, so the first ERP base sync shows the same phase label. When
    ''' the session cannot be opened, the list is left unfilled, the session report is added and
    ''' Flag_Erreur is set.
    ''' </summary>
    Private Sub Synchro_Charger_Bases_ERP_Serveur(ByRef p_ds_ListeBaseERP As dsBase0, ByRef p_Etat As sEtatSynchro)
        '--------------------------------------------------------------------------
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        _AppSynchro.PhaseProgression = g_Local.GetText("_#0522", "Phase %1 :", p_Etat.Num_Phase_Progression)
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf Synchro_Rafraichir_Fenetre_Progression
        '-----------------------------------------------------------------------------
        If _AppSynchro.Debute_Synchro_Client_Serveur() = True Then
            Call _AppSynchro.Fill_Liste_Base_ERP_sync_a_distance(p_ds_ListeBaseERP) '--- Récupére la composition des bases de données
            _AppSynchro.Termine_Synchro_Client_Serveur(False)
        Else
            p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
            p_Etat.Flag_Erreur = True
        End If
        ' Once the field is Nothing, Synchro_Rafraichir_Fenetre_Progression returns at once, so
        ' late progress events from this instance change nothing.
        _AppSynchro = Nothing
    End Sub


    ''' <summary>
    ''' Local-to-server session. Its report is added whether or not the session succeeded, and
    ''' Flag_Recharger is set whenever the session opened. The flags the caller needs (ERP return,
    ''' news, document headers) are read from the claAppSynchro after
    ''' Termine_Synchro_Client_Serveur.
    ''' </summary>
    Private Sub Synchro_Locale_Serveur(ByRef p_Etat As sEtatSynchro)
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        _AppSynchro.PhaseProgression = g_Local.GetText("_#0522", "Phase %1 :", p_Etat.Num_Phase_Progression)
        ' Each phase takes the current number for its label and then increments it. For example,
        ' with ERP on and two ERP bases, the list load and base A show phase 1, base B phase 2,
        ' this session phase 3, the return pass phases 4 and 5, and the document phase 6.
        p_Etat.Num_Phase_Progression += 1
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf Synchro_Rafraichir_Fenetre_Progression
        '-----------------------------------------------------------------------------
        If _AppSynchro.Debute_Synchro_Client_Serveur() = True Then
            If _AppSynchro.Effectue_Session_Synchro_Client_Serveur() = False Then
                p_Etat.Flag_Erreur = True
            End If
            p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
            p_Etat.Flag_Recharger = True
            ' Any outgoing record sets Flag_Synchro_Retour_ERP, which makes the caller run the ERP
            ' pass a second time.
            If _AppSynchro.Nb_enr_out > 0 Then
                p_Etat.Flag_Synchro_Retour_ERP = True
            End If
            _AppSynchro.Termine_Synchro_Client_Serveur(True)

            If _AppSynchro.NouvelleNewsDetectee Then
                p_Etat.Flag_Nouvelle_News = True
            End If

            ' Copied into p_Etat so the caller can decide whether to run the document phase.
            ' Synchro_Bases_Documents copies them back into its own new claAppSynchro.
            With _AppSynchro
                p_Etat.Flag_DocHeader_CreaClientDetectee = .DocHeader_CreaClientDetectee
                p_Etat.Flag_DocHeader_CreaServeurDetectee = .DocHeader_CreaServeurDetectee
                p_Etat.Flag_DocHeader_AnnuClientDetectee = .DocHeader_AnnuClientDetectee
                p_Etat.Flag_DocHeader_AnnuServeurDetectee = .DocHeader_AnnuServeurDetectee
            End With
        Else
            p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
            p_Etat.Flag_Erreur = True
        End If
        _AppSynchro = Nothing
    End Sub


    ''' <summary>
    ''' For each ERP base row, the base is connected and a claAppSynchro marked as an ERP client
    ''' base with that row's type_client is run, each base with its own phase number. A failed base
    ''' sets Flag_Erreur but the loop continues with the next base. With zero rows, nothing happens
    ''' and the phase number is unchanged.
    ''' </summary>
    Private Sub Synchro_ERP_Serveur(ByVal p_ds_ListeBaseERP As dsBase0, ByRef p_Etat As sEtatSynchro)
        Dim l_dr_BaseERP As dsBase0.crmx_baseRow
        '----------------------------------------------------------------------------------------------
        '--- [synchro-ERP]
        '----------------------------------------------------------------------------------------------
        '--- Connexion aux bases ERP
        '----------------------------------------------------------------------------------------------
        For Each l_dr_BaseERP In p_ds_ListeBaseERP.crmx_base.Rows
            '----------------------------------------------------------------------------------------------
            '--- Init Connexion aux bases ERP
            '----------------------------------------------------------------------------------------------
            If g_AppLayer.Connexion_Base_ERP(l_dr_BaseERP, False, False) = True Then
                _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
                _AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
                _AppSynchro.Flag_BaseCliente_ERP = True
                _AppSynchro.TypeClient = l_dr_BaseERP.type_client
                _AppSynchro.PhaseProgression = g_Local.GetText("_#0522", "Phase %1 :", p_Etat.Num_Phase_Progression)
                p_Etat.Num_Phase_Progression += 1
                AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf Synchro_Rafraichir_Fenetre_Progression
                ' If the session cannot be opened, the session report is still added and the error
                ' flag set, but Flag_Recharger is left unchanged.
                If _AppSynchro.Debute_Synchro_Client_Serveur() = True Then
                    If _AppSynchro.Effectue_Session_Synchro_Client_Serveur() = False Then
                        p_Etat.Flag_Erreur = True
                    End If
                    p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
                    p_Etat.Flag_Recharger = True
                    _AppSynchro.Termine_Synchro_Client_Serveur(True)
                    _AppSynchro = Nothing
                Else
                    p_Etat.Flag_Erreur = True
                    p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
                    _AppSynchro = Nothing
                End If
            Else
                '----------------------------------------------------------------------------------------------
                '--- Consigner le problème lors de la connexion
                p_Etat.CompteRendu &= g_Local.GetText("_#0522", "Phase %1 :", p_Etat.Num_Phase_Progression)
                ' A failed connection uses a phase number even though no session ran, and adds the
                ' phase label, a failure line naming "ERP " plus the base name, and the
                ' machine/base pair to the report.
                p_Etat.Num_Phase_Progression += 1
                p_Etat.CompteRendu &= g_Local.GetText("_#0400", "Synchronisation de la base %1 en echec", _
                            "ERP " & l_dr_BaseERP.nom_base) & vbCrLf
                p_Etat.CompteRendu = p_Etat.CompteRendu & _
                            g_Local.GetText("_#0401", "Erreur Connexion à la base : ") & _
                            l_dr_BaseERP.nom_machine & "/" & l_dr_BaseERP.nom_base & vbCrLf
                p_Etat.Flag_Erreur = True
            End If
        Next
    End Sub


    ''' <summary>
    ''' Document session at level p_Niveau. In batch mode the level is added to the phase label.
    ''' </summary>
    Private Sub Synchro_Bases_Documents(ByRef p_Etat As sEtatSynchro, ByVal p_Niveau As Short)
        _AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        With _AppSynchro
            .SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
            .PhaseProgression = g_Local.GetText("_#0522", "Phase %1 :", p_Etat.Num_Phase_Progression)
            If _oBag.GlobalInfo.ModeBatch = True Then
                .PhaseProgression &= " " & g_Local.GetText("_#1154", "(Niveau %1) ", p_Niveau)
            End If
            p_Etat.Num_Phase_Progression += 1
            '-----------------------------------------------------------------------------
            If g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Next = True OrElse _
               g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Perm = True OrElse _
               _oBag.GlobalInfo.ModeBatch = True Then
                .DocHeader_CreaClientDetectee = True
                .DocHeader_CreaServeurDetectee = True
                .DocHeader_AnnuClientDetectee = True
                .DocHeader_AnnuServeurDetectee = True
            Else
                .DocHeader_CreaClientDetectee = p_Etat.Flag_DocHeader_CreaClientDetectee
                .DocHeader_CreaServeurDetectee = p_Etat.Flag_DocHeader_CreaServeurDetectee
                .DocHeader_AnnuClientDetectee = p_Etat.Flag_DocHeader_AnnuClientDetectee
                .DocHeader_AnnuServeurDetectee = p_Etat.Flag_DocHeader_AnnuServeurDetectee
            End If
            '-----------------------------------------------------------------------------
        End With
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf Synchro_Rafraichir_Fenetre_Progression
        If _AppSynchro.Debute_Synchro_Client_Serveur() = True Then
            ' A failed document session saves the "extended next time" preference, so the next
            ' interactive run always enters the document phase and forces all four flags. A later
            ' success clears it. Each preference is saved only when its value actually changes.
            If _AppSynchro.Effectue_Session_Synchro_Documents(p_Niveau) = False Then
                p_Etat.Flag_Erreur = True
                If g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Next = False Then
                    g_AppLayer.UserBaseSettings.Save_SynchroDocEtendueNext(True)
                End If
            Else
                If g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Next = True Then
                    g_AppLayer.UserBaseSettings.Save_SynchroDocEtendueNext(False)
                End If
            End If
            p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
            p_Etat.Flag_Recharger = True
            _AppSynchro.Termine_Synchro_Client_Serveur(True)
        Else
            p_Etat.CompteRendu &= _AppSynchro.CompteRendu_Session
            p_Etat.Flag_Erreur = True
        End If
        _AppSynchro = Nothing
    End Sub


    ''' <summary>
    ''' Uses a local claAppSynchro rather than _AppSynchro, so the progress handler never reacts to
    ''' this test. The result is whatever TesterConnexionServeur(True, False) returns.
    ''' </summary>
    Private Function Synchro_Tester_Connexion_Serveur() As Boolean
        Dim l_AppSynchro As claAppSynchro
        Dim l_Connexion As Boolean
        l_AppSynchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        l_AppSynchro.SuperUser = _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser)
        l_Connexion = l_AppSynchro.TesterConnexionServeur(True, False)
        l_AppSynchro = Nothing
        Return l_Connexion
    End Function


    ''' <summary>
    ''' Handler for RafraichirFenetreProgression during phased syncs. It does nothing when no
    ''' session object is current or in batch mode, where _frmSynchro is never created. The title
    ''' joins the phase label and the bases progress text.
    ''' </summary>
    Private Sub Synchro_Rafraichir_Fenetre_Progression()
        If _AppSynchro Is Nothing Then
            Exit Sub
        End If
        If _oBag.GlobalInfo.ModeBatch = True Then
            Exit Sub
        End If
        With _frmSynchro
            .TitreProgression = _AppSynchro.PhaseProgression & " " & _AppSynchro.BasesProgression
            .PourcentageProgression = _AppSynchro.PourcentageProgression
            .EtatProgression = _AppSynchro.EtatProgression
            .ChaineCompteurProgressionSynchro = _AppSynchro.ChaineCompteurProgressionSynchro
            .ModifieEtatProgression()
            .BringToFront()
        End With
    End Sub


    ''' <summary>
    ''' Handler used only during the attachment purge. The purge call is synchronous, so DoEvents
    ''' keeps the progress window repainting between events.
    ''' </summary>
    Private Sub Synchro_Rafraichir_Fenetre_Progression_Minimaliste()
        _frmProg.ModifierProgression1(_AppSynchro.PourcentageProgression, "")
        _frmProg.BringToFront()
        Application.DoEvents()
    End Sub

#End Region


#Region "Gestion des fonctionnalités..."


    ''' <summary>
    ''' Cut, copy and paste act only when the focused control is a VSTextBox. With any other focused
    ''' control these three commands do nothing.
    ''' </summary>
    Private Sub Edition_Couper()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Cut()
        End If
    End Sub

    Private Sub Edition_Copier()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Copy()
        End If
    End Sub

    Private Sub Edition_Coller()
        If TypeOf Me.ActiveControl Is CalreVo.Controls.VSTextBox Then
            CType(Me.ActiveControl, CalreVo.Controls.VSTextBox).Paste()
        End If
    End Sub

    ''' <summary>
    ''' Selects every row of the list grid for the current screen, from index 0 to Count-1 of its
    ''' data view. For example, 25 rows in view give SelectRange(0, 24). The four company-type
    ''' screens share one grid and view. Other screens are ignored.
    ''' </summary>
    Private Sub Edition_SelectionnerTout()
        Dim l_NbRows As Integer
        Select Case _EcranCourant
            Case ECRAN_SOCIETES, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                l_NbRows = dv_ListeSociete.Count
                gri_ListeSociete.SelectRange(0, l_NbRows - 1)

            Case ECRAN_CONTACTS
                l_NbRows = dv_ListeContact.Count
                gri_ListeContact.SelectRange(0, l_NbRows - 1)

            Case ECRAN_GROUPES
                l_NbRows = dv_ListeGroupe.Count
                gri_ListeGroupe.SelectRange(0, l_NbRows - 1)

            Case ECRAN_OPPORTUNITES
                l_NbRows = dv_ListeOpport.Count
                gri_ListeOpport.SelectRange(0, l_NbRows - 1)

            Case ECRAN_ACTIONS
                l_NbRows = dv_ListeAction_General.Count
                gri_ListeAction.SelectRange(0, l_NbRows - 1)

        End Select
    End Sub

    ''' <summary>
    ''' Create, modify and delete dispatch on _EcranCourant. The four company screens share one grid
    ''' and differ only in the relation type given to Societe_Nouveau.
    ''' </summary>
    Private Sub Element_Creer()
        Select Case _EcranCourant
            Case ECRAN_SOCIETES
                Societe_Nouveau(eSchemaTypeRelation.Prospect, 0)
            Case ECRAN_PARTENAIRES
                Societe_Nouveau(eSchemaTypeRelation.Partenaire, 0)
            Case ECRAN_CONCURRENTS
                Societe_Nouveau(eSchemaTypeRelation.Concurrent, 0)
            Case ECRAN_FOURNISSEURS
                Societe_Nouveau(eSchemaTypeRelation.Fournisseur, 0)
            Case ECRAN_CONTACTS
                Contact_Nouveau(0, 0, "")
            Case ECRAN_GROUPES
                Groupe_Nouveau()
            Case ECRAN_OPPORTUNITES
                Opport_Nouveau()
            Case ECRAN_ACTIONS
                Action_Nouveau(0, 0, 0, 0)
            Case Else
                MsgBox("Création d'un élément ... en cours de developpement")
        End Select
    End Sub

    ''' <summary>
    ''' Each list screen passes its grid so the called method acts on the selection there. Groups
    ''' take no grid, and screens not listed are ignored.
    ''' </summary>
    Private Sub Element_Modifier()
        Select Case _EcranCourant
            Case ECRAN_SOCIETES, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                Call Societe_Modifier(gri_ListeSociete)
            Case ECRAN_CONTACTS
                Contact_Modifier(gri_ListeContact)
            Case ECRAN_GROUPES
                Groupe_Modifier()
            Case ECRAN_OPPORTUNITES
                Opport_Modifier(gri_ListeOpport)
            Case ECRAN_ACTIONS
                Action_Modifier(gri_ListeAction)
        End Select
    End Sub

    ''' <summary>
    ''' Deletion follows the same mapping as modification, except that opportunities are deleted
    ''' without passing their grid.
    ''' </summary>
    Private Sub Element_Supprimer()
        Select Case _EcranCourant
            Case ECRAN_SOCIETES, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                Call Societe_Supprimer(gri_ListeSociete)
            Case ECRAN_CONTACTS
                Contact_Supprimer(gri_ListeContact)
            Case ECRAN_GROUPES
                Groupe_Supprimer()
            Case ECRAN_OPPORTUNITES
                Opport_Supprimer()
            Case ECRAN_ACTIONS
                Action_Supprimer(gri_ListeAction)
        End Select
    End Sub


    '----------------------------------------------------------------------------------------------
    '--- Gestion DES FAVORIS
    '----------------------------------------------------------------------------------------------
    Private Sub Favoris_Charger_Liste()
        ' Loads the current user's favourites in the current environment into ds_ListeFavoris.
        Dim l_Appli As New claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        Call l_Appli.Fill_Liste_Favoris(ds_ListeFavoris)
    End Sub

    Private Sub Favoris_Enregistrer()
        Dim l_Appli As New claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        ' AcceptChanges runs only after a successful update, so a failed save leaves the rows
        ' marked as changed for a later save.
        If l_Appli.Update_Liste_Favoris(ds_ListeFavoris) Then
            ds_ListeFavoris.AcceptChanges()
        End If
    End Sub

    ''' <summary>
    ''' Sets or clears the favourite mark on every selected company row, walking the selection from
    ''' the last index back through GetSelection_PrevRowIndex until it returns -1. Each row is
    ''' updated both in ds_ListeFavoris and in its own favori column, and the favourites are then
    ''' saved once.
    ''' </summary>
    Public Sub Favoris_BasculerSociete(ByVal p_grille As VSDataGrid, ByVal Value As Boolean)
        ' Option Strict Off lets DataSource convert implicitly, so the grid must be bound to a
        ' DataView or this line fails at run time.
        Dim l_DataView As DataView = p_grille.DataSource
        Dim l_Appli As New claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)

        Dim l_oRow As dsSociete1.crmd_societeRow
        Dim i_SelectedRow As Integer

        With p_grille
            i_SelectedRow = .GetSelection_LastRowIndex
            While i_SelectedRow > -1
                l_oRow = l_DataView(i_SelectedRow).Row
                l_Appli.Switch_Favori(ds_ListeFavoris, 1, l_oRow.id_societe, Value)
                l_oRow.favori = Value
                i_SelectedRow = .GetSelection_PrevRowIndex(i_SelectedRow)
            End While
            ' Marks the favori edits on ds_ListeSociete as accepted, so they no longer count as
            ' pending changes in that dataset.
            ds_ListeSociete.AcceptChanges()
            '---Post_modifications
            Call Favoris_Enregistrer()
        End With
    End Sub

#End Region


End Class
