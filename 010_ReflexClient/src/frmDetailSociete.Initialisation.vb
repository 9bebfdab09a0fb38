' Sets up the company detail form: its fields, a shared default instance, close handling and the
' one-time initialisation in Formulaire_Initialiser. Formulaire_Initialiser stores the bag passed
' in, builds the application-layer managers from that bag or from g_WinUser's environment and user
' IDs, and creates empty datasets. It then calls the setup routines for tables, menus, images,
' combo boxes, fields, rights, buttons and grids in a fixed order. Last, it sets the default
' opportunity and action filter boxes, link visibility from the user's privileges and the diagram
' label.
#Region " Imports "
Option Explicit On 
Option Strict On

Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea.dsSociete0

#End Region

Partial Public Class frmDetailSociete
  Inherits System.Windows.Forms.Form

#Region " Contrôles "

#End Region

#Region " Champs "

  Public _Id_Groupe_Force As Integer = 0

#Region " Objets "
  ''' <summary>
  ''' Declared WithEvents so Handles clauses elsewhere in the partial class can receive its events;
  ''' it is created when the form is constructed.
  ''' </summary>
  Private WithEvents _oSoundex As New claSoundex
  Private _oVSCtlManager As New VSCtlManager()
  ''' <summary>
  ''' Stays Nothing until Formulaire_Initialiser creates it, so its events can only fire after
  ''' initialisation.
  ''' </summary>
  Public WithEvents _oNavigation As claNavigation

#End Region

#Region " Gestion des modes "

  ' Mémorisation du type d'écran courant lors de l'affichage de la fiche Société
  Private _EcranCourant As Integer = ECRAN_AUCUN
  Private _FormulaireCharge As Boolean = False

#End Region

#Region " Gestion des touches de fonction du formulaire "

  Private _Formulaire_Groupe_Force As Boolean = False

#End Region

#Region " Gestion des groupes de l'utilisateur "

  ' Si le flag passe à True, cela veut dire que l'utilisateur a modifié manuellement 
  ' une case à cocher d'un groupe pour l'affectation de la société
  Private _Flag_groupe_modifie As Boolean = False

#End Region

#Region " Gestion des communes depuis le ZIP vers la salle et inversement "

  Private _ListeCommune_Departement As String = "00"
  Private _ListeCommune_Ville As String = ":"
  Private _ListeCommune_Escape As Boolean = False

#End Region

