' Wires the company detail form's menus, toolbar buttons and popup entries to screen switches,
' save and delete actions, record navigation, printing and the city lookup. A screen switch sets
' _EcranCourant to ECRAN_CHANGEMENT while the tab control is rebuilt with a single page, then to
' the target screen code; that code later picks what Impression_Init and PrintDocument1_PrintPage
' do. The postal-code and city boxes share the popup list lis_Commune, fed from ds_ListeCommune
' through dv_ListeCommune. KeyUp loads and filters that list, KeyDown moves its selection, and
' f_Communes_Choisir_Ville copies the chosen line into Row_DetailSociete and both boxes. The
' detail printout spreads over pages using the paragraph counter kept by _Win_Print.
Option Explicit On 
Imports System.Data.SqlClient
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports System.Drawing.Printing

Partial Public Class frmDetailSociete
    Inherits System.Windows.Forms.Form

#Region "changement d'affichage"
    ''' <summary>
    ''' Shows only the competitors tab. It returns at once if that screen is already shown or if
    ''' another switch is in progress. While the tab control is rebuilt, _EcranCourant holds
    ''' ECRAN_CHANGEMENT, so any switch requested during the rebuild is ignored. The competitors
    ''' code is set only at the end.
    ''' </summary>
    Private Sub ChangementAffichage_Concurrents()
        Dim oTabPage As TabPage
        Dim oTabControl As TabControl


        ' Nothing to rebuild when the competitors screen is already current.
        If _EcranCourant = ECRAN_CONCURRENTS Then Exit Sub
        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        ' Marks a switch in progress; the ECRAN_CHANGEMENT guards here and in
        ' ChangementAffichage_Cubes test this value.
        _EcranCourant = ECRAN_CHANGEMENT

        ' rem : il faut enlever tout le monde avant d'Ã¯Â¿Â½tre sÃ¯Â¿Â½r qu'il n'y aura pas de doublon
        ' rem : les clear sont juste pour enlever d'Ã¯Â¿Â½ventuels tabulations "centrales" affichÃ¯Â¿Â½es
        oTabControl = Me.ongr_Societe
        ' SuspendLayout and ResumeLayout bracket the Clear and Add so the tab control lays itself
        ' out once, after the single page is in place.
        oTabControl.SuspendLayout()
        ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
        oTabControl.Select()
        ' Every page is removed before the competitors page is added, so the page can never appear
        ' twice and no other page stays visible.
        oTabControl.TabPages.Clear()
        oTabControl.TabPages.Add(ong_ListeConcurrents)
        oTabControl.SelectedTab = ong_ListeConcurrents
        oTabControl.ResumeLayout()
        oTabControl = Nothing


        ' Called before this screen's menu check, submenu visibility and toolbar check are set, so
        ' those settings are applied after whatever it does.
        ChangementAffichage_Init()

        Me.mnu_AllerConcurrents.Checked = True

        Me.mnut_Concurrents.Visible = True

        Me.ts_btn_ListeConcurrents.Checked = True

        ' Each time the screen is entered, the selection is placed on row 0 of the competitors
        ' grid.
        Me.gri_ListeConc.Select(0)

        ' The final screen code is stored only after the page and menus are in place, and before
        ' the status bar refresh, which then sees the competitors screen as current.
        _EcranCourant = ECRAN_CONCURRENTS
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

    ''' <summary>
    ''' BASCULE VERS AFFICHAGE DES CUBES
    ''' </summary>
    ''' <param name="p_TypeCube"></param>
    ''' <remarks></remarks>
    Private Sub ChangementAffichage_Cubes(ByVal p_TypeCube As eTypeCube)
        ' Unlike the competitors switch, this has no early exit when a cube is already shown, so
        ' choosing another cube type while on the cube screen reloads with the new type. Only a
        ' switch already in progress blocks it. The cube row is looked up in the licensed cube
        ' info table by type.
        Dim oCubeInfo As dsCubeSchema.dtCubeInfoRow

        If _EcranCourant = ECRAN_CHANGEMENT Then Exit Sub

        ' CALCUL DU REFERENTIEL CUBES
        oCubeInfo = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(p_TypeCube)
        ' A type missing from the licensed table leaves the screen, the context fields and
        ' _EcranCourant untouched.
        If oCubeInfo Is Nothing Then Exit Sub

        ' RECONFIGURATION DE LA HFGRID POUR AFFICHAGE CUBE
        _EcranCourant = ECRAN_CHANGEMENT
        ' The context type and list table id are stored before the two reload calls below, so
        ' those calls run with the new cube context in place.
        _Contexte_TypeCube = p_TypeCube
        _Contexte_TableListe = oCubeInfo.IdTableCube

        ' RECENTRAGE DES FENETRES
        Cube_Recharger_Liste_Fichiers()
        ListeCube_Recharger_Liste_Fichiers()

        ' AFFICHAGE TAB CONTROL
        With ongr_Societe
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            .TabPages.Add(ong_Cubes)
            .SelectedTab = ong_Cubes
            .ResumeLayout()
        End With

        ' ACTIVATIOB MENU APPELANT
        ChangementAffichage_Init()
        ' mnu_Aller_Cube and ts_btn_Cube are looked up by the cube type value, so the menu entry
        ' and button that get checked are the ones for the type being shown.
        mnu_Aller_Cube(p_TypeCube).Checked = True
        mnut_Cube.Visible = True
        ts_btn_Cube(p_TypeCube).Checked = True

        ' RECENTRAGE DE LA GRIDLIST SUR LE BON ELEMENT
        _EcranCourant = ECRAN_CUBES

        ' Runs after _EcranCourant has become ECRAN_CUBES, so it sees the cube screen as current
        ' when it repositions the list.
        Formulaire_Localiser_Cubes_Listes()

        ' REMPLISSAGE DE LA BARRE DE STATUT
        Formulaire_Rafraichir_Bar_Statut()

    End Sub

#End Region


#Region "Gestion options"

    ''' <summary>
    ''' Each Basculer routine inverts its flag and then calls the matching Afficher routine. That
    ''' routine copies the flag to both the menu check mark and the bar's visibility, so the two
    ''' always agree.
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
    ''' Applies the current values of the three display flags to their menus and bars without
    ''' inverting any of them.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()

    End Sub

#End Region


#Region "Gestion Menusuu Fichiers"

    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Configurer_Impression.Click
        ' Printer setup needs no Impression_Init, because nothing is printed here.
        _Win_Print.Configurer_Impression()
    End Sub
    Private Sub mnu_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        ' Impression_Init runs first so the grid of the current screen resets its print state
        ' before the preview starts paging.
        Call Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub mnu_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub
    Private Sub mnu_Quitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click
        ' Quit passes True to Societe_Saisie_Enregistrer, while the Save menus pass False. The
        ' form is hidden, not closed, and only when the call returns True.
        If Me.Societe_Saisie_Enregistrer(True) = True Then Me.Hide()
    End Sub

#End Region


#Region "Gestion Menu Affichage"

    Private Sub mnu_BarreMenu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub
    Private Sub mnu_BarreOutils_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub
    Private Sub mnu_BarreEtat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub

    Private Sub mnu_AllerGeneral_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerGeneral.Click
        ChangementAffichage_general()
    End Sub
    Private Sub mnu_AllerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerContacts.Click
        ChangementAffichage_Contacts()
    End Sub
    Private Sub mnu_AllerEtablissement_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerEtablis.Click
        ChangementAffichage_etablissements()
    End Sub
    Private Sub mnu_AllerFiliales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerFiliales.Click
        ChangementAffichage_filiales()
    End Sub
    Private Sub mnu_AllerOpportunites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerOpportunites.Click
        ChangementAffichage_Opportunités()
    End Sub
    Private Sub mnu_AllerActions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerActions.Click
        ChangementAffichage_Actions()
    End Sub
    Private Sub mnu_AllerPartenaires_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerPartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub
    Private Sub mnu_AllerConcurrents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub
    Private Sub mnu_Aller_Cube_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This handler has no Handles clause. The cube type comes from the sender's Tag, converted
        ' with Val, so a non-numeric Tag gives 0.
        ChangementAffichage_Cubes(Val(sender.tag))
    End Sub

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

#End Region

#Region "Gestion Menus Edition"

    Private Sub mnu_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer.Click
        ' Plain save: the result is ignored and the form stays open whatever happens.
        Me.Societe_Saisie_Enregistrer(False)
    End Sub
    Private Sub mnu_Enregistrer_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Fermer.Click
        ' The form is hidden only when the save reports success; on failure the user stays on the
        ' form.
        If Me.Societe_Saisie_Enregistrer(False) = True Then Me.Hide()
    End Sub
    Private Sub mnu_Enregistrer_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Enregistrer_Nouveau.Click
        ' The entry fields are reset for a new company only after a successful save, so a failed
        ' save keeps the current input.
        If Me.Societe_Saisie_Enregistrer(False) Then Societe_Saisie_Initialiser()
    End Sub
    Private Sub mnu_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Supprimer.Click
        Me.Societe_Saisie_Supprimer()
    End Sub
    Private Sub mnu_Reactiver_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Reactiver.Click
        Me.Societe_Saisie_Reactiver()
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

    ''' <summary>
    ''' Shared by the menu entry and the contact popup. Creation is handed to the main form with the
    ''' current company id, 0 and an empty string for the other two arguments.
    ''' </summary>
    Private Sub mnu_NouveauContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauContact.Click, pop_ts_NouveauContact.Click
        frmMain.DefInstance.Contact_Nouveau(Row_DetailSociete.id_societe, 0, "")
    End Sub
    Private Sub mnu_ModifierContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierContact.Click, pop_ts_ModifierContact.Click
        ' The main form works on the contact grid passed in, so the rows it modifies depend on
        ' that grid's current selection.
        frmMain.DefInstance.Contact_Modifier(gri_ListeContact)
    End Sub
    Private Sub mnu_SupprimerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerContact.Click, pop_ts_SupprimerContact.Click
        Contact_Supprimer()
    End Sub
    Private Sub mnu_AjouterFavoriscontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisContacts.Click, pop_ts_AjouterFavorisContact.Click
        ' The same main-form routine both adds and removes favourites; True adds here and False
        ' removes in the next handler.
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, True)
    End Sub
    Private Sub mnu_RetirerFavoriscontact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisContact.Click, pop_ts_RetirerFavorisContact.Click
        frmMain.DefInstance.Favoris_BasculerContact(gri_ListeContact, False)
    End Sub

    Private Sub mnu_Nouveauetablis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauEtablis.Click, pop_ts_NouveauEtablis.Click
        ' A new establishment receives both the company id and the company's relation type from
        ' the current row.
        Etablis_Nouveau(Row_DetailSociete.id_societe, Row_DetailSociete.id_type_relation)

    End Sub
    Private Sub mnu_Modifieretablis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierEtablis.Click, pop_ts_ModifierEtablis.Click
        Etablis_Modifier(gri_ListeEtablis)
    End Sub
    Private Sub mnu_Supprimeretablis_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerEtablis.Click, pop_ts_SupprimerEtablis.Click
        Etablis_Supprimer(gri_ListeEtablis)
    End Sub

    Private Sub mnu_Nouveaufiliale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauFiliale.Click, pop_ts_NouveauFiliale.Click
        Relation_Nouveau()
    End Sub
    Private Sub mnu_Modifierfiliale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierFiliale.Click, pop_ts_ModifierFiliale.Click
        Relation_Modifier()
    End Sub
    Private Sub mnu_Supprimerfiliale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerFiliale.Click, pop_ts_SupprimerFiliale.Click
        Relation_Supprimer()
    End Sub
    Private Sub mnu_Recentrerfiliale_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RecentrerFiliale.Click, pop_ts_RecentrerFiliale.Click
        Relation_Recentrer()
    End Sub

    Private Sub mnu_Nouveauopport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauOpportunite.Click, pop_ts_NouveauOpport.Click
        Opport_Nouveau()
    End Sub
    Private Sub mnu_Modifieropport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierOpportunite.Click, pop_ts_ModifierOpport.Click
        Opport_Modifier()
    End Sub
    Private Sub mnu_Supprimeropport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerOpportunite.Click, pop_ts_SupprimerOpport.Click
        Opport_Supprimer()
    End Sub

    Private Sub mnu_Nouveauaction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauAction.Click, pop_ts_NouveauAction.Click
        ' New action for this company; the three remaining arguments are passed as 0.
        frmMain.DefInstance.Action_Nouveau(Row_DetailSociete.id_societe, 0, 0, 0)
    End Sub
    Private Sub mnu_Modifieraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click, pop_ts_ModifierAction.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)
    End Sub
    Private Sub mnu_Supprimeraction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click, pop_ts_SupprimerAction.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub

    Private Sub mnu_Action_Priorite0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        ' Quick change applied by the main form to the action grid, writing the given value into
        ' column id_priorite. The three priority entries pass 0, 1 and 2.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 0)
    End Sub
    Private Sub mnu_Action_Priorite1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 1)
    End Sub
    Private Sub mnu_Action_Priorite2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_priorite", 2)
    End Sub

    Private Sub mnu_Action_Etat0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
        ' Same quick change on column id_etat_action; the four state entries pass 0 to 3.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 0)
    End Sub
    Private Sub mnu_Action_Etat1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_1.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 1)
    End Sub
    Private Sub mnu_Action_Etat2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_2.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 2)
    End Sub
    Private Sub mnu_Action_Etat3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_3.Click
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "id_etat_action", 3)
    End Sub
    Private Sub mnu_Action_Afaire_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ActionAfaire.Click
        ' Passes Nothing as the new date_action value, using the same quick-change path as
        ' priority and state.
        frmMain.DefInstance.Action_ModifRapide(gri_ListeAction, "date_action", Nothing)
    End Sub

    Private Sub mnu_ModifierConc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierConcurrent.Click, pop_ts_ModifierConcurrent.Click
        ' Competitors and partners are edited through the opportunity routines of this form, not
        ' through the main form.
        Me.Opport_conc_Modifier()
    End Sub
    Private Sub mnu_ModifierPart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierPartenaire.Click, mnu_ModifierPartenaire.Click
        Me.Opport_part_Modifier()
    End Sub


#End Region

    '========================================
    'Gestion des toolstrip
    '========================================
#Region "Gestion des toolstrip"

    Private Sub ts_btn_General_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_General.Click
        ChangementAffichage_general()
    End Sub
    Private Sub ts_btn_ListeEtablissements_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeEtablissements.Click
        ChangementAffichage_etablissements()
    End Sub
    Private Sub ts_btn_ListeFiliales_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeFiliales.Click
        ChangementAffichage_filiales()
    End Sub
    Private Sub ts_btn_ListeContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        ChangementAffichage_Contacts()
    End Sub
    Private Sub ts_btn_ListeOpportunites_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeOpportunites.Click
        ChangementAffichage_Opportunités()
    End Sub
    Private Sub ts_btn_ListeActions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeActions.Click
        ChangementAffichage_Actions()
    End Sub
    Private Sub ts_btn_ListePartenaires_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListePartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub
    Private Sub ts_btn_ListeConcurrents_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ts_btn_ListeConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub
    ''' <summary>
    ''' Same cube switch as the menu handler: no Handles clause, and the type is read from the
    ''' sender's Tag with Val.
    ''' </summary>
    Private Sub ts_btn_CubeListe_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ChangementAffichage_Cubes(Val(sender.tag))
    End Sub


#End Region

    '=========================================
    'Traitements complÃ¯Â¿Â½mentaires : Outils
    '=========================================
#Region "ToolStrip Outils Standards"
    Private Sub btn_ts_Outils_Enregistrer_Fermer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Fermer.Click
        ' Select(True, True) moves focus forward in the tab order. The control that had focus
        ' therefore leaves it, and its Leave and validation handlers run before the save reads the
        ' data.
        Me.Select(True, True)
        If Me.Societe_Saisie_Enregistrer(False) Then Me.Hide()
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer.Click
        Me.Select(True, True)
        ' Same focus move as above, then a plain save whose result is ignored.
        Me.Societe_Saisie_Enregistrer(False)
    End Sub
    Private Sub btn_ts_Outils_Enregistrer_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Enregistrer_Nouveau.Click
        Me.Select(True, True)
        If Me.Societe_Saisie_Enregistrer(False) Then Societe_Saisie_Initialiser()
    End Sub
    Private Sub btn_ts_Outils_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Supprimer.Click
        Me.Select(True, True)
        ' Focus is moved off the edited field before the deletion runs.
        Me.Societe_Saisie_Supprimer()
    End Sub
    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        ' Same preview path as the File menu: the current screen's grid print state is reset
        ' before the preview opens.
        Call Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub
    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        Impression_Init()
        ' Direct printing, with the same Impression_Init step first.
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
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_LivreBord_Previous()
    End Sub
    Private Sub btn_ts_Outils_LivreBord_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_LivreBord_Suivant.Click
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_LivreBord_Next()
    End Sub
    'Gestion des elements
    Private Sub btn_ts_Outils_Element_Premier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Premier.Click
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_First()
    End Sub
    Private Sub btn_ts_Outils_Element_Precedent_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Precedent.Click
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_Previous()
    End Sub
    Private Sub btn_ts_Outils_Element_Suivant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Suivant.Click
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_Next()
    End Sub
    Private Sub btn_ts_Outils_Element_Dernier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Element_Dernier.Click
        ' rem : MAJ 06/09/2008 (fixbug 149) - forcage validation du champ ou la focus est placï¿½ quand on clique sur une icone de la toolbar
        Me.Select(True, True)
        Navigation_Last()
    End Sub

    ''' <summary>
    ''' Quick new-action button; it makes the same main-form call as the action menu and toolbar.
    ''' </summary>
    Private Sub btn_ts_Outils_Nouvelle_Action_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Action_Nouveau_Rapide.Click
        frmMain.DefInstance.Action_Nouveau(Row_DetailSociete.id_societe, 0, 0, 0)
    End Sub


