#Region "Imports"

Imports System.ComponentModel
Imports System.Net.Mail
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports System.Drawing.Printing 'Pour RapportVu

#End Region

Partial Public Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region " Déclarations "

    Public _Id_Societe_Forcee As Integer = 0
    Public _Id_Etablis_Force As Integer = 0
    Public _Id_Contact_Force As Integer = 0
    Public _Id_Opport_Force As Integer = 0

    Dim _oVSCtlManager As New VSCtlManager
    Dim _Id_choix_Famille_action As Int32 = 0

    Private _Retard As Int32 = 0

    Private _EcranCourant As Int32 = ECRAN_AUCUN
    Private _FormulaireCharge As Boolean = False
    Private _FormulaireSocieteForcee As Boolean = False
    Private _FormulaireContactForce As Boolean = False
    Private _FormulaireOpportForce As Boolean = False
    Private _FormulaireDateActionForcee As Boolean = False

    'Etats du formulaire


    'variable pour gestion de la liste - contact
    Private ima_Priorite As New ImageList
    Private ima_EtatAction As New ImageList

    'Objets propres à la gestion des mémos

    'Variables pour la gestion de la barre d'outils
    Dim _AfficherBarreOutlook As Boolean = True
    Dim _AfficherBarreOutils As Boolean = True
    Dim _AfficherBarreStatut As Boolean = True
    ''' <summary>
    ''' The tooltip is created with its defaults and is only given its delay and ShowAlways setting
    ''' in Formulaire_Initialiser.
    ''' </summary>
    Dim _ToolTip As System.Windows.Forms.ToolTip = New System.Windows.Forms.ToolTip()

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Registers this form as the shared instance before any initialisation runs, so
        ' DefInstance returns it even if Formulaire_Initialiser has not been called yet.
        s_DefInstance = Me
    End Sub

    ''' <summary>
    ''' The field is cleared after Dispose so the disposed form is not kept referenced by the shared
    ''' field.
    ''' </summary>
    Public Shared Sub UnloadDefInstance()
        If s_DefInstance IsNot Nothing Then
            'appeller dispose avant de redéfinir à rien ; dispose appelle dispose des enfants
            s_DefInstance.Dispose()
            s_DefInstance = Nothing
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Closing never unloads the form. The close is always cancelled, and the form is only hidden
    ''' when the save succeeds, so the instance stays reusable through DefInstance. If the save
    ''' fails, the form stays on screen with the entered data, and only UnloadDefInstance disposes
    ''' it.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As CancelEventArgs)

        'Déjà, on annule l'action de fermeture
        e.Cancel = True

        '-On tente d'enregistrer la fiche
        If Action_Saisie_Enregistrer(True) = True Then

            '-Si c'est la cas, il faut masquer le formulaire et
            '-ne pas lancer le code de déchargement classique

            Me.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Returns Nothing both before the first construction and after disposal, so callers must test
    ''' for Nothing and create a new form rather than reuse a dead one.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As frmDetailAction
        Get
            If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then
                Return Nothing
            Else
                Return s_DefInstance
            End If
        End Get
    End Property

