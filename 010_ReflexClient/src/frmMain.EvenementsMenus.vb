' Routes the main form's menus, toolbar buttons, context-menu items and search boxes to the form's
' worker methods, so most handlers just forward a click with fixed arguments or a particular grid.
' A few handlers carry their own logic. The tab-page resize handler uses the `_FormulaireResize`
' flag to avoid re-entering itself. The action context menu records the grid it was opened from in
' `_GrilleAction_AppelPopup`, and the later item clicks read that field. The `_AfficherBarre*`
' booleans hold the visibility state of the three bars. The filter handlers wait for
' `_FormulaireCharge` before they run.
Imports CalreVo.Controls.VSDataGrid
Imports CalreVo.Kernel
Imports System.Runtime.InteropServices
Imports CalreVo.Controls
Imports ReflexClient.MetaData
Imports CalreVo.Controls.VSTheme
Imports ReflexClient.StorageArea
Imports ReflexClient.DataViews
Imports System.ComponentModel
Imports CalreVo.Controls.VSPickerText

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Gestion de la taille de la fiche et de son contenu"
    ''' <summary>
    ''' Keeps every list tab page the same size as the one that raised Resize, then has each grid
    ''' recompute its automatic sizing. One handler serves six tab pages, and ong_Accueil is resized
    ''' here even though its own Resize event is not handled. Example: if ong_ListeContact becomes
    ''' 800x600, the other pages are all set to 800x600 before the nine grids recalculate.
    ''' </summary>
    Private Sub ong_ListeX_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ong_ListeGroupes.Resize, ong_ListeContact.Resize, ong_ListeSocietes.Resize, ong_ListeOpportunites.Resize, ong_ListeActions.Resize, ong_Notes.Resize

        ' Flag pour ne pas entrer en récursivité
        If _FormulaireResize = True Then
            ' A second Resize raised while the pages are being resized below lands here and
            ' returns at once. Setting the Size of the other handled pages can raise their Resize
            ' events.
            Exit Sub
        Else
            ' The flag is set before any Size assignment, so every nested Resize fired by those
            ' assignments is ignored.
            _FormulaireResize = True
        End If

        ' La fiche à 2 inconvenients
        ' 1- Il n'y a pas de resize onglet par onglet
        ' 2- Lors du reseage, les ascenseurs automatiques ne se replacent pas
        ' Ce code palie à ces manques

        ' On replace tous les onglets à leur place
        ong_Accueil.Size = CType(sender, TabPage).Size
        ' Each assignment can raise that page's Resize event, which the flag above absorbs. The
        ' sender is cast to TabPage, so only TabPage controls should be wired to this handler.
        ong_ListeContact.Size = CType(sender, TabPage).Size
        ong_ListeSocietes.Size = CType(sender, TabPage).Size
        ong_ListeGroupes.Size = CType(sender, TabPage).Size
        ong_ListeOpportunites.Size = CType(sender, TabPage).Size
        ong_ListeActions.Size = CType(sender, TabPage).Size
        ong_Notes.Size = CType(sender, TabPage).Size

        ' Autosizing runs only after every page has its final size, so each grid computes against
        ' the new dimensions rather than an intermediate one.
        gri_ListeAction_EnCours.CalcAutosize()
        gri_ListeAction_AFaire.CalcAutosize()
        gri_ListeSociete.CalcAutosize()
        gri_ListeContact.CalcAutosize()
        gri_ListeAction.CalcAutosize()
        gri_ListeGroupe.CalcAutosize()
        gri_ListeMemo.CalcAutosize()
        gri_ListeNotes.CalcAutosize()
        gri_ListeOpport.CalcAutosize()

        ' Releasing the flag re-enables the handler for the next real resize. Without this line,
        ' no tab page resize would be processed again.
        _FormulaireResize = False

    End Sub
#End Region