#Region " Gestion des relations "
  ''' <summary>
  ''' Untyped ArrayList, so anything read back from it needs a cast under Option Strict On.
  ''' </summary>
  Private _al_Type_Relation As New ArrayList

#End Region

#Region " Déclaration des objets Images List "
  Private ima_Potentiel As New ImageList
  Private ima_Led As New ImageList
  Private ima_priorite As New ImageList
  Private ima_Type_Relation As New ImageList
  Private ima_SensAction As New ImageList
  Private ima_FamilleAction As New ImageList
  Private ima_EtatAction As New ImageList
  Private ima_Boutons As New ImageList
#End Region

#Region " Propriétés d'affichage "
  Private _AfficherBarreOutlook As Boolean = True
  Private _AfficherBarreOutils As Boolean = True
  Private _AfficherBarreStatut As Boolean = True
#End Region

#Region " Habilitations "
  ''' <summary>
  ''' Replaced by a new list in Formulaire_Initialiser, so this empty list is only seen before
  ''' initialisation.
  ''' </summary>
  Private _lstHabilitations As New List(Of claStoElement)

  ''' <summary>
  ''' Returns the form's own list reference, so callers see, and can change, the same list the form
  ''' holds.
  ''' </summary>
  Public ReadOnly Property Liste_Habilitations() As List(Of claStoElement)
    Get
      Return _lstHabilitations
    End Get
  End Property
#End Region

#End Region

#Region " Constructeur et instance par défaut "

  ''' <summary>
  ''' Every new form becomes the default instance, replacing any earlier one without disposing it.
  ''' </summary>
  Public Sub New()
    InitializeComponent()
    s_DefInstance = Me
  End Sub

  ''' <summary>
  ''' Does nothing when no instance exists; otherwise it disposes the form and clears the reference,
  ''' so DefInstance then returns Nothing.
  ''' </summary>
  Public Shared Sub UnloadDefInstance()
    If s_DefInstance IsNot Nothing Then
      s_DefInstance.Dispose()
      s_DefInstance = Nothing
    End If
  End Sub

  ''' <summary>
  ''' Closing is always cancelled; the form is only hidden, and only when
  ''' Societe_Saisie_Enregistrer(True) returns True, otherwise it stays open. A user close therefore
  ''' never disposes the form; UnloadDefInstance does.
  ''' </summary>
  Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
    e.Cancel = True
    If Societe_Saisie_Enregistrer(True) Then
      Me.Hide()
    End If
  End Sub

  ''' <summary>
  ''' Returns Nothing for a disposed form even when the field still holds it, so callers must test
  ''' for Nothing.
  ''' </summary>
  Public Shared ReadOnly Property DefInstance() As frmDetailSociete
    Get
      If s_DefInstance Is Nothing OrElse s_DefInstance.IsDisposed Then
        Return Nothing
      End If
      Return s_DefInstance
    End Get
  End Property

#End Region

#Region " Initialisation et paramétrage du formulaire "

  ''' <summary>
  ''' Must run before the form is used, because the managers, datasets and grids it creates start
  ''' out as Nothing.
  ''' </summary>
  Public Sub Formulaire_Initialiser(ByVal p_Bag As claBag)
    _oBag = p_Bag
    _ToolTip.AutomaticDelay = 300
    _ToolTip.ShowAlways = True
    _ModeSaisie = eModeSaisie.Inactive
    Option_Afficher()

    ' Chargement des gestionnaires d'objet
    _App_Societe = New claAppSociete(_oBag)
    _App_Contact = New claAppContact(_oBag)
    _App_Groupe = New claAppGroupe(_oBag)
    _App_Recents = New claAppRecents(g_WinUser.ID_Env, g_WinUser.ID_User)
    _App_Favoris = New claAppFavoris(g_WinUser.ID_Env, g_WinUser.ID_User)
    _App_Etablis = New claAppEtablis(_oBag)
    _App_Filiale = New claAppFiliale(g_WinUser.ID_Env, g_WinUser.ID_User)
    _App_Opport = New claAppOpport(_oBag)
    _App_Geo = New claAppGeo(g_WinUser.ID_Env)
    _App_Action = New claAppAction(_oBag, eSchemaContexteAction.societe)
    _oNavigation = New claNavigation
    _Win_Print = New claWinPrint(PrintDocument1)


    ' ReDim to -1 gives zero-length arrays rather than Nothing, so loops over them run zero times
    ' until buttons are generated.
    ReDim ts_btn_Cube(-1)
    ReDim mnu_Aller_Cube(-1)

    ' Chargement des objets du formulaire
    ds_DetailSociete = New dsSociete0
    ds_ListeEtablis = New dsEtablissement1
    ds_ListeFiliale = New dsFiliale1
    ds_ListeOpport_Soc = New dsOpport1
    ds_ListeConc = New dsSociete1
    ds_ListePart = New dsSociete1
    ds_ListeCommune = New dsCommuneFr1
    ds_ListeAction = New dsAction1

    ' Called only after every dataset above exists.
    Formulaire_Init_DataTables()

    _Win_Memo = New claWinMemo(_oBag, gri_ListeMemo, eSchemaTable.crmd_societe)
    _Win_Memo.Init_Combobox_Categorie(cbo_CategorieMemo)
    _Win_Memo.Init_RichTextBox_Visu(txt_VisuMemo)
    _Win_Memo.Init_Combobox_UserCreation(cbo_UserCreationMemo)
    _Win_Memo.Init_ListView_PJ(lvw_PJ)
    _Win_Meta = New claWinMeta(ong_Meta, eSchemaTable.crmd_societe)

    ' Runs before Formulaire_Plug_Champs, so the company table's columns are identified before
    ' fields are plugged.
    ds_DetailSociete.crmd_societe.IdentifyColumns()

    Formulaire_Initialiser_Menus()

    Formulaire_Charger_Images()
    Formulaire_Charger_ComboBox()
    Formulaire_Plug_Champs()



    Relation_Charger_Images()
    Relation_Charger_ComboBox()

    ' Récupération des habilitations
    _lstHabilitations = Formulaire_Plug_Habilitation()

    Formulaire_Init_Droits()


    ' Génération des boutons et menus pour le diagraramme des relations
    Cube_Generer_boutons_menus()

    Contact_Init_Grille()
    Etablis_Init_Grille()
    Opport_Init_Grille()
    Opport_conc_Init_Grille()
    Opport_part_Init_Grille()
    Action_Init_Grille()

    ' Initialisation des filtres de sélection des opportunités
    chk_FiltreOpport_Societe.Checked = True ' Opportunités de la société
    chk_FiltreOpport_Part.Checked = False '    Opportunités de participations
    chk_FiltreOpport_Conc.Checked = False '    Opportunités de concurrents
    chk_FiltreOpport_Cloture.Checked = False ' Opportunités clôturées

    ' Initialisation des filtres de sélection des actions
    chk_FiltreAction_Etat0.Checked = True ' Actions Prévues
    chk_FiltreAction_Etat1.Checked = True ' Actions Réalisées non synchro
    chk_FiltreAction_Etat2.Checked = False ' Actions Clôturées
    chk_FiltreAction_Etat3.Checked = False ' Actions Annulées
    chk_FiltreAction_Famille1.Checked = True ' RDV
    chk_FiltreAction_Famille2.Checked = True ' TEL
    chk_FiltreAction_Famille3.Checked = True ' COURRIER
    chk_FiltreAction_Famille4.Checked = True ' FAX
    chk_FiltreAction_Famille5.Checked = True ' EMAIL
    chk_FiltreAction_Famille6.Checked = True ' TACHE
    chk_FiltreAction_Retard.Checked = False ' Action en retard
    dat_DateAction.SetNullDate() ' dates du filtre vides, comme dans frmMain
    dat_DateEcheanceAction.SetNullDate()
    ' Each of these three links shows only when the user profile grants its privilege; the map
    ' links below are always visible and their search panel starts hidden.
    lnk_carto1.Visible = _oBag.UserProfile.Privilege.Get(ePrivilege.Option_Afficher_les_liens_vers_internet_explorer)
    lnk_carto2.Visible = _oBag.UserProfile.Privilege.Get(ePrivilege.Option_Afficher_les_liens_vers_cartes_Mappy)
    lnk_societe_com.Visible = _oBag.UserProfile.Privilege.Get(ePrivilege.Option_Afficher_les_liens_vers_sites_société)

    lnk_google_maps_adresse.Visible = True
    lnk_google_maps_entreprise.Visible = True
    pic_google_maps_Recherches.Visible = True
    pan_google_maps_recherches.Visible = False

    ' The upper bound is inclusive: with _NbVoirAction = 3, levels 0 to 3 give four calls. It runs
    ' after the filter boxes are set, so the stored states hold these defaults.
    Dim i_nivo As Integer
    For i_nivo = 0 To _NbVoirAction
      EtatCheckBoxesAction_Memoriser(CShort(i_nivo))
    Next

    ' Libellé
    lbl_ts_Filiale_Titre.Text = g_Local.GetText("_#0720", "Diagramme des relations")

  End Sub

#End Region

End Class
