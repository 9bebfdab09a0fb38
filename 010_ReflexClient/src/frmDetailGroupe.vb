' Declares one part of a partial Windows Forms class: the form's controls, plus the data and
' helper fields that the rest of the class works with. The DesignerGenerated attribute marks the
' class for the forms designer. The WithEvents declarations let Handles clauses in the class
' attach to each control's events. List data is held in typed datasets, each paired with a
' DataView, and one application-layer object is kept per kind of record. The type-member imports
' let Color names and DialogResult values appear unqualified.
#Region "Imports"

Imports CalreVo.Classes
Imports Calrevo.Classes.ad
Imports CalreVo.Controls
Imports CalreVo.Kernel
Imports CalreVo.Kernel.Classes
Imports ReflexClient.StorageArea
Imports System.Collections.ArrayList
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System.Windows.Forms.DialogResult
Imports ReflexClient.AppLayer

#End Region

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetailGroupe
    Inherits System.Windows.Forms.Form

#Region "Component Designer generated code "
    ''' <summary>
    ''' Container for non-visual designer components; nothing in this part assigns it, so it stays
    ''' Nothing until other code of the class creates it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every WithEvents field keeps its Handles bindings across reassignment: setting a new control
    ''' into the field unhooks the old control's handlers and hooks the new one, while setting
    ''' Nothing unhooks them.
    ''' </summary>
    Friend WithEvents chk_FiltreAction_Famille2 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents mnu_sep_Fichier_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Edition_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Contact_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Societe_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Societe_1 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Main tool strip; its separators ts_Outils_Sep1 to Sep6 group its buttons, and no Sep4 is
    ''' declared.
    ''' </summary>
    Friend WithEvents ts_Outils As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Outils_Enregistrer_Fermer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Apercu As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Imprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Couper As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Copier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Coller As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep5 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' The LivreBord pair and the Element quartet form two separate navigation groups, split by
    ''' ts_Outils_Sep6.
    ''' </summary>
    Friend WithEvents btn_ts_Outils_LivreBord_Precedent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_LivreBord_Suivant As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Element_Premier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Precedent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Suivant As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Element_Dernier As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' ts_Action, ts_Memo, ts_Opport, ts_Contacts, ts_Societe, ts_Concurrent and ts_Partenaire each
    ''' carry their own buttons. Handlers must be bound per strip even where button names repeat,
    ''' such as Supprimer or Modifier.
    ''' </summary>
    Friend WithEvents ts_Action As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Action_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Action_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ts_Memo As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Memo_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Opport As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Opport_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Opport_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Opport_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Opport_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ts_Contacts As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Contact_Favoris_Retirer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Favoris_Ajouter As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep_ts_Contact_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Contact_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Contact_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Contact_Titre As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Only the contact and company strips have both Favoris buttons, and only the company strip
    ''' has Exclure and Inclure.
    ''' </summary>
    Friend WithEvents ts_Societe As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Societe_Favoris_Retirer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Societe_Favoris_Ajouter As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep_ts_Societe_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Societe_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Societe_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Societe_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Societe_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents sep_ts_Societe_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Societe_Exclure As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Societe_Inclure As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Concurrent As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Concurrent_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Concurrent_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ts_Partenaire As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Partenaire_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Partenaire_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Pan_bar_Outlook As System.Windows.Forms.Panel
    ''' <summary>
    ''' VSTabControl comes from the CalreVo.Controls library rather than System.Windows.Forms. Its
    ''' TabPage ts_cat_Donnees holds the ts_Donnees strip with one button per list.
    ''' </summary>
    Friend WithEvents ts_bar_Outlook As Calrevo.Controls.VSTabControl
    Friend WithEvents ts_cat_Donnees As System.Windows.Forms.TabPage
    Friend WithEvents ts_Donnees As System.Windows.Forms.ToolStrip
    Friend WithEvents ts_btn_General As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeSocietes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeOpportunites As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeActions As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListePartenaires As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeConcurrents As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Annule As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' chk_FiltreAction_Famille1 and chk_FiltreAction_Famille2 are two separate CheckBox fields.
    ''' Code that reads one of them does not see the other's state.
    ''' </summary>
    Friend WithEvents chk_FiltreAction_Famille1 As System.Windows.Forms.CheckBox
    Friend WithEvents lvw_PJ As System.Windows.Forms.ListView
    Friend WithEvents cbo_UserCreationMemo As CalreVo.Controls.VSComboBox


#End Region

    '$DESC Class modifie d'un Groupe
#Region "Fields"
    ''' <summary>
    ''' Shared, so every instance of the form reads and writes the same single slot; a second form
    ''' instance replaces whatever the first stored there.
    ''' </summary>
    Private Shared s_DefInstance As frmDetailGroupe
    ''' <summary>
    ''' Public, so code outside the class can read these datasets or swap them for other instances.
    ''' </summary>
    Public ds_ListeGroupe As dsGroupe1
    Public ds_ListeSociete As dsSociete1
    Public ds_ListeContact As dsContact1
    Public ds_ListeOpport As dsOpport1
    Public ds_ListeRecents As dsRecents1
    Public ds_ListeFavoris As dsFavoris1
    Private _oBag As claBag
    ''' <summary>
    ''' row_DetailGroupe is typed as a row of dsGroupe0's crmd_groupe table, so it matches this
    ''' dataset's schema rather than that of the dsGroupe1 list.
    ''' </summary>
    Private ds_DetailGroupe As dsGroupe0
    ''' <summary>
    ''' ds_ListePart, ds_ListeConc and ds_ListeSociete all use the dsSociete1 schema, so the three
    ''' lists are three instances of one typed dataset.
    ''' </summary>
    Private ds_ListePart As dsSociete1
    Private ds_ListeConc As dsSociete1
    Private ds_ListeAction As dsAction1
    ''' <summary>
    ''' Each DataView filters and sorts a table without copying its rows. Changing a view's
    ''' RowFilter or Sort affects only that view, while edits through it change the table.
    ''' </summary>
    Private dv_ListeContact As System.Data.DataView
    Private dv_ListeSociete As System.Data.DataView
    Private dv_ListeOpport As System.Data.DataView
    Private dv_ListePart As System.Data.DataView
    Private dv_ListeConc As System.Data.DataView
    Private dv_ListeAction As System.Data.DataView
    Private row_DetailGroupe As dsGroupe0.crmd_groupeRow
    ''' <summary>
    ''' One application-layer object per record kind; fields left unassigned stay Nothing, so calls
    ''' through them need the object set first.
    ''' </summary>
    Private _App_Groupe As AppLayer.claAppGroupe
    Private _App_Societe As AppLayer.claAppSociete
    Private _App_Recents As AppLayer.claAppRecents
    Private _App_Opport As AppLayer.claAppOpport
    Private _App_Favoris As AppLayer.claAppFavoris
    Private _App_Action As AppLayer.claAppAction
    Private _Win_Print As claWinPrint
    Private _Win_Memo As claWinMemo
    ''' <summary>
    ''' An enum field that is never assigned holds the member whose value is zero.
    ''' </summary>
    Private _ModeSaisie As eModeSaisie
    Public _oNavigation As claNavigation
    ''' <summary>
    ''' Filter choices run 0 to 2, and _NbVoirOpport is the highest index, not the count. A loop For
    ''' i = 0 To _NbVoirOpport therefore visits 0, 1 and 2, three choices in all.
    ''' </summary>
    Private Const _iVoirOpport_Tous As Short = 0
    Private Const _iVoirOpport_Equipe As Short = 1
    Private Const _iVoirOpport_Mes As Short = 2
    Private Const _NbVoirOpport As Short = 2
    ''' <summary>
    ''' A plain DataTable rather than a typed dataset; it starts as Nothing until the class fills
    ''' it, one row per filter choice at most.
    ''' </summary>
    Private _dt_VoirOpport As DataTable

    ' Critères de Recherche pour filtrage Liste des Actions
    Private Const _iVoirAction_Tous As Short = 0
    ''' <summary>
    ''' Same layout as the opportunity filter: index 1 sits between "all" (0) and "mine" (2).
    ''' </summary>
    Private Const _iVoirAction_Equipe As Short = 1
    Private Const _iVoirAction_Mes As Short = 2
    ''' <summary>
    ''' As with _NbVoirOpport, this is the top index, so the action filter also has three choices, 0
    ''' through 2.
    ''' </summary>
    Private Const _NbVoirAction As Short = 2
    ''' <summary>
    ''' Starts as Nothing, so any code binding it to a control must build the table first.
    ''' </summary>
    Private _dt_VoirAction As DataTable


    ' Champs pour Tooltip

    '$ENDDESC
#End Region

End Class
