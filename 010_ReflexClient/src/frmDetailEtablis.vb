' Declares the controls and per-instance state of an establishment detail form. It holds
' context-menu and main-menu items, action filter check boxes, map link labels, grids, combos and
' a status bar panel, alongside the typed datasets, data views, typed rows and application-layer
' objects the form works through. Controls are WithEvents fields so event procedures with Handles
' clauses bind to whatever object each field currently holds. Constant sets for the opportunity
' and action "view" choices share one highest index, which also sizes the label and check-box
' state arrays.
Imports CalreVo.Kernel
Imports CalreVo.Controls

Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer


<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetailEtablis
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container that designer-created components can be registered in; it stays Nothing until
    ''' something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Because these are WithEvents, assigning a new object moves every Handles-bound handler to
    ''' that object, and assigning Nothing detaches them.
    ''' </summary>
    Friend WithEvents pop_ts_NouveauAction As ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierAction As ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerAction As ToolStripMenuItem
    ''' <summary>
    ''' The overdue filter sits beside four state filters (Etat0 to Etat3) and six family filters
    ''' declared below.
    ''' </summary>
    Friend WithEvents chk_FiltreAction_Retard As CheckBox
    Friend WithEvents bar_Statut_PanelMsg As StatusBarPanel
    Friend WithEvents lnk_carto2 As LinkLabel
    Friend WithEvents lnk_carto1 As LinkLabel
    Friend WithEvents pop_ts_sep_action_2 As ToolStripSeparator
    Friend WithEvents pop_ts_PrioriteAction As ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_0 As ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_1 As ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_2 As ToolStripMenuItem
    Friend WithEvents pop_ts_ActionAfaire As ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction As ToolStripMenuItem
    ''' <summary>
    ''' Four state items, _0 to _3, are declared, matching the four state filter check boxes by
    ''' suffix.
    ''' </summary>
    Friend WithEvents pop_ts_EtatAction_0 As ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_1 As ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_2 As ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_3 As ToolStripMenuItem
    Friend WithEvents mnu_Reactiver As ToolStripMenuItem
    ''' <summary>
    ''' Memo commands exist twice, here as a context menu and under mnut_Memo in the main menu.
    ''' </summary>
    Friend WithEvents popr_ts_ListeMemo As ContextMenuStrip
    Friend WithEvents pop_ts_nouveauMemo As ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierMemo As ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerMemo As ToolStripMenuItem
    Friend WithEvents mnut_Memo As ToolStripMenuItem
    Friend WithEvents mnu_NouveauMemo As ToolStripMenuItem
    Friend WithEvents mnu_ModifierMemo As ToolStripMenuItem
    Friend WithEvents mnu_SupprimerMemo As ToolStripMenuItem
    Friend WithEvents pan_ListeMemo_Haut As Panel
    Friend WithEvents gri_ListeMemo As VSDataGrid
    Friend WithEvents pan_ListeMemo_Entete As Panel
    Friend WithEvents cbo_CategorieMemo As VSComboBox
    Friend WithEvents Split_Memo As Splitter
    Friend WithEvents pan_ListeMemo_Bas As Panel
    ''' <summary>
    ''' Rich text box, so it can show formatted memo content rather than plain text only.
    ''' </summary>
    Friend WithEvents txt_VisuMemo As RichTextBox
    Friend WithEvents cbo_VoirOpport As VSComboBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents chk_FiltreAction_Etat3 As CheckBox
    Friend WithEvents chk_FiltreAction_Etat2 As CheckBox
    Friend WithEvents chk_FiltreAction_Etat1 As CheckBox
    Friend WithEvents chk_FiltreAction_Etat0 As CheckBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents chk_FiltreAction_Famille4 As CheckBox
    Friend WithEvents chk_FiltreAction_Famille5 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chk_FiltreAction_Famille6 As CheckBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents chk_FiltreAction_Famille3 As CheckBox
    Friend WithEvents Label4 As Label
    Friend WithEvents chk_FiltreAction_Famille2 As CheckBox
    Friend WithEvents PictureBox10 As PictureBox
    Friend WithEvents PictureBox9 As PictureBox
    Friend WithEvents PictureBox8 As PictureBox
    Friend WithEvents ts_cat_Donnees As TabPage
    Friend WithEvents ts_Donnees As ToolStrip
    Friend WithEvents ts_btn_General As ToolStripButton
    Friend WithEvents ts_btn_ListeContact As ToolStripButton
    Friend WithEvents ts_btn_ListeOpportunites As ToolStripButton
    Friend WithEvents ts_btn_ListeActions As ToolStripButton
    Friend WithEvents lbl_ts_Annule As ToolStripLabel
    Friend WithEvents lnk_google_maps_entreprise As LinkLabel
    Friend WithEvents lnk_google_maps_adresse As LinkLabel
    Friend WithEvents pic_google_maps_Recherches As PictureBox
    Friend WithEvents pan_google_maps_recherches As Panel
    Friend WithEvents lnk_google_maps_satellite_ville As LinkLabel
    Friend WithEvents lnk_google_maps_satellite As LinkLabel
    Friend WithEvents lnk_google_maps_location_voitures_ville As LinkLabel
    Friend WithEvents lnk_google_maps_restaurants_ville As LinkLabel
    Friend WithEvents lnk_google_maps_hotels_ville As LinkLabel
    Friend WithEvents lnk_google_maps_location_voitures As LinkLabel
    Friend WithEvents lnk_google_maps_restaurants As LinkLabel
    Friend WithEvents lbl_google_maps As Label
    Friend WithEvents lnk_google_maps_hotels As LinkLabel
    Friend WithEvents lnk_google_maps_ville As LinkLabel
    Friend WithEvents chk_FiltreAction_Famille1 As CheckBox
    Friend WithEvents cbo_Echeance As VSComboBox
    Friend WithEvents cbo_Mode_Reglement As VSComboBox
    Friend WithEvents lvw_PJ As ListView
    Friend WithEvents cbo_UserCreationMemo As VSComboBox

    ' Définition de l'instance par défaut de Form
    Private Shared s_DefInstance As frmDetailEtablis


#Region " VARIABLES "

    ' Actions, Oportunites et Memos : parent = frmDetailEtablis
    Public ds_ListeEtablis As dsEtablissement1
    ''' <summary>
    ''' These datasets are Public, so any code holding the form instance can read or replace them.
    ''' </summary>
    Public ds_ListeContact As dsContact1
    Public ds_ListeSociete As dsSociete1
    Public ds_ListeRecents As dsRecents1
    Public ds_ListeOpport_Soc As dsOpport1
    ''' <summary>
    ''' Defaults to 0 until assigned; being Public, it can be set from outside the form.
    ''' </summary>
    Public _Id_Societe_Parente As Integer

    ' Objet temp
    Private _oBag As claBag

    ' Storage Area 
    Private ds_DetailEtablis As dsEtablissement0
    ''' <summary>
    ''' Commune list dataset; dv_ListeCommune below is declared as a view type that can filter and
    ''' sort it without changing the table.
    ''' </summary>
    Private ds_ListeCommune As dsCommuneFr1
    Private ds_ListeAction As dsAction1

    ' DataTable
    Private dt_Telephone As DataTable

    ' DataView 
    Private dv_ListeContact As DataView
    ''' <summary>
    ''' Views start as Nothing; each needs a source table before it can filter, sort or be bound.
    ''' </summary>
    Private dv_ListeCommune As DataView
    Private dv_ListeOpport As DataView
    Private dv_ListeAction As DataView

    ' DataRow
    Private row_DetailEtablis As dsEtablissement0.crmd_etablissementRow
    ''' <summary>
    ''' Strongly typed rows nested in dsEtablissement0; both are Nothing until assigned, so reading
    ''' a column first raises NullReferenceException.
    ''' </summary>
    Private row_ComplementEtablis As dsEtablissement0.complementRow

    ' Couche Application
    Private _App_Societe As claAppSociete
    ''' <summary>
    ''' Application-layer objects are declared without New, so each is Nothing until the form
    ''' creates or receives it.
    ''' </summary>
    Private _App_Etablis As claAppEtablis
    Private _App_Contact As claAppContact
    Private _App_Geo As claAppGeo
    Private _App_Recents As claAppRecents
    Private _App_Opport As claAppOpport
    Private _App_Action As claAppAction

    ' Fenêtre d'impression
    Private _Win_Print As claWinPrint

    ' Fenêtre Mémo
    Private _Win_Memo As claWinMemo

    ' Barre des étiquettes de la barre Outlook

    ' Control Manager

    ' Mode saisie : modif, création, consult
    Private _ModeSaisie As eModeSaisie

    ' Ecran courant

    ' Interception de la fermeture de la fiche

    ' Variables pour la liste des communes

    ' Barres d'outils

    ' Liste des habilitations du user

    ' Objet qui gère la navigation dans le controle navigation
    Public _oNavigation As claNavigation

    ' Gestion du Combo qui permet de Voir les Opportunites 
    Private Const _iVoirOpport_Tous As Short = 0
    ''' <summary>
    ''' Values 0, 1 and 2 index the view choices: all, team, mine.
    ''' </summary>
    Private Const _iVoirOpport_Equipe As Short = 1
    Private Const _iVoirOpport_Mes As Short = 2
    ''' <summary>
    ''' Named as a count but holds 2, the highest index, because VB array declarations take an upper
    ''' bound rather than a length.
    ''' </summary>
    Private Const _NbVoirOpport As Short = 2
    ''' <summary>
    ''' With an upper bound of 2 this array has three slots, 0 to 2, one label per view constant
    ''' above.
    ''' </summary>
    Private _LibelleVoirOpport(_NbVoirOpport) As String
    ''' <summary>
    ''' Table declared for the opportunity view combo; it is Nothing until built.
    ''' </summary>
    Private _dt_VoirOpport As DataTable

    ''' <summary>
    ''' Integer amounts keep no fractional part, so any weighted or partial sums stored here lose
    ''' their decimals.
    ''' </summary>
    Private _MtOpport_Total As Integer
    ''' <summary>
    ''' Selection counterparts to the totals; they start at 0 like any Integer field.
    ''' </summary>
    Private _MtOpport_Selection As Integer
    Private _MtOpport_Pondere_Total As Integer
    Private _MtOpport_Pondere_Selection As Integer

    ' Gestion du Combo qui permet de Voir les Actions
    Private Const _iVoirAction_Tous As Short = 0
    ''' <summary>
    ''' Same three indexes as the opportunity view constants, so one index scheme covers both
    ''' combos.
    ''' </summary>
    Private Const _iVoirAction_Equipe As Short = 1
    Private Const _iVoirAction_Mes As Short = 2
    Private Const _NbVoirAction As Short = 2
    ''' <summary>
    ''' Three labels, indexes 0 to 2, from an upper bound of _NbVoirAction = 2.
    ''' </summary>
    Private _LibelleVoirAction(_NbVoirAction) As String
    ''' <summary>
    ''' Table declared for the action view combo, Nothing until built.
    ''' </summary>
    Private _dt_VoirAction As DataTable

    ' Compteur du nombre d'actions en retard
    Private _Nb_Actions_Retard As Integer

    'Etat des checkBox d'action
    Private _EtatCheckBoxesAction(_NbVoirAction) As sEtatCheckBoxesAction

    ' Constantes de la liste des communes
    Private Const _cListeCommune_NbLignes As Short = 9

    ' ToolTip
    Private _ToolTip As New ToolTip

    ' Couche Application
    Private _claHab As claAppProfilChampEtablissement

    ''' <summary>
    ''' The current value is an Integer while the previous one is eSchemaTypeRelation, so comparing
    ''' them goes through the enum's underlying value.
    ''' </summary>
    Private _Formulaire_Type_Relation As Integer
    Private _Formulaire_Type_Relation_Precedent As eSchemaTypeRelation
    ''' <summary>
    ''' Starts False like any Boolean field.
    ''' </summary>
    Private _blnChercheTypeRelation As Boolean

#End Region

End Class
