' Sets up the main form's user-dependent controls. It enables create, delete and favorite commands
' on each screen from the general privilege, the profile's registry rights and the selected view
' filter, and arranges the company filter boxes per screen. Check-box states are saved per filter
' value into the _EtatCheckBoxes arrays and restored from them, and Formulaire_Agencer_Filtres
' restores the company set when the companies screen is shown. Other helpers update the loading
' window, open a language-specific document with a French fallback, close the other forms and the
' detail forms' default instances, reload the user after synchronization, show the preferences
' dialog and assign menu images.
Imports ReflexClient.Reflex.CRM.Common
Imports ReflexClient.Reflex.Client.ObjetsMetier
Imports System.ComponentModel


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "GESTION DES OPTIONS ET PROFIL DE L'UTILISATEUR"

    ''' <summary>
    ''' Recomputes the Enabled state of the toolbar button, the main menu item and the popup item
    ''' for each command of the current screen. Three inputs combine: bSaisieAutorisee (the general
    ''' modification privilege), bAutorisationSaisie (the registry right for the kind of company)
    ''' and the selected view filter value. A list showing cancelled records offers no new, delete
    ''' or favorite commands. Screens not listed in the second Select are left unchanged.
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Menus_Conditionnels()

        ' Stays False when g_AppProfil is Nothing, so the New commands of the four company-like
        ' screens are then disabled.
        Dim bAutorisationSaisie As Boolean
        Dim bSaisieAutorisee As Boolean = _oBag.UserProfile.Privilege.ModificationAutorisee

        If g_AppProfil Is Nothing = False Then
            ' The profile detail for the user's profile is refilled into _dsprofil before any
            ' registry flag is tested, so each refresh reads the current rights rather than a
            ' stale copy.
            g_AppProfil.Fill_Detail_Profil(_dsprofil, g_Winuser.Id_Profil)
            ' 30/01/2014 - N°45 - Prise en compte de la sécurité pour les différents personnalités
            ' Otient les autorisation de saisitie pour les suspects, clients/prospects et contact sans société
            Select Case _EcranCourant
                Case ECRAN_SOCIETES
                    ' The companies screen mixes suspects, prospects and clients, so any one of
                    ' the three rights enables creation; VB's Or evaluates all three tests rather
                    ' than stopping at the first True.
                    bAutorisationSaisie = g_AppProfil.TestRegistre("autorisation_saisie_suspect") Or _
                                        g_AppProfil.TestRegistre("autorisation_saisie_prospect") Or _
                                        g_AppProfil.TestRegistre("autorisation_saisie_client")
                ' Partners, competitors and suppliers each depend on a single registry right of
                ' their own.
                Case ECRAN_PARTENAIRES
                    ' Otient les autorisation de saisie pour les partenaires
                    bAutorisationSaisie = g_AppProfil.TestRegistre("autorisation_saisie_partenaire")
                Case ECRAN_CONCURRENTS
                    ' Otient les autorisation de saisie pour les concurrents
                    bAutorisationSaisie = g_AppProfil.TestRegistre("autorisation_saisie_concurrent")
                Case ECRAN_FOURNISSEURS
                    ' Otient les autorisation de saisie pour les fournisseurs
                    bAutorisationSaisie = g_AppProfil.TestRegistre("autorisation_saisie_fournisseur")
                Case Else
                    ' Dans les autres cas, on ne regarde que les droits normals 
                    bAutorisationSaisie = True
            End Select
            ' 30/01/2014 - FIN
        End If
        '-- Gérer l'affichage conditionnel des menus :
        Dim bDoitAfficher As Boolean

        Select Case _EcranCourant

            Case ECRAN_SOCIETES _
            , ECRAN_PARTENAIRES _
            , ECRAN_CONCURRENTS _
            , ECRAN_FOURNISSEURS

                ' The companies screen has its own view combo, while the competitor, partner and
                ' supplier screens share cbo_VoirSociete_CFP. For example, if the selected value
                ' equals _iVoirSociete_Annules, bDoitAfficher is False and every command below is
                ' disabled whatever the rights.
                If _EcranCourant = ECRAN_SOCIETES Then
                    bDoitAfficher = CBool(cbo_VoirSociete.SelectedValueMember <> _iVoirSociete_Annules)

                Else
                    bDoitAfficher = CBool(cbo_VoirSociete_CFP.SelectedValueMember <> _iVoirSociete_Annules)
                End If
                ' 18/02/2014 - Gestion des droits sur les fiches sociétés et partenaires
                If bSaisieAutorisee Then
                    ' With the privilege, New needs both the view condition and the kind right,
                    ' while Delete needs only the view condition.
                    btn_ts_Societes_Nouveau.Enabled = bDoitAfficher And bAutorisationSaisie
                    mnu_NouveauSociete.Enabled = bDoitAfficher And bAutorisationSaisie
                    pop_ts_NouveauSociete.Enabled = bDoitAfficher And bAutorisationSaisie
                    btn_ts_Societes_Supprimer.Enabled = bDoitAfficher
                    mnu_SupprimerSociete.Enabled = bDoitAfficher
                    pop_ts_SupprimerSociete.Enabled = bDoitAfficher
                Else
                    ' Without the privilege, only the kind right drives New, and the Delete items
                    ' are not assigned here, so they keep whatever state they already had.
                    btn_ts_Societes_Nouveau.Enabled = bAutorisationSaisie
                    mnu_NouveauSociete.Enabled = bAutorisationSaisie
                    pop_ts_NouveauSociete.Enabled = bAutorisationSaisie
                End If
    
                ' Favorite commands ignore both rights and follow only the view filter, on this
                ' screen as on contacts and groups.
                btn_ts_Societes_Favoris_Ajouter.Enabled = bDoitAfficher
                mnu_AjouterFavorisSociete.Enabled = bDoitAfficher
                pop_ts_AjouterFavorisSociete.Enabled = bDoitAfficher

                btn_ts_Societes_Favoris_Retirer.Enabled = bDoitAfficher
                mnu_RetirerFavorisSociete.Enabled = bDoitAfficher
                pop_ts_RetirerFavorisSociete.Enabled = bDoitAfficher

            Case ECRAN_CONTACTS

                ' Contacts have no per-kind right: with the privilege, New and Delete follow the
                ' view filter; without it they keep their previous state.
                bDoitAfficher = CBool(cbo_VoirContact.SelectedValueMember <> _iVoirContact_Annules)
                ' 18/02/2014 - Gestion des droits sur les fiches contacts
                If bSaisieAutorisee Then
                    btn_ts_Contacts_Nouveau.Enabled = bDoitAfficher
                    mnu_NouveauContact.Enabled = bDoitAfficher
                    pop_ts_NouveauContact.Enabled = bDoitAfficher

                    btn_ts_Contacts_Supprimer.Enabled = bDoitAfficher
                    mnu_SupprimerContact.Enabled = bDoitAfficher
                    pop_ts_SupprimerContact.Enabled = bDoitAfficher
                End If

                btn_ts_Contacts_Favoris_Ajouter.Enabled = bDoitAfficher
                mnu_AjouterFavorisContact.Enabled = bDoitAfficher
                pop_ts_AjouterFavorisContact.Enabled = bDoitAfficher
                btn_ts_Contacts_Favoris_Retirer.Enabled = bDoitAfficher
                mnu_RetirerFavorisContact.Enabled = bDoitAfficher
                pop_ts_RetirerFavorisContact.Enabled = bDoitAfficher

            Case ECRAN_GROUPES

                ' Groups follow the same rule as contacts: New and Delete change only under the
                ' privilege, while favorites always follow the view filter.
                bDoitAfficher = CBool(cbo_VoirGroupe.SelectedValueMember <> _iVoirGroupe_Annules)
                If bSaisieAutorisee Then
                    btn_ts_Groupes_Nouveau.Enabled = bDoitAfficher
                    mnu_NouveauGroupe.Enabled = bDoitAfficher
                    pop_ts_NouveauGroupe.Enabled = bDoitAfficher

                    btn_ts_Groupes_Supprimer.Enabled = bDoitAfficher
                    mnu_SupprimerGroupe.Enabled = bDoitAfficher
                    pop_ts_SupprimerGroupe.Enabled = bDoitAfficher
                End If

                btn_ts_Groupes_Favoris_Ajouter.Enabled = bDoitAfficher
                mnu_AjouterFavorisGroupe.Enabled = bDoitAfficher
                pop_ts_AjouterFavorisGroupe.Enabled = bDoitAfficher
                btn_ts_Groupes_Favoris_Retirer.Enabled = bDoitAfficher
                mnu_RetirerFavorisGroupe.Enabled = bDoitAfficher
                pop_ts_RetirerFavorisGroupe.Enabled = bDoitAfficher

            Case ECRAN_OPPORTUNITES
                ' 18/02/2014 - Gestion des droits sur les fiches opportunités
                If bSaisieAutorisee Then
                    ' The view value is read only when the privilege holds; without it, nothing on
                    ' the opportunities screen changes, and this screen has no favorite commands
                    ' to update.
                    bDoitAfficher = CBool(cbo_VoirOpport.SelectedValueMember <> _iVoirOpport_Annules)
                    btn_ts_Opport_Nouveau.Enabled = bDoitAfficher
                    mnu_NouveauOpport.Enabled = bDoitAfficher
                    pop_ts_NouveauOpport.Enabled = bDoitAfficher

                    btn_ts_Opport_Supprimer.Enabled = bDoitAfficher
                    mnu_SupprimerOpport.Enabled = bDoitAfficher
                    pop_ts_SupprimerOpport.Enabled = bDoitAfficher
                End If

            Case ECRAN_ACTIONS
                ' 18/02/2014 - Gestion des droits sur les fiches actions
                If bSaisieAutorisee Then
                    ' Actions are handled like opportunities: the filter is read and all six items
                    ' are set only under the privilege.
                    bDoitAfficher = CBool(cbo_VoirAction.SelectedValueMember <> _iVoirAction_Annules)
                    btn_ts_Actions_Nouveau.Enabled = bDoitAfficher
                    mnu_NouveauAction.Enabled = bDoitAfficher
                    pop_ts_NouveauAction.Enabled = bDoitAfficher
                    btn_ts_Actions_Supprimer.Enabled = bDoitAfficher
                    mnu_SupprimerAction.Enabled = bDoitAfficher
                    pop_ts_SupprimerAction.Enabled = bDoitAfficher
                End If

        End Select

    End Sub