#Region "Affichage des différents éléments (barre, toolbar, barre de statut)"
#Region "Interface"

    ''' <summary>
    ''' Each Basculer method inverts its stored flag and then calls the matching Afficher method.
    ''' The Afficher method pushes the flag to both the menu check mark and the control's
    ''' visibility, so the two never diverge.
    ''' </summary>
    Private Sub Option_Basculer_BarreOutlook()
        _AfficherBarreOutlook = Not _AfficherBarreOutlook
        Option_Afficher_BarreOutlook()
    End Sub
    ''' <summary>
    ''' Same toggle-then-apply pattern as the Outlook bar, applied to the ts_Outils toolbar.
    ''' </summary>
    Private Sub Option_Basculer_BarreOutils()
        _AfficherBarreOutils = Not _AfficherBarreOutils
        Option_Afficher_BarreOutils()
    End Sub
    ''' <summary>
    ''' Same toggle-then-apply pattern, applied to the status bar.
    ''' </summary>
    Private Sub Option_Basculer_BarreStatut()
        _AfficherBarreStatut = Not _AfficherBarreStatut
        Option_Afficher_BarreStatut()
    End Sub

#End Region

#Region "Logique"

    ''' <summary>
    ''' Applies the stored flag rather than toggling it, so this can be called at any time to bring
    ''' the menu check mark and the panel visibility back in line with _AfficherBarreOutlook.
    ''' </summary>
    Private Sub Option_Afficher_BarreOutlook()
        mnu_BarreOutlook.Checked = _AfficherBarreOutlook
        Pan_bar_Outlook.Visible = _AfficherBarreOutlook
    End Sub
    ''' <summary>
    ''' Mirrors _AfficherBarreOutils onto the menu check mark and the toolbar visibility.
    ''' </summary>
    Private Sub Option_Afficher_BarreOutils()
        mnu_BarreOutils.Checked = _AfficherBarreOutils
        ts_Outils.Visible = _AfficherBarreOutils
    End Sub
    ''' <summary>
    ''' Mirrors _AfficherBarreStatut onto the menu check mark and the status bar visibility.
    ''' </summary>
    Private Sub Option_Afficher_BarreStatut()
        mnu_BarreStatut.Checked = _AfficherBarreStatut
        bar_Statut.Visible = _AfficherBarreStatut
    End Sub
    ''' <summary>
    ''' Applies all three stored bar flags in one call without changing any of them. This is useful
    ''' when the flags have been set directly instead of through the toggle methods.
    ''' </summary>
    Private Sub Option_Afficher()
        Option_Afficher_BarreOutlook()
        Option_Afficher_BarreOutils()
        Option_Afficher_BarreStatut()
    End Sub

#End Region
#End Region

#Region "Synchronisation"
    ''' <summary>
    ''' The menu item and btn_ts_Outils_Synchroniser both call with (False, False, False). The "sans
    ''' PJ" entry differs only by passing True as the third argument.
    ''' </summary>
    Private Sub mnu_Synchroniser_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Synchroniser.Click
        Synchro_Lancement_Interactif(False, False, False)
    End Sub

    ''' <summary>
    ''' Identical to the plain synchronisation call except that the third argument is True.
    ''' </summary>
    Private Sub mnu_SynchroniserSansPJ_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SynchroniserSansPJ.Click
        Synchro_Lancement_Interactif(False, False, True)
    End Sub

    ''' <summary>
    ''' Cube synchronisation opens its own window instead of going through
    ''' Synchro_Lancement_Interactif. The toolbar button btn_ts_Outils_SynchroniserCube does the
    ''' same.
    ''' </summary>
    Private Sub mnu_SynchroniserCube_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SynchroniserCube.Click
        Cube_Show_Fenetre_Synchro()
    End Sub

    ''' <summary>
    ''' Forwards to Synchro_Lancement_Epuration_PJ without any arguments.
    ''' </summary>
    Private Sub mnu_EpurerPJ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_EpurerPJ.Click
        Synchro_Lancement_Epuration_PJ()
    End Sub

    ''' <summary>
    ''' Forwards to Cube_Import_Automatique without any arguments.
    ''' </summary>
    Private Sub mnu_ImporterAutoCubes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ImporterAutoCubes.Click
        Cube_Import_Automatique()
    End Sub

#End Region

#Region "impression"

    ''' <summary>
    ''' Impression_Init runs before every preview and every direct print, and the toolbar buttons
    ''' repeat this same two-step sequence. Both steps then act on the shared _Win_Print object.
    ''' </summary>
    Private Sub mnu_Apercu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Apercu.Click
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    ''' <summary>
    ''' Same preparation as the preview, followed by a direct print through _Win_Print.
    ''' </summary>
    Private Sub mnu_Imprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    ''' <summary>
    ''' Printer configuration skips Impression_Init and calls _Win_Print directly.
    ''' </summary>
    Private Sub mnu_ConfigurerImpression_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ConfigurerImpression.Click
        _Win_Print.Configurer_Impression()
    End Sub
#End Region

#Region "Fichier"
    ' Différentes propriétés relatives au projet
    Private Sub mnu_ProprietesBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ProprietesBase.Click
        ' On peut avoir les propriétés d'une base de données
        ' ainsi qu'ajouter une nouvelle base
        Formulaire_Afficher_Proprietes_Base()
    End Sub

    ''' <summary>
    ''' Closing the main form goes through the normal Close path, so the form's closing events still
    ''' run.
    ''' </summary>
    Private Sub mnu_Quitter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Quitter.Click
        Me.Close()
    End Sub

#End Region

#Region "Aller à"

#Region "Interface"
    ' Gestion de la combo et du menu aller à 
    Private Sub mnu_AllerAccueil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerAccueil.Click
        ' Each "Aller à" menu item has a matching Outlook-bar button further down that calls the
        ' same ChangementAffichage method. A change to one navigation path applies to both.
        ChangementAffichage_Accueil()
    End Sub

    Private Sub mnu_AllerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerContact.Click
        ChangementAffichage_Contacts()
    End Sub

    Private Sub mnu_AllerSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerSocietes.Click
        ChangementAffichage_Societes()
    End Sub

    Private Sub mnu_AllerGroupes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerGroupes.Click
        ChangementAffichage_Groupes()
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

    Private Sub mnu_Allerfournisseurs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerFournisseurs.Click
        ChangementAffichage_fournisseurs()
    End Sub

    Private Sub mnu_AllerNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AllerNotes.Click
        ChangementAffichage_Notes()
    End Sub

    ''' <summary>
    ''' This handler has no Handles clause, so it only runs for menu items that are wired to it
    ''' elsewhere. The cube type is read from the Tag of the clicked item.
    ''' </summary>
    Private Sub mnu_Aller_Cube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' `sender.tag` is late-bound. Val turns the tag text into a number, and the number is cast
        ' to eTypeCube. Example: a Tag of "3" gives 3, and a Tag with no leading digits gives 0.
        ChangementAffichage_Cubes(CType(Val(sender.tag), StorageArea.eTypeCube))
    End Sub

#End Region
#End Region

#Region "Edition"
#Region "Interface"

    ''' <summary>
    ''' The Edition menu and the matching toolbar buttons share the Edition_* methods, so cut, copy
    ''' and paste behave the same from either place.
    ''' </summary>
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
#End Region

#Region "Outils"

    ''' <summary>
    ''' Forwards to Application_Ouvrir_Fenetre_Preferences.
    ''' </summary>
    Private Sub mnu_Preferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Preferences.Click
        Application_Ouvrir_Fenetre_Preferences()
    End Sub

