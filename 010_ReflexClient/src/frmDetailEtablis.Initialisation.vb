Option Explicit On 

Imports System.Drawing.Text
Imports Microsoft.Win32

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

    Dim ima_Led As New ImageList
    Dim ima_priorite As New ImageList
    Dim ima_SensAction As New ImageList
    Dim ima_FamilleAction As New ImageList
    Dim ima_EtatAction As New ImageList
    Dim ima_Boutons As New ImageList
    Dim _oSoundex As New claSoundex
    Private _oVSCtlManager As New VSCtlManager
    'LE BAG : Passé depuis la Vue/Vue Main
    'l'APPLICATION : se bind avec le Bag
    Private _App_profil_champ As AppLayer.claAppProfilChampEtablissement
    'LA NAVIGATION
    Private _EcranCourant As Int16 = ECRAN_AUCUN
    'Le formulaire
    Dim _FormulaireCharge As Boolean = False
    'List of Communes

    ' La fameuse RAZ du dataset:
    '  alternative au n-ième CLEAR ds.Tables("XXX").Clear()
    ' par ds.Tables("XXX").Constraints.Clear() + schema.Clear() + couleurs.Clear())
    Private _ListeCommune_Departement As String = "00"
    Private _ListeCommune_Ville As String = ":"
    Private _ListeCommune_Escape As Boolean = False
    Private _Ctrl_Courant As MaskedTextBox
    Dim _AfficherBarreOutlook As Boolean = True
    Dim _AfficherBarreOutils As Boolean = True
    Dim _AfficherBarreStatut As Boolean = True

    ' Habilitation

    ' liste des habilitations
    Dim _lstHabilitations As New List(Of StorageArea.claStoElement)

    ' Type de relation de l'établissement à l'ouverture d'une fiche établissement
    '  depuis une fiche contact ou depuis une liste
    ''' <summary>
    ''' Gives the caller the form's own list, not a copy; it is replaced on each
    ''' Formulaire_Initialiser, so a reference kept from before goes stale.
    ''' </summary>
    Public ReadOnly Property Liste_Habilitations() As List(Of StorageArea.claStoElement)
        Get
            Return _lstHabilitations
        End Get
    End Property
    Public Property Type_Relation() As Integer
        Get
            Return _Formulaire_Type_Relation
        End Get
        Set(ByVal Value As Integer)
            _Formulaire_Type_Relation = Value
        End Set
    End Property
    Public Property Cherche_Type_Relation() As Boolean
        Get
            Return _blnChercheTypeRelation
        End Get
        Set(ByVal value As Boolean)
            _blnChercheTypeRelation = value
        End Set
    End Property
    'Geston du module mémo