#Region "Initialisation ..."

    ''' <summary>
    ''' Must be called once before the form is used, since every _App_ object, dataset and memo
    ''' helper is created here. The bag is stored first because all of the application objects below
    ''' are built from it.
    ''' </summary>
    Public Sub Formulaire_Initialiser(ByVal p_Bag As claBag)

        _oBag = p_Bag

        'Fixer le délai d'affichage: 300 ms
        _ToolTip.AutomaticDelay = 300

        'Afficher le ToolTip même si la fenêtre est inactive
        _ToolTip.ShowAlways = True

        '-Départ en mode Inactif
        _ModeSaisie = eModeSaisie.Inactive

        ' This runs while the _App_ objects are still Nothing, so it must not use them.
        Option_Afficher()

        '-Création des objets nécessaires
        _App_Action = New AppLayer.claAppAction(_oBag, eSchemaContexteAction.groupe)
        _App_Societe = New AppLayer.claAppSociete(_oBag)
        _App_Etablis = New AppLayer.claAppEtablis(_oBag)
        _App_Contact = New AppLayer.claAppContact(_oBag)
        _App_Opport = New AppLayer.claAppOpport(_oBag)
        _App_User = New AppLayer.claAppUser(_oBag)

        '-Ajout récupération des utilisateurs pour bindage de la liste
        ds_ListeUser = New dsUser1
        ' The user list is loaded into its own dataset, separate from the action dataset.
        _App_User.Fill_Liste_User(ds_ListeUser)

        '-Création du DataSet pour la fiche Société
        ds_DetailAction = New dsAction0
        ds_DetailAction.crmd_action.IdentifyColumns()

        ' The memo helper built below receives the memo grid and the memo controls. It must exist
        ' before the contact list is assigned to it and before the contact grid is initialised.
        _oNavigation = New CalreVo.Kernel.claNavigation

        'Pour le RapportVu
        _Win_Print = New claWinPrint(PrintDocument1)

        'Init des objets Win qui gèrent les mémos
        _Win_Memo = New claWinMemo(_oBag, Me.gri_ListeMemo, eSchemaTable.crmd_action)
        _Win_Memo.Init_Combobox_Categorie(Me.cbo_CategorieMemo)
        _Win_Memo.Init_RichTextBox_Visu(Me.txt_VisuMemo)
        _Win_Memo.Init_Combobox_UserCreation(Me.cbo_UserCreationMemo)
        _Win_Memo.Init_ListView_PJ(Me.lvw_PJ)

        'Gestion de la grille de contact
        _Win_Memo.ds_ListeContact = ds_ListeContact

        'Init menun, Images, combos, controles graphique, champs
        Formulaire_Initialiser_Menus()
        ' These steps run after all application objects and datasets exist, so image, combo and
        ' field setup can rely on them.
        Formulaire_Charger_Images()
        Formulaire_Charger_ComboBox()
        Formulaire_Plug_Champs()

        'Init des grilles liées
        Contact_Init_Grille()

    End Sub

    ''' <summary>
    ''' Only assigns images. Menu items and context-menu items that do the same job share the same
    ''' resource image.
    ''' </summary>
    Private Sub Formulaire_Initialiser_Menus()
        'Fichier
        mnu_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        mnu_Enregistrer.Image = resImages.enregistrer
        mnu_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        mnu_Supprimer.Image = resImages.supprimer
        mnu_Apercu.Image = resImages.apercu
        mnu_Imprimer.Image = resImages.imprimer

        'Edition
        mnu_Couper.Image = resImages.couper
        mnu_Copier.Image = resImages.copier
        mnu_Coller.Image = resImages.coller

        'Contacts
        mnu_NouveauContact.Image = resImages.creer
        mnu_ModifierContact.Image = resImages.modifier
        mnu_SupprimerContact.Image = resImages.supprimer

        'Mémo
        mnu_NouveauMemo.Image = resImages.creer
        mnu_ModifierMemo.Image = resImages.modifier
        mnu_SupprimerMemo.Image = resImages.supprimer

        'Favoris contact
        mnu_AjouterFavorisContact.Image = resImages.ajouterFavori
        mnu_RetirerFavorisContact.Image = resImages.supprimerFavori

        'Allez à
        mnu_AllerGeneral.Image = resImages.crm_action
        mnu_AllerContacts.Image = resImages.crm_contact
        mnu_Element_Premier.Image = resImages.flechePremier
        mnu_Element_Precedent.Image = resImages.flechePrec
        mnu_Element_Suivant.Image = resImages.flecheSuiv
        mnu_Element_Dernier.Image = resImages.flecheDernier

        'Quitter
        mnu_Quitter.Image = resImages.quitter

        'Menu contextuels
        'Mémos
        pop_ts_nouveauMemo.Image = resImages.creer
        pop_ts_ModifierMemo.Image = resImages.modifier
        pop_ts_SupprimerMemo.Image = resImages.supprimer

        'Contact
        pop_ts_NouveauContact.Image = resImages.creer
        pop_ts_ModifierContact.Image = resImages.modifier
        pop_ts_SupprimerContact.Image = resImages.supprimer
        pop_ts_AjouterFavorisContact.Image = resImages.ajouterFavori
        pop_ts_RetirerFavorisContact.Image = resImages.supprimerFavori

    End Sub


#End Region

End Class
