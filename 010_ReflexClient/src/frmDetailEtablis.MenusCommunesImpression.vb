Imports ReflexClient.StorageArea.dsEtablissement0
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

#Region "Variables locales"

    'Variables de données

    '- Applications métier - Objet géo

    '---------------------------------
    '- Fenetres -----------------------
    '- Impression --------
    '- Mémos -------------
    '-----------------------------------

    '- Outils Module -------------------

    ' Controles dynamiques

    'Variables de gestion du formulaire
    'Filtrage ListeCommunes

    '- Options d'affichage (persistantes entre deux fenêtres) -----------------------

#End Region

#Region "Controles"
#End Region

    Private Structure sEtatCheckBoxesAction
        Public Etat0_Checked As Boolean
        Public Etat1_Checked As Boolean
        Public Etat2_Checked As Boolean
        Public Etat3_Checked As Boolean
        Public Famille1_Checked As Boolean
        Public Famille2_Checked As Boolean
        Public Famille3_Checked As Boolean
        Public Famille4_Checked As Boolean
        Public Famille5_Checked As Boolean
        Public Famille6_Checked As Boolean
        Public Retard_Checked As Boolean
    End Structure

#Region "Affichage Tabs"
    ''' <summary>
    ''' _EcranCourant holds the current view: ECRAN_GENERAL is General with Notes, ECRAN_CREATION is
    ''' General alone, then ECRAN_CONTACTS, ECRAN_OPPORTUNITES and ECRAN_ACTIONS. It is set to
    ''' ECRAN_CHANGEMENT while the tabs are rebuilt, so any view change requested during a rebuild
    ''' returns at once. PrintPage and Impression_Init choose what to print from the same codes, so a
    ''' new view needs a code in all three places.
    ''' </summary>
    Private Sub ChangementAffichage_general()
        'Vérification pour ne pas traiter plusieurs fois l'affichage
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        'Vérification spécifique : Pas d'affichage ici de la tab General (Toujours affiché)
        If _EcranCourant = ECRAN_GENERAL Then
            ' Already in state 2, so the tabs are not rebuilt. General is only brought back to the
            ' front, because the Notes tab may be the one selected.
            Me.ongr_Etablis.SelectedTab = ong_General
            Exit Sub
        End If
        'Modification de l'état d'affichage
        _EcranCourant = ECRAN_CHANGEMENT

        'Mise à jour de l'affichage
        'Pas de modification pour l'onglet général
        '------------------
        With Me.ongr_Etablis
            'Empêcher la mise à jour partielle de la form suite à maj d'une propriété
            .SuspendLayout()
            'Suppression de tous les onglets
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            'Comme cette routine sert pour 2 onglets différents, à la fois pour l'affichage normal (Général+Notes) et affichage notes seul
            'Obligation de réouvrir l'onglet Général dans tous les cas
            .TabPages.Add(ong_General)
            ' Notes is added after General so it stays the second tab. Clearing and re-adding the
            ' pages is what removes the list tab shown before.
            .TabPages.Add(ong_Notes)
            .SelectedTab = ong_General
            'Valider et permettre l'affichage du nouvel état
            .ResumeLayout()
        End With

        'Paramétrages supplémentaires pour affichage
        ChangementAffichage_Init()

        'Affichages spécifiques ------
        mnu_AllerGeneral.Checked = True
        mnut_Memo.Visible = True

        'Validation de l'état
        _EcranCourant = ECRAN_GENERAL

        'Mise à jour de la barre de statut
        Formulaire_Rafraichir_Bar_Statut()

        Me.ts_btn_General.Checked = True

    End Sub

    ''' <summary>
    ''' General tab alone, without Notes, in state 14. This only returns when already in 14 or
    ''' during a change, so it can be entered from state 2, and then the Notes tab is dropped.
    ''' </summary>
    Private Sub ChangementAffichage_Creation()
        'Vérification pour ne pas traiter plusieurs fois l'affichage
        If _EcranCourant = ECRAN_CHANGEMENT Or _EcranCourant = ECRAN_CREATION Then Exit Sub
        'Modification de l'état d'affichage
        _EcranCourant = ECRAN_CHANGEMENT

        'Mise à jour de l'affichage
        'Pas de modification pour l'onglet général
        '------------------
        With Me.ongr_Etablis
            'Empêcher la mise à jour partielle de la form suite à maj d'une propriété
            .SuspendLayout()
            'Suppression de tous les onglets
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            'Affichage spécifique de l'onglet général + Notes : Affichage pleine page sans onglets
            .TabPages.Add(ong_General)
            .SelectedTab = ong_General
            'Valider et permettre l'affichage du nouvel état
            .ResumeLayout()
        End With

        'Paramétrages supplémentaires pour affichage
        ChangementAffichage_Init()

        'Affichages spécifiques ------
        mnu_AllerGeneral.Checked = True

        'Validation de l'état
        Me.ts_btn_General.Checked = True
        ' Printing treats 14 like 2 and prints the detail sheet.
        _EcranCourant = ECRAN_CREATION

        'Mise à jour de la barre de statut
        Formulaire_Rafraichir_Bar_Statut()
    End Sub

    Private Sub ChangementAffichage_Contacts()
        'Vérification pour ne pas traiter plusieurs fois l'affichage
        If _EcranCourant = ECRAN_CONTACTS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        'Modification de l'état d'affichage
        _EcranCourant = ECRAN_CHANGEMENT

        'Mise à jour de l'affichage
        'Pas de modification pour l'onglet général
        '------------------
        With Me.ongr_Etablis
            'Empêcher la mise à jour partielle de la form suite à maj d'une propriété
            .SuspendLayout()
            'Suppression de tous les onglets
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' Ajout de l'onglet contact
            .TabPages.Add(ong_ListeContacts)
            .SelectedTab = ong_ListeContacts
            'Valider et permettre l'affichage du nouvel état
            .ResumeLayout()
        End With

        'Paramétrages supplémentaires pour affichage
        ChangementAffichage_Init()

        'Affichages spécifiques ------
        mnu_AllerContacts.Checked = True
        mnut_Contacts.Visible = True
        Me.ts_btn_ListeContact.Checked = True

        'Validation de l'état
        gri_ListeContact.Select(0)
        ' The first grid row is selected while the state is still 0, before the view is validated.
        _EcranCourant = ECRAN_CONTACTS

        'Mise à jour de la barre de statut
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    Private Sub ChangementAffichage_Opportunités()
        'Vérification pour ne pas traiter plusieurs fois l'affichage
        If _EcranCourant = ECRAN_OPPORTUNITES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        'Modification de l'état d'affichage
        _EcranCourant = ECRAN_CHANGEMENT

        'Mise à jour de l'affichage
        'Pas de modification pour l'onglet général
        '------------------
        With Me.ongr_Etablis
            'Empêcher la mise à jour partielle de la form suite à maj d'une propriété
            .SuspendLayout()
            'Suppression de tous les onglets
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' Ajout de l'onglet opportunité
            .TabPages.Add(ong_ListeOpportunites)
            .SelectedTab = ong_ListeOpportunites
            'Valider et permettre l'affichage du nouvel état
            .ResumeLayout()
        End With

        'Paramétrages supplémentaires pour affichage
        ChangementAffichage_Init()

        'Affichages spécifiques ------
        Me.mnu_AllerOpportunites.Checked = True
        Me.mnut_Opportunites.Visible = True
        ts_btn_ListeOpportunites.Checked = True

        'Validation de l'état
        gri_ListeOpport.Select(0)
        _EcranCourant = ECRAN_OPPORTUNITES

        'Mise à jour de la barre de statut
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    Private Sub ChangementAffichage_Actions()
        'Vérification pour ne pas traiter plusieurs fois l'affichage
        If _EcranCourant = ECRAN_ACTIONS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub
        'Modification de l'état d'affichage
        _EcranCourant = ECRAN_CHANGEMENT

        'Mise à jour de l'affichage
        'Pas de modification pour l'onglet général
        '------------------
        With Me.ongr_Etablis
            'Empêcher la mise à jour partielle de la form suite à maj d'une propriété
            .SuspendLayout()
            'Suppression de tous les onglets
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' Ajout de l'onglet action
            .TabPages.Add(ong_ListeActions)
            .SelectedTab = ong_ListeActions
            'Valider et permettre l'affichage du nouvel état
            .ResumeLayout()
        End With

        'Paramétrages supplémentaires pour affichage
        ChangementAffichage_Init()

        'Affichages spécifiques ------
        mnu_AllerActions.Checked = True
        mnut_Actions.Visible = True
        ts_btn_ListeActions.Checked = True

        'Validation de l'état
        gri_ListeAction.Select(0)
        _EcranCourant = ECRAN_ACTIONS

        'Mise à jour de la barre de statut
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region

#Region "Affichages Fenetres ET Options"
    ' Basculer - N'utiliser cette fonction que pour les options : appli classique
    'Possibilité de définir directement les valeurs pour les formulaires interne à une smdi
    Private Sub Option_Basculer_BarreOutlook()
        ' The stored flag changes first, then the menu check mark and the bar visibility follow
        ' it, so both always match the flag.
        _AfficherBarreOutlook = Not _AfficherBarreOutlook
        Option_Afficher_BarreOutlook()
    End Sub
    Private Sub Option_Basculer_BarreOutils()
        _AfficherBarreOutils = Not _AfficherBarreOutils
        Option_Afficher_BarreOutils()
    End Sub
    Private Sub Option_Basculer_BarreStatut()
        _AfficherBarreStatut = Not _AfficherBarreStatut
        Option_Afficher_BarreStatut()
    End Sub

    'Afficher
    Private Sub Option_Afficher_BarreOutlook()
        Me.mnu_BarreOutlook.Checked = _AfficherBarreOutlook
        ts_bar_Outlook.Visible = _AfficherBarreOutlook
    End Sub
    Private Sub Option_Afficher_BarreOutils()
        Me.mnu_BarreOutils.Checked = _AfficherBarreOutils
        ts_Outils.Visible = _AfficherBarreOutils
    End Sub
    Private Sub Option_Afficher_BarreStatut()
        Me.mnu_BarreStatut.Checked = _AfficherBarreStatut
        bar_Statut.Visible = _AfficherBarreStatut
    End Sub
    ''' <summary>
    ''' Applies all three stored flags to their menus and bars at once.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()
    End Sub
#End Region

#Region "Evènements OBJETS : Menus... et évènements liés soussement"

#Region "General Menu Fichier"

    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click
        _Win_Print.Configurer_Impression()
    End Sub

    ''' <summary>
    ''' Impression_Init must run before preview or print, so that list grids are prepared for the
    ''' current view.
    ''' </summary>
    Private Sub mnu_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub mnu_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub


    Private Sub mnu_Quitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click

        ' The window is hidden, not closed, and only when saving succeeds. On failure it stays
        ' open with the entry. Quit passes True, while the other save commands pass False.
        If Me.Etablis_Saisie_Enregistrer(True) Then
            Me.Hide()
        End If

    End Sub

#End Region

#Region "General Menu Affichage"
    Private Sub mnu_BarreMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub
    Private Sub mnu_BarreOutils_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub
    Private Sub mnu_BarreEtat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub


#End Region

#Region "General Menu Aller"
    Private Sub mnu_AllerGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click
        ChangementAffichage_general()
    End Sub

    Private Sub mnu_AllerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerContacts.Click
        ChangementAffichage_Contacts()
    End Sub

    Private Sub mnu_AllerOpportunites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerOpportunites.Click
        ChangementAffichage_Opportunités()
    End Sub

    Private Sub mnu_AllerActions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerActions.Click
        ChangementAffichage_Actions()
    End Sub

#End Region

#Region "Menu Element Commun"

    Private Sub mnu_ElementPremier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Premier.Click
        Navigation_First()
    End Sub

    Private Sub mnu_ElementPrecedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Precedent.Click
        Navigation_Previous()
    End Sub

    Private Sub mnu_ElementSuivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Suivant.Click
        Navigation_Next()
    End Sub

    Private Sub mnu_ElementDernier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Element_Dernier.Click
        Navigation_Last()
    End Sub

    Private Sub mnu_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click
        Etablis_Saisie_Enregistrer(False)
    End Sub

    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click
        If Etablis_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub

    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click
        ' A new blank entry is started only after the current one has been saved.
        If Etablis_Saisie_Enregistrer(False) Then
            Etablis_Saisie_Initialiser()
        End If
    End Sub

    Private Sub mnu_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click
        Etablis_Saisie_Supprimer()
    End Sub

    Private Sub mnu_Reactiver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click
        Etablis_Saisie_Reactiver()
    End Sub

    Private Sub mnu_Copier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Copier.Click
        Edition_Copier()
    End Sub

    Private Sub mnu_Couper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Couper.Click
        Edition_Couper()
    End Sub

    Private Sub mnu_Coller_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Coller.Click
        Edition_Coller()
    End Sub

    Private Sub mnu_SelectionnerTout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SelectionnerTout.Click
        Edition_SelectionnerTout()
    End Sub

#End Region

#Region "Menu Contact"
    Private Sub mnu_NouveauContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauContact.Click, pop_ts_NouveauContact.Click
        ' The new contact gets this row's company, site and country, so row_DetailEtablis must be
        ' loaded before these menus are used.
        frmMain.DefInstance.Contact_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, row_DetailEtablis.cod_pays)
    End Sub

    Private Sub mnu_ModifierContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierContact.Click, pop_ts_ModifierContact.Click
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub

    Private Sub mnu_SupprimerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerContact.Click, pop_ts_SupprimerContact.Click
        frmMain.DefInstance.Contact_Supprimer(gri_ListeContact)
    End Sub

    Private Sub mnu_AjouterFavoriscontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisContacts.Click, pop_ts_AjouterFavorisContact.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)
    End Sub

    Private Sub mnu_RetirerFavoriscontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisContact.Click, pop_ts_RetirerFavorisContact.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)
    End Sub

#End Region

#Region "Menu Opport"
    Private Sub mnu_Nouveauopport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauOpportunite.Click, pop_ts_NouveauOpport.Click
        Opport_Nouveau()
    End Sub

    Private Sub mnu_Modifieropport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierOpportunite.Click, pop_ts_ModifierOpport.Click
        Opport_Modifier()
    End Sub

    Private Sub mnu_Supprimeropport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerOpportunite.Click, pop_ts_SupprimerOpport.Click
        Opport_Supprimer()
    End Sub
#End Region

#Region "Menu Action"
    Private Sub mnu_Nouveauaction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauAction.Click, pop_ts_NouveauAction.Click
        frmMain.DefInstance.Action_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, 0, 0)
    End Sub

    Private Sub mnu_Modifieraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click, pop_ts_ModifierAction.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub mnu_Supprimeraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click, pop_ts_SupprimerAction.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub

    ''' <summary>
    ''' Quick changes to the selected action go through frmMain directly to the database, without
    ''' opening the action. The menus offer priority codes 0 to 2 and state codes 0 to 3.
    ''' </summary>
    Private Sub mnu_Action_Priorite0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 0)
    End Sub

    Private Sub mnu_Action_Priorite1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 1)
    End Sub

    Private Sub mnu_Action_Priorite2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 2)
    End Sub

    Private Sub mnu_Action_Etat0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 0)
    End Sub

    Private Sub mnu_Action_Etat1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_1.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 1)
    End Sub

    Private Sub mnu_Action_Etat2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_2.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 2)
    End Sub

    Private Sub mnu_Action_Etat3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_3.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 3)
    End Sub

    ''' <summary>
    ''' date_action is passed Nothing. The resulting value is decided by Action_ModifRapide.
    ''' </summary>
    Private Sub mnu_Action_Afaire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ActionAfaire.Click
        'Appeler la routine de modification rapide qui permet de modifier directement la BD
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "date_action", Nothing)
    End Sub