#End Region

#Region "Contacts"

#Region "Interface"

    ''' <summary>
    ''' One handler covers creation for sociétés, partenaires, fournisseurs and concurrents, plus
    ''' the popup entry. It passes no argument to Element_Creer, so which kind of element gets
    ''' created is decided inside that method.
    ''' </summary>
    Private Sub mnu_NouveauSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauSociete.Click, mnu_NouveauPartenaire.Click, pop_ts_NouveauSociete.Click, mnu_NouveauFournisseur.Click, mnu_NouveauConcurrent.Click
        Element_Creer()
    End Sub

    ''' <summary>
    ''' New contacts start from Contact_Nouveau with two zero numbers and an empty string, so no
    ''' values are prefilled from the current selection.
    ''' </summary>
    Private Sub mnu_NouveauContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauContact.Click, pop_ts_NouveauContact.Click
        Contact_Nouveau(0, 0, "")
    End Sub

    Private Sub mnu_NouveauGroupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauGroupe.Click, pop_ts_NouveauGroupe.Click
        Groupe_Nouveau()
    End Sub

    Private Sub mnu_Nouveauopport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_NouveauOpport.Click, pop_ts_NouveauOpport.Click
        Opport_Nouveau()
    End Sub

    ''' <summary>
    ''' The menu entry passes four zeros and no date. The home-screen buttons and the action popup
    ''' pass a date as a fifth argument.
    ''' </summary>
    Private Sub mnu_NouveauAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_NouveauAction.Click
        Action_Nouveau(0, 0, 0, 0)
    End Sub

    ''' <summary>
    ''' All four company-like lists share gri_ListeSociete, so the same grid is handed to
    ''' Societe_Modifier whichever menu variant was clicked.
    ''' </summary>
    Private Sub mnu_ModifierSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierSociete.Click, mnu_ModifierPartenaire.Click, pop_ts_ModifierSociete.Click, mnu_ModifierFournisseur.Click, mnu_ModifierConcurrent.Click
        Societe_Modifier(gri_ListeSociete)
    End Sub

    ''' <summary>
    ''' The contact edit acts on the current row of gri_ListeContact.
    ''' </summary>
    Private Sub mnu_ModifierContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierContact.Click, pop_ts_ModifierContact.Click
        Contact_Modifier(gri_ListeContact)
    End Sub

    Private Sub mnu_ModifierGroupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierGroupe.Click, pop_ts_ModifierGroupe.Click
        Groupe_Modifier()
    End Sub

    Private Sub mnu_Modifieropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ModifierOpport.Click, pop_ts_ModifierOpport.Click
        Opport_Modifier(gri_ListeOpport)
    End Sub

    Private Sub mnu_ModifierAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_ModifierAction.Click
        Action_Modifier(gri_ListeAction)
    End Sub


    ''' <summary>
    ''' Deletion uses the same shared grid as modification, so the row selected in gri_ListeSociete
    ''' is the one deleted.
    ''' </summary>
    Private Sub mnu_SupprimerSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerSociete.Click, mnu_SupprimerPartenaire.Click, pop_ts_SupprimerSociete.Click, mnu_SupprimerFournisseur.Click, mnu_SupprimerConcurrent.Click
        Societe_Supprimer(gri_ListeSociete)
    End Sub

    Private Sub mnu_SupprimerContact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerContact.Click, pop_ts_SupprimerContact.Click
        Contact_Supprimer(gri_ListeContact)
    End Sub

    Private Sub mnu_SupprimerGroupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerGroupe.Click, pop_ts_SupprimerGroupe.Click
        Groupe_Supprimer()
    End Sub

    Private Sub mnu_Supprimeropport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SupprimerOpport.Click, pop_ts_SupprimerOpport.Click
        Opport_Supprimer()
    End Sub

    Private Sub mnu_SupprimerAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_SupprimerAction.Click
        Action_Supprimer(gri_ListeAction)
    End Sub

