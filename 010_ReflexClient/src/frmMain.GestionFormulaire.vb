' Drives the main window's start-up, its F5 refresh key and its shutdown. Load hides the window
' and initialises the application through g_WinLayer, and the process ends if that fails. In batch
' mode it runs only the requested synchronisations, then terminates without ever showing the
' window. In interactive mode it configures the window, runs the optional start-up
' synchronisations and flags the form as loaded. Closing does the reverse: it closes the detail
' windows, saves the recent tabs, runs an optional end synchronisation, terminates the application
' layer and saves the window state and settings.
Imports CalreVo.Kernel
Imports CalreVo.Kernel.XML
Imports CalreVo.Controls

Imports System.Security.Principal
Imports System.Runtime.InteropServices

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Déclarations des objets"

    Private WithEvents _AppSynchro As AppLayer.claAppSynchro

#End Region

#Region "Gestion du formulaire"
    ''' <summary>
    ''' Creates the helper objects and the tooltip timings, then sets up every list grid. The menu
    ''' is built last, after the images and grids are ready.
    ''' </summary>
    Public Sub Formulaire_Initialiser()

        If _oBag.GlobalInfo.ModeTrace Then _oBag.Trace.AjouterInfo("Début Méthode : Formulaire_Initialiser()")

        _oSoundex = New CalreVo.Kernel.claSoundex()
        _Win_Print = New claWinPrint(PrintDocument1)
        _ToolTip.AutoPopDelay = 2000 ' valeur par défaut
        _ToolTip.InitialDelay = 1000 ' valeur par défaut
        _ToolTip.ReshowDelay = 500  ' valeur par défaut
        _ToolTip.ShowAlways = True

        ' A bound of -1 gives zero-length arrays rather than Nothing, so code that later grows or
        ' loops over the cube buttons and menu items can start from a length of 0.
        ReDim ts_btn_Cube(-1)
        ReDim mnu_Aller_Cube(-1)

        Formulaire_Charger_Images()

        Contact_InitGrille()
        Societe_InitGrille()
        Groupe_InitGrille()
        Opport_InitGrille()
        Action_InitGrille()
        Accueil_InitGrilles()
        ListeNotes_InitGrille()

        Menu_Initialiser()

        If _oBag.GlobalInfo.ModeTrace Then _oBag.Trace.AjouterInfo("Fin   Méthode : Formulaire_Initialiser()")

    End Sub

    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Touche F5 = Actualiser
        If e.KeyCode = Keys.F5 Then
            ' Each screen moves focus to its search button before reloading its list. In WinForms
            ' this makes the filter control being edited lose focus first. The company-type
            ' screens share one filter routine that receives the current screen. Any other screen,
            ' such as ECRAN_AUCUN, reloads nothing.
            Select Case _EcranCourant
                Case ECRAN_CONTACTS
                    btn_RechercherContact.Focus()
                    Contact_Filtrer_Liste()

                Case ECRAN_SOCIETES, ECRAN_ETABLISSEMENTS, ECRAN_PARTENAIRES, ECRAN_CONCURRENTS, ECRAN_FOURNISSEURS
                    btn_RechercherSociete.Focus()
                    Societe_Filtrer_Liste(_EcranCourant)

                Case ECRAN_GROUPES
                    btn_RechercherGroupe.Focus()
                    Groupe_Filtrer_Liste()

                Case ECRAN_OPPORTUNITES
                    btn_RechercherOpport.Focus()
                    Opport_Charger_Liste()

                Case ECRAN_ACTIONS
                    btn_RechercherAction.Focus()
                    Action_Filtrer_Liste()

                Case ECRAN_NOTES
                    btn_RechercheListeNotes.Focus()
                    ListeNotes_ChargerGrille()

            End Select

            ' Marked handled on every F5, even when no screen matched, so the key is not passed on
            ' further.
            e.Handled = True
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Début Evénement : Load")
        End If

        ' On cache la frmMain pendant le chargement
        Me.Hide()

        ' Initialiser l'application : Détermine le compte
        ' et affiche si besoin la frmDemarage
        If Not g_WinLayer.Initialiser_Application(_oBag, _frmDemarrage) Then
            End
        End If

        ' In batch mode no form is ever shown, and the process stops with End once the
        ' synchronisations are done.
        If _oBag.GlobalInfo.ModeBatch Then

            ' --------------------------------------------------
            ' Mode batch
            ' --------------------------------------------------

            Formulaire_Synchro_Auto_Start_Batch()
            ' End stops the process without raising the Closing event, so the layer must be
            ' terminated here explicitly.
            g_WinLayer.Terminer()

            If _oBag.GlobalInfo.ModeTrace Then
                _oBag.Trace.AjouterInfo("Fin   Evénement : Load")
            End If

            End

        Else

            ' --------------------------------------------------
            ' Mode interactif
            ' --------------------------------------------------

            ' Configuration du formulaire
            Formulaire_Configurer()

            ' Lancement de la synchro auto
            If (_frmDemarrage IsNot Nothing) AndAlso _frmDemarrage.Visible Then
                ' The start-up window is hidden before any synchronisation so that it does not
                ' stay above the windows opened next.
                _frmDemarrage.Hide()
            End If

            Formulaire_Synchro_Auto_Start_Interactive()

            ' Set only on the interactive path, once configuration and the automatic
            ' synchronisations have finished.
            _FormulaireCharge = True

            If _oBag.GlobalInfo.ModeTrace Then
                _oBag.Trace.AjouterInfo("Fin   Evénement : Load")
            End If

        End If

        ' Swicth vers la frmMain
        If _frmDemarrage IsNot Nothing Then
            ' Reached only in interactive mode, because the batch branch has already ended the
            ' process.
            If _frmDemarrage.Visible Then _frmDemarrage.Hide()
            _frmDemarrage.Dispose()
            _frmDemarrage = Nothing
        End If

    End Sub

    Private Sub Formulaire_Synchro_Auto_Start_Interactive()

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Début Méthode : Formulaire_Synchro_Auto_Start_Interactive()")
        End If

        Dim bRet As Boolean

        ' CRM synchronisation runs only when neither the user preference nor the login entry
        ' disables it. Its result decides whether the cube synchronisation may follow.
        If (Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Auto_Start_Disabled) AndAlso (Not g_WinUser.SaisieLogin_Synchronisation_Auto_Start_Disabled) Then

            ' Synchronisation BASE automatique au démarrage de l'application
            bRet = Synchro_Lancement_Interactif(True, False, False)

        Else
            ' When CRM synchronisation is skipped, the form hidden during Load is shown here.
            ' DoEvents lets it paint before the cube window opens.
            Formulaire_Init_User()
            Refresh()
            Show()
            BringToFront()

            Application.DoEvents()

            bRet = True
        End If

        ' Synchronisation automatique CUBE 
        ' (Si USER Cube Arret Synchro non défini dans la base locale ET il possède au moins UN cube accessible ET option sélectionnée dans les préférences)
        If bRet AndAlso g_WinUser.Liste_Cube_User.Count > 0 AndAlso (Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CUBE_Auto_Start_Disabled) AndAlso (Not g_WinUser.SaisieLogin_Synchronisation_Auto_Start_Disabled) Then
            ' Reached only when bRet is True, the user has at least one cube, and neither the
            ' preference nor the login entry disables it. For example, if the CRM synchronisation
            ' returns False, no cube synchronisation runs even with cubes available.
            Cube_Show_Fenetre_Synchro_Auto_Start()
        End If

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Fin   Méthode : Formulaire_Synchro_Auto_Start_Interactive()")
        End If

    End Sub

    Private Sub Formulaire_Synchro_Auto_Start_Batch()

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Début Méthode : Formulaire_Synchro_Auto_Start_Batch()")
        End If

        ' The two batch flags are independent, and each one writes a line to the batch journal.
        ' The CUBE step runs whatever the outcome of the CRM step, because no result is checked.
        If _oBag.Batch.Synchronisation_CRM Then
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1057", "Synchronisation CRM"))
            Synchro_Lancement_Batch()
        End If

        If _oBag.Batch.Synchronisation_CUBE Then
            _oBag.Batch.Journal.AjouterInfo(g_Local.GetText("_#1058", "Synchronisation CUBE"))
            Cube_Show_Fenetre_Synchro_Auto_Start()
        End If

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Fin   Méthode : Formulaire_Synchro_Auto_Start_Batch()")
        End If

    End Sub

    Private Sub Formulaire_Configurer()

        ' Titre
        Dim args_titre(4) As Integer

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Début Méthode : Formulaire_Configurer()")
        End If

        ' The window title combines the version from g_WinLayer with the description of the client
        ' database.
        Me.Text = "ReflexClient " & g_WinLayer.GetVersion(True) & " - " & g_AppLayer.Registry_Cli_Base_Description

        ' Menu A Propos de ReflexClient
        mnu_APropos.Text = "&" & g_Local.GetText("_#0219", "A Propos de %1...", New String() {"ReflexClient"})

        ' Init de l'écran courant
        _EcranCourant = ECRAN_AUCUN

        ' Par défaut barre outlook, barre outils et barre statut affichées
        _AfficherBarreOutlook = True
        ' All three bars are switched on, and Option_Afficher then applies these flags to the
        ' window.
        _AfficherBarreOutils = True
        _AfficherBarreStatut = True
        Option_Afficher()

        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Fin   Méthode : Formulaire_Configurer()")
        End If

    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Batch mode already terminated the layer and ended the process in Load, so nothing is
        ' saved here.
        If _oBag.GlobalInfo.ModeBatch Then Exit Sub

        ' Fermer toutes les fenêtres de saisie
        Application_Fermer_Fenetres_Detail(Nothing)

        ' Libérer la mémoire objet partagé
        _AppMemo_ListeNotes = Nothing

        ' g_WinUser can still be set after a server error during login. In that case the recent
        ' tabs and the end synchronisation are still handled.
        If g_WinUser IsNot Nothing Then
            ' User toujours connecté (cas erreur serveur lors du login)

            ' Enregistrer les derniers onglets
            Recents_Enregistrer()

            ' Synchro à la fermeture
            If (Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Auto_End_Disabled) Then
                Cursor.Current = Cursors.WaitCursor
                ' The end synchronisation is attempted only when the server answers, and it runs
                ' behind a wait cursor.
                If Synchro_Tester_Connexion_Serveur() Then
                    Synchro_Lancement_Interactif(False, True, False)
                End If
                Cursor.Current = Cursors.Default
            End If

        End If

        ' Shutdown ends the application layer before the window state and the settings are
        ' written.
        g_WinLayer.Terminer()

        ' =====================================================================
        ' Sauvegarde de l'état du formulaire
        ' =====================================================================
        Formulaire_Sauver_Etat()
        ' Two separate stores are saved: the user's database settings and the user's global
        ' settings.
        g_AppLayer.UserBaseSettings.Save()
        _oBag.UserGlobalSettings.Save()

        ' Trace
        If _oBag.GlobalInfo.ModeTrace Then
            _oBag.Trace.AjouterInfo("Arrêt de ReflexClient")
        End If

    End Sub

#End Region

End Class