#Region "Gestion des bordures du formulaire"

    ''' <summary>
    ''' Each new instance replaces the shared default instance, so the most recently constructed
    ''' form is the one DefInstance returns.
    ''' </summary>
    Public Sub New()

        ' Cet appel est requis par le concepteur Windows Form.
        InitializeComponent()

        ' Ajoutez une initialisation quelconque après l'appel InitializeComponent().
        s_DefInstance = Me
    End Sub
    ' The following line is correct as of VS 2005 SP1. For more details see:
    '   http://support.microsoft.com/kb/918558
    ''' <summary>
    ''' Disposes the shared instance and clears the reference, so the next DefInstance call yields
    ''' Nothing until a new form is created.
    ''' </summary>
    Public Shared Sub UnloadDefInstance()
        ' Do not remove this method.
        If (Not (s_DefInstance Is Nothing)) Then
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Closing is always cancelled so the form is only hidden, never disposed, and the shared
    ''' instance stays reusable. It hides only when Etablis_Saisie_Enregistrer(True) returns True;
    ''' otherwise the window stays open with its pending input.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        ' to avoid being unloaded
        e.Cancel = True
        If Etablis_Saisie_Enregistrer(True) Then
            Hide()
        End If
    End Sub
    ''' <summary>
    ''' Returns Nothing once the instance has been disposed, so callers must check for Nothing
    ''' rather than reuse a dead form.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As frmDetailEtablis
        Get
            If (s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed) Then
                Return Nothing
            End If
            Return s_DefInstance
        End Get
    End Property

#End Region


#Region "Initialisation du formulaire"

    ''' <summary>
    ''' Resets the form for a bag: all app layers, datasets and filters are rebuilt on every call,
    ''' so any earlier state is discarded.
    ''' </summary>
    Public Sub Formulaire_Initialiser(ByVal p_Bag As claBag)

        _oBag = p_Bag
        ' Tooltips appear after 300 ms and are shown even when the form is not the active window.
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        _ModeSaisie = eModeSaisie.Inactive

        'LECTURE DES OPTIONS DE L'APPLICATION POUR L'AFFICHAGE DES BARRES
        Option_Afficher()

        'INITIALISATION DES APPLICATIONS - Au moins les Listes de Refs -
        _App_Etablis = New AppLayer.claAppEtablis(_oBag)
        _App_Contact = New AppLayer.claAppContact(_oBag)
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        ' Geo and recents layers are keyed on the global user's environment and user ids rather
        ' than on the bag.
        _App_Geo = New AppLayer.claAppGeo(g_WinUser.ID_Env)
        _App_Action = New AppLayer.claAppAction(_oBag, StorageArea.eSchemaContexteAction.etablissement)
        _App_Recents = New AppLayer.claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)
        ' Cleared explicitly so a reused form does not keep the company layer from a previous
        ' record.
        _App_Societe = Nothing

        'CREATION DES DATASET AVANT LE BIND
        ds_DetailEtablis = New dsEtablissement0
        ds_ListeCommune = New dsCommuneFr1
        ds_ListeAction = New dsAction1

        'REMISE A ZERO des compteurs et de l'état
        ds_DetailEtablis.crmd_etablissement.IdentifyColumns()


        'Navigation
        _oNavigation = New CalreVo.Kernel.claNavigation

        ' ---- Option d'impression-------------------------------------------
        _Win_Print = New claWinPrint(Me.PrintDocument1)

        _Win_Memo = New claWinMemo(_oBag, Me.gri_ListeMemo, StorageArea.eSchemaTable.crmd_etablissement)

        _Win_Memo.Init_Combobox_Categorie(cbo_CategorieMemo)
        _Win_Memo.Init_RichTextBox_Visu(Me.txt_VisuMemo)
        _Win_Memo.Init_Combobox_UserCreation(cbo_UserCreationMemo)
        _Win_Memo.Init_ListView_PJ(Me.lvw_PJ)
        _Win_Memo.ds_ListeContact = ds_ListeContact

        ' Iitialisation de la grille des contacts
        Contact_Init_Grille()
        Opport_Init_Grille()
        Action_Init_Grille()
        Formulaire_Initialiser_Menus()
        Formulaire_Charger_Images()
        Formulaire_Charger_ComboBox()
        Formulaire_Plug_Champs()
        ' Runs after Formulaire_Plug_Champs, and the profile layer below is built only after both,
        ' with the form itself passed in.
        _lstHabilitations = Formulaire_Plug_Habilitation()
        ' liste des habilitations par type de profil et par type de relation
        _claHab = New claAppProfilChampEtablissement(g_WinUser.Id_Profil, Me)
        ' The relation type and its search flag are reset here, so callers must set Type_Relation
        ' and Cherche_Type_Relation after this call or their values are lost.
        _Formulaire_Type_Relation = 0
        _blnChercheTypeRelation = False


        ' Runs after the menus are set up. It only hides entries and never shows them again, so a
        ' reused form keeps them hidden.
        Formulaire_Init_Droits()

        ' Init des checkBoxes Filtre

        chk_FiltreOpport_Cloture.Checked = False

        ' Default action filter: states 0 and 1 shown, 2 and 3 hidden, all six families shown,
        ' late-only filter off.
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

        'CARTOTHEQUE ESPIONNE GRATUITE 
        lnk_carto1.Visible = _oBag.UserProfile.Privilege.[Get](ePrivilege.Option_Afficher_les_liens_vers_internet_explorer)
        lnk_carto2.Visible = _oBag.UserProfile.Privilege.[Get](ePrivilege.Option_Afficher_les_liens_vers_cartes_Mappy)

        lnk_google_maps_adresse.Visible = True 'Non
        lnk_google_maps_entreprise.Visible = True 'Non

        ' The search-links panel starts hidden; only its picture is visible.
        pic_google_maps_Recherches.Visible = True 'Non
        pan_google_maps_recherches.Visible = False 'Non

        'state des checkBoxes Actions
        For i As Integer = 0 To _NbVoirAction
            EtatCheckBoxesAction_Memoriser(CShort(i))
        Next

    End Sub
    ''' <summary>
    ''' Assigns menu and context-menu icons only; the same create, modify and delete images are
    ''' shared across contacts, memos, actions and opportunities.
    ''' </summary>
    Private Sub Formulaire_Initialiser_Menus()
        'images sur les menus
        mnu_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        mnu_Enregistrer.Image = resImages.enregistrer
        mnu_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        mnu_Supprimer.Image = resImages.supprimer
        mnu_Apercu.Image = resImages.apercu
        mnu_Imprimer.Image = resImages.imprimer
        mnu_Couper.Image = resImages.couper
        mnu_Copier.Image = resImages.copier
        mnu_Coller.Image = resImages.coller
        mnu_NouveauContact.Image = resImages.creer
        mnu_ModifierContact.Image = resImages.modifier
        mnu_SupprimerContact.Image = resImages.supprimer
        mnu_AjouterFavorisContacts.Image = resImages.ajouterFavori
        mnu_RetirerFavorisContact.Image = resImages.supprimerFavori
        mnu_NouveauMemo.Image = resImages.creer
        mnu_ModifierMemo.Image = resImages.modifier
        mnu_SupprimerMemo.Image = resImages.supprimer
        mnu_NouveauAction.Image = resImages.creer
        mnu_ModifierAction.Image = resImages.modifier
        mnu_SupprimerAction.Image = resImages.supprimer
        mnu_NouveauOpportunite.Image = resImages.creer
        mnu_ModifierOpportunite.Image = resImages.modifier
        mnu_SupprimerOpportunite.Image = resImages.supprimer
        mnu_AllerGeneral.Image = resImages.crm_etablis
        mnu_AllerActions.Image = resImages.crm_action
        mnu_AllerOpportunites.Image = resImages.crm_opportunite
        mnu_AllerContacts.Image = resImages.crm_contact
        mnu_Element_Premier.Image = resImages.flechePremier
        mnu_Element_Precedent.Image = resImages.flechePrec
        mnu_Element_Suivant.Image = resImages.flecheSuiv
        mnu_Element_Dernier.Image = resImages.flecheDernier
        mnu_Quitter.Image = resImages.quitter

        'images sur les menus contextuels
        pop_ts_NouveauOpport.Image = resImages.creer
        pop_ts_ModifierOpport.Image = resImages.modifier
        pop_ts_SupprimerOpport.Image = resImages.supprimer
        pop_ts_NouveauAction.Image = resImages.creer
        pop_ts_ModifierAction.Image = resImages.modifier
        pop_ts_SupprimerAction.Image = resImages.supprimer
        pop_ts_nouveauMemo.Image = resImages.creer
        pop_ts_ModifierMemo.Image = resImages.modifier
        pop_ts_SupprimerMemo.Image = resImages.supprimer

        pop_ts_PrioriteAction_0.Image = resImages.priBasse
        pop_ts_PrioriteAction_2.Image = resImages.priHaute
        pop_ts_ActionAfaire.Image = resImages.calendrier
        pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        pop_ts_EtatAction_3.Image = resImages.etat_termine
    End Sub
    ''' <summary>
    ''' Without the opportunity-list privilege, the toolbar button, the navigation menu item and the
    ''' mnut_Opportunites entry are all hidden, so no entry point to the list remains.
    ''' </summary>
    Private Sub Formulaire_Init_Droits()
        If _oBag.UserProfile.Privilege.VoirListeOpportunites = False Then
            ts_btn_ListeOpportunites.Visible = False
            mnu_AllerOpportunites.Visible = False
            Me.mnut_Opportunites.Visible = False
        End If
    End Sub
#End Region


End Class