#Region "Favoris"

    ''' <summary>
    ''' The Boolean chooses the direction: True adds the selection to the favourites and False
    ''' removes it. The company-like variants all act on gri_ListeSociete.
    ''' </summary>
    Private Sub mnu_AjouterFavorisSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisSociete.Click, mnu_AjouterFavorisPartenaire.Click, pop_ts_AjouterFavorisSociete.Click, mnu_AjouterFavorisFournisseur.Click, mnu_AjouterFavorisConcurrent.Click
        Favoris_BasculerSociete(gri_ListeSociete, True)
    End Sub

    Private Sub mnu_RetirerFavorisSociete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisSociete.Click, mnu_RetirerFavorisPartenaire.Click, pop_ts_RetirerFavorisSociete.Click, mnu_RetirerFavorisFournisseur.Click, mnu_RetirerFavorisConcurrent.Click
        Favoris_BasculerSociete(gri_ListeSociete, False)
    End Sub

    ''' <summary>
    ''' Contacts use Favoris_BasculerContact on gri_ListeContact, with True to add.
    ''' </summary>
    Private Sub mnu_AjouterFavoriscontact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisContact.Click, pop_ts_AjouterFavorisContact.Click
        Favoris_BasculerContact(gri_ListeContact, True)
    End Sub

    Private Sub mnu_RetirerFavoriscontact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisContact.Click, pop_ts_RetirerFavorisContact.Click
        Favoris_BasculerContact(gri_ListeContact, False)
    End Sub

    ''' <summary>
    ''' The group variants take only the Boolean and pass no grid.
    ''' </summary>
    Private Sub mnu_AjouterFavorisGroupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AjouterFavorisGroupe.Click, pop_ts_AjouterFavorisGroupe.Click
        Favoris_BasculerGroupe(True)
    End Sub

    Private Sub mnu_RetirerFavorisGroupe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_RetirerFavorisGroupe.Click, pop_ts_RetirerFavorisGroupe.Click
        Favoris_BasculerGroupe(False)
    End Sub

#End Region

#End Region

#End Region

#Region "Option"
    ''' <summary>
    ''' The Option menu items only toggle their flag. The toggle methods then update the check mark
    ''' themselves, so this handler does not touch the menu state.
    ''' </summary>
    Private Sub mnu_BarreOutlook_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutlook.Click
        Option_Basculer_BarreOutlook()
    End Sub

    Private Sub mnu_BarreOutils_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreOutils.Click
        Option_Basculer_BarreOutils()
    End Sub

    Private Sub mnu_BarreStatut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BarreStatut.Click
        Option_Basculer_BarreStatut()
    End Sub
#End Region

