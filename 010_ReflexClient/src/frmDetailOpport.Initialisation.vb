' Sets up the opportunity detail form: the constructor records the new form as the shared default
' instance, and closing is turned into hiding. The form hides only when
' Opport_Saisie_Enregistrer(True) returns True. Formulaire_Initialiser must run once before any
' data is shown; it builds the application layers from the bag and the current user, then the
' datasets, printing and memo helpers, menus, images, combos, grids and the default action
' filters. Formulaire_Agencer then sets the enabled state of menus, buttons and tabs from
' _ModeSaisie and the annule flag of row_DetailOpport. Formulaire_Charger_Images fills the image
' lists whose item order is the meaning of each index.
Imports System.Resources

Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public and left at 0 unless a caller sets them on the instance; 0 is the value that means
    ''' nothing was forced.
    ''' </summary>
    Public _Id_Societe_Forcee As Integer = 0
    Public _Id_Etablis_Force As Integer = 0
    Public _Id_Contact_Force As Integer = 0
    ''' <summary>
    ''' Starts at ECRAN_AUCUN, so no screen is current until one is chosen.
    ''' </summary>
    Private _EcranCourant As Integer = ECRAN_AUCUN
    Private _FormulaireCharge As Boolean = False
    Private _FormulaireSocieteForcee As Boolean = False
    Private _FormulaireContactForce As Boolean = False
    Private ima_Priorite As New System.Windows.Forms.ImageList
    Private ima_SensAction As New System.Windows.Forms.ImageList
    Private ima_FamilleAction As New System.Windows.Forms.ImageList
    Private ima_EtatAction As New System.Windows.Forms.ImageList
    Private ima_Boutons As New System.Windows.Forms.ImageList
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager
    Private _oSoundex As New CalreVo.Kernel.claSoundex
    Private _AfficherBarreOutlook As Boolean = True
    Private _AfficherBarreOutils As Boolean = True
    Private _AfficherBarreStatut As Boolean = True
    ''' <summary>
    ''' A VB array declared with (_NbVoirAction) has _NbVoirAction + 1 slots, indexes 0 to
    ''' _NbVoirAction, which matches the loop bounds at the end of Formulaire_Initialiser.
    ''' </summary>
    Private _LibelleVoirAction(_NbVoirAction) As String
    Private _Nb_Actions_Retard As Integer = 0
    ''' <summary>
    ''' One saved checkbox state per action view type, same 0 to _NbVoirAction range;
    ''' Formulaire_Initialiser fills every slot with the default filter state.
    ''' </summary>
    Private _EtatCheckBoxesAction(_NbVoirAction) As sEtatCheckBoxesAction
    Private _ToolTip As New System.Windows.Forms.ToolTip

#Region " Officer generated code "

    ''' <summary>
    ''' InitializeComponent runs before s_DefInstance is set, so the shared reference never points
    ''' at a form whose controls are not yet built. Each new instance replaces the previous shared
    ''' reference.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        s_DefInstance = Me
    End Sub


    ''' <summary>
    ''' Disposes the shared instance and clears the reference; afterwards DefInstance returns
    ''' Nothing until another form is constructed.
    ''' </summary>
    Public Shared Sub UnloadDefInstance()
        If Not s_DefInstance Is Nothing Then
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub


    ''' <summary>
    ''' The close is always cancelled first, so the window is never destroyed here. If
    ''' Opport_Saisie_Enregistrer(True) returns False the form stays visible; on True it is only
    ''' hidden, and the instance stays reachable through DefInstance.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
        If Opport_Saisie_Enregistrer(True) Then
            Me.Hide()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Returns Nothing both when no instance exists and when it has been disposed, so callers need
    ''' a Nothing test before reusing the form.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As frmDetailOpport
        Get
            If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then
                Return Nothing
            Else
                Return s_DefInstance
            End If
        End Get
    End Property

    ''' <summary>
    ''' Order matters: _oBag is stored first because the layers and the memo helper built below take
    ''' it. The image lists must be filled before the combos and grids that display them are
    ''' prepared.
    ''' </summary>
    Public Sub Formulaire_Initialiser(ByVal p_Bag As StorageArea.claBag)

        _oBag = p_Bag

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        ' Inactive mode sends a later Formulaire_Agencer call into its last branch, where saving
        ' and deleting are disabled.
        _ModeSaisie = eModeSaisie.Inactive
        Option_Afficher()

        '-- Chargement des AppLayers
        '   a) communs
        '----------------------------------------------------------
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        ' Some layers are built from the bag, others from the environment and user ids of
        ' g_WinUser, so both must be valid before this method runs.
        _App_OpportProd = New AppLayer.claAppOpportProd(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_OpportEtape = New AppLayer.claAppOpportEtape(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_OpportConc = New AppLayer.claAppOpportConc(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_Opportpart = New AppLayer.claAppOpportPart(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_Societe = New AppLayer.claAppSociete(_oBag)
        _App_Etablis = New AppLayer.claAppEtablis(_oBag)
        _App_Contact = New AppLayer.claAppContact(_oBag)
        _App_Recents = New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)
        '   b) pour les actions
        '----------------------------------------------------------
        _App_Action = New AppLayer.claAppAction(_oBag, StorageArea.eSchemaContexteAction.opportunite)
        '   c) pour les projets
        '----------------------------------------------------------
        _App_Projet = New AppLayer.claAppProjet(_oBag)

        '-- Chargement des DSs
        '----------------------------------------------------------
        ds_DetailOpport = New StorageArea.dsOpport0
        ' Each list and detail area gets its own dataset instance. ds_EtapeCourante reuses the
        ' step list type, and ds_Cloture reuses the detail type, so the current step and the
        ' closing data are kept apart from the displayed lists.
        ds_ListeOpportEtape = New StorageArea.dsOpportEtape1
        ds_ListeOpportProd = New StorageArea.dsOpportProd1
        ds_ListeOpportConc = New StorageArea.dsOpportConc1
        ds_ListeOpportPart = New StorageArea.dsOpportPart1
        ds_EtapeCourante = New StorageArea.dsOpportEtape1
        ds_Cloture = New StorageArea.dsOpport0
        ds_ListeAction = New StorageArea.dsAction1

        ' Called on both opportunity datasets, since ds_Cloture has the same table as the detail.
        ds_DetailOpport.crmd_opport_info.IdentifyColumns()
        ds_Cloture.crmd_opport_info.IdentifyColumns()

        '-- Les modules de navigation et d'impression
        '----------------------------------------------------------
        _oNavigation = New CalreVo.Kernel.claNavigation
        ' Printing goes through the designer's PrintDocument1, so preview and print share one
        ' document object.
        _Win_Print = New claWinPrint(PrintDocument1)

        '-- Les modules de gestion des memos / pj / new mail / new rdv
        '----------------------------------------------------------
        _Win_Memo = New claWinMemo(_oBag, gri_ListeMemo, StorageArea.eSchemaTable.crmd_opport_info)

        ' The memo helper is bound to the memo grid and to the category, viewer, creator and
        ' attachment controls, and is tied to the opportunity table schema.
        _Win_Memo.Init_Combobox_Categorie(cbo_CategorieMemo)
        _Win_Memo.Init_RichTextBox_Visu(txt_VisuMemo)
        _Win_Memo.Init_Combobox_UserCreation(cbo_UserCreationMemo)

        _Win_Memo.Init_ListView_PJ(lvw_PJ)

        ' Hands the memo helper the form's contact dataset reference as it is at this point.
        _Win_Memo.ds_ListeContact = Me.ds_ListeContact

        '-- S'occuper de tous les AUTRES menus et autres trucs du genre
        '----------------------------------------------------------
        Formulaire_Initialiser_Menus()

        '-- Charger les images des boutons et le reste !
        '----------------------------------------------------------
        Formulaire_Charger_Images()

        '-- Charger toutes les combobox
        '----------------------------------------------------------
        Formulaire_Charger_ComboBox()

        '-- Pluger les champs comboboxs aidés !
        '----------------------------------------------------------
        Formulaire_Plug_Champs()

        '-- Initialiser et Charger toutes les grilles
        '----------------------------------------------------------
        Opport_prod_Init_Grille()
        ' Grids are prepared after the combos and field plugs, in a fixed order: products, steps,
        ' competitors, partners, contacts, actions.
        Opport_Etape_Init_Grille()
        Opport_conc_Init_Grille()
        Opport_part_Init_Grille()
        Contact_Init_Grille()
        Action_Init_Grille()

        '-- Sauver les états de la recherche des actions
        '----------------------------------------------------------
        chk_FiltreAction_Etat0.Checked = True
        chk_FiltreAction_Etat1.Checked = True
        chk_FiltreAction_Etat2.Checked = False
        chk_FiltreAction_Etat3.Checked = False
        chk_FiltreAction_Famille1.Checked = True
        chk_FiltreAction_Famille2.Checked = True
        chk_FiltreAction_Famille3.Checked = True
        chk_FiltreAction_Famille4.Checked = True
        chk_FiltreAction_Famille5.Checked = True
        chk_FiltreAction_Famille6.Checked = True
        chk_FiltreAction_Retard.Checked = False
        dat_DateAction.SetNullDate() ' dates du filtre vides, comme dans frmMain
        dat_DateEcheanceAction.SetNullDate()

        ' Runs after the checkboxes are set, so every view type from 0 to _NbVoirAction stores
        ' these defaults. Memorising before the assignments would store the designer's values
        ' instead.
        For iTypeAction As Integer = 0 To _NbVoirAction
            EtatCheckBoxesAction_Memoriser(iTypeAction)
        Next
    End Sub

    ''' <summary>
    ''' Assigns the shared resource images so each create, modify and delete entry looks the same in
    ''' the main menu and in every popup.
    ''' </summary>
    Private Sub Formulaire_Initialiser_Menus()

        mnu_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        mnu_Enregistrer.Image = resImages.enregistrer
        mnu_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        mnu_Supprimer.Image = resImages.supprimer
        mnu_Apercu.Image = resImages.apercu
        mnu_Imprimer.Image = resImages.imprimer
        mnu_Couper.Image = resImages.couper
        mnu_Copier.Image = resImages.copier
        mnu_Coller.Image = resImages.coller

        mnu_NouveauAction.Image = resImages.creer
        mnu_SupprimerAction.Image = resImages.supprimer
        mnu_ModifierAction.Image = resImages.modifier

        mnu_NouveauContact.Image = resImages.creer
        mnu_ModifierContact.Image = resImages.modifier
        mnu_SupprimerContact.Image = resImages.supprimer

        mnu_NouveauConcurrent.Image = resImages.creer
        mnu_ModifierConcurrent.Image = resImages.modifier
        mnu_SupprimerConcurrent.Image = resImages.supprimer

        mnu_NouveauPartenaire.Image = resImages.creer
        mnu_ModifierPartenaire.Image = resImages.modifier
        mnu_SupprimerPartenaire.Image = resImages.supprimer

        mnu_NouveauMemo.Image = resImages.creer
        mnu_ModifierMemo.Image = resImages.modifier
        mnu_SupprimerMemo.Image = resImages.supprimer

        mnu_NouveauProduitService.Image = resImages.creer
        mnu_ModifierProduitService.Image = resImages.modifier
        mnu_SupprimerProduitService.Image = resImages.supprimer

        mnu_EtapeCourante.Image = resImages.flecheEtape
        mnu_ModifierEtape.Image = resImages.modifier
        mnu_SupprimerEtape.Image = resImages.supprimer

        mnu_AjouterFavorisContact.Image = resImages.ajouterFavori
        mnu_RetirerFavorisContact.Image = resImages.supprimerFavori

        mnu_AllerGeneral.Image = resImages.crm_opportunite
        mnu_AllerContacts.Image = resImages.crm_contact
        mnu_AllerActions.Image = resImages.crm_action
        mnu_AllerPartenaires.Image = resImages.crm_partenaire
        mnu_AllerConcurrents.Image = resImages.crm_concurrent

        mnu_Element_Premier.Image = resImages.flechePremier
        mnu_Element_Precedent.Image = resImages.flechePrec
        mnu_Element_Suivant.Image = resImages.flecheSuiv
        mnu_Element_Dernier.Image = resImages.flecheDernier

        mnu_Quitter.Image = resImages.quitter

        pop_ts_NouveauProduitService.Image = resImages.creer
        pop_ts_ModifierProduitService.Image = resImages.modifier
        pop_ts_SupprimerProduitService.Image = resImages.supprimer
        pop_ts_ModifierEtape.Image = resImages.modifier
        pop_ts_SupprimerEtape.Image = resImages.supprimer
        pop_ts_EtapeCourante.Image = resImages.flecheEtape

        pop_ts_NouveauContact.Image = resImages.creer
        pop_ts_ModifierContact.Image = resImages.modifier
        pop_ts_SupprimerContact.Image = resImages.supprimer
        pop_ts_AjouterFavorisContact.Image = resImages.ajouterFavori
        pop_ts_RetirerFavorisContact.Image = resImages.supprimerFavori

        pop_ts_NouveauAction.Image = resImages.creer
        pop_ts_ModifierAction.Image = resImages.modifier
        pop_ts_SupprimerAction.Image = resImages.supprimer

        pop_ts_nouveauMemo.Image = resImages.creer
        pop_ts_ModifierMemo.Image = resImages.modifier
        pop_ts_SupprimerMemo.Image = resImages.supprimer

        pop_ts_NouveauConcurrent.Image = resImages.creer
        pop_ts_ModifierConcurrent.Image = resImages.modifier
        pop_ts_SupprimerConcurrent.Image = resImages.supprimer

        pop_ts_NouveauPartenaire.Image = resImages.creer
        pop_ts_ModifierPartenaire.Image = resImages.modifier
        pop_ts_SupprimerPartenaire.Image = resImages.supprimer

        ' Only the low and high priority popup entries get an image here.
        pop_ts_PrioriteAction_0.Image = resImages.priBasse
        pop_ts_PrioriteAction_2.Image = resImages.priHaute
        pop_ts_ActionAfaire.Image = resImages.calendrier
        ' State popup images follow the same 0 to 3 order as ima_EtatAction.
        pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        pop_ts_EtatAction_3.Image = resImages.etat_termine

    End Sub

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Permet de définir les différents états de la page d'informations détaillées 
    ''' du formulaire.
    ''' Parmi ceux pris en compte  : modification, création, consultation.
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Private Sub Formulaire_Agencer()

        ' True in Modification and in the no-mode branch, False only in Creation; at the end it
        ' enables the four list toolbar buttons.
        Dim bAgencerModeConsultative As Boolean 'Mode de consultation d'un contact donné 
        ' row_DetailOpport is read in every mode, creation and inactive included, so it must refer
        ' to a row before this method runs.
        Dim bAnnule As Boolean = row_DetailOpport.annule
        Dim bModeModification As Boolean = (_ModeSaisie = eModeSaisie.Modification)

        '-- Mode consultation pure / Mode modification : on peut modifier des infos
        If _ModeSaisie = eModeSaisie.Modification Then
            bAgencerModeConsultative = True
            mnu_Enregistrer.Enabled = Not bAnnule
            mnu_Supprimer.Enabled = Not bAnnule
            ' Reactivation needs both a cancelled opportunity and the modify privilege. Example:
            ' annule = True without the privilege leaves save, delete and reactivate all disabled.
            mnu_Reactiver.Enabled = bAnnule And _oBag.UserProfile.Privilege.Get(StorageArea.ePrivilege.Option_modifier_un_element)
            lbl_ts_Annule.Visible = bAnnule
            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = Not bAnnule
            ts_Produit.Enabled = Not bAnnule
            ts_EtapeVente.Enabled = Not bAnnule
            txt_Etat_Opport.RbtnEnabled = Not bAnnule

            '-- Mode création : on peut seulement saisir des infos
        ElseIf _ModeSaisie = eModeSaisie.Creation Then
            ' Creation enables save and the general tab but keeps notes, products, steps and quick
            ' action off, whatever the annule flag.
            bAgencerModeConsultative = False
            mnu_Enregistrer.Enabled = True
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = False
            ong_General.Enabled = True
            ong_Notes.Enabled = False
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False
            ts_Produit.Enabled = False
            ts_EtapeVente.Enabled = False
            txt_Etat_Opport.RbtnEnabled = True

            '-- Aucun état (aucune info chargée)
        Else
            ' No mode loaded: nothing can be saved or deleted, but the general and notes tabs
            ' still follow the annule flag.
            bAgencerModeConsultative = True
            mnu_Enregistrer.Enabled = False
            mnu_Supprimer.Enabled = False
            mnu_Reactiver.Enabled = False
            lbl_ts_Annule.Visible = bAnnule
            ong_General.Enabled = Not bAnnule
            ong_Notes.Enabled = Not bAnnule
            btn_ts_Outils_Action_Nouveau_Rapide.Enabled = False
            ts_Produit.Enabled = False
            ts_EtapeVente.Enabled = False
            txt_Etat_Opport.RbtnEnabled = False
        End If

        ts_btn_ListeActions.Enabled = bAgencerModeConsultative
        ts_btn_ListeContact.Enabled = bAgencerModeConsultative
        ts_btn_ListePartenaires.Enabled = bAgencerModeConsultative
        ts_btn_ListeConcurrents.Enabled = bAgencerModeConsultative

        '-- Les menus / boutons en enregistrer
        mnu_Enregistrer_Nouveau.Enabled = mnu_Enregistrer.Enabled
        mnu_Enregistrer_Fermer.Enabled = mnu_Enregistrer.Enabled
        btn_ts_Outils_Enregistrer.Enabled = mnu_Enregistrer.Enabled
        btn_ts_Outils_Enregistrer_Nouveau.Enabled = mnu_Enregistrer_Nouveau.Enabled
        btn_ts_Outils_Enregistrer_Fermer.Enabled = mnu_Enregistrer_Fermer.Enabled

        '-- Les menus / boutons en supprimé 
        btn_ts_Outils_Supprimer.Enabled = mnu_Supprimer.Enabled

        '-- Les onglets
        ong_Detail.Enabled = ong_General.Enabled
        mnut_Memo.Enabled = ong_Notes.Enabled
        mnut_ProduitService.Enabled = ts_Produit.Enabled
        pop_ts_NouveauProduitService.Enabled = ts_Produit.Enabled
        pop_ts_ModifierProduitService.Enabled = ts_Produit.Enabled
        pop_ts_SupprimerProduitService.Enabled = ts_Produit.Enabled
        mnut_Etape.Enabled = ts_EtapeVente.Enabled
        pop_ts_ModifierEtape.Enabled = ts_EtapeVente.Enabled
        pop_ts_SupprimerEtape.Enabled = ts_EtapeVente.Enabled
        pop_ts_EtapeCourante.Enabled = ts_EtapeVente.Enabled
        ' The list tabs depend only on annule, not on the mode, so in Creation with annule False
        ' they remain enabled.
        ong_ListeActions.Enabled = Not bAnnule
        ong_ListeConcurrents.Enabled = Not bAnnule
        ong_ListeContacts.Enabled = Not bAnnule
        ong_ListePartenaires.Enabled = Not bAnnule
        mnut_Actions.Enabled = Not bAnnule
        mnut_Concurrents.Enabled = Not bAnnule
        mnut_Contacts.Enabled = Not bAnnule
        mnut_Partenaires.Enabled = Not bAnnule

        '-- Les actions sur un contact donné 
        mnu_NouveauContact.Enabled = bModeModification
        pop_ts_NouveauContact.Enabled = bModeModification
        btn_ts_Contact_Nouveau.Enabled = bModeModification
        ' IIf evaluates both GetText calls and returns Object, hence the CType. Example: in
        ' Creation mode the text becomes the "Consulter un contact" entry, and the popup item and
        ' tooltip copy it.
        mnu_ModifierContact.Text = CType(IIf(bModeModification, g_Local.GetText("_#0265", "Modifier un contact"), g_Local.GetText("_#0266", "Consulter un contact")), String)
        pop_ts_ModifierContact.Text = mnu_ModifierContact.Text
        btn_ts_Contact_Modifier.ToolTipText = mnu_ModifierContact.Text
        mnu_SupprimerContact.Enabled = bModeModification
        pop_ts_SupprimerContact.Enabled = bModeModification
        btn_ts_Contact_Supprimer.Enabled = bModeModification

        '-- Les actions sur une action
        mnu_NouveauAction.Enabled = bModeModification
        pop_ts_NouveauAction.Enabled = bModeModification
        btn_ts_Action_Nouveau.Enabled = bModeModification
        mnu_ModifierAction.Text = CType(IIf(bModeModification, g_Local.GetText("_#0346", "Modifier une action"), g_Local.GetText("_#0347", "Consulter une action")), String)
        pop_ts_ModifierAction.Text = mnu_ModifierAction.Text
        btn_ts_Action_Modifier.ToolTipText = mnu_ModifierAction.Text
        mnu_SupprimerAction.Enabled = bModeModification
        pop_ts_SupprimerAction.Enabled = bModeModification
        btn_ts_Action_Supprimer.Enabled = bModeModification
        pop_ts_EtatAction.Enabled = bModeModification
        pop_ts_PrioriteAction.Enabled = bModeModification
        pop_ts_ActionAfaire.Enabled = bModeModification

        '-- Les actions sur un concurrent
        mnu_NouveauConcurrent.Enabled = bModeModification
        pop_ts_NouveauConcurrent.Enabled = bModeModification
        btn_ts_Concurrent_Nouveau.Enabled = bModeModification
        mnu_ModifierConcurrent.Text = CType(IIf(bModeModification, g_Local.GetText("_#0356", "Modifier un concurrent"), g_Local.GetText("_#0357", "Consulter un concurrent")), String)
        pop_ts_ModifierConcurrent.Text = mnu_ModifierConcurrent.Text
        btn_ts_Concurrent_Modifier.ToolTipText = mnu_ModifierConcurrent.Text
        mnu_SupprimerConcurrent.Enabled = bModeModification
        pop_ts_SupprimerConcurrent.Enabled = bModeModification
        btn_ts_Concurrent_Supprimer.Enabled = bModeModification

        '-- Les actions sur un partenaire
        mnu_NouveauPartenaire.Enabled = bModeModification
        pop_ts_NouveauPartenaire.Enabled = bModeModification
        btn_ts_Partenaire_Nouveau.Enabled = bModeModification
        mnu_ModifierPartenaire.Text = CType(IIf(bModeModification, g_Local.GetText("_#0358", "Modifier un partenaire"), g_Local.GetText("_#0359", "Consulter un partenaire")), String)
        pop_ts_ModifierPartenaire.Text = mnu_ModifierPartenaire.Text
        btn_ts_Partenaire_Modifier.ToolTipText = mnu_ModifierPartenaire.Text
        mnu_SupprimerPartenaire.Enabled = bModeModification
        pop_ts_SupprimerPartenaire.Enabled = bModeModification
        btn_ts_Partenaire_Supprimer.Enabled = bModeModification

        '-- Les actions sur un memo
        mnu_NouveauMemo.Enabled = bModeModification
        pop_ts_nouveauMemo.Enabled = bModeModification
        btn_ts_Memo_Nouveau.Enabled = bModeModification
        mnu_ModifierMemo.Text = CType(IIf(bModeModification, g_Local.GetText("_#0267", "Modifier une note"), g_Local.GetText("_#0268", "Consulter une note")), String)
        pop_ts_ModifierMemo.Text = mnu_ModifierMemo.Text
        btn_ts_Memo_Modifier.ToolTipText = mnu_ModifierMemo.Text
        mnu_SupprimerMemo.Enabled = bModeModification
        pop_ts_SupprimerMemo.Enabled = bModeModification
        btn_ts_Memo_Supprimer.Enabled = bModeModification

    End Sub


    Private Sub Formulaire_Charger_Images()
        ' Looks up the resImages resource set in this form's own assembly by name.
        Dim lc_manager As New System.Resources.ResourceManager("ReflexClient.resImages", Me.GetType().Assembly)

        '-- Charger la liste des icones que les codant
        ima_Boutons.ImageSize = New System.Drawing.Size(16, 16)
        With ima_Boutons.Images
            .Clear()
            ' The button list holds a single image, the step arrow.
            .Add(lc_manager.GetObject("flecheEtape"))
        End With

        ima_Priorite.ImageSize = New System.Drawing.Size(16, 16)
        With ima_Priorite.Images
            .Clear()
            ' Position is meaning: index 0 low, 1 normal, 2 high, and cbo_Priorite shows them
            ' through ImageItemVisible.
            .Add(lc_manager.GetObject("priBasse"))
            .Add(lc_manager.GetObject("priNormale"))
            .Add(lc_manager.GetObject("priHaute"))
        End With
        cbo_Priorite.ImageList = ima_Priorite
        cbo_Priorite.ImageItemVisible = True

        ima_FamilleAction.ImageSize = New System.Drawing.Size(16, 16)
        With ima_FamilleAction.Images
            .Clear()
            ' Six family images, index 0 for action1 up to index 5 for action6, one per family
            ' filter checkbox.
            .Add(lc_manager.GetObject("action1"))
            .Add(lc_manager.GetObject("action2"))
            .Add(lc_manager.GetObject("action3"))
            .Add(lc_manager.GetObject("action4"))
            .Add(lc_manager.GetObject("action5"))
            .Add(lc_manager.GetObject("action6"))
        End With
        ' Two direction images: index 0 incoming, 1 outgoing.
        ima_SensAction.ImageSize = New System.Drawing.Size(16, 16)
        With ima_SensAction.Images
            .Clear()
            .Add(lc_manager.GetObject("actionEntrant"))
            .Add(lc_manager.GetObject("actionSortant"))
        End With
        ima_EtatAction.ImageSize = New System.Drawing.Size(16, 16)
        With ima_EtatAction.Images
            .Clear()
            ' State images in order 0 to do, 1 in progress, 2 abandoned, 3 done, matching the
            ' state popup items.
            .Add(lc_manager.GetObject("etat_a_faire"))
            .Add(lc_manager.GetObject("etat_en_cours"))
            .Add(lc_manager.GetObject("etat_abandonne"))
            .Add(lc_manager.GetObject("etat_termine"))
        End With

    End Sub


End Class