#End Region

    ''' <summary>
    ''' The six company-type boxes are shown only on the companies screen, and this also picks which
    ''' view combo is visible. The companies screen uses cbo_VoirSociete and restores the boxes
    ''' saved for its selected value. The three other company-like screens show cbo_VoirSociete_CFP
    ''' and force exactly one type box checked even though the boxes are hidden. Any other screen
    ''' hides the boxes and leaves both combos and all check states as they were.
    ''' </summary>
    Private Sub Formulaire_Agencer_Filtres(ByVal p_Ecran As Short)

        Dim bVisibilite As Boolean = (p_Ecran = ECRAN_SOCIETES)

        '-- Visibilité des cases à cocher de filtre / état "supprimé" :
        chk_FiltreSociete_Suspects.Visible = bVisibilite
        chk_FiltreSociete_Prospects.Visible = bVisibilite
        chk_FiltreSociete_Clients.Visible = bVisibilite
        chk_FiltreSociete_Concurrents.Visible = bVisibilite
        chk_FiltreSociete_Partenaires.Visible = bVisibilite
        chk_FiltreSociete_Fournisseurs.Visible = bVisibilite

        '-- Visibilité du contrôle contenant la liste des valeurs de filtre :
        Select Case p_Ecran

            Case ECRAN_SOCIETES
                cbo_VoirSociete.Visible = True
                cbo_VoirSociete_CFP.Visible = False
                ' CShort turns the selected value into an index of _EtatCheckBoxesSociete, so that
                ' value must fall within the array's bounds.
                EtatCheckBoxesSociete_Restaurer(CShort(cbo_VoirSociete.SelectedValueMember))

            Case ECRAN_CONCURRENTS
                cbo_VoirSociete.Visible = False
                cbo_VoirSociete_CFP.Visible = True
                ' Setting Checked raises CheckedChanged on each box whose value actually changes,
                ' even while the box is hidden.
                chk_FiltreSociete_Suspects.Checked = False
                chk_FiltreSociete_Prospects.Checked = False
                chk_FiltreSociete_Clients.Checked = False
                chk_FiltreSociete_Concurrents.Checked = True
                chk_FiltreSociete_Partenaires.Checked = False
                chk_FiltreSociete_Fournisseurs.Checked = False

            Case ECRAN_PARTENAIRES
                cbo_VoirSociete.Visible = False
                cbo_VoirSociete_CFP.Visible = True
                chk_FiltreSociete_Suspects.Checked = False
                chk_FiltreSociete_Prospects.Checked = False
                chk_FiltreSociete_Clients.Checked = False
                chk_FiltreSociete_Concurrents.Checked = False
                chk_FiltreSociete_Partenaires.Checked = True
                chk_FiltreSociete_Fournisseurs.Checked = False

            Case ECRAN_FOURNISSEURS
                cbo_VoirSociete.Visible = False
                cbo_VoirSociete_CFP.Visible = True
                chk_FiltreSociete_Suspects.Checked = False
                chk_FiltreSociete_Prospects.Checked = False
                chk_FiltreSociete_Clients.Checked = False
                chk_FiltreSociete_Concurrents.Checked = False
                chk_FiltreSociete_Partenaires.Checked = False
                chk_FiltreSociete_Fournisseurs.Checked = True

        End Select

    End Sub

    ''' <summary>
    ''' Forwards a percentage and a status text to the loading window shown during startup.
    ''' </summary>
    Private Sub Formulaire_Rafraichir_Fenetre_Chargement( _
        ByVal p_pourcentage As Short, _
        ByVal p_texte_etat As String)

        ' Returns without effect when no loading window is attached, so callers can report
        ' progress without checking for one.
        If _frmChargementAppli Is Nothing Then Exit Sub

        _frmChargementAppli.PourcentageProgression = p_pourcentage
        _frmChargementAppli.EtatProgression = p_texte_etat

        ' Both properties are assigned first, then ModifieEtatProgression is called to apply them
        ' together.
        _frmChargementAppli.ModifieEtatProgression()

    End Sub

    Private Sub Formulaire_Ouvrir_Doc( _
        ByVal p_Fichier As String, _
        ByVal p_Extension As String)

        ' The path is the startup folder, the base name, the current language code and the
        ' extension joined together. For example, base "guide_", language "en" and extension
        ' ".pdf" give "<startup>\guide_en.pdf".
        Dim sFichier As String = Application.StartupPath & "\" & p_Fichier & g_Local.Language & p_Extension

        '-- Fichier trouvé, avec la langue courante :
        If My.Computer.FileSystem.FileExists(sFichier) Then

            ' Any exception from Process.Start is swallowed. A language file that exists but fails
            ' to open does not fall back to the French one.
            Try
                '-- Tenter d'ouvrir le fichier :
                System.Diagnostics.Process.Start(sFichier)

            Catch
            End Try

            '-- Fichier non trouvé, fichier version en Française :
        Else

            ' The "fr" variant is tried only when the language-specific file is missing; if it is
            ' absent too, the method does nothing.
            sFichier = Application.StartupPath & "\" & p_Fichier & "fr" & p_Extension

            If My.Computer.FileSystem.FileExists(sFichier) Then

                Try
                    '-- Tenter d'ouvrir le fichier :
                    System.Diagnostics.Process.Start(sFichier)

                Catch
                End Try

            End If

        End If

    End Sub

    ''' <summary>
    ''' Closes every open form except this one and p_Form_Appel (when given), then closes and
    ''' unloads the default instances of the six detail forms.
    ''' </summary>
    Public Sub Application_Fermer_Fenetres_Detail(Optional ByVal p_Form_Appel As System.Windows.Forms.Form = Nothing)

        Dim form_enCours As System.Windows.Forms.Form
        ' Handles are collected first and the forms are closed in a second loop, because closing a
        ' form while enumerating OpenForms would change that collection during the For Each.
        Dim liste_handle As New ArrayList

        '-- Récupérer la liste des handle des fenêtre enfants :
        For Each form_enCours In My.Application.OpenForms
            ' Both exclusions use reference identity, so only the exact form objects are kept
            ' open.
            If form_enCours Is Me = False Then
                If p_Form_Appel Is Nothing Then
                    liste_handle.Add(form_enCours.Handle)
                Else
                    If form_enCours Is p_Form_Appel = False Then
                        liste_handle.Add(form_enCours.Handle)
                    End If
                End If
            End If
        Next

        '-- Sur cette liste de handle, récupérer l'objet formulaire associé,
        '   donc fermer et disposer la mémoire de cet objet :
        Dim hdl As IntPtr
        For Each hdl In liste_handle
            ' FromHandle returns Nothing when the handle no longer maps to a live control, for
            ' example an owned form already closed together with its owner earlier in this loop;
            ' such entries are skipped.
            form_enCours = CType(Control.FromHandle(hdl), Form)
            If form_enCours Is Nothing = False Then
                form_enCours.Close()
                ' Dispose follows Close explicitly, so each collected form's resources are
                ' released here rather than left to the caller.
                form_enCours.Dispose()
                form_enCours = Nothing
            End If
        Next

        '-- Fermer les fenêtres de description et vider leur cache :
        If frmDetailAction.DefInstance Is Nothing = False Then
            frmDetailAction.DefInstance.Close()
            frmDetailAction.UnloadDefInstance()
        End If

        If frmDetailContact.DefInstance Is Nothing = False Then
            frmDetailContact.DefInstance.Close()
            frmDetailContact.UnloadDefInstance()
        End If

        If frmDetailEtablis.DefInstance Is Nothing = False Then
            frmDetailEtablis.DefInstance.Close()
            frmDetailEtablis.UnloadDefInstance()
        End If

        If frmDetailGroupe.DefInstance Is Nothing = False Then
            frmDetailGroupe.DefInstance.Close()
            frmDetailGroupe.UnloadDefInstance()
        End If

        If frmDetailOpport.DefInstance Is Nothing = False Then
            frmDetailOpport.DefInstance.Close()
            frmDetailOpport.UnloadDefInstance()
        End If

        If frmDetailSociete.DefInstance Is Nothing = False Then
            frmDetailSociete.DefInstance.Close()
            frmDetailSociete.UnloadDefInstance()
        End If

    End Sub

    ''' <summary>
    ''' Runs after a synchronization. Auto-sync preferences and cube options are reloaded before the
    ''' user, and the form is then re-initialized for that user.
    ''' </summary>
    Private Sub Application_Recharger_apres_synchro()

        g_AppLayer.Recharger_AutoSync_Preferences()
        g_AppLayer.Definir_Options_Cube()

        If g_WinUser.RechargerUser_Interactif() = False Then

            ' Me.Close does not leave this method, so it is left explicitly after a failed
            ' reload.
            Me.Close()
            Exit Sub
        End If

        ' _FormulaireCharge is False only while Formulaire_Init_User runs and is set back to True
        ' after it returns; an exception thrown by Formulaire_Init_User would leave it False.
        _FormulaireCharge = False

        Formulaire_Init_User()

        _FormulaireCharge = True


    End Sub

    ''' <summary>
    ''' Shows the preferences dialog modally and centered on screen, configured with the shared
    ''' _oBag; only an OK result triggers a list refresh.
    ''' </summary>
    Private Sub Application_Ouvrir_Fenetre_Preferences()

        Dim frm As New frmDialogPreferences

        With frm
            .Formulaire_Configurer(_oBag)
            .StartPosition = FormStartPosition.CenterScreen
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Action_Externe_Rafraichir_Liste()
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
            ' explicitly once its result has been used.
            .Dispose()
        End With

        frm = Nothing

    End Sub

