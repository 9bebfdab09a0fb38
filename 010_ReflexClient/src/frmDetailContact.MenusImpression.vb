' Handles the contact detail form's screen switching, bar toggles, menu and toolbar commands,
' printing and the company and establishment links. Menu items and toolbar buttons lead into a few
' shared routines. The ChangementAffichage methods rebuild the tab pages and store _EcranCourant.
' PrintDocument1_PrintPage and Impression_Init later read that value to choose what to print.
' Printing moves through parts counted by _Win_Print.Paragraph, and the page handlers set
' e.HasMorePages while a part remains. The picker, title combo, email and splitter handlers do
' nothing until _FormulaireCharge is set.
Imports CalreVo.Kernel
Imports System.Runtime.InteropServices
Imports CalreVo.Common
Imports CalreVo.Controls
Imports vk = CalreVo.Kernel
Imports VS = ReflexClient.StorageArea
Imports ReflexClient.StorageArea
Imports ReflexClient.tools
Imports ReflexClient.AppLayer

Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

#Region " Contrôles "

#End Region

#Region " Claquées de frmDetailSociete "

#End Region

#Region " Formulaire - Déclarations "

    'Délégation des déclarations de style et droits utilisateurs

    '--------------------------------------------------------
    ' Gestion de la ligne de la table contact dans le dataSet
    '--------------------------------------------------------

    '-----------------------------------------------
    '  Gestion de la ligne de la table etablis dans le dataSet
    '-----------------------------------------------
    '  Delegation de la declaration
    '   Pour gerer le libelle court de l'etablissement


    '-----------------------------------------
    ' Gestion des fenetres filles d'impression
    '-----------------------------------------

#End Region