#End Region

#End Region

#Region "Evènements OBJETS : Barre d'outils OUTLOOK"

#Region "BarreOutlook boutons affichage"
    Private Sub ts_btn_General_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_General.Click
        Me.ChangementAffichage_general()
    End Sub

    Private Sub ts_btn_ListeContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        Me.ChangementAffichage_Contacts()
    End Sub

    Private Sub ts_btn_ListeOpportunites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeOpportunites.Click
        Me.ChangementAffichage_Opportunités()
    End Sub

    Private Sub ts_btn_ListeActions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeActions.Click
        Me.ChangementAffichage_Actions()
    End Sub

#End Region

#Region "Boutons ts_Outils"
    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        If Etablis_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Etablis_Saisie_Enregistrer(False)
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        If Etablis_Saisie_Enregistrer(False) Then
            Etablis_Saisie_Initialiser()
        End If
    End Sub

    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Etablis_Saisie_Supprimer()
    End Sub

    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        ' Apercu_Click : Aperçu de la fiche en affichage  ou liste des contacts ou opportunité ou actions
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        ' Imprimer_Click : Impression de la fiche en affichage  ou liste des contacts ou opportunité ou actions
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        Edition_Couper()
    End Sub

    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Edition_Copier()
    End Sub

    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Edition_Coller()
    End Sub

    Private Sub btn_ts_Outils_LivreBord_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Precedent.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_LivreBord_Previous()
    End Sub

    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_LivreBord_Next()
    End Sub

    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_First()
    End Sub

    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_Previous()
    End Sub

    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_Next()
    End Sub

    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click
        ' Forcer la validation de la saisie de la grille visible
        Me.Select(True, True)
        Navigation_Last()
    End Sub

    Private Sub btn_ts_Outils_Nouvelle_Action_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Action_Nouveau_Rapide.Click
        frmMain.DefInstance.Action_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, 0, 0)
    End Sub