#End Region

#Region "ToolStrip onglet Etablissement"

    Private Sub btn_ts_Etablis_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Etablis_Nouveau.Click
        ' Same creation call as the menu entry, with the company id and relation type taken from
        ' the current row.
        Etablis_Nouveau(Row_DetailSociete.id_societe, Row_DetailSociete.id_type_relation)
    End Sub
    Private Sub btn_ts_Etablis_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Etablis_Modifier.Click
        Etablis_Modifier(gri_ListeEtablis)
    End Sub
    Private Sub btn_ts_Etablis_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Etablis_Supprimer.Click
        Etablis_Supprimer(gri_ListeEtablis)
    End Sub

#End Region


#Region "toolstrip actions"

    Private Sub btn_ts_Action_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Nouveau.Click
        frmMain.DefInstance.Action_Nouveau(Row_DetailSociete.id_societe, 0, 0, 0)

    End Sub

    Private Sub btn_ts_Action_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Modifier.Click
        frmMain.DefInstance.Action_Modifier(gri_ListeAction)

    End Sub

    Private Sub btn_ts_Action_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Action_Supprimer.Click
        frmMain.DefInstance.Action_Supprimer(gri_ListeAction)
    End Sub
#End Region

#Region "Toolstrip Filiales"
    Private Sub btn_ts_Filiale_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Filiale_Nouveau.Click
        Relation_Nouveau()
    End Sub
    Private Sub btn_ts_Filiale_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Filiale_Modifier.Click
        Relation_Modifier()
    End Sub
    Private Sub btn_ts_Filiale_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Filiale_Supprimer.Click
        Relation_Supprimer()
    End Sub
    Private Sub btn_ts_Filiale_Recentrer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Filiale_Recentrer.Click
        Relation_Recentrer()
    End Sub
    Private Sub cbo_ts_Filiale_Filtre_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cbo_ts_Filiale_Filtre.SelectedIndexChanged
        ' The diagram is rebuilt only after the form has loaded, so filling or presetting the
        ' filter combo during loading does not trigger a reload.
        If _FormulaireCharge Then Relation_Charger_Diagramme()
    End Sub