#Region " estion des ecrans bascule "

    Private Partial Structure sEtatCheckBoxesAction
        ''' <summary>
        ''' Checked states of sixteen action check boxes grouped by kind: three level flags (Bas,
        ''' Normal, Haut), four states numbered 0 to 3, six families, the Entrant and Sortant flags
        ''' and a Retard flag.
        ''' </summary>
        Public Bas_Checked As Boolean
        Public Normal_Checked As Boolean
        Public Haut_Checked As Boolean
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
        Public Entrant_Checked As Boolean
        Public Sortant_Checked As Boolean
        Public Retard_Checked As Boolean
    End Structure

    ''' <summary>
    ''' Common reset used by the switches to the general, opportunity and action screens. It clears
    ''' the check marks of the three screen menu items and the three toolbar buttons, and hides the
    ''' three screen-specific menus. The caller then checks and shows only its own items. The three
    ''' switches call it after the tab pages are rebuilt and before the new screen value is stored.
    ''' </summary>
    Private Sub ChangementAffichage_Init()
        'Décocher tout
        '¯¯¯¯¯¯¯¯¯¯¯¯¯
        Me.mnu_AllerGeneral.Checked = False
        Me.mnu_AllerOpportunites.Checked = False
        Me.mnu_AllerActions.Checked = False
        Me.ts_btn_General.Checked = False
        Me.ts_btn_ListeOpportunites.Checked = False
        Me.ts_btn_ListeActions.Checked = False
        Me.mnut_Opportunites.Visible = False
        Me.mnut_Actions.Visible = False
        Me.mnut_Memo.Visible = False
    End Sub

    Private Sub ChangementAffichage_general()

        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        ' When the general screen is already shown, only the General page is brought to the front,
        ' since the user may be on the Meta or Notes page. The pages are not rebuilt.
        If _EcranCourant = ECRAN_GENERAL Then
            Me.ongr_Contact.SelectedTab = Me.ong_General
            Exit Sub

        End If

        ' While _EcranCourant is ECRAN_CHANGEMENT, every ChangementAffichage method exits at its first test, so a
        ' call made while the tab pages are being rebuilt does nothing. The real value is stored
        ' again only once the menus and buttons match the new screen.
        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Contact
            ' Layout is suspended while pages are removed and added, so the control lays itself
            ' out once at ResumeLayout.
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' Clear removes the pages from the tab control without disposing them, so any screen
            ' can add the same page objects back.
            .TabPages.Clear()
            ' The general screen is the only one with three pages (General, Meta and Notes).
            ' General is selected whatever page was open before.
            .TabPages.Add(ong_General)
            .TabPages.Add(ong_Meta)
            .TabPages.Add(ong_Notes)
            .SelectedTab = Me.ong_General
            .ResumeLayout()
        End With

        Me.ChangementAffichage_Init()

        ' Only the general screen shows the memo menu; Init has just hidden it along with the
        ' others.
        Me.mnut_Memo.Visible = True

        Me.mnu_AllerGeneral.Checked = True

        ' The screen value is stored before the status bar refresh, so the refresh runs with the
        ' final screen rather than ECRAN_CHANGEMENT.
        _EcranCourant = ECRAN_GENERAL

        Formulaire_Rafraichir_Bar_Statut()

        Me.ts_btn_General.Checked = True

    End Sub

    Private Sub ChangementAffichage_Creation()

        ' A repeated call on the creation screen does nothing at all, unlike the general screen,
        ' because its single page is already selected.
        If _EcranCourant = ECRAN_CHANGEMENT Or _EcranCourant = ECRAN_CREATION Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT
        With ongr_Contact
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' Creation shows the General page alone, and no screen-specific menu stays visible
            ' after Init.
            .TabPages.Add(ong_General)
            .SelectedTab = Me.ong_General
            .ResumeLayout()
        End With

        Me.ChangementAffichage_Init()

        Me.mnu_AllerGeneral.Checked = True
        Me.ts_btn_General.Checked = True

        _EcranCourant = ECRAN_CREATION

        Formulaire_Rafraichir_Bar_Statut()


    End Sub

    Private Sub ChangementAffichage_Opportunités()

        ' The pages stay untouched both when this screen is already shown and while another switch
        ' is in progress.
        If _EcranCourant = ECRAN_OPPORTUNITES Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Contact
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' The opportunity list replaces all pages. For this screen, printing prints the grid
            ' through Impression_ListeOpport.
            .TabPages.Add(ong_ListeOpportunites)
            .SelectedTab = Me.ong_ListeOpportunites
            .ResumeLayout()
        End With

        Me.ChangementAffichage_Init()

        Me.mnu_AllerOpportunites.Checked = True

        Me.mnut_Opportunites.Visible = True

        Me.ts_btn_ListeOpportunites.Checked = True

        ' Select(0) is called on the grid once its page is in place and the menus are set, before
        ' the screen value is stored.
        gri_ListeOpport.Select(0)

        _EcranCourant = ECRAN_OPPORTUNITES

        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    Private Sub ChangementAffichage_Actions()

        If _EcranCourant = ECRAN_ACTIONS Or _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        _EcranCourant = ECRAN_CHANGEMENT

        With ongr_Contact
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            ' Same sequence as the opportunity screen, using the action grid, its menu and its
            ' toolbar button.
            .TabPages.Add(ong_ListeActions)
            .SelectedTab = Me.ong_ListeActions
            .ResumeLayout()
        End With

        Me.ChangementAffichage_Init()

        Me.mnu_AllerActions.Checked = True

        Me.mnut_Actions.Visible = True

        Me.ts_btn_ListeActions.Checked = True

        gri_ListeAction.Select(0)

        _EcranCourant = ECRAN_ACTIONS

        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region

#Region " Gestion des barres "

    ''' <summary>
    ''' Each toggle flips its flag and then applies it through the matching Option_Afficher method.
    ''' The menu check mark and the bar visibility are set from the same flag, so they stay in step.
    ''' </summary>
    Private Sub Option_Basculer_BarreOutlook()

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

    ''' <summary>
    ''' Applies the stored flag to both the menu check mark and the bar without changing it, so
    ''' calling it twice gives the same result.
    ''' </summary>
    Private Sub Option_Afficher_BarreOutlook()

        Me.mnu_BarreOutlook.Checked = _AfficherBarreOutlook
        Me.ts_bar_Outlook.Visible = _AfficherBarreOutlook

    End Sub

    Private Sub Option_Afficher_BarreOutils()

        Me.mnu_BarreOutils.Checked = _AfficherBarreOutils
        Me.ts_Outils.Visible = _AfficherBarreOutils

    End Sub

    Private Sub Option_Afficher_BarreStatut()

        Me.mnu_BarreStatut.Checked = _AfficherBarreStatut
        Me.bar_Statut.Visible = _AfficherBarreStatut

    End Sub

    ''' <summary>
    ''' Applies the three stored flags without changing any of them.
    ''' </summary>
    Private Sub Option_Afficher()

        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()

    End Sub

#End Region

#Region " Gestion des menus et boutons "

    ''' <summary>
    ''' This is the only print command that skips Impression_Init, since it prints nothing.
    ''' </summary>
    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click

        _Win_Print.Configurer_Impression()

    End Sub

    Private Sub mnu_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click

        ' Impression_Init comes first so the current screen's grid is ready before the preview
        ' starts.
        Call Impression_Init()
        _Win_Print.Ouvrir_Apercu()

    End Sub

    Private Sub mnu_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click

        Call Impression_Init()
        _Win_Print.Impression_Directe()

    End Sub

    Private Sub mnu_Quitter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click

        ' The form is hidden, not closed, and only when the save returns True. Quitter passes True
        ' where the other save commands pass False.
        If Me.Contact_Saisie_Enregistrer(True) Then Me.Hide()

    End Sub

    Private Sub mnu_BarreMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click

        Call Me.Option_Basculer_BarreOutlook()
    End Sub

    Private Sub mnu_BarreOutils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click

        Call Me.Option_Basculer_BarreOutils()

    End Sub

    Private Sub mnu_BarreEtat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click

        Call Me.Option_Basculer_BarreStatut()

    End Sub

    Private Sub mnu_AllerGeneral_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click

        Call Me.ChangementAffichage_general()

    End Sub

    Private Sub mnu_AllerOpportunites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerOpportunites.Click

        Call Me.ChangementAffichage_Opportunités()

    End Sub

    Private Sub mnu_AllerActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AllerActions.Click

        Call Me.ChangementAffichage_Actions()

    End Sub

    Private Sub mnu_ElementPremier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Premier.Click

        Call Me.Navigation_First()

    End Sub

    Private Sub mnu_ElementPrecedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Precedent.Click

        Call Me.Navigation_Previous()

    End Sub

    Private Sub mnu_ElementSuivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Suivant.Click

        Call Me.Navigation_Next()

    End Sub

    Private Sub mnu_ElementDernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Element_Dernier.Click

        Call Me.Navigation_Last()

    End Sub

    Private Sub mnu_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click

        Call Me.Contact_Saisie_Enregistrer(False)

    End Sub

    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click

        ' Save, then hide. A failed save leaves the form open with the entered data.
        If Me.Contact_Saisie_Enregistrer(False) Then Me.Hide()

    End Sub

    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click

        ' Contact_Saisie_Initialiser clears the entry for a new contact and runs only after a
        ' successful save.
        If Me.Contact_Saisie_Enregistrer(False) Then Me.Contact_Saisie_Initialiser()

    End Sub

    Private Sub mnu_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click

        Call Me.Contact_Saisie_Supprimer()

    End Sub

    Private Sub mnu_Reactiver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click

        Call Me.Contact_Saisie_Reactiver()

    End Sub

    Private Sub mnu_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Copier.Click

        Call Me.Edition_Copier()

    End Sub

    Private Sub mnu_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Couper.Click

        Call Me.Edition_Couper()

    End Sub

    Private Sub mnu_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Coller.Click

        Call Me.Edition_Coller()

    End Sub

    Private Sub mnu_SelectionnerTout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SelectionnerTout.Click

        Call Me.Edition_SelectionnerTout()

    End Sub


    ''' <summary>
    ''' Each opportunity and action command is wired to both its main menu item and its pop-up menu
    ''' item, so the two run the same code.
    ''' </summary>
    Private Sub mnu_Nouveauopport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_NouveauOpport.Click, mnu_NouveauOpport.Click
        Call Me.Opport_Nouveau()
    End Sub

    Private Sub mnu_Modifieropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierOpportunite.Click, pop_ts_ModifierOpport.Click
        Call Me.Opport_Modifier()
    End Sub

    Private Sub mnu_Supprimeropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerOpportunite.Click, pop_ts_SupprimerOpport.Click
        Call Me.Opport_Supprimer()
    End Sub

    Private Sub mnu_Nouveauaction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauAction.Click, pop_ts_NouveauAction.Click
        ' A new action for this contact passes the company, establishment and contact ids of the
        ' current row to the main form, with 0 as the last argument.
        frmMain.DefInstance.Action_Nouveau(row_DetailContact.id_societe, row_DetailContact.id_etablissement, row_DetailContact.id_contact, 0)
    End Sub

    Private Sub mnu_Modifieraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click, pop_ts_ModifierAction.Click
        ' Modify and delete pass the action grid itself to the main form, not an id.
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub

    Private Sub mnu_Supprimeraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click, pop_ts_SupprimerAction.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub

    Private Sub mnu_Action_Priorite0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        ' Quick edits pass a column name and a value. id_priorite takes 0, 1 or 2 from the three
        ' priority items, and id_etat_action takes 0 to 3 from the four state items.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 0)
    End Sub
    Private Sub mnu_Action_Priorite1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 1)
    End Sub
    Private Sub mnu_Action_Priorite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 2)
    End Sub
    Private Sub mnu_Action_Etat0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 0)
    End Sub
    Private Sub mnu_Action_Etat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 1)
    End Sub
    Private Sub mnu_Action_Etat2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 2)
    End Sub
    Private Sub mnu_Action_Etat3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_3.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 3)
    End Sub
    Private Sub mnu_Action_Afaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ActionAfaire.Click
        ' The to-do item passes Nothing as the value for date_action, unlike the numeric quick
        ' edits.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "date_action", Nothing)
    End Sub

    Private Sub ts_btn_General_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_General.Click
        Call Me.ChangementAffichage_general()
    End Sub

    Private Sub ts_btn_ListeOpportunites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeOpportunites.Click
        Call Me.ChangementAffichage_Opportunités()
    End Sub

    Private Sub ts_btn_ListeActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeActions.Click
        Call Me.ChangementAffichage_Actions()
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        ' ToolStrip buttons do not take focus. Moving focus to the next control here makes the
        ' control being edited lose focus and validate before the row is saved. The menu handlers
        ' above do not do this.
        Call Me.Select(True, True)
        If Me.Contact_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        Call Me.Select(True, True)
        Call Me.Contact_Saisie_Enregistrer(False)
    End Sub

    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        Call Me.Select(True, True)
        If Me.Contact_Saisie_Enregistrer(False) Then Me.Contact_Saisie_Initialiser()
    End Sub

    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Call Me.Select(True, True)
        Call Me.Contact_Saisie_Supprimer()
    End Sub

    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        ' Toolbar preview and print keep the same order as the menu commands: Impression_Init
        ' first, then _Win_Print.
        Call Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        Call Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        Call Me.Edition_Couper()
    End Sub

    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Call Me.Edition_Copier()
    End Sub

    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Call Me.Edition_Coller()
    End Sub

    Private Sub btn_ts_Outils_LivreBord_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Precedent.Click
        ' Navigation moves focus the same way before going to another record, so the edited
        ' control validates first.
        Call Me.Select(True, True)
        Call Me.Navigation_LivreBord_Previous()
    End Sub

    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        Call Me.Select(True, True)
        Call Me.Navigation_LivreBord_Next()
    End Sub

    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        Call Me.Select(True, True)
        Call Me.Navigation_First()
    End Sub

    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        Call Me.Select(True, True)
        Call Me.Navigation_Previous()
    End Sub

    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click
        Call Me.Select(True, True)
        Call Me.Navigation_Next()
    End Sub

    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click
        Call Me.Select(True, True)
        Call Me.Navigation_Last()
    End Sub

    Private Sub btn_ts_Outils_Action_Nouveau_Rapide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Action_Nouveau_Rapide.Click

        ' Same call as the New action menu item and the btn_ts_Action_Nouveau button.
        frmMain.DefInstance.Action_Nouveau(row_DetailContact.id_societe, row_DetailContact.id_etablissement, row_DetailContact.id_contact, 0)

    End Sub

    Private Sub btn_ts_Action_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Nouveau.Click

        frmMain.DefInstance.Action_Nouveau(row_DetailContact.id_societe, row_DetailContact.id_etablissement, row_DetailContact.id_contact, 0)

    End Sub

    Private Sub btn_ts_Action_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Modifier.Click

        frmMain.DefInstance.Action_Modifier(gri_ListeAction)

    End Sub

    Private Sub btn_ts_Action_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Supprimer.Click

        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)

    End Sub


    Private Sub Split_Memo_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split_Memo.SplitterMoved

        ' The splitter position is stored in the user settings only once the form is loaded, so
        ' moves made while the form lays itself out are not saved.
        If Me._FormulaireCharge Then
            g_WinUser.App_Notes_SplitPosition = Me.Split_Memo.SplitPosition
        End If

    End Sub

#End Region

#Region " Impression "

    ''' <summary>
    ''' Runs once per printed page: NewPage, then the body chosen by the current screen, then the
    ''' footer. The creation screen prints like the general one, since both show the General page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        _Win_Print.NewPage()

        Select Case _EcranCourant

            Case ECRAN_GENERAL, ECRAN_CREATION
                Call Impression_Detail(e)

            Case ECRAN_OPPORTUNITES
                Call Impression_ListeOpport(e)

            Case ECRAN_ACTIONS
                Call Impression_ListeAction(e)

        End Select

        ' The footer is printed on every page, whatever body was printed and whether or not more
        ' pages follow.
        _Win_Print.Imprimer_bas_page(e, False)

    End Sub

    ''' <summary>
    ''' Only the two list screens need a grid print setup. On the general and creation screens the
    ''' detail is printed from the controls, so there is nothing to prepare here.
    ''' </summary>
    Private Sub Impression_Init()

        Select Case _EcranCourant

            Case ECRAN_OPPORTUNITES
                Me.gri_ListeOpport.InitPrint()

            Case ECRAN_ACTIONS
                Me.gri_ListeAction.InitPrint()

        End Select

    End Sub

    ''' <summary>
    ''' Prints the detail in parts chosen by _Win_Print.Paragraph. Part 0 prints the title, the
    ''' cancelled mark when the row is cancelled, and the General page controls. Part 1 prints the
    ''' Meta page. Any other value prints the prepared notes text. Parts 0 and 1 set e.HasMorePages
    ''' only when a further part remains.
    ''' </summary>
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        Dim _Location As Point
        _Location = New Point(0, 0)

        ' The open page is saved here and restored after printing, because printing switches
        ' SelectedTab to the page whose controls it draws.
        Dim tab As TabPage = Me.ongr_Contact.SelectedTab

        If _Win_Print.Paragraph = 0 Then

            _Win_Print.Imprimer_Titre(e, Me.Text)

            If Me.row_DetailContact.annule Then _Win_Print.Imprimer_Annule(e)

            ongr_Contact.SelectedTab = Me.ong_General

            ' This offset places txt_Nom at the left margin and 50 below the top margin. With
            ' MarginBounds at (100, 100) and txt_Nom at (12, 20), the offset is (88, 130); 12 + 88
            ' = 100 and 20 + 130 = 150.
            _Location.X = e.MarginBounds.X - txt_Nom.Left
            _Location.Y = e.MarginBounds.Y - txt_Nom.Top + 50

            _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_General.Controls, _Location)

            ' Meta comes before the notes. When _Win_Meta has entries, the next page prints part
            ' 1, which then decides on the notes itself.
            If _Win_Meta.Count > 0 Then
                _Win_Print.NextParagraph()

                e.HasMorePages = True

            ElseIf g_WinUser.Pref_Detail_ImpNotes Then
                ' With no Meta entries, notes are prepared only when the user preference asks for
                ' them and the memo is not empty.
                If _Win_Memo.Count > 0 Then

                    _Win_Memo.Preparer_impression_Liste(_Win_Print)
                    _Win_Print.NextParagraph()

                    ' NextParagraph is called a second time so the next page goes past part 1, the
                    ' Meta page, straight to the notes text of the Else branch.
                    _Win_Print.NextParagraph()

                    e.HasMorePages = True

                End If

            End If

        ElseIf _Win_Print.Paragraph = 1 Then

            ' Part 1 uses the same margin offset as part 0, measured from txt_Nom.
            ongr_Contact.SelectedTab = Me.ong_Meta

            _Location.X = e.MarginBounds.X - txt_Nom.Left
            _Location.Y = e.MarginBounds.Y - txt_Nom.Top + 50

            _oVSCtlManager.Imprimer_Controles_DataBox(e, ong_Meta.Controls, _Location)

            If g_WinUser.Pref_Detail_ImpNotes Then
                If _Win_Memo.Count > 0 Then

                    _Win_Memo.Preparer_impression_Liste(_Win_Print)
                    _Win_Print.NextParagraph()

                    e.HasMorePages = True

                End If

            End If

        Else
            ' Prints the notes text that Preparer_impression_Liste prepared in an earlier part.
            _Win_Print.Imprimer_Texte(e)

        End If

        ' Restores the page the user had open, whichever part was printed.
        ongr_Contact.SelectedTab = tab

    End Sub

    ''' <summary>
    ''' Part 0 prints grid pages until the grid reports no more pages, then moves to part 1, which
    ''' prints the status bar message under the last row.
    ''' </summary>
    Private Sub Impression_ListeOpport(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If _Win_Print.Paragraph = 0 Then

            gri_ListeOpport.PrintPage(e)

            If Not e.HasMorePages Then

                _Win_Print.NextParagraph()
                ' The message line goes 24 below the last printed row. If the grid ended at Y 700,
                ' the line is printed at 724.
                _Win_Print.Y = gri_ListeOpport.CurrentYPrint + 24

            End If

        End If

        ' This is a separate If, not ElseIf, so part 1 runs on the same page right after the
        ' grid's last page.
        If _Win_Print.Paragraph = 1 Then

            _Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)

        End If

    End Sub

    ''' <summary>
    ''' Same two parts as the opportunity list, using the action grid.
    ''' </summary>
    Private Sub Impression_ListeAction(ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        If _Win_Print.Paragraph = 0 Then

            gri_ListeAction.PrintPage(e)

            If Not e.HasMorePages Then

                _Win_Print.NextParagraph()
                _Win_Print.Y = gri_ListeAction.CurrentYPrint + 24

            End If

        End If

        If _Win_Print.Paragraph = 1 Then

            _Win_Print.Imprimer_Ligne(e, bar_Statut_PanelMsg.Text, 9)

        End If

    End Sub

#End Region

#Region " Etablissement "

#Region " Picker d'etablissement pour le formulaire detail "

    ''' <summary>
    ''' Opens an establishment picker given the contact's company id. On OK, the chosen id and label
    ''' go into the row and the text box.
    ''' </summary>
    Private Sub txt_Lib_Etablis_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Etablis.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim _Picker_Etablis As frmPickerStandard
        _Picker_Etablis = New frmPickerStandard
        With _Picker_Etablis

            ._Id_Societe = row_DetailContact.id_societe

            .Formulaire_Configurer(_oBag, VS.eSchemaTable.crmd_etablissement)

            .StartPosition = FormStartPosition.CenterParent

            If .ShowDialog = DialogResult.OK Then

                ' The principal-of-establishment flag is cleared only when another establishment
                ' is chosen; choosing the same one keeps it.
                If row_DetailContact.id_etablissement <> ._Id_Choisi Then
                    chk_Principal_Etablis.Checked = False
                    row_DetailContact.principal_etablis = False

                End If

                row_DetailContact.id_etablissement = ._Id_Choisi

                txt_Lib_Etablis.BoxText = ._Lib_Choisi

                ' Lock states are recomputed once the row has changed, then focus moves to the
                ' next control.
                Call Me.Champs_Verrouiller_Principal()
                Call Me.Champs_Verrouiller_Picker()
                Call Me.Select(True, True)

            End If

            ' The picker is disposed whether or not the user confirmed.
            .Dispose()

        End With
        _Picker_Etablis = Nothing

    End Sub
    Private Sub txt_lib_Etablis_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Etablis.LeftButtonClick

        If Not _FormulaireCharge Then Exit Sub

        'Si pas d'établissement, rein faire
        If row_DetailContact.id_etablissement <= 0 Then Exit Sub

        ' Prepares the establishment detail form, loads it with a navigation list holding only
        ' this establishment, and then shows it.
        Call Etablis_plug_formulaire_detail()

        Dim _Frm_DetailEtablis As frmDetailEtablis
        _Frm_DetailEtablis = frmDetailEtablis.DefInstance
        With _Frm_DetailEtablis

            ._oNavigation.Reset(0)
            ._oNavigation.Add(Me.row_DetailContact.id_etablissement)

            ' If the detail form cannot be configured, the method leaves before
            ' Etablis_show_formulaire_detail, so the form is not shown.
            If .Formulaire_Configurer(eModeSaisie.Modification) = False Then
                Exit Sub
            End If

        End With
        _Frm_DetailEtablis = Nothing

        Call Etablis_show_formulaire_detail()

    End Sub

    Private Sub txt_Lib_Societe_RightButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.RightButtonClick

        If Not _FormulaireCharge Then Exit Sub

        Dim _Picker_Societe As frmPickerSociete
        _Picker_Societe = New frmPickerSociete
        With _Picker_Societe

            .ds_ListeSociete = Me.ds_ListeSociete

            .StartPosition = FormStartPosition.CenterParent

            .Formulaire_Configurer()

            If .ShowDialog = DialogResult.OK Then

                ' A new company voids the establishment. Its id becomes 0, its label is refreshed
                ' from id 0, and both principal flags are cleared in the row and on the check
                ' boxes. Keeping the same company keeps all of them.
                If Me.row_DetailContact.id_societe <> ._Id_Choisi Then
                    Me.row_DetailContact.id_etablissement = 0
                    txt_Lib_Etablis.BoxText = Me._App_Etablis.Get_Lib_Etablis(Me.row_DetailContact.id_etablissement)
                    chk_Principal.Checked = False
                    chk_Principal_Etablis.Checked = False

                    Me.row_DetailContact.principal = False
                    Me.row_DetailContact.principal_etablis = False

                End If

                Me.row_DetailContact.id_societe = ._Id_Choisi
                txt_Lib_Societe.BoxText = ._Lib_Choisi
                Call Me.Champs_Verrouiller_Principal()
                Call Me.Champs_Verrouiller_Picker()
                Call Me.Select(True, True)

            End If

            .Dispose()

        End With
        _Picker_Societe = Nothing
    End Sub

    Private Sub txt_lib_societe_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_Lib_Societe.LeftButtonClick

        If Not _FormulaireCharge Then Exit Sub

        'Si pas  de societe, rein faire
        If row_DetailContact.id_societe <= 0 Then Exit Sub

        ' Same pattern as the establishment link, through the main form's company routines. The
        ' detail form is configured in modification mode with relation Aucun and False as the
        ' third argument.
        Call frmMain.DefInstance.Societe_plug_formulaire_detail()

        Dim _Frm_DetailSoci As frmDetailSociete
        _Frm_DetailSoci = frmDetailSociete.DefInstance
        With _Frm_DetailSoci

            ._oNavigation.Reset(0)
            ._oNavigation.Add(Me.row_DetailContact.id_societe)

            If .Formulaire_Configurer(eModeSaisie.Modification, VS.eSchemaTypeRelation.Aucun, False) = False Then
                Exit Sub
            End If

        End With
        _Frm_DetailSoci = Nothing

        Call frmMain.DefInstance.Societe_show_formulaire_detail()

    End Sub

#End Region

    Private Sub cbo_Titre_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
    cbo_Titre.SelectedIndexChanged

        ' Only after loading does picking a title set the contact's service to the one linked to
        ' that title and show it in the service combo. During loading, the stored id_service is
        ' left as read.
        If _FormulaireCharge Then
            'Si affichage du formulaire terminé
            Dim intIdTitre As Integer
            intIdTitre = CInt(cbo_Titre.SelectedValueMember)

            'Multi-service
            row_DetailContact.id_service = g_AppCache.Get_IdService_Titre(intIdTitre)

            cbo_Service.SelectedValue = row_DetailContact.id_service

        End If

    End Sub

    Private Sub txt_email_pro_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_email_pro.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        With txt_email_pro
            ' An empty address opens no message.
            If .BoxText.Length > 0 Then

                Call claMailService.Nouveau_Message(.BoxText)

            End If
        End With
    End Sub

    Private Sub txt_email_perso_LeftButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_email_perso.LeftButtonClick
        If Not _FormulaireCharge Then Exit Sub

        With txt_email_perso
            If .BoxText.Length > 0 Then

                Call claMailService.Nouveau_Message(.BoxText)

            End If
        End With
    End Sub

    ''' <summary>
    ''' Runs Champs_Verrouiller_Picker again once either email box is validated, as the pickers do
    ''' after a change.
    ''' </summary>
    Private Sub txt_xxx_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_email_pro.Validated, txt_email_perso.Validated
        If Not _FormulaireCharge Then Exit Sub

        Me.Champs_Verrouiller_Picker()

    End Sub

#End Region

#Region " Evènement liés au clavier "

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.F5

        End Select

    End Sub

#End Region

End Class
