#Region " Imports "
Imports CalreVo.Controls
Imports System.Data.SqlClient
Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel.claNavigation
#End Region

Partial Public Class frmDetailGroupe
    Inherits Form

#Region " Contrôles "
#End Region

#Region " Propriétés "

    ''' <summary>
    ''' Starts at -1 before any screen has been shown; keep it outside the range of valid screen
    ''' values.
    ''' </summary>
    Dim _EcranCourant As Int16 = ECRAN_AUCUN
    Dim _oVSCtlManager As New VSCtlManager
    Dim _oSoundex As New claSoundex
    Dim _FormulaireCharge As Boolean = False

#Region " Données du draggable pour déplacement des éléments "

    Dim _Draggable_oListView As ListView 'Contient le ListView d'origine sur lequel on effectue le drag & drop
    Dim _Draggable_StartVal As Point 'Coordonnées du 1er clic pour le drag & drop

#End Region

#End Region

#Region " Images "
    ''' <summary>
    ''' These image lists are created empty here and are filled during form initialisation.
    ''' </summary>
    Dim ima_Potentiel As New ImageList
    Dim ima_Led As New ImageList
    Dim ima_priorite As New ImageList
    Dim ima_SensAction As New ImageList
    Dim ima_FamilleAction As New ImageList
    Dim ima_EtatAction As New ImageList
#End Region

#Region " Evènements bar outlook "
    Dim _AfficherBarreOutlook As Boolean = True
    Dim _AfficherBarreOutils As Boolean = True
    Dim _AfficherBarreStatut As Boolean = True
#End Region

    ''' <summary>
    ''' Declared with upper bound 2, so it holds three labels, indices 0 to 2.
    ''' </summary>
    Dim _LibelleVoirOpport(_NbVoirOpport) As String
    ''' <summary>
    ''' Totals for all opportunities and for the selection, raw and weighted. All four start at 0.
    ''' </summary>
    Dim _MtOpport_Total As Double = 0
    Dim _MtOpport_Selection As Double = 0
    Dim _MtOpport_Pondere_Total As Double = 0
    Dim _MtOpport_Pondere_Selection As Double = 0
    ''' <summary>
    ''' Three labels, indices 0 to 2, like _LibelleVoirOpport.
    ''' </summary>
    Dim _LibelleVoirAction(_NbVoirAction) As String
    Dim _Nb_Actions_Retard As Integer = 0

    ''' <summary>
    ''' Three slots, indices 0 to 2, each filled by EtatCheckBoxesAction_Memoriser during
    ''' initialisation.
    ''' </summary>
    Dim _EtatCheckBoxesAction(_NbVoirAction) As sEtatCheckBoxesAction
    Dim _ToolTip As New ToolTip

    Public Sub New()
        InitializeComponent()
        ' Every new instance replaces the shared default instance, so the most recently
        ' constructed form is the one DefInstance returns.
        s_DefInstance = Me
    End Sub