#End Region
#Region "Split memo"


    Private Sub Split_Memo_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split_Memo.SplitterMoved
        ' The splitter position is saved to the user settings only after loading. The position
        ' applied while the form is built therefore cannot overwrite the stored value.
        If _FormulaireCharge Then g_WinUser.App_Notes_SplitPosition = Me.Split_Memo.SplitPosition
    End Sub

#End Region

#Region "Lookup Champ Commune"

    Private Sub txt_Code_postal_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Code_postal.Enter
        ' Entering the box clears the Escape flag, so the commune list can open again after the
        ' user dismissed it earlier.
        _ListeCommune_Escape = False
    End Sub
    Private Sub txt_Code_postal_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Code_postal.Leave
        ' The list is hidden as soon as focus leaves the postal code box, whether a line was
        ' chosen or not.
        lis_Commune.Visible = False
    End Sub
    ''' <summary>
    ''' Acts only while the list is visible. Up and Down move the selection by one through
    ''' f_Communes_Select, which ignores out-of-range indexes, so Up on the first line does nothing.
    ''' Enter applies the line and moves to the city box. Escape hides the list and sets
    ''' _ListeCommune_Escape, which stops KeyUp from reopening it until the box is entered again.
    ''' Handled stops the text box from processing these keys itself.
    ''' </summary>
    Private Sub txt_Code_postal_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt_Code_postal.KeyDown
        Dim Index As Integer = -1

        If lis_Commune.Visible Then
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Up Then
                ' ---------------- touche FLECHE HAUT
                f_Communes_Select(lis_Commune.SelectedIndex - 1)
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
                ' ---------------- touche FLECHE BAS
                f_Communes_Select(lis_Commune.SelectedIndex + 1)
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                ' ---------------- touche ENTREE
                f_Communes_Choisir_Ville()
                txt_Ville.Select()
                txt_Ville.Focus()
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = Keys.Escape Then
                ' ---------------- touche ESCAPE
                If lis_Commune.Visible Then
                    lis_Commune.Visible = False
                    _ListeCommune_Escape = True
                    eventArgs.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works only when the country code is set and counts as French, for digit or letter keys, and
    ''' while the list has not been escaped. With fewer than 2 characters the list is hidden.
    ''' Otherwise the communes for the typed prefix are reloaded sorted by postal code. Below 5
    ''' characters the list is only positioned. At 5 or more, one match is applied directly, no
    ''' match hides the list, and several matches keep the list open.
    ''' </summary>
    Private Sub txt_Code_postal_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt_Code_postal.KeyUp

        If Not IsDBNull(Row_DetailSociete.cod_pays) Then
            If claAppGeo.EstUnPaysFrancais(Row_DetailSociete.cod_pays) Then
                If SystemTools.Key_IsDigitOrLetter(eventArgs.KeyValue) Then
                    If _ListeCommune_Escape = False Then

                        If txt_Code_postal.Text.Length < 2 Then
                            lis_Commune.Visible = False
                        Else
                            ' False sorts by code_postal, matching the approximate positioning on
                            ' the postal code done below.
                            f_Communes_Charger_par_Code_Postal(False)

                            ' Example: "75" or "750" only moves the list cursor to the nearest
                            ' code, while "75001" goes through the match-count cases.
                            If txt_Code_postal.Text.Length < 5 Then
                                ' Utilisation du dataview pour simplement cibler le curseur
                                f_Communes_Chercher_Code_Postal()
                            ElseIf dv_ListeCommune.Count = 1 Then
                                ' seule ville ne necessite pas de recherche
                                f_Communes_Select(0)
                                f_Communes_Choisir_Ville()
                                ' Each list value holds the postal code and the city separated by
                                ' a tab. Element 0 is written to the postal box and element 1 to
                                ' the city box.
                                Dim oSplit() As String = lis_Commune.SelectedValue.Split(ControlChars.Tab)
                                Me.txt_Code_postal.BoxText = oSplit(0).Trim
                                Me.txt_Ville.BoxText = oSplit(1).Trim
                                lis_Commune.Visible = False
                                txt_Ville.Select()
                                txt_Ville.Focus()
                            ElseIf dv_ListeCommune.Count = 0 Then
                                ' aucune ville ne necessite pas de recherche
                                lis_Commune.Visible = False
                                txt_Ville.Select()
                                txt_Ville.Focus()
                            Else
                                ' ciblage approximatif de la ville (bien que l'on soit en recherche par departement
                                f_Communes_Chercher_Code_Postal()
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub txt_Ville_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Ville.Enter
        _ListeCommune_Escape = False
        ' On entering the city box, when the country is French and the postal code has 2 to 4
        ' characters, that prefix is loaded sorted by city and the list is filtered on the city
        ' text already typed.
        If Not IsDBNull(Row_DetailSociete.cod_pays) AndAlso claAppGeo.EstUnPaysFrancais(Row_DetailSociete.cod_pays) = True And txt_Code_postal.Text.Length > 1 And txt_Code_postal.Text.Length < 5 Then
            f_Communes_Charger_par_Code_Postal(True)

            ' utilisation du dataview pour simplement cibler le curseur
            f_Communes_Chercher_Ville()
        End If
    End Sub

    Private Sub txt_Ville_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Ville.Leave
        lis_Commune.Visible = False
        ' Department and region fields are recalculated on leaving the city only after loading,
        ' not while the form fills its fields.
        If _FormulaireCharge = True Then Champs_Charger_DepartementRegion(False)
    End Sub
    ''' <summary>
    ''' Same key handling as the postal box, except that Enter sends focus to the country combo
    ''' after applying the line.
    ''' </summary>
    Private Sub txt_Ville_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt_Ville.KeyDown
        Dim Index As Integer = -1

        If lis_Commune.Visible Then
            If eventArgs.KeyCode = System.Windows.Forms.Keys.Up Then
                ' ---------------- touche FLECHE HAUT
                f_Communes_Select(lis_Commune.SelectedIndex - 1)
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
                ' ---------------- touche FLECHE BAS
                f_Communes_Select(lis_Commune.SelectedIndex + 1)
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
                ' ---------------- touche ENTREE
                f_Communes_Choisir_Ville()
                cbo_Pays.Select()
                cbo_Pays.Focus()
                eventArgs.Handled = True
            ElseIf eventArgs.KeyCode = Keys.Escape Then
                ' ---------------- touche ESCAPE
                If lis_Commune.Visible Then
                    lis_Commune.Visible = False
                    _ListeCommune_Escape = True
                    eventArgs.Handled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same conditions as the postal KeyUp. An empty city hides the list. A postal code under 2
    ''' characters loads communes by the first letter of the city. Otherwise the postal prefix is
    ''' loaded sorted by city. Then the list is filtered on the city text.
    ''' </summary>
    Private Sub txt_Ville_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txt_Ville.KeyUp

        If Not IsDBNull(Row_DetailSociete.cod_pays) Then
            If claAppGeo.EstUnPaysFrancais(Row_DetailSociete.cod_pays) Then
                If SystemTools.Key_IsDigitOrLetter(eventArgs.KeyValue) Then
                    If _ListeCommune_Escape = False Then
                        If txt_Ville.Text.Length = 0 Then
                            lis_Commune.Visible = False
                        ElseIf txt_Code_postal.Text.Length < 2 Then
                            ' Without a usable postal prefix the only narrowing available is the
                            ' first letter of the city.
                            f_Communes_Charger_par_ville()
                        Else
                            ' Un code postal de plus de 2 caracteres est necessaire pour faire gagner du temps de recherche
                            f_Communes_Charger_par_Code_Postal(True)
                        End If
                        ' The filter is skipped for an empty city, which hid the list above.
                        If txt_Ville.Text.Length > 0 Then f_Communes_Chercher_Ville()
                    End If
                End If
            End If

        End If

    End Sub

    ' procedure de chargement de la liste des villes
    ' appel de la procedure de la classe appgeo
    Private Sub f_Communes_Charger_par_Code_Postal(ByVal p_Tri_par_ville As Boolean)

        ' The wait cursor is shown only around the fill call. The typed postal text is kept as the
        ' loaded key. _ListeCommune_Ville is set to ":", so the next by-city load fails its prefix
        ' check and queries again unless the city text starts with ":".
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        _ListeCommune_Departement = txt_Code_postal.Text
        _ListeCommune_Ville = ":"

        _App_Geo.Fill_Liste_Communes_ByCode_Postal(Me.ds_ListeCommune, _ListeCommune_Departement)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        ' The sort is set after the fill, on the view over the refreshed table. True gives
        ' "ville", False gives "code_postal".
        dv_ListeCommune.Sort = CType(IIf(p_Tri_par_ville, "ville", "code_postal"), String)
    End Sub
    Private Sub f_Communes_Charger_par_ville()

        ' A by-city load fetches every commune starting with one letter. While the city text still
        ' starts with that letter, the loaded set already covers it and no query is made. Example:
        ' after "P" was loaded, typing "Pa" reuses the set, but "L" reloads.
        If txt_Ville.Text.StartsWith(_ListeCommune_Ville) Then Exit Sub

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        _ListeCommune_Departement = "00"
        ' Only the first character is kept as the cache key. The KeyUp caller reaches here only
        ' with a non-empty city text.
        _ListeCommune_Ville = Me.txt_Ville.Text.Substring(0, 1)

        _App_Geo.Fill_Liste_Communes_ByVille(Me.ds_ListeCommune, _ListeCommune_Ville)
        Me.dv_ListeCommune.Sort = "ville"

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub f_Communes_Chercher_Code_Postal()
        Dim Index As Integer = -1
        Dim aFilter As String

        ' Any city filter is removed first, so the approximate search on code_postal runs over the
        ' whole loaded set.
        Me.dv_ListeCommune.RowFilter = ""
        Me.lis_Commune.Visible = True
        Me.lis_Commune.BringToFront()
        Index = DataviewTools.Find_Approx(Me.dv_ListeCommune, "code_postal", Me.txt_Code_postal.Text)
        f_Communes_Select(Index)

    End Sub
    ''' <summary>
    ''' Filters the loaded communes on the first word of the city text and then positions the list.
    ''' The filter matches the Soundex of that word anywhere in soundex_ville, or matches the word
    ''' as a prefix of ville, with both criteria added to one filter string by the SqlTools helpers.
    ''' The cursor is then placed by approximate search on the full text.
    ''' </summary>
    Private Sub f_Communes_Chercher_Ville()
        Dim Index As Integer = -1

        Dim aCritere_string As String = ""
        Dim aCritere_soundex As String = ""
        Dim aFilter As String = ""

        ' A space after position 0 cuts the text there. For example, "Saint Denis" gives "Saint".
        ' Text without a space, or starting with one, is used whole.
        If txt_Ville.Text.IndexOf(" ") > 0 Then
            aCritere_string = txt_Ville.Text.Substring(0, txt_Ville.Text.IndexOf(" "))
        Else
            aCritere_string = txt_Ville.Text
        End If

        '=======Recalcul du soundex en live====================
        aCritere_soundex = _oSoundex.CalcSoundex(aCritere_string)
        SqlTools.addLikeMidFilter(aFilter, aCritere_soundex, "soundex_ville")
        SqlTools.addLikeStartFilter(aFilter, aCritere_string, "ville")
        '======================================================

        dv_ListeCommune.RowFilter = aFilter
        lis_Commune.Visible = True
        lis_Commune.BringToFront()

        Index = DataviewTools.Find_Approx(Me.dv_ListeCommune, "ville", Me.txt_Ville.Text)
        f_Communes_Select(Index)
    End Sub

    ''' <summary>
    ''' Indexes outside the list are ignored, which covers moving above the first line or below the
    ''' last. The chosen line is scrolled to sit 4 rows below the top. Example: index 10 gives
    ''' TopIndex 6, and index 2 gives 0.
    ''' </summary>
    Private Sub f_Communes_Select(ByVal Index As Integer)
        Dim ToppIndex As Integer = 0
        If Index >= 0 AndAlso Index < lis_Commune.Items.Count Then
            lis_Commune.SetSelected(Index, True)
            ToppIndex = Index - 4
            lis_Commune.TopIndex() = IIf(ToppIndex > 0, ToppIndex, 0)
        End If
    End Sub

    Private Sub lis_Commune_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Commune.DoubleClick
        ' A double click applies the line like Enter in the city box and then sends focus to the
        ' country combo.
        f_Communes_Choisir_Ville()
        cbo_Pays.Select()
        cbo_Pays.Focus()
    End Sub
    Private Sub f_Communes_Choisir_Ville()
        '-------------------------------------------
        '  Procedure de mise a jour des zones :
        '       - Ville
        '       - Code_postal
        '       - combo_pays
        '-------------------------------------------

        If lis_Commune.SelectedIndex >= 0 Then
            Dim oSplit() As String = lis_Commune.SelectedValue.Split(ControlChars.Tab)
            Row_DetailSociete.code_postal = oSplit(0).Trim
            Row_DetailSociete.ville = oSplit(1).Trim
            Me.txt_Code_postal.BoxText = Row_DetailSociete.code_postal
            Me.txt_Ville.BoxText = Row_DetailSociete.ville
        End If

        ' on cherche le pays qui match le code postal de part  ce tabl
        If _FormulaireCharge = True Then Champs_Charger_DepartementRegion(False)
        lis_Commune.Visible = False
    End Sub

