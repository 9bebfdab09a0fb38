' Holds the state of the contact detail form and runs its set-up. The constructor stores each new
' instance in the shared s_DefInstance. DefInstance hands that instance out only while it is not
' disposed, and UnloadDefInstance disposes it and clears it. Formulaire_Initialiser must run with
' a bag before the form is used, because Formulaire_Init_Droits reads the _oBag it stores. It
' builds the application objects and datasets, then wires memos, metafiles, printing, grids,
' menus, images, value lists, combos and rights, and finally sets the filter defaults and records
' them. Closing never destroys the form; a successful save hides it instead.
Imports CalreVo.Controls
Imports CalreVo.Kernel

Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

    '''''''''''''''''''''''''''''''''
    ' Variables privées formulaire
    '''''''''''''''''''''''''''''''''

    Public _Id_Societe_Forcee As Int32 = 0
    ''' <summary>
    ''' Stays 0 unless a caller assigns it, since nothing in this code sets it.
    ''' </summary>
    Public _Id_Etablis_Force As Int32 = 0
    Private _Cod_Pays_Defaut As String = ""
    ''' <summary>
    ''' Starts at ECRAN_AUCUN, so no screen counts as current until one is chosen.
    ''' </summary>
    Private _EcranCourant As Int16 = ECRAN_AUCUN
    Private _FormulaireCharge As Boolean = False
    Private _FormulaireSocieteForcee As Boolean = False
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager
    Private _oSoundex As New claSoundex

    '* Imagelist
    Friend ima_Led As New ImageList
    Friend ima_priorite As New ImageList
    Friend ima_Type_Relation As New ImageList
    Friend ima_SensAction As New ImageList
    Friend ima_FamilleAction As New ImageList
    Friend ima_EtatAction As New ImageList

    '* Variables mise en forme
    Private _AfficherBarreOutlook As Boolean = True
    Private _AfficherBarreOutils As Boolean = True
    Private _AfficherBarreStatut As Boolean = True

    '* Variables grille des opportunités
    Private _LibelleVoirOpport(_NbVoirOpport) As String
    ''' <summary>
    ''' Opportunity amounts for all rows and for the selection, with _Pondere variants of each, all
    ''' starting at zero.
    ''' </summary>
    Private _MtOpport_Total As Double = 0
    Private _MtOpport_Selection As Double = 0
    Private _MtOpport_Pondere_Total As Double = 0
    Private _MtOpport_Pondere_Selection As Double = 0

    '* Variables grille des actions
    Private _LibelleVoirAction(_NbVoirAction) As String
    Private _Nb_Actions_Retard As Int32 = 0

    Partial Structure sEtatCheckBoxesAction
        ''' <summary>
        ''' One flag per action filter checkbox: four states, six families and the overdue filter.
        ''' Each matches a chk_FiltreAction_ control of the same suffix.
        ''' </summary>
        Public Etat_FiltreAction_Etat0 As Boolean
        Public Etat_FiltreAction_Etat1 As Boolean
        Public Etat_FiltreAction_Etat2 As Boolean
        Public Etat_FiltreAction_Etat3 As Boolean
        Public Etat_FiltreAction_Famille1 As Boolean
        Public Etat_FiltreAction_Famille2 As Boolean
        Public Etat_FiltreAction_Famille3 As Boolean
        Public Etat_FiltreAction_Famille4 As Boolean
        Public Etat_FiltreAction_Famille5 As Boolean
        Public Etat_FiltreAction_Famille6 As Boolean
        Public Etat_FiltreAction_Retard As Boolean
    End Structure
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds _NbVoirAction + 1 snapshots, indexed 0 to
    ''' _NbVoirAction.
    ''' </summary>
    Dim _EtatCheckBoxesAction(_NbVoirAction) As sEtatCheckBoxesAction

    Dim _ToolTip As New ToolTip