#Region " Acesseurs "
    Public Shared ReadOnly Property DefInstance() As frmDetailGroupe
        Get
            ' A disposed instance is reported as Nothing, so callers must test the result before
            ' use and create a new form if needed.
            If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then
                Return Nothing
            Else
                Return s_DefInstance
            End If
        End Get
    End Property

    Public Shared Sub UnloadDefInstance()
        ' After this call DefInstance returns Nothing until another instance is constructed.
        If (Not s_DefInstance Is Nothing) Then
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Closing is always cancelled, so the form is hidden and never disposed by the user. It hides
    ''' only when Groupe_Saisie_Enregistrer(True) returns True. If saving fails, the window stays
    ''' open with its pending edits, and DefInstance keeps returning this same instance.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        e.Cancel = True
        If Groupe_Saisie_Enregistrer(True) Then
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Initialisation de la form
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Formulaire_Initialiser(ByVal p_Bag As StorageArea.claBag)
        ' The bag must be stored before the application layers and the memo helper are created
        ' below, because they are built from _oBag.
        Me._oBag = p_Bag
        'Configuration des infos-bulles
        _ToolTip.AutomaticDelay = 300
        ' Tooltips appear even when this form is not the active window, and AutomaticDelay 300
        ' sets the related popup delays from that one value.
        _ToolTip.ShowAlways = True
        'Init du mode de saisie
        _ModeSaisie = eModeSaisie.Inactive
        'Affichage OUTLOOK
        Option_Afficher()
        'create new AppLayer
        _App_Groupe = New AppLayer.claAppGroupe(_oBag)
        _App_Societe = New AppLayer.claAppSociete(_oBag)
        ' Recents and favourites are created from the current user's environment and user IDs
        ' rather than from the bag.
        _App_Recents = New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_Favoris = New AppLayer.claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        _App_Action = New AppLayer.claAppAction(_oBag, StorageArea.eSchemaContexteAction.groupe)
        'create new DataSet
        ds_DetailGroupe = New StorageArea.dsGroupe0()
        ' Competitors and partners use the same dataset type but separate instances, so loading
        ' one list leaves the other untouched.
        ds_ListeConc = New StorageArea.dsSociete1()
        ds_ListePart = New StorageArea.dsSociete1()
        ds_ListeAction = New StorageArea.dsAction1()
        'identify column in DataSet for use of "find"
        ds_DetailGroupe.crmd_groupe.IdentifyColumns()
        'Navigation dans liste de résultat
        _oNavigation = New claNavigation()
        _Win_Print = New claWinPrint(PrintDocument1)
        _Win_Memo = New claWinMemo(_oBag, gri_ListeMemo, StorageArea.eSchemaTable.crmd_groupe)
        _Win_Memo.Init_Combobox_Categorie(cbo_CategorieMemo)
        _Win_Memo.Init_RichTextBox_Visu(txt_VisuMemo)
        _Win_Memo.Init_Combobox_UserCreation(cbo_UserCreationMemo)
        _Win_Memo.Init_ListView_PJ(lvw_PJ)
        ' The link is made only once, here. If ds_ListeContact is replaced later, _Win_Memo keeps
        ' what it received at this point.
        _Win_Memo.ds_ListeContact = Me.ds_ListeContact 'Lien entre les DS des Forms
        Me.Formulaire_Initialiser_Menus()
        Me.Formulaire_Charger_Images()
        Me.Formulaire_Charger_ComboBox()
        Me.Formulaire_Plug_Champs()
        ' Rights are applied after menus and fields are set up, because they hide some of those
        ' menu items.
        Me.Formulaire_Init_Droits()
        'Initialisation des grilles 
        Me.Contact_Init_Grille()
        Me.Societe_Init_Grille()
        Me.Opport_Init_Grille()
        Me.Opport_conc_Init_Grille()
        Me.Opport_part_Init_Grille()
        Me.Action_Init_Grille()

        'Init filtre opportunite
        chk_FiltreOpport_Cloture.Checked = False
        'Init filtre actions
        chk_FiltreAction_Etat0.Checked = True
        ' At start, action states 0 and 1 are checked and states 2 and 3 are unchecked. The state
        ' context menu gives these the abandoned and finished icons.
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
        'Initialisation de la mémorisation de l'état des filtres sur actions
        For n As Integer = 0 To _NbVoirAction
            EtatCheckBoxesAction_Memoriser(CShort(n))
        Next

    End Sub

    'Affecte les images aux menus (menus + popup, menu Outlook)
    Private Sub Formulaire_Initialiser_Menus()
        ''Menu Fichier---------------------------------------------------------------------
        mnu_Enregistrer_Fermer.Image = resImages.enregistrerQuitter 'Enregistrer et Fermer groupe 
        mnu_Enregistrer.Image = resImages.enregistrer 'Enregistrer groupe 
        mnu_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau 'Enregistrer et Nouveau groupe 
        mnu_Supprimer.Image = resImages.supprimer 'Supprimer groupe 
        mnu_Apercu.Image = resImages.apercu 'Aperçu avant impression  
        mnu_Imprimer.Image = resImages.imprimer 'Imprimer groupe 
        'Menu Edition----------------------------------------------------------------------
        mnu_Couper.Image = resImages.couper 'Couper
        mnu_Copier.Image = resImages.copier 'Copier
        mnu_Coller.Image = resImages.coller 'Coller
        ''Menu Groupe----------------------------------------------------------------
        mnu_NouveauSociete.Image = resImages.creer 'Nouveau société depuis groupe 
        mnu_ModifierSociete.Image = resImages.modifier 'Modifier société depuis groupe 
        mnu_SupprimerSociete.Image = resImages.supprimer 'Supprimer société depuis groupe 
        'Menu memo-------------------------------------------------------------------
        mnu_NouveauMemo.Image = resImages.creer 'Nouveau memo depuis groupe 
        mnu_ModifierMemo.Image = resImages.modifier 'Modifier memo depuis groupe 
        mnu_SupprimerMemo.Image = resImages.supprimer 'Supprimer memo depuis groupe 
        'Menu contact---------------------------------------------------------------
        mnu_ModifierContact.Image = resImages.modifier 'Modifier contact depuis groupe 
        mnu_SupprimerContact.Image = resImages.supprimer 'Supprimer contact depuis groupe 
        'Menu partenaire------------------------------------------------------------
        mnu_ModifierPartenaire.Image = resImages.modifier 'Modifier partenaire depuis groupe
        'Menu concurrent------------------------------------------------------------        
        mnu_ModifierConcurrent.Image = resImages.modifier 'Modifier concurrent depuis groupe   
        'Menu opportunite-----------------------------------------------------------
        mnu_ModifierOpportunite.Image = resImages.modifier 'Modifier opportunite depuis groupe 
        mnu_SupprimerOpportunite.Image = resImages.supprimer 'Supprimer opportunite depuis groupe 
        'Menu action----------------------------------------------------------------
        mnu_ModifierAction.Image = resImages.modifier 'Modifier action depuis groupe 
        mnu_SupprimerAction.Image = resImages.supprimer 'Supprimer action depuis groupe 
        'Menu aller----------------------------------------------------------------
        mnu_AllerGeneral.Image = resImages.crm_groupe
        mnu_AllerActions.Image = resImages.crm_action
        mnu_AllerConcurrents.Image = resImages.crm_concurrent
        mnu_AllerContacts.Image = resImages.crm_contact
        mnu_AllerOpportunites.Image = resImages.crm_opportunite
        mnu_AllerPartenaires.Image = resImages.crm_partenaire
        mnu_AllerSocietes.Image = resImages.crm_societe
        'Menu Favoris contact
        mnu_AjouterFavorisContact.Image = resImages.ajouterFavori
        mnu_RetirerFavorisContact.Image = resImages.supprimerFavori
        'Menu Favoris société
        mnu_AjouterFavorisSociete.Image = resImages.ajouterFavori
        mnu_RetirerFavorisSociete.Image = resImages.supprimerFavori
        'Menu Element
        mnu_Element_Premier.Image = resImages.flechePremier
        mnu_Element_Precedent.Image = resImages.flechePrec
        mnu_Element_Suivant.Image = resImages.flecheSuiv
        mnu_Element_Dernier.Image = resImages.flecheDernier
        'Menu Quitter
        mnu_Quitter.Image = resImages.quitter
        ''Menus contextuel------------------------------------------------------------------
        'Menu Contextuel - Liste Sociétés du groupe
        pop_ts_NouveauSociete.Image = resImages.creer 'Nouveau société 
        pop_ts_ModifierSociete.Image = resImages.modifier 'Modifier société 
        pop_ts_SupprimerSociete.Image = resImages.supprimer 'Supprimer société 
        pop_ts_AjouterFavorisSociete.Image = resImages.ajouterFavori 'Ajouter un favori
        pop_ts_RetirerFavorisSociete.Image = resImages.supprimerFavori 'Retirer un favori
        pop_ts_InclureSociete.Image = resImages.popupListe    'Inclure une société dans le groupe
        pop_ts_ExclureSociete.Image = resImages.popupListeAnnuler    'Exclure une société du groupe
        'Menu Contextuel - Liste contact
        pop_ts_ModifierContact.Image = resImages.modifier
        pop_ts_SupprimerContact.Image = resImages.supprimer
        pop_ts_AjouterFavorisContact.Image = resImages.ajouterFavori
        pop_ts_RetirerFavorisContact.Image = resImages.supprimerFavori
        'Menu Contextuel - Liste opport
        pop_ts_ModifierOpport.Image = resImages.modifier
        pop_ts_SupprimerOpport.Image = resImages.supprimer
        'Menu Contextuel - Liste action
        pop_ts_ModifierAction.Image = resImages.modifier
        pop_ts_SupprimerAction.Image = resImages.supprimer
        'Menu Contextuel - Liste memo
        pop_ts_nouveauMemo.Image = resImages.creer 'Nouveau memo 
        pop_ts_ModifierMemo.Image = resImages.modifier 'Modifier memo 
        pop_ts_SupprimerMemo.Image = resImages.supprimer 'Supprimer memo 
        'Menu Contextuel - Liste concurrents
        pop_ts_ModifierConcurrent.Image = resImages.modifier
        'Menu Contextuel - Liste partenaires
        pop_ts_ModifierPartenaire.Image = resImages.modifier
        'Menu Contextuel - Prio action
        pop_ts_PrioriteAction_0.Image = resImages.priBasse
        pop_ts_PrioriteAction_2.Image = resImages.priHaute
        'Menu Contextuel - Afaire action
        pop_ts_ActionAfaire.Image = resImages.calendrier
        'Menu Contextuel - Etat action
        pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        pop_ts_EtatAction_3.Image = resImages.etat_termine

    End Sub

    ''' <summary>
    ''' The opportunity entry points are only ever hidden here, never shown again. If the privilege
    ''' is granted after initialisation, they stay hidden until a new form is built.
    ''' </summary>
    Private Sub Formulaire_Init_Droits()
        'Voir liste opportunites / actions ----------------------------------------------
        If _oBag.UserProfile.Privilege.VoirListeOpportunites = False Then
            'Masquer menu OUTLOOK
            ts_btn_ListeOpportunites.Visible = False
            'Masquer menu fichier
            mnu_AllerOpportunites.Visible = False
            'Masquer menu Voir
            mnut_Opportunites.Visible = False
        End If
    End Sub

End Class