#Region "Liste des notes"
    ''' <summary>
    ''' CurrentRowIndex is -1 when the grid has no current row, so nothing happens then. Otherwise
    ''' the note's id_table and id_cle_table cells are read and converted with CInt to locate the
    ''' object the note belongs to.
    ''' </summary>
    Private Sub mnu_VoirObjetNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_VoirObjetNote.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirObjet(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)))
    End Sub

    ''' <summary>
    ''' Same no-row guard as above. This call also passes the id_memo cell, so ListeNotes_VoirNote
    ''' receives the note's own key as well as the owning object's keys.
    ''' </summary>
    Private Sub mnu_VoirNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_VoirNote.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirNote(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_memo)))
    End Sub

    ''' <summary>
    ''' Reloads the notes grid through ListeNotes_ChargerGrille.
    ''' </summary>
    Private Sub ts_btn_ListeNotes_Actualiser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeNotes_Actualiser.Click
        ListeNotes_ChargerGrille()
    End Sub

    ''' <summary>
    ''' The toolbar repeats the menu logic, including the -1 guard and the same two columns.
    ''' </summary>
    Private Sub ts_btn_ListeNotes_VoirObjet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeNotes_VoirObjet.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirObjet(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)))
    End Sub

    Private Sub ts_btn_ListeNotes_VoirNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeNotes_VoirNote.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirNote(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_memo)))
    End Sub

    ''' <summary>
    ''' The popup variant is a copy of the menu and toolbar variants, so any change to the columns
    ''' read must be made in all three places.
    ''' </summary>
    Private Sub pop_ts_VoirObjet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_VoirObjet.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirObjet(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)))
    End Sub

    Private Sub pop_ts_VoirNote_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_VoirNote.Click
        If gri_ListeNotes.CurrentRowIndex > -1 Then ListeNotes_VoirNote(CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_cle_table)), CInt(gri_ListeNotes.Item(gri_ListeNotes.CurrentRowIndex, eModLstNote.id_memo)))
    End Sub
#End Region

#Region "Liste des actions"
    ''' <summary>
    ''' The same context menu is attached to several action grids. SourceControl gives the grid that
    ''' opened it, and storing it here lets every later popup item act on that grid. The cast
    ''' assumes the source is a VSDataGrid.
    ''' </summary>
    Private Sub popr_ts_ListeAction_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles popr_ts_ListeAction.Opening
        ' on récupère l'appelant d'un menu pour savoir quel menu à été appelé
        _GrilleAction_AppelPopup = CType(Me.popr_ts_ListeAction.SourceControl, VSDataGrid)
    End Sub

    ''' <summary>
    ''' _GrilleAction_AppelPopup is only set by the Opening handler above, so this method relies on
    ''' that handler having run. The grids are told apart by comparing their Name properties.
    ''' </summary>
    Private Sub pop_ts_NouveauAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_NouveauAction.Click
        ' il faut déterminer si le pop up s'est appelé depuis la grille de l'accueil ou de la liste des actions

        If _GrilleAction_AppelPopup.Name = gri_ListeAction_EnCours.Name Then
            ' For the in-progress grid, the new action gets the day before today. If today is 10
            ' March, the date passed is 9 March.
            Action_Nouveau(0, 0, 0, 0, Today.AddDays(-1))
        ElseIf _GrilleAction_AppelPopup.Name = (gri_ListeAction_AFaire.Name) Then
            ' For the to-do grid, the new action gets today's date.
            Action_Nouveau(0, 0, 0, 0, Today)
        Else
            ' Any other grid, such as the main action list, creates an action without a date
            ' argument.
            Action_Nouveau(0, 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' Modify and delete act on whichever grid opened the popup, not on a fixed grid.
    ''' </summary>
    Private Sub pop_ts_ModifierAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierAction.Click
        Action_Modifier(_GrilleAction_AppelPopup)
    End Sub

    Private Sub pop_ts_SupprimerAction_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_SupprimerAction.Click
        Action_Supprimer(_GrilleAction_AppelPopup)
    End Sub

    ''' <summary>
    ''' Each priority item writes a fixed value (0, 1 or 2) into the "id_priorite" field of the
    ''' selected action in the grid that opened the popup.
    ''' </summary>
    Private Sub pop_ts_Action_Priorite0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_0.Click
        Action_ModifRapide(_GrilleAction_AppelPopup, "id_priorite", 0)
    End Sub

    Private Sub pop_ts_Action_Priorite1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_1.Click
        Action_ModifRapide(_GrilleAction_AppelPopup, "id_priorite", 1)
    End Sub

    Private Sub pop_ts_Action_Priorite2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_PrioriteAction_2.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "id_priorite", 2)
    End Sub

    ''' <summary>
    ''' The state items write a fixed value from 0 to 3 into "id_etat_action" in the same way as the
    ''' priority items.
    ''' </summary>
    Private Sub pop_ts_Action_Etat0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_0.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "id_etat_action", 0)
    End Sub

    Private Sub pop_ts_Action_Etat1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_1.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "id_etat_action", 1)
    End Sub

    Private Sub pop_ts_Action_Etat2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_2.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "id_etat_action", 2)
    End Sub

    Private Sub pop_ts_Action_Etat3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_EtatAction_3.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "id_etat_action", 3)
    End Sub

    ''' <summary>
    ''' Passes Nothing as the value for "date_action". This is the only quick change that sends no
    ''' value.
    ''' </summary>
    Private Sub pop_ts_Action_Afaire_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pop_ts_ActionAfaire.Click
        Action_ModifRapide(Me._GrilleAction_AppelPopup, "date_action", Nothing)
    End Sub
#End Region

#Region "Aide"

    ''' <summary>
    ''' Formulaire_Ouvrir_Doc receives a prefix, here under the doc folder, and an extension as
    ''' separate arguments, and it builds the final file name from them.
    ''' </summary>
    Private Sub mnu_GuideUtilisateur_crm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_GuideUtilisateur_CRM.Click
        Formulaire_Ouvrir_Doc("doc\" & "Reflexclient-CRM-User-", ".pdf")
    End Sub
    Private Sub mnu_GuideUtilisateur_cubes_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_GuideUtilisateur_Cubes.Click
        Try
        Catch

        End Try
        Formulaire_Ouvrir_Doc("doc\" & "Reflexclient-Cube-User-", ".pdf")
    End Sub

    ''' <summary>
    ''' The text documents use the same helper with a bare prefix and a .txt extension, with no
    ''' folder.
    ''' </summary>
    Private Sub mnu_ReadMe_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ReadMe.Click
        Formulaire_Ouvrir_Doc("ReadMe_Update_", ".txt")
    End Sub

    Private Sub mnu_AideSQL_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_AideSQL.Click
        Formulaire_Ouvrir_Doc("SQL_Help_", ".txt")
    End Sub

    ''' <summary>
    ''' Any exception thrown while starting the external process is caught and ignored, so a failure
    ''' gives the user no message.
    ''' </summary>
    Private Sub mnu_SiteWeb_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_SiteWeb.Click
        Try
            System.Diagnostics.Process.Start("http:\\www.produit-crm.example")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Opens the About dialog modally with the licence manager. Once the dialog closes, a licence
    ''' change reported by the manager closes the main form.
    ''' </summary>
    Private Sub mnu_APropos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_APropos.Click

        Dim Apropos As New CalreVo.Kernel.frmAPropos(g_WinLayer.LicenceManager, False)
        Apropos.ShowDialog()
        ' The check runs only after ShowDialog returns. The licence manager is cast to
        ' ClaLicenceManagerRoot to read LicenceModifiee.
        If CType(g_WinLayer.LicenceManager, CalreVo.Kernel.ClaLicenceManagerRoot).LicenceModifiee Then
            Me.Close()
        End If
    End Sub

#End Region

#Region "Toolbar"
#Region "Outils de base"

    ''' <summary>
    ''' The toolbar preview and print buttons repeat the menu handlers: Impression_Init first, then
    ''' _Win_Print.
    ''' </summary>
    Private Sub btn_ts_Outils_Apercu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Apercu.Click
        Impression_Init()
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub btn_ts_Outils_Imprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Imprimer.Click
        Impression_Init()
        _Win_Print.Impression_Directe()
    End Sub

    Private Sub btn_ts_Outils_Couper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Couper.Click
        Edition_Couper()
    End Sub

    Private Sub btn_ts_Outils_Copier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Copier.Click
        Edition_Copier()
    End Sub

    Private Sub btn_ts_Outils_Coller_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Coller.Click
        Edition_Coller()
    End Sub

    ''' <summary>
    ''' Uses the same arguments as the synchronisation menu item, so the two start an identical run.
    ''' </summary>
    Private Sub btn_ts_Outils_Synchroniser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_Synchroniser.Click
        Synchro_Lancement_Interactif(False, False, False)
    End Sub

    Private Sub btn_ts_Outils_SynchroniserCube_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Outils_SynchroniserCube.Click
        Cube_Show_Fenetre_Synchro()
    End Sub
#End Region

#Region "Boutons de la barre Outlook"


#Region "Accueil"

    ''' <summary>
    ''' The Outlook-bar navigation buttons call the same ChangementAffichage methods as the "Aller
    ''' à" menu items.
    ''' </summary>
    Private Sub ts_btn_Accueil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_Accueil.Click
        ChangementAffichage_Accueil()
    End Sub

#End Region

#Region "Contacts"

    Private Sub ts_btn_ListeContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeContact.Click
        ChangementAffichage_Contacts()
    End Sub

#End Region

#Region "Sociétés"

    Private Sub ts_btn_ListeSocietes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeSocietes.Click
        ChangementAffichage_Societes()
    End Sub

#End Region

#Region "Groupes"

    Private Sub ts_btn_ListeGroupes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeGroupes.Click
        ChangementAffichage_Groupes()
    End Sub

#End Region

#Region "Opportunités"

    Private Sub ts_btn_ListeOpportunites_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeOpportunites.Click
        ChangementAffichage_Opportunités()
    End Sub

#End Region

#Region "Actions"

    Private Sub ts_btn_ListeActions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeActions.Click
        ChangementAffichage_Actions()
    End Sub

#End Region

#Region "Partenaires"

    Private Sub ts_btn_ListePartenaires_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListePartenaires.Click
        ChangementAffichage_Partenaires()
    End Sub

#End Region

#Region "Concurrents"

    Private Sub ts_btn_ListeConcurrents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeConcurrents.Click
        ChangementAffichage_Concurrents()
    End Sub

#End Region

#Region "Fournisseurs"

    Private Sub ts_btn_ListeFournisseurs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeFournisseurs.Click
        ChangementAffichage_fournisseurs()
    End Sub

#End Region

#Region "Notes"

    Private Sub ts_btn_ListeNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_ListeNotes.Click
        ChangementAffichage_Notes()
    End Sub

#End Region

#Region "cubes"

    ''' <summary>
    ''' This handler has no Handles clause either, so it runs only for cube buttons wired to it
    ''' elsewhere.
    ''' </summary>
    Private Sub ts_btn_CubeListe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The result of Val is passed without the explicit eTypeCube cast that the menu version
        ' uses, so the conversion happens implicitly under late binding. A non-numeric Tag gives
        ' 0.
        ChangementAffichage_Cubes(Val(sender.tag))
    End Sub

#End Region

    ''' <summary>
    ''' Each admin button forwards to its Admin_* method with no arguments.
    ''' </summary>
    Private Sub ts_btn_admin_Profil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_Admin_Profil.Click
        Admin_Profils()
    End Sub

    Private Sub ts_btn_Admin_User_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_Admin_User.Click
        Admin_Utilisateurs()
    End Sub

    Private Sub ts_btn_Admin_Param_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_Admin_Param.Click
        Admin_Parametrage()
    End Sub

    Private Sub ts_btn_Admin_Meta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ts_btn_Admin_Meta.Click
        Admin_Metadonnees()
    End Sub

#End Region

    ''' <summary>
    ''' The home-screen "new" buttons only act while mnu_NouveauAction is enabled. Disabling that
    ''' menu item therefore also disables these buttons.
    ''' </summary>
    Private Sub btn_ts_AccueilActionsEnCours_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsEnCours_Nouveau.Click
        ' Uses the same date as the popup for the in-progress grid: the day before today.
        If mnu_NouveauAction.Enabled Then Action_Nouveau(0, 0, 0, 0, Today.AddDays(-1))
    End Sub

    Private Sub btn_ts_AccueilActionsEnCours_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsEnCours_Modifier.Click
        Action_Modifier(gri_ListeAction_EnCours)
    End Sub

    Private Sub btn_ts_AccueilActionsEnCours_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsEnCours_Supprimer.Click
        Action_Supprimer(gri_ListeAction_EnCours)
    End Sub

    ''' <summary>
    ''' Uses the same date as the popup for the to-do grid: today.
    ''' </summary>
    Private Sub btn_ts_AccueilActionsAFaire_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsAFaire_Nouveau.Click
        If mnu_NouveauAction.Enabled Then Action_Nouveau(0, 0, 0, 0, Today)
    End Sub

    Private Sub btn_ts_AccueilActionsAFaire_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsAFaire_Modifier.Click
        Action_Modifier(gri_ListeAction_AFaire)
    End Sub

    Private Sub btn_ts_AccueilActionsAFaire_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_AccueilActionsAFaire_Supprimer.Click
        Action_Supprimer(gri_ListeAction_AFaire)
    End Sub


#Region "Contacts"

    ''' <summary>
    ''' The section toolbars for contacts, sociétés, groupes, opportunités and actions all call the
    ''' argument-free Element_* methods, while the menus call entity-specific methods. The
    ''' favourites buttons are the exception and name their grid explicitly.
    ''' </summary>
    Private Sub btn_ts_Contacts_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contacts_Nouveau.Click
        Element_Creer()
    End Sub

    Private Sub btn_ts_Contacts_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contacts_Modifier.Click
        Element_Modifier()
    End Sub

    Private Sub btn_ts_Contacts_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contacts_Supprimer.Click
        Element_Supprimer()
    End Sub

    Private Sub btn_ts_Contacts_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contacts_Favoris_Ajouter.Click
        Favoris_BasculerContact(gri_ListeContact, True)
    End Sub

    Private Sub btn_ts_Contacts_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Contacts_Favoris_Retirer.Click
        Favoris_BasculerContact(gri_ListeContact, False)
    End Sub

#End Region

#Region "Sociétés"

    Private Sub btn_ts_Societes_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societes_Nouveau.Click
        Element_Creer()
    End Sub

    Private Sub btn_ts_Societes_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societes_Modifier.Click
        Element_Modifier()
    End Sub

    Private Sub btn_ts_Societes_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societes_Supprimer.Click
        Element_Supprimer()
    End Sub

    Private Sub btn_ts_Societes_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societes_Favoris_Ajouter.Click
        Favoris_BasculerSociete(gri_ListeSociete, True)
    End Sub

    Private Sub btn_ts_Societes_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Societes_Favoris_Retirer.Click
        Favoris_BasculerSociete(gri_ListeSociete, False)
    End Sub

#End Region

#Region "Groupes"

    Private Sub btn_ts_Groupes_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupes_Nouveau.Click
        Element_Creer()
    End Sub

    Private Sub btn_ts_Groupes_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupes_Modifier.Click
        Element_Modifier()
    End Sub

    Private Sub btn_ts_Groupes_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupes_Supprimer.Click
        Element_Supprimer()
    End Sub

    Private Sub btn_ts_Groupes_Favoris_Ajouter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupes_Favoris_Ajouter.Click
        Favoris_BasculerGroupe(True)
    End Sub

    Private Sub btn_ts_Groupes_Favoris_Retirer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Groupes_Favoris_Retirer.Click
        Favoris_BasculerGroupe(False)
    End Sub

#End Region

#Region "Opportunités"
    Private Sub btn_ts_Opport_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Nouveau.Click
        Element_Creer()
    End Sub

    Private Sub btn_ts_Opport_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Modifier.Click
        Element_Modifier()
    End Sub

    Private Sub btn_ts_Opport_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Opport_Supprimer.Click
        Element_Supprimer()
    End Sub
#End Region

#Region "Actions"

    Private Sub btn_ts_Actions_Nouveau_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Nouveau.Click
        Element_Creer()
    End Sub

    Private Sub btn_ts_Actions_Modifier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Modifier.Click
        Element_Modifier()
    End Sub

    Private Sub btn_ts_Actions_Supprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ts_Actions_Supprimer.Click
        Element_Supprimer()
    End Sub
#End Region

#End Region

#Region "récupération pour libellés"
    ''' <summary>
    ''' Filters the contact list with the current contents of the search box.
    ''' </summary>
    Private Sub btn_RechercherContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherContact.Click
        Contact_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' Clearing first and then filtering reloads the unfiltered contact list. Reversing the order
    ''' would apply the old search text.
    ''' </summary>
    Private Sub btn_InitRechercherContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherContact.Click
        txt_RechercherContact.BoxText = ""
        Contact_Filtrer_Liste()
    End Sub
    Private Sub btn_RechercherContact_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherContact.MouseHover
        ' The tooltip is set each time the pointer hovers, from g_Local.GetText called with a key
        ' and a French text.
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0036", "Lancer la recherche sur la colonne 'Nom, prénom et société'."))
    End Sub

    Private Sub txt_RechercherContact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherContact.KeyPress
        ' The filter runs only on Enter (character code 13). Other keys just edit the text.
        If e.KeyChar.Equals(Chr(13)) Then Contact_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' The société filter takes _EcranCourant because several company-like screens share this
    ''' search box and grid.
    ''' </summary>
    Private Sub btn_RechercherSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherSociete.Click
        Societe_Filtrer_Liste(_EcranCourant)
    End Sub

    Private Sub btn_InitRechercherSociete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherSociete.Click
        txt_RechercherSociete.BoxText = ""
        Societe_Filtrer_Liste(_EcranCourant)
    End Sub
    Private Sub btn_RechercherSociete_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherSociete.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0037", "Lancer la recherche sur la colonne 'Dénomination sociale'."))
    End Sub

    Private Sub txt_RechercherSociete_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherSociete.KeyPress
        ' Enter in the société box filters for the current screen, the same as the button.
        If e.KeyChar.Equals(Chr(13)) Then Societe_Filtrer_Liste(_EcranCourant)
    End Sub

    ''' <summary>
    ''' The group search follows the same button, reset and Enter pattern as the contact search.
    ''' </summary>
    Private Sub btn_Recherchergroupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherGroupe.Click
        Groupe_Filtrer_Liste()
    End Sub

    Private Sub btn_InitRecherchergroupe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherGroupe.Click
        txt_RechercherGroupe.BoxText = ""
        Groupe_Filtrer_Liste()
    End Sub
    Private Sub btn_Recherchergroupe_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherGroupe.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0038", "Lancer la recherche sur la colonne 'Nom groupe'."))
    End Sub

    Private Sub txt_Recherchergroupe_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherGroupe.KeyPress
        If e.KeyChar.Equals(Chr(13)) Then Groupe_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' The opportunity search follows the same pattern. The combos and dates below also trigger
    ''' Opport_Filtrer_Liste.
    ''' </summary>
    Private Sub btn_RechercherOpport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherOpport.Click
        Opport_Filtrer_Liste()
    End Sub

    Private Sub btn_InitRechercherOpport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherOpport.Click
        txt_RechercherOpport.BoxText = ""
        Opport_Filtrer_Liste()
    End Sub
    Private Sub btn_RechercherOpport_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RechercherOpport.MouseHover
        _ToolTip.SetToolTip(CType(sender, Control), g_Local.GetText("_#0146", "Lancer la recherche sur les colonnes 'Objet' et 'Société'."))
    End Sub

    Private Sub txt_RechercherOpport_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_RechercherOpport.KeyPress
        If e.KeyChar.Equals(Chr(13)) Then Opport_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' The project picker opens only once _FormulaireCharge is True.
    ''' </summary>
    Private Sub txt_Opport_Projet_RightButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Opport_Projet.RightButtonClick
        If _FormulaireCharge Then Opport_Ouvrir_Picker_Projet()
    End Sub

    ''' <summary>
    ''' Filtering waits until _FormulaireCharge is True, so selection changes made while the form is
    ''' still loading its combos do not start a filter.
    ''' </summary>
    Private Sub cbo_Opport_Famille_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Opport_Famille.SelectedIndexChanged
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub

    Private Sub cbo_Opport_pourcent_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Opport_Pourcent.SelectedIndexChanged
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub

    Private Sub cbo_Opport_etape_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Opport_Etape.SelectedIndexChanged
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub

    Private Sub cbo_Opport_Commercial_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Opport_Commercial.SelectedIndexChanged
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' One handler covers both signature date bounds. It runs on Validated, so the filter applies
    ''' when focus leaves a date field, not on every keystroke.
    ''' </summary>
    Private Sub dat_Opport_Signature_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles dat_Opport_Signature_Du.Validated, dat_Opport_Signature_Au.Validated
        If _FormulaireCharge Then Opport_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' Filters the action list through Action_Filtrer_Liste.
    ''' </summary>
    Private Sub btn_Rechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherAction.Click
        Action_Filtrer_Liste()
    End Sub


    ''' <summary>
    ''' Like the other reset buttons, it clears the search text before filtering, so the action list
    ''' comes back unfiltered.
    ''' </summary>
    Private Sub btn_InitRechercheraction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherAction.Click
        txt_RechercherAction.BoxText = ""
        Action_Filtrer_Liste()
    End Sub
#End Region

End Class