#Region "Gestion du formulaire"
    Public Sub New()
        InitializeComponent()
        ' Each construction replaces the shared default, so DefInstance returns the most recently
        ' built form.
        s_DefInstance = Me
    End Sub

    Public Shared Sub UnloadDefInstance()
        '***
        '* Description : Désallouer l'instance du form
        '***
        If Not (s_DefInstance Is Nothing) Then
            ' Disposing first and then clearing the field means DefInstance returns Nothing until
            ' another instance is constructed.
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Cancel is set before saving, so the window is never really closed here. If the save fails,
    ''' the form stays visible with the user's input intact.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        '***
        '* Description : Fermer la fiche détail et enregistrer les données
        '***
        e.Cancel = True

        'Pas d'erreur, on masque
        If Contact_Saisie_Enregistrer(True) Then
            ' Hiding keeps the instance undisposed, so DefInstance can still return it.
            Me.Hide()
        End If
    End Sub


    Public Shared ReadOnly Property DefInstance() As frmDetailContact
        '***
        '* Description : Obtenir l'instance par défaut du formulaire
        '***
        Get
            ' IsDisposed is checked as well, so callers get Nothing rather than a disposed form
            ' when the instance was disposed without the field being cleared.
            If (s_DefInstance Is Nothing) OrElse (s_DefInstance.IsDisposed) Then
                Return Nothing
            End If

            Return s_DefInstance
        End Get
    End Property

    Private Sub frmDetailContact_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Etat
        Me.Width = 766
        ' Fixes the size at every load, whatever size the form had before.
        Me.Height = 566

    End Sub

    Public Sub Formulaire_Initialiser(ByVal p_Bag As StorageArea.claBag)
        '***
        '* Description : Initialiser le formulaire 
        '***

        _oBag = p_Bag
        ' AutomaticDelay derives the other tooltip delays from 300 ms, and ShowAlways shows tips
        ' even when the form is not the active window.
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True
        ' The form starts in inactive input mode until a record is loaded.
        _ModeSaisie = eModeSaisie.Inactive

        'Afficher les différents éléments
        Option_Afficher()

        'Objet application
        _App_Contact = New AppLayer.claAppContact(_oBag)
        _App_Societe = New AppLayer.claAppSociete(_oBag)
        _App_Etablis = New AppLayer.claAppEtablis(_oBag)
        ' Unlike the others, the recents object is keyed on the global Windows user's environment
        ' and user ids, not on the bag.
        _App_Recents = New AppLayer.claAppRecents([Global].g_WinUser.ID_Env, [Global].g_WinUser.ID_User)
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        ' The action object is built with the contact context, so it works on actions as seen from
        ' a contact.
        _App_Action = New AppLayer.claAppAction(_oBag, StorageArea.eSchemaContexteAction.contact)

        'Création des datasets
        ds_DetailContact = New StorageArea.dsContact0
        ds_ListeOpport = New StorageArea.dsOpport1
        ds_ListeAction = New StorageArea.dsAction1

        'Index sur la table principale du dataset du contact
        ds_DetailContact.crmd_contact.IdentifyColumns()

        'Objet de navigation
        _oNavigation = New claNavigation
        ' Printing goes through this wrapper around the form's PrintDocument1.
        _Win_Print = New ReflexClient.claWinPrint(Me.PrintDocument1)

        'Gestion des mémos
        _Win_Memo = New claWinMemo(_oBag, Me.gri_ListeMemo, StorageArea.eSchemaTable.crmd_contact)
        ' The memo helper, already bound to the memo grid, is then given the category combo,
        ' viewer, creator combo and attachment list. It also shares the form's contact list
        ' dataset.
        _Win_Memo.Init_Combobox_Categorie(cbo_CategorieMemo)
        _Win_Memo.Init_RichTextBox_Visu(txt_VisuMemo)
        _Win_Memo.Init_Combobox_UserCreation(Me.cbo_UserCreationMemo)
        _Win_Memo.Init_ListView_PJ(Me.lvw_PJ)
        _Win_Memo.ds_ListeContact = Me.ds_ListeContact

        'Gestion des métafichiers
        _Win_Meta = New claWinMeta(Me.ong_Meta, StorageArea.eSchemaTable.crmd_contact)

        'Initialiser les grilles
        Opport_Init_Grille()
        ' The grids are set up before menus, images and combos are loaded.
        Action_Init_Grille()

        'Menus
        Formulaire_Initialiser_Menus()

        'Images
        Formulaire_Charger_Images()

        'Listes de valeurs LOV
        Formulaire_Plug_Champs()

        'Charger les combos (dictionnaires hors LOV)
        Formulaire_Charger_ComboBox()

        'Init droits
        Formulaire_Init_Droits()

        'Checkboxes opport
        Me.chk_FiltreOpport_Societe.Checked = True
        Me.chk_FiltreOpport_Part.Checked = False
        Me.chk_FiltreOpport_Conc.Checked = False
        Me.chk_FiltreOpport_Cloture.Checked = False

        'Checkboxes action
        Me.chk_FiltreAction_Etat0.Checked = True
        ' Action filter defaults: states 0 and 1 and all six families are checked, while states 2
        ' and 3 and overdue are unchecked.
        Me.chk_FiltreAction_Etat1.Checked = True
        Me.chk_FiltreAction_Etat2.Checked = False
        Me.chk_FiltreAction_Etat3.Checked = False
        Me.chk_FiltreAction_Famille1.Checked = True
        Me.chk_FiltreAction_Famille2.Checked = True
        Me.chk_FiltreAction_Famille3.Checked = True
        Me.chk_FiltreAction_Famille4.Checked = True
        Me.chk_FiltreAction_Famille5.Checked = True
        Me.chk_FiltreAction_Famille6.Checked = True
        Me.chk_FiltreAction_Retard.Checked = False
        Me.dat_DateAction.SetNullDate() ' dates du filtre vides, comme dans frmMain
        Me.dat_DateEcheanceAction.SetNullDate()

        'Etat des checkboxes (Actions)
        Dim intCompteur As Int16
        ' This runs after the default checkbox values above, so each of the three slots 0 to 2 is
        ' recorded from those defaults. _NbVoirAction is also the upper bound of
        ' _EtatCheckBoxesAction.
        For intCompteur = 0 To _NbVoirAction
            Call EtatCheckBoxesAction_Memoriser(intCompteur)
        Next

    End Sub

    ''' <summary>
    ''' Assigns icons from resImages to the main menu and popup items. Create, modify and delete
    ''' share the same image across actions, opportunities and memos.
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
        mnu_ModifierAction.Image = resImages.modifier
        mnu_SupprimerAction.Image = resImages.supprimer
        mnu_NouveauOpport.Image = resImages.creer
        mnu_ModifierOpportunite.Image = resImages.modifier
        mnu_SupprimerOpportunite.Image = resImages.supprimer
        mnu_NouveauMemo.Image = resImages.creer
        mnu_ModifierMemo.Image = resImages.modifier
        mnu_SupprimerMemo.Image = resImages.supprimer
        mnu_AllerGeneral.Image = resImages.crm_contact
        mnu_AllerActions.Image = resImages.crm_action
        mnu_AllerOpportunites.Image = resImages.crm_opportunite
        mnu_Element_Premier.Image = resImages.flechePremier
        mnu_Element_Precedent.Image = resImages.flechePrec
        mnu_Element_Suivant.Image = resImages.flecheSuiv
        mnu_Element_Dernier.Image = resImages.flecheDernier
        mnu_Quitter.Image = resImages.quitter

        'Mémos, PJ, Actions et Opport
        pop_ts_NouveauOpport.Image = resImages.creer
        pop_ts_ModifierOpport.Image = resImages.modifier
        pop_ts_SupprimerOpport.Image = resImages.supprimer
        pop_ts_NouveauAction.Image = resImages.creer
        pop_ts_ModifierAction.Image = resImages.modifier
        pop_ts_SupprimerAction.Image = resImages.supprimer
        pop_ts_nouveauMemo.Image = resImages.creer
        pop_ts_ModifierMemo.Image = resImages.modifier
        pop_ts_SupprimerMemo.Image = resImages.supprimer
        ' Only the low and high priority popup entries get an icon here.
        pop_ts_PrioriteAction_0.Image = resImages.priBasse
        pop_ts_PrioriteAction_2.Image = resImages.priHaute
        pop_ts_ActionAfaire.Image = resImages.calendrier
        pop_ts_EtatAction_0.Image = resImages.etat_a_faire
        pop_ts_EtatAction_1.Image = resImages.etat_en_cours
        pop_ts_EtatAction_2.Image = resImages.etat_abandonne
        pop_ts_EtatAction_3.Image = resImages.etat_termine

    End Sub


    ''' <summary>
    ''' Only ever sets Visible to False on the toolbar button, menu item and tab entry for
    ''' opportunities. A later call with a bag that has the privilege does not show them again.
    ''' </summary>
    Private Sub Formulaire_Init_Droits()
        If Not _oBag.UserProfile.Privilege.VoirListeOpportunites Then
            Me.ts_btn_ListeOpportunites.Visible = False
            Me.mnu_AllerOpportunites.Visible = False
            Me.mnut_Opportunites.Visible = False
        End If
    End Sub

#End Region

End Class