#End Region

#Region "Boutons ts_Action"
    'SPECIFIQUE ACTION------------------------------------------------------------
    Private Sub btn_ts_Action_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Nouveau.Click
        frmMain.DefInstance.Action_Nouveau(row_DetailEtablis.id_societe, row_DetailEtablis.id_etablissement, 0, 0)
    End Sub

    Private Sub btn_ts_Action_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Modifier.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub btn_ts_Action_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Supprimer.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub

#End Region

#End Region

#Region "Evènements OBJETS : Divisions + Later"

    ''' <summary>
    ''' The splitter position is saved to the user settings only after load, so sizing done while
    ''' the form is built does not overwrite the saved value.
    ''' </summary>
    Private Sub Split_Memo_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split_Memo.SplitterMoved
        If _FormulaireCharge Then g_WinUser.App_Notes_SplitPosition = Me.Split_Memo.SplitPosition
    End Sub

#Region "Liste des communes"
    Private Sub txt_Code_postal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Code_postal.Enter
        _ListeCommune_Escape = False
    End Sub

    Private Sub txt_Code_postal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Code_postal.Leave
        Me.lis_Commune.Visible = False
    End Sub

    ''' <summary>
    ''' Keys are handled only while the list is shown. Up and Down move by one, and moves past
    ''' either end are ignored by f_Communes_Select. Enter takes the selected commune and Escape
    ''' hides the list. e.Handled stops the text box from also acting on these keys.
    ''' </summary>
    Private Sub txt_Code_postal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Code_postal.KeyDown
        Dim i_Index As Integer = -1
        If Me.lis_Commune.Visible Then
            If e.KeyCode = Keys.Up Then
                f_Communes_Select(Me.lis_Commune.SelectedIndex - 1)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Down Then
                f_Communes_Select(Me.lis_Commune.SelectedIndex + 1)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Enter Then
                f_Communes_Choisir_Ville()
                Me.txt_Ville.Select()
                Me.txt_Ville.Focus()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                If Me.lis_Commune.Visible Then
                    Me.lis_Commune.Visible = False
                    _ListeCommune_Escape = True
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The list is driven from the postal code only when the country is French and not null, and
    ''' only on digit or letter keys. Arrows, Enter and Escape, handled in KeyDown, do not filter
    ''' again. After Escape, _ListeCommune_Escape keeps the list closed until the field is entered
    ''' again. Under 2 characters the list is hidden. From 2 characters it is loaded with the typed
    ''' text.
    ''' </summary>
    Private Sub txt_Code_postal_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Code_postal.KeyUp
        If Not IsDBNull(row_DetailEtablis.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(row_DetailEtablis.cod_pays) Then
            If SystemTools.Key_IsDigitOrLetter(e.KeyValue) AndAlso Not _ListeCommune_Escape Then
                ' Filtrer la liste / pas avant 2 caracteres saisis
                If txt_Code_postal.Text.Length < 2 Then
                    Me.lis_Commune.Visible = False
                Else
                    ' Charger les communes par code postal
                    f_Communes_Charger_par_Code_Postal(False)
                    ' Etre sur que 5 caracteres tapé
                    If txt_Code_postal.Text.Length < 5 Then
                        ' moins de 5 caracteres saisis : Essayer de le placer sur le 1er du mm code postal
                        f_Communes_Chercher_Code_Postal()
                    Else
                        ' 5 Caracteres saisis
                        If Me.dv_ListeCommune.Count = 1 Then
                            'Si 1 seul trouvé : Utiliser cette cette valeur
                            f_Communes_Select(0)
                            ' All 5 characters are typed and there is a single match. It is taken
                            ' without asking, the list is closed and focus moves to the town.
                            f_Communes_Choisir_Ville()
                            Dim strvalues() As String = Me.lis_Commune.SelectedValue.Split(CChar(Microsoft.VisualBasic.vbTab))
                            Me.txt_Code_postal.BoxText = strvalues(0).Trim
                            Me.txt_Ville.BoxText = strvalues(1).Trim
                            ' Pointer la sélection sur le champs ville puis grille
                            Me.lis_Commune.Visible = False
                            Me.txt_Ville.Select()
                            Me.txt_Ville.Focus()
                        ElseIf Me.dv_ListeCommune.Count = 0 Then
                            'Si pas de valeur valide : enlever le code postal  et passer à la saisie ville 
                            Me.lis_Commune.Visible = False
                            Me.txt_Ville.Select()
                            Me.txt_Ville.Focus()
                        Else
                            ' Si plusieurs : Essayer de placer le curseur le curseur dans la liste déroulante 
                            ' Ne changer le curseur que s'il n'y a que peu de villes trouvées
                            f_Communes_Chercher_Code_Postal()
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' The list is reloaded by postal code, sorted by town, only when 2 to 4 postal code characters
    ''' are typed. A full code or a shorter one leaves the list as it is. Clearing
    ''' _ListeCommune_Escape lets the list open again.
    ''' </summary>
    Private Sub txt_Ville_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Ville.Enter
        _ListeCommune_Escape = False
        ' Charger les communes par code postal
        If Not IsDBNull(row_DetailEtablis.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(row_DetailEtablis.cod_pays) _
            And (txt_Code_postal.Text.Length > 1) And (txt_Code_postal.Text.Length < 5) Then
            f_Communes_Charger_par_Code_Postal(True)
            f_Communes_Chercher_Ville()
        End If
    End Sub

    Private Sub txt_Ville_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Ville.Leave
        ' Enlever la lsite des communes
        Me.lis_Commune.Visible = False

        ' Department and region are reloaded only once the form is loaded.
        If _FormulaireCharge Then
            Champs_Charger_DepartementRegion(False)
        End If


    End Sub

    ''' <summary>
    ''' Same keys as for the postal code, except that Enter moves on to the country box.
    ''' </summary>
    Private Sub txt_Ville_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Ville.KeyDown
        Dim i_Index As Integer = -1
        If Me.lis_Commune.Visible Then
            If e.KeyCode = Keys.Up Then
                f_Communes_Select(Me.lis_Commune.SelectedIndex - 1)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Down Then
                f_Communes_Select(Me.lis_Commune.SelectedIndex + 1)
                e.Handled = True
            ElseIf e.KeyCode = Keys.Enter Then
                f_Communes_Choisir_Ville()
                Me.cbo_Pays.Select()
                Me.cbo_Pays.Focus()
                e.Handled = True
            ElseIf e.KeyCode = Keys.Escape Then
                If Me.lis_Commune.Visible Then
                    Me.lis_Commune.Visible = False
                    _ListeCommune_Escape = True
                    e.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' With fewer than 2 postal code characters, the list is loaded from the town's first letter.
    ''' Otherwise it is loaded by postal code, sorted by town. The town filter is applied afterwards
    ''' in both cases.
    ''' </summary>
    Private Sub txt_Ville_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txt_Ville.KeyUp
        If Not IsDBNull(row_DetailEtablis.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(row_DetailEtablis.cod_pays) Then
            If SystemTools.Key_IsDigitOrLetter(e.KeyValue) AndAlso Not _ListeCommune_Escape Then
                If txt_Ville.Text.Length = 0 Then
                    Me.lis_Commune.Visible = False
                Else
                    If txt_Code_postal.Text.Length < 2 Then
                        ' Charger les communes par ville
                        f_Communes_Charger_par_ville()
                    Else
                        ' Charger les communes par code postal
                        f_Communes_Charger_par_Code_Postal(True)
                    End If

                End If
                f_Communes_Chercher_Ville()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads every commune matching the typed postal code text. _ListeCommune_Ville is set to ":",
    ''' so the next load by town is not skipped as already loaded unless the town text itself starts
    ''' with ":". The list is sorted by town when called from the town field and by postal code
    ''' otherwise.
    ''' </summary>
    Private Sub f_Communes_Charger_par_Code_Postal(ByVal p_Tri_par_ville As Boolean)
        ' Charger la liste de toutes les communes suivant le departrement dans une liste
        Cursor.Current = Cursors.WaitCursor
        Me._ListeCommune_Departement = txt_Code_postal.Text
        Me._ListeCommune_Ville = ":"
        _App_Geo.Fill_Liste_Communes_ByCode_Postal(Me.ds_ListeCommune, Me._ListeCommune_Departement)
        Cursor.Current = Cursors.Default
        Me.dv_ListeCommune.Sort = CType(IIf(p_Tri_par_ville, "ville", "code_postal"), String)
    End Sub

    ''' <summary>
    ''' Loads communes only by the town's first letter. While the typed town still starts with the
    ''' loaded text, the list is reused and only the filter changes. Example: typing "B", "Bo" and
    ''' then "Bor" loads once, for "B". txt_Ville must not be empty here, and the only caller checks
    ''' that.
    ''' </summary>
    Private Sub f_Communes_Charger_par_ville()
        ' Charger la liste de toutes les communes suivant la ville dans une liste
        ' Si Ville commence par ville chargée, la liste a déjà été chargé - Inutile de la recharger
        If txt_Ville.Text.StartsWith(Me._ListeCommune_Ville) Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        Me._ListeCommune_Departement = "00"
        Me._ListeCommune_Ville = txt_Ville.Text.Substring(0, 1)
        _App_Geo.Fill_Liste_Communes_ByVille(Me.ds_ListeCommune, Me._ListeCommune_Ville)
        Me.dv_ListeCommune.Sort = "ville"
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' The caller has already loaded the list by postal code, so any town filter left from the town
    ''' field is removed before the search.
    ''' </summary>
    Private Sub f_Communes_Chercher_Code_Postal()
        '   Imposer le filtre aucun filtre (La ligne est déjà chargée par le code aprés la frappe de 2 chiffres - cf Form_txt_Code_postal_KeyUp )

        Dim i_Index As Integer = -1

        ' Pas de vérification plus de 2 caracteres saisis - Déjà effectué avant appel de la function
        ' Supprimer le filtrage
        Me.dv_ListeCommune.RowFilter = ""
        Me.lis_Commune.Visible = True
        Me.lis_Commune.BringToFront()

        ' Déplacer la sélection sur le 1er caractère correspondant à la saisie
        i_Index = DataviewTools.Find_Approx(Me.dv_ListeCommune, "code_postal", Me.txt_Code_postal.Text)
        f_Communes_Select(i_Index)

    End Sub

    ''' <summary>
    ''' The loaded communes are filtered on the first word of the town. Its soundex is matched
    ''' anywhere in soundex_ville, and the word itself at the start of ville. Example: "Saint Denis"
    ''' searches with "Saint". A leading space makes IndexOf return 0, and then the whole text is
    ''' used.
    ''' </summary>
    Private Sub f_Communes_Chercher_Ville()
        Dim str_Recherche As String
        Dim str_Sdx_Recherche As String
        Dim str_Filtre As String
        Dim i_Index As Integer = -1

        ' filtrer sur soundex
        str_Recherche = ""
        str_Sdx_Recherche = ""
        str_Filtre = ""
        If txt_Ville.Text.IndexOf(" ") > 0 Then
            str_Recherche = txt_Ville.Text.Substring(0, Me.txt_Ville.Text.IndexOf(" "))
        Else
            str_Recherche = txt_Ville.Text
        End If
        str_Sdx_Recherche = Me._oSoundex.CalcSoundex(str_Recherche)
        ' Utilisation directe du soundex
        SqlTools.addLikeMidFilter(str_Filtre, str_Sdx_Recherche, "soundex_ville")
        ' Ne pas repremdre en compte ceux qui sont filtrés sur le code postal
        SqlTools.addLikeStartFilter(str_Filtre, str_Recherche, "ville")
        Me.dv_ListeCommune.RowFilter = str_Filtre

        Me.lis_Commune.Visible = True
        Me.lis_Commune.BringToFront()

        ' Déplacer la sélection sur le 1er caractère correspondant à la saisie
        i_Index = DataviewTools.Find_Approx(Me.dv_ListeCommune, "ville", Me.txt_Ville.Text)
        f_Communes_Select(i_Index)

    End Sub

    ''' <summary>
    ''' Indexes out of range, including -1 from Find_Approx, are ignored. The selection is kept 4
    ''' rows below the top of the list when possible. Example: index 10 gives TopIndex 6, and index
    ''' 2 gives 0.
    ''' </summary>
    Private Sub f_Communes_Select(ByVal Index As Integer)
        Dim i_Current As Integer = 0
        If Index >= 0 AndAlso Index < Me.lis_Commune.Items.Count Then
            Me.lis_Commune.SetSelected(Index, True)
            i_Current = Index - 4
            Me.lis_Commune.TopIndex = CType(IIf(i_Current > 0, i_Current, 0), Integer)
        End If
    End Sub

    Private Sub lis_Commune_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Commune.DoubleClick
        f_Communes_Choisir_Ville()
        Me.cbo_Pays.Select()
        Me.cbo_Pays.Focus()
    End Sub

    ''' <summary>
    ''' The chosen code and town are written both into the record row and into the text boxes.
    ''' Nothing is written when no line is selected. After load, department and region are still
    ''' refreshed, and the list is always closed.
    ''' </summary>
    Private Sub f_Communes_Choisir_Ville()
        ' Charger la ville et le code postal sélectionnés si la sélection existe
        Dim strvalues() As String
        If Me.lis_Commune.SelectedIndex >= 0 Then
            ' Each list value holds the postal code, a tab, then the town, and both parts are
            ' trimmed. A value without a tab would fail on strvalues(1).
            strvalues = lis_Commune.SelectedValue.Split(CChar(Microsoft.VisualBasic.vbTab))
            row_DetailEtablis.code_postal = strvalues(0).Trim
            row_DetailEtablis.ville = strvalues(1).Trim

            Me.txt_Code_postal.BoxText = row_DetailEtablis.code_postal
            Me.txt_Ville.BoxText = row_DetailEtablis.ville
        End If
        If _FormulaireCharge Then
            ' Charger le departement et la region correspondant à la ville / code postal choisi
            Champs_Charger_DepartementRegion(False)
        End If
        ' Enlever la liste des communes
        Me.lis_Commune.Visible = False
    End Sub

#End Region

#End Region

#Region "Evènements objets : Printdocument 1er affichage"

    ''' <summary>
    ''' Called once per printed page. The page body depends on the view that was current when
    ''' printing started, and states 2 and 14 both print the detail sheet. The footer is printed on
    ''' every page after the body.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' Réinitialisation Du paragraphe
        ' En cas d'erreur, il ne faut pas re-initialiser le print à 0 sinon boucle infinie
        ' Le Newpgae est effectué à la fonction delete (Lancée par le bouton OK) et pas par le bar du formulaire
        _Win_Print.NewPage()

        ' Impression de la page
        Select Case _EcranCourant
            Case ECRAN_GENERAL, ECRAN_CREATION
                'Impression fiche détaillée
                Impression_Detail(e)

            Case ECRAN_CONTACTS
                'Impression liste des contacts
                Me.gri_ListeContact.PrintPage(e)

            Case ECRAN_OPPORTUNITES
                ' Impression de la liste des opport
                Impression_ListeOpport(e)

            Case ECRAN_ACTIONS
                ' Impression de la liste des actions
                Impression_ListeAction(e)

        End Select

        ' Impression du bas de page
        _Win_Print.Imprimer_bas_page(e, False)


    End Sub

    ''' <summary>
    ''' Only the list views need their grid prepared before printing, so nothing is done for
    ''' ECRAN_GENERAL and ECRAN_CREATION. Preview and direct print both call this first.
    ''' </summary>
    Private Sub Impression_Init()
        Select Case _EcranCourant

            Case ECRAN_CONTACTS
                'Impression liste des contacts
                Me.gri_ListeContact.InitPrint()

            Case ECRAN_OPPORTUNITES
                ' Impression de la liste des opport
                Me.gri_ListeOpport.InitPrint()

            Case ECRAN_ACTIONS
                ' Impression de la liste des actions
                Me.gri_ListeAction.InitPrint()

        End Select
    End Sub

    ''' <summary>
    ''' Detail print in two steps. While Paragraph is 0, the first page gets the title, the
    ''' cancelled mark when annule is set, and the General page controls. If the user's preference
    ''' asks for notes and there are memos, the memo list is queued, Paragraph moves on and another
    ''' page is requested. Every later page prints the queued history text.
    ''' </summary>
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim m_Point As Point
        Dim m_tab As TabPage
        m_Point = New Point()
        m_tab = Me.ongr_Etablis.SelectedTab
        ' Impression des différentes parties de la page
        If _Win_Print.Paragraph = 0 Then
            ' Titre
            _Win_Print.Imprimer_Titre(e, Me.Text)
            ' En annulé
            If Me.row_DetailEtablis.annule Then _Win_Print.Imprimer_Annule(e)
            ' Mémos si besoin
            ' -------------------------------------------
            Me.ongr_Etablis.SelectedTab = ong_General
            ' Négociable car maintenant fixe dans la form
            m_Point.X = e.MarginBounds.X - txt_Lib_Societe.Left
            ' The offset places txt_Lib_Societe at the left print margin and 50 units below the
            ' top margin. Example: margins at (100, 100) and a text box at Left 12, Top 20 give an
            ' offset of (88, 130).
            m_Point.Y = e.MarginBounds.Y - Me.txt_Lib_Societe.Top + 50
            ' The General tab was selected just before this call. It is the source of the printed
            ' controls, even when Notes or another tab is shown.
            Me._oVSCtlManager.Imprimer_Controles_DataBox(e, Me.ong_General.Controls, m_Point)
            ' -------------------------------------------
            ' Puis zone historique
            If g_WinUser.Pref_Detail_ImpNotes AndAlso Me._Win_Memo.Count > 0 Then
                Me._Win_Memo.Preparer_impression_Liste(Me._Win_Print)
                Me._Win_Print.NextParagraph()
                ' This forces one more page, which prints the queued history. Without it the memos
                ' would be queued but never printed.
                e.HasMorePages = True
            End If
        Else
            ' Impression de l'historique
            _Win_Print.Imprimer_Texte(e)
        End If

        ' The tab selected before printing is put back. This runs on every page, including pages
        ' that only print history.
        Me.ongr_Etablis.SelectedTab = m_tab
    End Sub

    Private Sub Impression_ListeOpport(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        ' Two steps that can share a page. Step 0 prints the grid, possibly over several pages.
        ' Once the grid reports no more pages, Paragraph moves to 1 and Y is set 24 units below
        ' the grid's last printed line. The second test is a separate If, not ElseIf, so the
        ' status bar text is printed on the same page that ends the grid.
        If Me._Win_Print.Paragraph = 0 Then
            Me.gri_ListeOpport.PrintPage(e)
            If Not e.HasMorePages Then
                Me._Win_Print.NextParagraph()
                Me._Win_Print.Y = Me.gri_ListeOpport.CurrentYPrint + 24
            End If
        End If

        If Me._Win_Print.Paragraph = 1 Then
            ' Impression du filtre dans une certaine police
            Me._Win_Print.Imprimer_Ligne(e, Me.bar_Statut_PanelMsg.Text, 9.0!)
        End If

    End Sub

    ''' <summary>
    ''' Same two-step order as Impression_ListeOpport, for the actions grid.
    ''' </summary>
    Private Sub Impression_ListeAction(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If _Win_Print.Paragraph = 0 Then
            Me.gri_ListeAction.PrintPage(e)
            If Not e.HasMorePages Then
                Me._Win_Print.NextParagraph()
                Me._Win_Print.Y = Me.gri_ListeAction.CurrentYPrint + 24
            End If
        End If

        If Me._Win_Print.Paragraph = 1 Then
            ' Impression du filtre dans une certaine police
            Me._Win_Print.Imprimer_Ligne(e, Me.bar_Statut_PanelMsg.Text, 9.0!)
        End If

    End Sub
#End Region

#Region "Evènements KEY des objets"
    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
        End Select
    End Sub

#End Region

End Class