#Region "GESTION DES MENUS"

    ''' <summary>
    ''' Assigns icons from resImages to the main menu items and to the popup (pop_ts_) items. The
    ''' same resource is reused for the create, modify, delete and favorite commands of every entity
    ''' kind.
    ''' </summary>
    Private Sub Menu_Initialiser()

        '-- menu Outils
        mnu_Apercu.Image = resImages.apercu
        mnu_Imprimer.Image = resImages.imprimer
        mnu_Couper.Image = resImages.couper
        mnu_Copier.Image = resImages.copier
        mnu_Coller.Image = resImages.coller

        '-- contextuel CONTACT
        mnu_NouveauContact.Image = resImages.creer
        mnu_ModifierContact.Image = resImages.modifier
        mnu_SupprimerContact.Image = resImages.supprimer

        '-- contextuel SOCIETE
        mnu_NouveauSociete.Image = resImages.creer
        mnu_ModifierSociete.Image = resImages.modifier
        mnu_SupprimerSociete.Image = resImages.supprimer

        '-- contextuel GROUPE
        mnu_NouveauGroupe.Image = resImages.creer
        mnu_ModifierGroupe.Image = resImages.modifier
        mnu_SupprimerGroupe.Image = resImages.supprimer

        '-- contextuel ACTION
        mnu_NouveauAction.Image = resImages.creer
        mnu_ModifierAction.Image = resImages.modifier
        mnu_SupprimerAction.Image = resImages.supprimer

        '-- contextuel PARTENAIRE
        mnu_NouveauPartenaire.Image = resImages.creer
        mnu_ModifierPartenaire.Image = resImages.modifier
        mnu_SupprimerPartenaire.Image = resImages.supprimer

        '-- contextuel OPPORTUNITE
        mnu_NouveauOpport.Image = resImages.creer
        mnu_ModifierOpport.Image = resImages.modifier
        mnu_SupprimerOpport.Image = resImages.supprimer

        '-- contextuel MEMO
        mnu_NouveauMemo.Image = resImages.creer
        mnu_ModifierMemo.Image = resImages.modifier
        mnu_SupprimerMemo.Image = resImages.supprimer

        '-- contextuel FOURNISSEUR
        mnu_NouveauFournisseur.Image = resImages.creer
        mnu_ModifierFournisseur.Image = resImages.modifier
        mnu_SupprimerFournisseur.Image = resImages.supprimer

        '-- contextuel CONCURRENT
        mnu_NouveauConcurrent.Image = resImages.creer
        mnu_ModifierConcurrent.Image = resImages.modifier
        mnu_SupprimerConcurrent.Image = resImages.supprimer

        '-- Onglet Accueil ---------------------------------------------------------------------------
        mnu_AllerAccueil.Image = resImages.crm_accueil
        mnu_AllerActions.Image = resImages.crm_action
        mnu_AllerConcurrents.Image = resImages.crm_concurrent
        mnu_AllerContact.Image = resImages.crm_contact
        mnu_AllerFournisseurs.Image = resImages.crm_fournisseur
        mnu_AllerGroupes.Image = resImages.crm_groupe
        mnu_AllerOpportunites.Image = resImages.crm_opportunite
        mnu_AllerPartenaires.Image = resImages.crm_partenaire
        mnu_AllerSocietes.Image = resImages.crm_societe

        '-- sous-menu contextuel : ajouter/retirer les FAVORIS
        mnu_AjouterFavorisContact.Image = resImages.ajouterFavori
        mnu_RetirerFavorisContact.Image = resImages.supprimerFavori

        ' Company, group, partner, competitor and supplier favorite items share the same two
        ' images as the contact ones.
        mnu_AjouterFavorisSociete.Image = resImages.ajouterFavori
        mnu_RetirerFavorisSociete.Image = resImages.supprimerFavori

        mnu_AjouterFavorisGroupe.Image = resImages.ajouterFavori
        mnu_RetirerFavorisGroupe.Image = resImages.supprimerFavori

        mnu_AjouterFavorisPartenaire.Image = resImages.ajouterFavori
        mnu_RetirerFavorisPartenaire.Image = resImages.supprimerFavori

        mnu_AjouterFavorisConcurrent.Image = resImages.ajouterFavori
        mnu_RetirerFavorisConcurrent.Image = resImages.supprimerFavori

        mnu_AjouterFavorisFournisseur.Image = resImages.ajouterFavori
        mnu_RetirerFavorisFournisseur.Image = resImages.supprimerFavori

        '-- menu Outils / APROPOS / PREFERENCES
        mnu_Preferences.Image = resImages.preferences
        mnu_APropos.Image = resImages.apropos
        mnu_Synchroniser.Image = resImages.synchroniser
        mnu_SynchroniserCube.Image = resImages.synchroniser
        mnu_Quitter.Image = resImages.quitter


        '-- Menu contextuel ---------------------------------------------------------------------------

        '---------------------SOCIETE--------------------
        pop_ts_NouveauSociete.Image = resImages.creer
        pop_ts_ModifierSociete.Image = resImages.modifier
        pop_ts_SupprimerSociete.Image = resImages.supprimer
        pop_ts_AjouterFavorisSociete.Image = resImages.ajouterFavori
        pop_ts_RetirerFavorisSociete.Image = resImages.supprimerFavori
        '---------------------GROUPE--------------------
        pop_ts_NouveauGroupe.Image = resImages.creer
        pop_ts_ModifierGroupe.Image = resImages.modifier
        pop_ts_SupprimerGroupe.Image = resImages.supprimer

        '---------------------CONTACT-------------------
        pop_ts_NouveauContact.Image = resImages.creer
        pop_ts_ModifierContact.Image = resImages.modifier
        pop_ts_SupprimerContact.Image = resImages.supprimer
        pop_ts_AjouterFavorisContact.Image = resImages.ajouterFavori
        pop_ts_RetirerFavorisContact.Image = resImages.supprimerFavori
        '---------------------OPPORTUNITE---------------
        pop_ts_NouveauOpport.Image = resImages.creer
        pop_ts_ModifierOpport.Image = resImages.modifier
        pop_ts_SupprimerOpport.Image = resImages.supprimer

        '---------------------ACTION--------------------
        pop_ts_NouveauAction.Image = resImages.creer
        pop_ts_ModifierAction.Image = resImages.modifier
        pop_ts_SupprimerAction.Image = resImages.supprimer
        '---------------------MEMO--------------------
        pop_ts_nouveauMemo.Image = resImages.creer
        pop_ts_ModifierMemo.Image = resImages.modifier
        pop_ts_SupprimerMemo.Image = resImages.supprimer
        '------------------PRIORITE---------
        pop_ts_PrioriteAction_0.Image = resImages.priBasse
        ' Only the priority items 0 and 2 receive an image here.
        pop_ts_PrioriteAction_2.Image = resImages.priHaute
        '--------------ACTION A FAIRE MAINTENANT
        pop_ts_ActionAfaire.Image = resImages.calendrier
        '----------------ETAT ACTION------
        pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        pop_ts_EtatAction_3.Image = resImages.etat_termine

    End Sub

    ''' <summary>
    ''' Each contact filter value keeps its own set of check states in _EtatCheckBoxesContact,
    ''' indexed by p_iVoirContact. The index must be within that array's bounds. This set includes
    ''' the "without company" box, which the company set lacks.
    ''' </summary>
    Private Sub EtatCheckBoxesContact_Memoriser(ByVal p_iVoirContact As Short)

        _EtatCheckBoxesContact(p_iVoirContact).Suspects_Checked = chk_FiltreContact_Suspects.Checked
        _EtatCheckBoxesContact(p_iVoirContact).Clients_Checked = chk_FiltreContact_Clients.Checked
        _EtatCheckBoxesContact(p_iVoirContact).Prospects_Checked = chk_FiltreContact_Prospects.Checked
        _EtatCheckBoxesContact(p_iVoirContact).Fournisseurs_Checked = chk_FiltreContact_Fournisseurs.Checked
        _EtatCheckBoxesContact(p_iVoirContact).Partenaires_Checked = chk_FiltreContact_Partenaires.Checked
        _EtatCheckBoxesContact(p_iVoirContact).Concurrents_Checked = chk_FiltreContact_Concurrents.Checked
        _EtatCheckBoxesContact(p_iVoirContact).SansSociete_Checked = chk_FiltreContact_Sans_Societe.Checked

    End Sub

    ''' <summary>
    ''' Reverses EtatCheckBoxesContact_Memoriser: writes back the seven states saved for
    ''' p_iVoirContact. Saving and then restoring under the same filter value returns the boxes to
    ''' the states they had when saved.
    ''' </summary>
    Private Sub EtatCheckBoxesContact_Restaurer(ByVal p_iVoirContact As Short)

        chk_FiltreContact_Suspects.Checked = _EtatCheckBoxesContact(p_iVoirContact).Suspects_Checked
        chk_FiltreContact_Clients.Checked = _EtatCheckBoxesContact(p_iVoirContact).Clients_Checked
        chk_FiltreContact_Prospects.Checked = _EtatCheckBoxesContact(p_iVoirContact).Prospects_Checked
        chk_FiltreContact_Fournisseurs.Checked = _EtatCheckBoxesContact(p_iVoirContact).Fournisseurs_Checked
        chk_FiltreContact_Partenaires.Checked = _EtatCheckBoxesContact(p_iVoirContact).Partenaires_Checked
        chk_FiltreContact_Concurrents.Checked = _EtatCheckBoxesContact(p_iVoirContact).Concurrents_Checked
        chk_FiltreContact_Sans_Societe.Checked = _EtatCheckBoxesContact(p_iVoirContact).SansSociete_Checked

    End Sub

#End Region

    ''' <summary>
    ''' Saves the six company-type boxes for filter value p_iVoirSociete; unlike the contact set,
    ''' there is no without-company flag. The index must be within _EtatCheckBoxesSociete.
    ''' </summary>
    Private Sub EtatCheckBoxesSociete_Memoriser(ByVal p_iVoirSociete As Short)

        _EtatCheckBoxesSociete(p_iVoirSociete).Suspects_Checked = chk_FiltreSociete_Suspects.Checked
        _EtatCheckBoxesSociete(p_iVoirSociete).Clients_Checked = chk_FiltreSociete_Clients.Checked
        _EtatCheckBoxesSociete(p_iVoirSociete).Prospects_Checked = chk_FiltreSociete_Prospects.Checked
        _EtatCheckBoxesSociete(p_iVoirSociete).Fournisseurs_Checked = chk_FiltreSociete_Fournisseurs.Checked
        _EtatCheckBoxesSociete(p_iVoirSociete).Partenaires_Checked = chk_FiltreSociete_Partenaires.Checked
        _EtatCheckBoxesSociete(p_iVoirSociete).Concurrents_Checked = chk_FiltreSociete_Concurrents.Checked

    End Sub

    ''' <summary>
    ''' Writes back the six saved states; Formulaire_Agencer_Filtres calls this with the companies
    ''' combo's selected value when that screen is shown.
    ''' </summary>
    Private Sub EtatCheckBoxesSociete_Restaurer(ByVal p_iVoirSociete As Short)

        chk_FiltreSociete_Suspects.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Suspects_Checked
        chk_FiltreSociete_Clients.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Clients_Checked
        chk_FiltreSociete_Prospects.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Prospects_Checked
        chk_FiltreSociete_Fournisseurs.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Fournisseurs_Checked
        chk_FiltreSociete_Partenaires.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Partenaires_Checked
        chk_FiltreSociete_Concurrents.Checked = _EtatCheckBoxesSociete(p_iVoirSociete).Concurrents_Checked

    End Sub

    ''' <summary>
    ''' Stores the closed, low, normal and high opportunity boxes for the filter value p_iVoirOpport.
    ''' That value must be a valid index into _EtatCheckBoxesOpport.
    ''' </summary>
    Private Sub EtatCheckBoxesOpport_Memoriser(ByVal p_iVoirOpport As Short)

        _EtatCheckBoxesOpport(p_iVoirOpport).Cloture_Checked = chk_FiltreOpport_Cloture.Checked
        _EtatCheckBoxesOpport(p_iVoirOpport).Bas_Checked = chk_FiltreOpport_Bas.Checked
        _EtatCheckBoxesOpport(p_iVoirOpport).Normal_Checked = chk_FiltreOpport_Normal.Checked
        _EtatCheckBoxesOpport(p_iVoirOpport).Haut_Checked = chk_FiltreOpport_Haut.Checked

    End Sub

    ''' <summary>
    ''' Writes back the four opportunity boxes saved for p_iVoirOpport, using the same index as
    ''' EtatCheckBoxesOpport_Memoriser.
    ''' </summary>
    Private Sub EtatCheckBoxesOpport_Restaurer(ByVal p_iVoirOpport As Short)

        chk_FiltreOpport_Cloture.Checked = _EtatCheckBoxesOpport(p_iVoirOpport).Cloture_Checked
        chk_FiltreOpport_Bas.Checked = _EtatCheckBoxesOpport(p_iVoirOpport).Bas_Checked
        chk_FiltreOpport_Normal.Checked = _EtatCheckBoxesOpport(p_iVoirOpport).Normal_Checked
        chk_FiltreOpport_Haut.Checked = _EtatCheckBoxesOpport(p_iVoirOpport).Haut_Checked

    End Sub

End Class
