' Declares the state of the opportunity detail form: designer-created controls, typed datasets and
' data views, current typed rows, one application-layer object per related table, and constants
' for the action-view choice list. Every member here is a field or constant, so no call order is
' set in this file. Option Strict Off allows late binding and implicit narrowing conversions in
' this file, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports System.Math
Imports VB = Microsoft.VisualBasic
Imports CalreVo.DBFwk.claBag
Imports CalreVo.Kernel.claSharedContext
Imports CalreVo.Kernel.claNavigation
Imports CalreVo.Kernel.IO.claFiltreFichier
Imports CalreVo.Kernel.claSoundex
Imports ReflexClient.StorageArea.dsOpport0
Imports ReflexClient.StorageArea.dsOpportProd1
Imports ReflexClient.StorageArea.dsOpportEtape1
Imports ReflexClient.StorageArea.dsOpportConc1
Imports ReflexClient.StorageArea.dsOpportPart1

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmDetailOpport
    Inherits System.Windows.Forms.Form

#Region "Contrôles de l'écran"

    ''' <summary>
    ''' Container for non-control components of the form, typed as the IContainer interface rather
    ''' than a concrete class.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Friend WithEvents fields let methods attach to control events through Handles clauses, and
    ''' assigning a new object to the field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents pop_ts_NouveauPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerPartenaire As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Grid bound to opportunity partners; the three partner menu items above share its naming with
    ''' the typed dataset ds_ListeOpportPart.
    ''' </summary>
    Friend WithEvents gri_ListeOpportPart As CalreVo.Controls.VSDataGrid
    Friend WithEvents mnu_NouveauContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_NouveauContact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreOutlook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreStatut As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The action controls that follow (grid, filter panel, search box, dates, view combo and
    ''' late-action checkbox) are separate fields, so each can be enabled or read on its own.
    ''' </summary>
    Friend WithEvents gri_ListeAction As CalreVo.Controls.VSDataGrid
    Friend WithEvents pan_Filtre_Actions As System.Windows.Forms.Panel
    Friend WithEvents btn_InitRechercherAction As System.Windows.Forms.Button
    Friend WithEvents btn_RechercherAction As System.Windows.Forms.Button
    Friend WithEvents txt_RechercherAction As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_DateAction As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents cbo_VoirAction As CalreVo.Controls.VSComboBox
    Friend WithEvents dat_DateEcheanceAction As CalreVo.Controls.VSDateTimeBox
    ''' <summary>
    ''' Context menu for the action grid; its priority items carry suffixes 0 to 2 and its state
    ''' items suffixes 0 to 3, so index-based code must keep within those ranges.
    ''' </summary>
    Friend WithEvents popr_ts_ListeAction As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_NouveauAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_sep_Action_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chk_FiltreAction_Retard As System.Windows.Forms.CheckBox
    Friend WithEvents bar_Statut_PanelMsg As System.Windows.Forms.StatusBarPanel
    Friend WithEvents pop_ts_PrioriteAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_PrioriteAction_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ActionAfaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EtatAction_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Supprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Reactiver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popr_ts_ListeMemo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_nouveauMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Memo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_NouveauMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ModifierMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SupprimerMemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pan_ListeMemo_Haut As System.Windows.Forms.Panel
    Friend WithEvents gri_ListeMemo As CalreVo.Controls.VSDataGrid

    ''' <summary>
    ''' Shared field, so a single reference is held for the whole class and every instance of the
    ''' form sees the same value.
    ''' </summary>
    Private Shared s_DefInstance As frmDetailOpport

#End Region

#Region "Datasets de l'écran"

    '**************************************************
    '* Datasets de l'écran *
    '**************************************************

    'NOTA: Aucun autre objet du formulaire n'est déclaré en PUBLIC dans un autre fichier que ce fichier.
    'Si d'autres objets doivent être déclarés publics, il faut impérativement les déclarer ci-dessous.
    Public ds_ListeOpport As ReflexClient.StorageArea.dsOpport1
    ''' <summary>
    ''' Public fields, so any code holding the form can replace these datasets outright, not just
    ''' read them.
    ''' </summary>
    Public ds_ListeSociete As ReflexClient.StorageArea.dsSociete1
    Public ds_ListeContact As ReflexClient.StorageArea.dsContact1
    Public ds_ListeRecents As ReflexClient.StorageArea.dsRecents1

    '**************************************************
    '* Gestion du filtrage *
    '**************************************************

#End Region

#Region "Variables de l'écran"

    '***************************************************************************************************************************************************************
    '* Variables de gestion de l'écran
    '***************************************************************************************************************************************************************

    Private _oBag As ReflexClient.StorageArea.claBag                                                 ' Default ADO.NET 2.0 DBFwk bag

    'Bags des opportunités
    Private ds_DetailOpport As ReflexClient.StorageArea.dsOpport0                         ' Default ADO.NET 2.0 DBFwk ds_DetailOpport
    ''' <summary>
    ''' Uses the same typed dataset class as ds_DetailOpport, so closure data follows the
    ''' crmd_opport_info schema, matching row_Cloture below.
    ''' </summary>
    Private ds_Cloture As ReflexClient.StorageArea.dsOpport0
    ''' <summary>
    ''' Same typed dataset class as ds_ListeOpportEtape, so a single step row and the step list
    ''' share one schema.
    ''' </summary>
    Private ds_EtapeCourante As ReflexClient.StorageArea.dsOpportEtape1
    'Etapes de l'opportunité en cours
    'Bags des bases rattachées
    Private ds_ListeOpportProd As ReflexClient.StorageArea.dsOpportProd1
    ''' <summary>
    ''' Each related table gets its own typed dataset, so loading one list does not replace another.
    ''' </summary>
    Private ds_ListeOpportEtape As ReflexClient.StorageArea.dsOpportEtape1
    Private ds_ListeOpportPart As ReflexClient.StorageArea.dsOpportPart1
    Private ds_ListeOpportConc As ReflexClient.StorageArea.dsOpportConc1
    Private ds_ListeAction As ReflexClient.StorageArea.dsAction1

    'Data Views
    'Vues pour les bases rattachées
    Private dv_ListeOpportProd As DataView
    ''' <summary>
    ''' A DataView filters and sorts its DataTable without copying rows, so edits made through a
    ''' view change the underlying dataset table.
    ''' </summary>
    Private dv_ListeOpportEtape As DataView
    Private dv_ListeOpportPart As DataView
    Private dv_ListeOpportConc As DataView

    'Vue pour la vue détail
    Private dv_ListeContact As DataView

    '* ListeActions
    Private dv_ListeAction As DataView

    ''' <summary>
    ''' Untyped view; columns read through it are checked only at run time.
    ''' </summary>
    Private dv_ListeProjet As DataView


    ''' <summary>
    ''' Typed row references into crmd_opport_info and crmd_opport_etape; they point to one DataRow
    ''' each and stay tied to the table that row belongs to.
    ''' </summary>
    Private row_DetailOpport As ReflexClient.StorageArea.dsOpport0.crmd_opport_infoRow
    Private row_Cloture As ReflexClient.StorageArea.dsOpport0.crmd_opport_infoRow
    Private row_EtapeCourante As ReflexClient.StorageArea.dsOpportEtape1.crmd_opport_etapeRow

    '*****
    'Gestion des tables d'aiguillage
    'Pour charger dans ds_ListeOpportProd toutes les données de la table OpportProd pour 1 Id_Opportunité
    Private _App_Opport As ReflexClient.AppLayer.claAppOpport
    ''' <summary>
    ''' One application-layer object per entity, parallel to the datasets above; each is typed
    ''' separately, so an object for one entity cannot be passed where another's is expected.
    ''' </summary>
    Private _App_OpportProd As ReflexClient.AppLayer.claAppOpportProd
    Private _App_OpportEtape As ReflexClient.AppLayer.claAppOpportEtape
    Private _App_OpportConc As ReflexClient.AppLayer.claAppOpportConc
    Private _App_Opportpart As ReflexClient.AppLayer.claAppOpportPart
    Private _App_Societe As ReflexClient.AppLayer.claAppSociete
    Private _App_Etablis As ReflexClient.AppLayer.claAppEtablis
    Private _App_Recents As ReflexClient.AppLayer.claAppRecents
    Private _App_Contact As ReflexClient.AppLayer.claAppContact
    Private _App_Action As ReflexClient.AppLayer.claAppAction
    Private _App_Projet As ReflexClient.AppLayer.claAppProjet
    '*****

    '* Un élément de standard Reflex, pour la gestion des catégories/CRM/etc. : produit pour la vue détail, étape pour l'étape courante
    Private _Groupe As ReflexClient.StorageArea.claStoElement
    ''' <summary>
    ''' Entry mode for the form, held as an eModeSaisie enumeration value rather than a plain
    ''' number.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie

    '* Icônes des catégories

    '* CtlManager pour la gestion des Datasets
    '* Soundex

    '* Impression
    Private _Win_Print As claWinPrint
    '* Gestion des memos
    Private _Win_Memo As claWinMemo

    '* Barre d'Outlook ouverte ou fermée

#End Region
#Region "Listes de choix"            '* Listes de choix

    '* Pour la liste des manières de voir les actions
    Private Const _iVoirAction_Tous As Short = 0
    ''' <summary>
    ''' Index constants for the action-view choices: 0 for all, 1 for team, 2 for own.
    ''' </summary>
    Private Const _iVoirAction_Equipe As Short = 1
    Private Const _iVoirAction_Mes As Short = 2
    ''' <summary>
    ''' Holds the highest index, not the number of choices: there are three choices (0, 1, 2) but
    ''' the value is 2, so a loop from 0 To _NbVoirAction covers all three, while a loop to
    ''' _NbVoirAction - 1 would skip the last.
    ''' </summary>
    Private Const _NbVoirAction As Short = 2    '* _iVoirAction_Mes

    ''' <summary>
    ''' Untyped DataTable, unlike the typed datasets above, so its columns are addressed by name or
    ''' index without compile-time checks.
    ''' </summary>
    Private _dt_VoirAction As DataTable
    '* Compteur du nombre d'action en retard

#End Region
#Region "Gestion des propriétés de l'écran"      '* Gestion des propriétés de l'écran

    ''' <summary>
    ''' Public field, so code outside the form can replace the navigation object; it is declared
    ''' with its full type name even though the top of the file imports that class for its shared
    ''' members.
    ''' </summary>
    Public _oNavigation As CalreVo.Kernel.claNavigation

#End Region
#Region "Information bulles"

#End Region

End Class
