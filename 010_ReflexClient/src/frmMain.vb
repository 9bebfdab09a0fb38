' Declares the controls and the form-wide state of the main window, a designer-generated partial
' class derived from Form: tab pages, menus, toolbars, grids and filter controls for each list
' screen. Each list screen pairs a typed DataSet from StorageArea with a DataView, and filtering
' and sorting for display happen on the view, while the home screen keeps its own action DataSet
' with two views. Each list also has a set of display modes encoded as consecutive Short constants
' from 0 up to a max constant. The label arrays and checkbox-state arrays are sized by that max
' and indexed by those same numbers, so constants and max must stay in step. Remaining fields hold
' helper objects, opportunity and action statistics, drag state, bar visibility flags and
' references to secondary forms.
Option Explicit On 

Imports System.Data.SqlClient

Imports CalreVo.Controls
Imports ReflexClient.AppLayer

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Contrôles du Form "

    ''' <summary>
    ''' Container the Windows Forms designer uses for non-visual components; it stays Nothing until
    ''' the designer's initialization code creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls through Handles clauses;
    ''' assigning a different object to one of these fields detaches those handlers from the old
    ''' object and attaches them to the new one, and setting a field to Nothing leaves its handlers
    ''' unbound.
    ''' </summary>
    Friend WithEvents ong_Accueil As TabPage
    Friend WithEvents ong_ListeContact As TabPage
    Friend WithEvents ong_ListeSocietes As TabPage
    Friend WithEvents gri_ListeSociete As VSDataGrid
    Friend WithEvents pan_ListeSociete_1 As Panel
    Friend WithEvents ong_ListeGroupes As TabPage
    Friend WithEvents ong_ListeOpportunites As TabPage
    Friend WithEvents ong_ListeActions As TabPage
    Friend WithEvents mnu_SelectionnerTout As ToolStripMenuItem
    Friend WithEvents mnu_Apercu As ToolStripMenuItem
    Friend WithEvents mnu_Imprimer As ToolStripMenuItem
    Friend WithEvents mnu_Quitter As ToolStripMenuItem
    Friend WithEvents mnu_Couper As ToolStripMenuItem
    Friend WithEvents mnu_Copier As ToolStripMenuItem
    Friend WithEvents mnu_Coller As ToolStripMenuItem
    Friend WithEvents mnur_Principal As MenuStrip
    Friend WithEvents ongr_Main As TabControl
    Friend WithEvents mnut_Fichier As ToolStripMenuItem
    Friend WithEvents mnut_Edition As ToolStripMenuItem
    Friend WithEvents mnut_Affichage As ToolStripMenuItem
    Friend WithEvents mnut_Aide As ToolStripMenuItem
    Friend WithEvents mnu_Synchroniser As ToolStripMenuItem
    Friend WithEvents mnu_AllerA As ToolStripMenuItem
    Friend WithEvents mnu_AllerAccueil As ToolStripMenuItem
    Friend WithEvents mnu_AllerContact As ToolStripMenuItem
    Friend WithEvents mnu_AllerSocietes As ToolStripMenuItem
    Friend WithEvents mnu_AllerGroupes As ToolStripMenuItem
    Friend WithEvents mnu_AllerOpportunites As ToolStripMenuItem
    Friend WithEvents mnu_AllerActions As ToolStripMenuItem
    Friend WithEvents mnu_AllerPartenaires As ToolStripMenuItem
    Friend WithEvents mnu_AllerConcurrents As ToolStripMenuItem
    Friend WithEvents mnu_BarreOutils As ToolStripMenuItem
    Friend WithEvents mnu_Preferences As ToolStripMenuItem
    Friend WithEvents mnu_NouveauSociete As ToolStripMenuItem
    Friend WithEvents mnu_ModifierSociete As ToolStripMenuItem
    Friend WithEvents mnu_GuideUtilisateur_CRM As ToolStripMenuItem
    Friend WithEvents mnu_APropos As ToolStripMenuItem
    Friend WithEvents mnu_SupprimerSociete As ToolStripMenuItem
    Friend WithEvents mnut_Societes As ToolStripMenuItem
    Friend WithEvents mnut_Contacts As ToolStripMenuItem
    Friend WithEvents mnu_NouveauContact As ToolStripMenuItem
    Friend WithEvents mnu_ModifierContact As ToolStripMenuItem
    Friend WithEvents mnu_SupprimerContact As ToolStripMenuItem
    Friend WithEvents mnut_Groupes As ToolStripMenuItem
    Friend WithEvents mnu_NouveauGroupe As ToolStripMenuItem
    Friend WithEvents mnu_ModifierGroupe As ToolStripMenuItem
    Friend WithEvents mnu_SupprimerGroupe As ToolStripMenuItem
    Friend WithEvents mnut_Opportunites As ToolStripMenuItem
    Friend WithEvents mnut_Actions As ToolStripMenuItem
    Friend WithEvents mnu_NouveauAction As ToolStripMenuItem
    Friend WithEvents mnu_ModifierAction As ToolStripMenuItem
    Friend WithEvents mnu_SupprimerAction As ToolStripMenuItem
    Friend WithEvents mnut_Partenaires As ToolStripMenuItem
    Friend WithEvents mnu_NouveauPartenaire As ToolStripMenuItem
    Friend WithEvents mnu_ModifierPartenaire As ToolStripMenuItem
    Friend WithEvents ts_btn_Admin_User As ToolStripButton
    Friend WithEvents ts_btn_Admin_Param As ToolStripButton
    Friend WithEvents ts_btn_Admin_Meta As ToolStripButton
    Friend WithEvents mnu_SynchroniserCube As ToolStripMenuItem
    Friend WithEvents lst_ListesCube As ListBox
    Friend WithEvents ong_ListeParam As TabPage
    Friend WithEvents lst_ListesParam As ListBox
    Friend WithEvents ts_ListeParam As ToolStrip
    Friend WithEvents lbl_ts_ListeParam As ToolStripLabel
    Friend WithEvents btn_ts_ListesParam_Supprimer As ToolStripButton
    Friend WithEvents btn_ts_ListesParam_Modifier As ToolStripButton
    Friend WithEvents btn_ts_ListesParam_Nouveau As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents btn_ts_ListesParam_Voir As ToolStripButton
    Friend WithEvents chk_FiltreSociete_RechercheIntelligente As CheckBox
    Friend WithEvents chk_FiltreContact_RechercheIntelligente As CheckBox
    Friend WithEvents mnu_ImporterCube As ToolStripMenuItem
    Friend WithEvents mnu_ExporterCube As ToolStripMenuItem
    Friend WithEvents mnu_ImporterListe As ToolStripMenuItem
    Friend WithEvents mnu_ExporterListe As ToolStripMenuItem
    Friend WithEvents mnu_sep_societe_2 As ToolStripSeparator
    Friend WithEvents mnu_ImporterListeSociete As ToolStripMenuItem
    Friend WithEvents mnu_ExporterListeSociete As ToolStripMenuItem
    Friend WithEvents mnu_sep_action_1 As ToolStripSeparator
    Friend WithEvents mnu_ImporterListeAction As ToolStripMenuItem
    Friend WithEvents mnu_ExporterListeAction As ToolStripMenuItem
    Friend WithEvents mnu_sep_Fichier_3 As ToolStripSeparator
    Friend WithEvents mnu_ProprietesBase As ToolStripMenuItem
    Friend WithEvents mnu_GuideUtilisateur_Cubes As ToolStripMenuItem
    Friend WithEvents Panel2 As Panel
    Friend WithEvents dat_Opport_Signature_Au As VSDateTimeBox
    Friend WithEvents mnu_sep_ImporterAutoCubes As ToolStripSeparator
    Friend WithEvents mnu_ImporterAutoCubes As ToolStripMenuItem
    Friend WithEvents mnu_ReadMe As ToolStripMenuItem
    Friend WithEvents ts_btn_Admin_Profil As ToolStripButton
    Friend WithEvents mnu_SynchroniserSansPJ As ToolStripMenuItem
    Friend WithEvents mnu_EpurerPJ As ToolStripMenuItem
    Friend WithEvents ts_btn_ListeNotes As ToolStripButton
    Friend WithEvents ong_ListeNotes As TabPage
    Friend WithEvents pnl_Notes_Filtres As Panel
    Friend WithEvents btn_InitListeNotes As Button
    Friend WithEvents btn_RechercheListeNotes As Button
    Friend WithEvents txt_RechercheObjetListeNotes As VSTextBox
    Friend WithEvents cbo_ListeNotes_CreerPar As VSComboBox
    Friend WithEvents chk_ListeNotes_Filtre_AvecPJ As VSCheckBox
    Friend WithEvents cbo_ListeNotes_Categorie As VSComboBox
    Friend WithEvents cbo_VoirListeNotes As VSComboBox
    Friend WithEvents lbl_ListeNotes_Chk As Label
    Friend WithEvents chk_ListeNotes_Filtre_Action As VSCheckBox
    Friend WithEvents chk_ListeNotes_Filtre_Opport As VSCheckBox
    Friend WithEvents chk_ListeNotes_Filtre_Groupe As VSCheckBox
    Friend WithEvents chk_ListeNotes_Filtre_Societe As VSCheckBox
    Friend WithEvents chk_ListeNotes_Filtre_Contact As VSCheckBox
    Friend WithEvents ts_ListeNotes As ToolStrip
    Friend WithEvents ts_lbl_ListeNotes As ToolStripLabel
    Friend WithEvents ts_btn_ListeNotes_VoirObjet As ToolStripButton
    Friend WithEvents ts_btn_ListeNotes_VoirNote As ToolStripButton
    Friend WithEvents gri_ListeNotes As VSDataGrid
    Friend WithEvents mnu_AllerNotes As ToolStripMenuItem
    Friend WithEvents mnut_Notes As ToolStripMenuItem
    Friend WithEvents mnu_VoirObjetNote As ToolStripMenuItem
    Friend WithEvents mnu_VoirNote As ToolStripMenuItem
    Friend WithEvents pic_ListeNotes_Actions As PictureBox
    Friend WithEvents pic_ListeNotes_Opport As PictureBox
    Friend WithEvents pic_ListeNotes_Groupe As PictureBox
    Friend WithEvents pic_ListeNote_Societe As PictureBox
    Friend WithEvents pic_ListeNote_Contact As PictureBox
    Friend WithEvents txt_ListeNotes_CreerAu As VSDateTimeBox
    Friend WithEvents txt_ListeNotes_CreerDu As VSDateTimeBox
    Friend WithEvents lvw_PJ As ListView
    Friend WithEvents ts_btn_ListeNotes_Actualiser As ToolStripButton
    Friend WithEvents txt_RechercheNoteListeNotes As VSTextBox
    Friend WithEvents bar_Statut_PanelTrace As StatusBarPanel
    Friend WithEvents mnu_sep_Aide_2 As ToolStripSeparator
    Friend WithEvents mnu_AideSQL As ToolStripMenuItem
    Friend WithEvents mnu_RAZCube As ToolStripMenuItem
    Friend WithEvents mnu_RAZListesCube As ToolStripMenuItem
    Friend WithEvents cbo_VoirSociete_CFP As VSComboBox
    Friend WithEvents mnu_sep_Contacts_2 As ToolStripSeparator
    Friend WithEvents mnu_ImporterListeContact As ToolStripMenuItem
    Friend WithEvents mnu_ExporterListeContact As ToolStripMenuItem
    Friend WithEvents mnu_sep_Opport_1 As ToolStripSeparator
    Friend WithEvents mnu_ImporterListeOpport As ToolStripMenuItem
    Friend WithEvents mnu_ExporterListeOpport As ToolStripMenuItem
    Friend WithEvents cbo_Opport_Famille As VSComboBox
    Friend WithEvents txt_Opport_Projet As VSTextBox

    ''' <summary>
    ''' Shared, so a single frmMain reference exists for the whole application rather than one per
    ''' instance; it is Nothing until something assigns it.
    ''' </summary>
    Private Shared s_DefInstance As frmMain

#End Region

#Region " Déclaration des variables propres au Form "

    ' Création des DataSet 
    Public ds_ListeSociete As StorageArea.dsSociete1
    ''' <summary>
    ''' Each typed DataSet holds the rows for one list screen; the DataViews declared below are what
    ''' the screens filter and sort, so the DataSets themselves keep the full loaded data.
    ''' </summary>
    Public ds_ListeContact As StorageArea.dsContact1
    Public ds_ListeGroupe As StorageArea.dsGroupe1
    Public ds_ListeOpport As StorageArea.dsOpport1
    ''' <summary>
    ''' Two separate instances of the same typed DataSet, so the general action list and the home
    ''' screen hold their own rows and one can be reloaded without touching the other.
    ''' </summary>
    Public ds_ListeAction_General As StorageArea.dsAction1
    Public ds_ListeAction_Accueil As StorageArea.dsAction1
    Public ds_ListeFavoris As StorageArea.dsFavoris1
    Public ds_ListeRecents As StorageArea.dsRecents1
    Public ds_ListeUser As StorageArea.dsUser1
    Private ds_ListeNotes As StorageArea.dsMemo2

    ' Création des DataView 
    Public dv_ListeSociete As DataView
    ''' <summary>
    ''' A DataView filters and sorts its table without copying rows, so changing RowFilter or Sort
    ''' only changes what is displayed, while edits made through the view still land in the
    ''' underlying table.
    ''' </summary>
    Public dv_ListeContact As DataView
    Public dv_ListeGroupe As DataView
    Public dv_ListeOpport As DataView
    Public dv_ListeNotes As DataView
    Public dv_ListeAction_General As DataView
    ''' <summary>
    ''' Two views so the home screen can show two differently filtered subsets of actions at the
    ''' same time, each with its own RowFilter and Sort.
    ''' </summary>
    Public dv_ListeAction_Accueil_AFaire As DataView
    Public dv_ListeAction_Accueil_EnCours As DataView

    ' Affichage des messages aide
    Private _ToolTip As ToolTip

    ' Traitements propres aux applications
    Private _oSoundex As CalreVo.Kernel.claSoundex

    ' Gestion des impressions
    Private _Win_Print As claWinPrint

    ' Gestion des fenetres de mémos
    Private _Win_Memo_News As claWinMemo
    Private _Win_Memo_Notes As claWinMemo


    ' Variables de calcul de statistiques
    Private _EcranCourant As Short
    ''' <summary>
    ''' Boolean fields start False, so until code sets them the form counts as not loaded and not
    ''' resizing, and the toolbar and status bar visibility flags further down also start False.
    ''' </summary>
    Private _FormulaireCharge As Boolean
    Private _FormulaireResize As Boolean

    ''' <summary>
    ''' Amounts are kept as Integer, so fractional values are rounded when assigned and totals are
    ''' bounded by Integer.MaxValue (2,147,483,647); the Total and Selection pairs let figures for
    ''' the whole list and for the selected rows be held side by side, both plain and weighted.
    ''' </summary>
    Private _MtOpport_Total As Integer
    Private _MtOpport_Selection As Integer
    Private _MtOpport_Pondere_Total As Integer
    Private _MtOpport_Pondere_Selection As Integer
    Private _Nb_Actions_Retard As Integer

    ' Variables Drag & Drop
    Private _DragRectangle As Rectangle
    ''' <summary>
    ''' Rectangle and Point are structures, so these start as Rectangle.Empty and (0, 0) rather than
    ''' Nothing and can be read before any drag has begun.
    ''' </summary>
    Private _ScreenOffset As Point

    ' Gestion Cube XXXJ3
    Private _Contexte_TypeCube As StorageArea.eTypeCube
    ''' <summary>
    ''' Enum fields start at the member whose underlying value is 0 until a cube context is set.
    ''' </summary>
    Private _Contexte_TableListe As StorageArea.eSchemaTable

    ' Bag
    Private _oBag As StorageArea.claBag

    ' Gestion affichage des barres
    Private _AfficherBarreOutlook As Boolean
    Private _AfficherBarreOutils As Boolean
    Private _AfficherBarreStatut As Boolean

    ' Gestion Formulaires XXXJ3
    Private _frmChargementAppli As frmChargementAppli

    ' Gestion Progress
    Private _frmProg As CalreVo.Kernel.frmProgression

    ' Gestion Démarrage
    Private _frmDemarrage As frmDemarrage

    ' Gestion Synchro
    Private _frmSynchro As frmSynchro

    ' Gestion Images
    Private ima_Rang As ImageList
    Private ima_Potentiel As ImageList
    Private ima_Led As ImageList
    Private ima_Priorite As ImageList
    Private ima_SensAction As ImageList
    Private ima_FamilleAction As ImageList
    Private ima_EtatAction As ImageList
    Private ima_TypeObjet As ImageList

    ' Gestion des boutons et menus bindés sur les cubes
    Friend ts_btn_Cube As ToolStripButton()
    ''' <summary>
    ''' Declared without a size, so both arrays are Nothing until assigned and must be created
    ''' before anything loops over them; their lengths are independent, so a button and a menu item
    ''' at the same index only match if the code that fills them keeps them aligned.
    ''' </summary>
    Friend mnu_Aller_Cube As ToolStripMenuItem()

    ' Champs utilisateurs
    Private _dsprofil As StorageArea.dsProfil1

#End Region

#Region " Gestion de l'accueil "

#Region " Déclaration des variables liés aux modes d'affichage "

    ' Voir Contact 
    Private Const _iVoirContact_Tous As Short = 0
    ''' <summary>
    ''' Mode numbers double as array indexes: VB declares x(n) with n + 1 elements, so with
    ''' _iMaxVoirContact = 5 the label and checkbox-state arrays have six slots, 0 for Tous through
    ''' 5 for Annules.
    ''' </summary>
    Private Const _iVoirContact_Equipe As Short = 1
    Private Const _iVoirContact_Mes As Short = 2
    Private Const _iVoirContact_Favoris As Short = 3
    Private Const _iVoirContact_Recents As Short = 4
    Private Const _iVoirContact_Annules As Short = 5
    ''' <summary>
    ''' Must equal the highest contact mode constant; adding a mode 6 without raising this to 6
    ''' leaves the arrays sized 0 to 5, and indexing them with 6 throws IndexOutOfRangeException.
    ''' </summary>
    Private Const _iMaxVoirContact As Short = 5
    ''' <summary>
    ''' One label per contact mode, 0 to _iMaxVoirContact.
    ''' </summary>
    Private _LibelleVoirContact(_iMaxVoirContact) As String

    ' Voir Contact

    Private _dt_VoirContact As DataTable

    ' Gestion des états des cases à cocher liés au Vues contact

    Private _EtatCheckBoxesContact(_iMaxVoirContact) As sEtatCheckBoxesContact

    ' Voir Société  

    ' Création des constantes
    Private Const _iVoirSociete_Tous As Short = 0
    ''' <summary>
    ''' Same numbering as the contact modes, 0 to 5 with Favoris at 3 and Recents at 4, and the max
    ''' is 5, so the label and checkbox-state arrays each have six slots.
    ''' </summary>
    Private Const _iVoirSociete_Equipe As Short = 1
    Private Const _iVoirSociete_Mes As Short = 2
    Private Const _iVoirSociete_Favoris As Short = 3
    Private Const _iVoirSociete_Recents As Short = 4
    Private Const _iVoirSociete_Annules As Short = 5

    ' Indicateur du max
    Private Const _iMaxVoirSociete As Short = 5

    ' Création d'un tableau de libelle
    Private _LibelleVoirSociete(_iMaxVoirSociete) As String

    ' Création d'un datatable mode voir
    Private _dt_VoirSociete As DataTable
    Private _dt_VoirSociete_CFP As DataTable

    ' Création d'un tableau d'objet pour la gestion des états des cases à cocher liés au Vues sociétés
    Private _EtatCheckBoxesSociete(_iMaxVoirSociete) As sEtatCheckBoxesSociete

    ' Gestion Voir Groupe

    ' Création des constantes
    Private Const _iVoirGroupe_Tous As Short = 0
    ''' <summary>
    ''' Same numbering again, 0 to 5, so _LibelleVoirGroupe has six slots; a mode value from the
    ''' contact or company constants happens to land on the same meaning here only because the three
    ''' sets are kept identical.
    ''' </summary>
    Private Const _iVoirGroupe_Equipe As Short = 1
    Private Const _iVoirGroupe_Mes As Short = 2
    Private Const _iVoirGroupe_Favoris As Short = 3
    Private Const _iVoirGroupe_Recents As Short = 4
    Private Const _iVoirGroupe_Annules As Short = 5

    ' Indicateur du max
    Private Const _iMaxVoirGroupe As Short = 5

    ' Création d'un tableau de libelle
    Private _LibelleVoirGroupe(_iMaxVoirGroupe) As String

    ' Création d'un datatable mode voir
    Private _dt_VoirGroupe As DataTable

    ' Gestion Voir Opportunité

    ' Création des constantes
    Private Const _iVoirOpport_Tous As Short = 0
    ''' <summary>
    ''' Opportunity modes differ from the contact, company and group ones: Favoris is absent and
    ''' SocieteEquipe and MesSocietes are inserted, so Equipe is 2 rather than 1, Recents is 5 and
    ''' Annules is 6, and with the max at 6 the label and checkbox-state arrays each have seven
    ''' slots.
    ''' </summary>
    Private Const _iVoirOpport_SocieteEquipe As Short = 1
    Private Const _iVoirOpport_Equipe As Short = 2
    Private Const _iVoirOpport_MesSocietes As Short = 3
    Private Const _iVoirOpport_Mes As Short = 4
    Private Const _iVoirOpport_Recents As Short = 5
    Private Const _iVoirOpport_Annules As Short = 6

    ' Indicateur du max
    Private Const _iMaxVoirOpport As Short = 6

    ' Création d'un tableau de libelle
    Private _LibelleVoirOpport(_iMaxVoirOpport) As String

    ' Création d'un datatable mode voir
    Private _dt_VoirOpport As DataTable

    ' Création d'une variable de données, et afin de conserver l'index de départ lié aux images des vues opportunité
    Private _IndexDepart_VoirOpport As Integer

    ' Création d'un tableau d'objet pour la gestion des états des cases à cocher liés au Vues opportunités
    Private _EtatCheckBoxesOpport(_iMaxVoirOpport) As sEtatCheckBoxesOpport

    ' Gestion Voir Action

    ' Création des constantes
    Private Const _iVoirAction_Toutes As Short = 0
    ''' <summary>
    ''' Action modes have neither Favoris nor Recents, so Annules is 5 here but 6 for opportunities;
    ''' the same mode name maps to different indexes in different lists, and a value taken from one
    ''' list's constants must not be used to index another list's arrays.
    ''' </summary>
    Private Const _iVoirAction_SocieteEquipe As Short = 1
    Private Const _iVoirAction_Equipe As Short = 2
    Private Const _iVoirAction_MesSocietes As Short = 3
    Private Const _iVoirAction_Mes As Short = 4
    ''' <summary>
    ''' Highest action mode, matching _iMaxVoirAction = 5, which gives _LibelleVoirAction six slots,
    ''' 0 for Toutes through 5 for Annules.
    ''' </summary>
    Private Const _iVoirAction_Annules As Short = 5

    ' Indicateur du max
    Private Const _iMaxVoirAction As Short = 5

    ' Création d'un tableau de libelle
    Private _LibelleVoirAction(_iMaxVoirAction) As String

    ' Création d'un datatable mode voir
    Private _dt_VoirAction As DataTable

    ' Création d'une variable de données, et afin de conserver l'index de départ lié aux images des vues action
    Private _IndexDepart_VoirAction As Integer

#End Region


#End Region

#Region " Gestion des trois panneaux de recherche "

    ' Uniquement pour conserver un accés rapide depuis l'aide.
    Private _GrilleAction_AppelPopup As VSDataGrid

#End Region

#Region " Gestion du Bar Outlook "

    ' Gestion des Options Utilisateurs
    Private _dt_VoirListeNotes As DataTable

#End Region

    ' Déclarations des variables
    Private _AppMemo_ListeNotes As claAppMemo

End Class