#End Region

#Region "Procedure d'impression"

    ''' <summary>
    ''' For each page, a new page is started, the content for the current screen is drawn, and the
    ''' footer is added. Screens with no case here print only the footer.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()

        Select Case _EcranCourant
            ' A company being created prints the same detail layout as the general screen.
            Case ECRAN_GENERAL, ECRAN_CREATION
                Impression_Detail(e)
            Case ECRAN_CONTACTS
                gri_ListeContact.PrintPage(e)
            Case ECRAN_ETABLISSEMENTS
                gri_ListeEtablis.PrintPage(e)
            Case ECRAN_FILIALES
                Impression_Filiales(e)
            Case ECRAN_OPPORTUNITES
                Impression_ListeOpport(e)
            Case ECRAN_ACTIONS
                Impression_ListeAction(e)
            Case ECRAN_CONCURRENTS
                gri_ListeConc.PrintPage(e)
            Case ECRAN_PARTENAIRES
                gri_ListePart.PrintPage(e)
        End Select

        _Win_Print.Imprimer_bas_page(e, False)
    End Sub
    ''' <summary>
    ''' Resets the print state of the grid on the current screen before a preview or print. General,
    ''' creation, subsidiaries and cube screens have no grid reset here. Opportunities reset their
    ''' grid, but their pages are drawn by Impression_ListeOpport.
    ''' </summary>
    Private Sub Impression_Init()
        Select Case _EcranCourant
            Case ECRAN_CONTACTS
                gri_ListeContact.InitPrint()
            Case ECRAN_ETABLISSEMENTS
                gri_ListeEtablis.InitPrint()
            Case ECRAN_OPPORTUNITES
                gri_ListeOpport.InitPrint()
            Case ECRAN_ACTIONS
                gri_ListeAction.InitPrint()
            Case ECRAN_CONCURRENTS
                gri_ListeConc.InitPrint()
            Case ECRAN_PARTENAIRES
                gri_ListePart.InitPrint()
        End Select
    End Sub
    ''' <summary>
    ''' Prints the detail screen over several pages, chosen by _Win_Print.Paragraph. Paragraph 0
    ''' prints the title, the cancelled mark, and the General and Detail tabs. Paragraph 1 prints
    ''' the meta tab. Later paragraphs print the notes text. Each tab is made the selected one while
    ''' its controls are printed, and the tab shown before printing is restored at the end.
    ''' </summary>
    Private Sub Impression_Detail(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        Dim aPoint As Point = New Point
        Dim aCurrentTab As TabPage

        aCurrentTab = Me.ongr_Societe.SelectedTab
        ' Imprimer ICI ongl_General et ongl_Detail
        If _Win_Print.Paragraph = 0 Then
            ' paragraphe 0 = informations techniques, etc...
            _Win_Print.Imprimer_Titre(e, Me.Text)
            If Row_DetailSociete.annule = True Then _Win_Print.Imprimer_Annule(e)

            ' GENERAL
            Me.ongr_Societe.SelectedTab = Me.ong_General
            ' The offset is chosen so that txt_Societe plus the offset lands on the left margin
            ' and 50 units below the top margin. Example: a margin X of 100 and a Left of 12 give
            ' 88, so a control at Left 12 prints at 100.
            aPoint.X = e.MarginBounds.X - txt_Societe.Left
            aPoint.Y = e.MarginBounds.Y - txt_Societe.Top + 50
            _oVSCtlManager.Imprimer_Controles_DataBox(e, Me.ong_General.Controls, aPoint)

            ' DETAIL
            Me.ongr_Societe.SelectedTab = Me.ong_Detail
            ' The Detail controls reuse the same X and are pushed down by the bottom of the
            ' General page, so they print below it.
            aPoint.Y += ong_General.Bottom
            _oVSCtlManager.Imprimer_Controles_DataBox(e, Me.ong_Detail.Controls, aPoint)

            If _Win_Meta.Count > 0 Then
                _Win_Print.NextParagraph()
                ' Setting HasMorePages makes the print document raise PrintPage again, which then
                ' takes the paragraph 1 branch.
                e.HasMorePages = True
            ElseIf g_WinUser.Pref_Detail_ImpNotes AndAlso _Win_Memo.Count > 0 Then
                _Win_Memo.Preparer_impression_Liste(_Win_Print)
                _Win_Print.NextParagraph()
                ' Two advances skip paragraph 1 when there are no meta fields, so the next page
                ' goes straight to the notes.
                _Win_Print.NextParagraph()
                e.HasMorePages = True
            End If

        ElseIf _Win_Print.Paragraph = 1 Then
            ' paragraphe 1 = information complementaires
            Me.ongr_Societe.SelectedTab = Me.ong_Meta
            aPoint.X = e.MarginBounds.X - txt_Societe.Left
            aPoint.Y = e.MarginBounds.Y - txt_Societe.Top + 50
            _oVSCtlManager.Imprimer_Controles_DataBox(e, Me.ong_Meta.Controls, aPoint)

            ' Without notes, or with notes printing turned off, HasMorePages stays False and the
            ' document ends after the meta page.
            If g_WinUser.Pref_Detail_ImpNotes AndAlso _Win_Memo.Count > 0 Then
                _Win_Memo.Preparer_impression_Liste(_Win_Print)
                _Win_Print.NextParagraph()
                e.HasMorePages = True
            End If

        Else
            ' paragraphes suivants = notes
            _Win_Print.Imprimer_Texte(e)
        End If

        ' Restores the tab the user was viewing, which the printing steps above changed.
        Me.ongr_Societe.SelectedTab = aCurrentTab

    End Sub

#End Region

End Class
