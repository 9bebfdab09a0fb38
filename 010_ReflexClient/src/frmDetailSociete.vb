' Declares the field half of a partial Windows Forms form class, marked as designer-generated,
' whose methods sit in other parts of the class. It holds WithEvents references to menu items,
' tool-strip items, link labels, list controls and custom text and combo boxes, so event handlers
' can bind to them with Handles clauses. Beyond the controls, it keeps public list datasets,
' private typed datasets, data tables, data views and typed rows for the record being shown, plus
' application-layer and window helper objects. Enums track the entry mode and relation choices,
' while sized arrays and integer totals carry labels, filter states and amounts for opportunities
' and actions. Apart from the tool tip and the sized arrays, every reference field starts as
' Nothing, so other parts of the class must assign them before use.
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmDetailSociete
	Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Because these fields are declared WithEvents, any method with a matching Handles clause is
	''' wired to whatever control is currently assigned, and assigning a different control moves
	''' those handlers to the new one.
	''' </summary>
	Friend WithEvents mnu_NouveauCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_ModifierCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_SupprimerCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_Cube_Sep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mnu_VoirListeCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_NouveauListeCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_ModifierListeCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu_SupprimerListeCube As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents lnk_google_maps_adresse As System.Windows.Forms.LinkLabel
	Friend WithEvents pic_google_maps_Recherches As System.Windows.Forms.PictureBox
	Friend WithEvents lst_ListesCube As System.Windows.Forms.ListBox
	Friend WithEvents pan_google_maps_recherches As System.Windows.Forms.Panel
	Friend WithEvents lnk_google_maps_entreprise As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_ville As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_location_voitures As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_restaurants As System.Windows.Forms.LinkLabel
	Friend WithEvents lbl_google_maps As System.Windows.Forms.Label
	Friend WithEvents lnk_google_maps_hotels As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_satellite As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_location_voitures_ville As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_restaurants_ville As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_hotels_ville As System.Windows.Forms.LinkLabel
	Friend WithEvents lnk_google_maps_satellite_ville As System.Windows.Forms.LinkLabel
	Friend WithEvents cbo_ts_Filiale_Filtre As System.Windows.Forms.ToolStripComboBox
	Friend WithEvents sep_ts_Filiale_2 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents lbl_ts_Filiale_Filtre As System.Windows.Forms.ToolStripLabel
	Friend WithEvents ts_Cubes As System.Windows.Forms.ToolStrip
	Friend WithEvents ts_Cubes_Titre As System.Windows.Forms.ToolStripLabel
	Friend WithEvents btn_ts_Cubes_Supprimer As System.Windows.Forms.ToolStripButton
	Friend WithEvents btn_ts_Cubes_Modifier As System.Windows.Forms.ToolStripButton
	Friend WithEvents btn_ts_Cubes_Nouveau As System.Windows.Forms.ToolStripButton
	Friend WithEvents ts_Cubes_Sep1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents btn_ts_Cubes_Voir As System.Windows.Forms.ToolStripButton
	Friend WithEvents mnu_sep_Contacts_1 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents txt_type_relation As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Cod_societe_erp As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Effectif As CalreVo.Controls.VSTextBox
	Friend WithEvents cbo_Validite As CalreVo.Controls.VSComboBox
	Friend WithEvents txt_Montant_Encours As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Plafond_Autorise As CalreVo.Controls.VSTextBox
	Friend WithEvents cbo_Echeance As CalreVo.Controls.VSComboBox
	Friend WithEvents cbo_Mode_Reglement As CalreVo.Controls.VSComboBox
	Friend WithEvents lvw_PJ As System.Windows.Forms.ListView
	Friend WithEvents cbo_UserCreationMemo As CalreVo.Controls.VSComboBox

	''' <summary>
	''' Being Shared, this single reference is common to every instance of the form rather than one
	''' per window.
	''' </summary>
	Private Shared s_DefInstance As frmDetailSociete

#End Region

	''' <summary>
	''' These list datasets are Public, unlike the private ones below, so code outside the form can
	''' read or replace them directly.
	''' </summary>
	Public ds_ListeSociete As dsSociete1
	Public ds_ListeGroupe As dsGroupe1
	Public ds_ListeContact As dsContact1
	Public ds_ListeOpport As dsOpport1
	Public ds_ListeRecents As dsRecents1
	Public ds_ListeFavoris As dsFavoris1


	Private _oBag As claBag

	Private ds_DetailSociete As dsSociete0
	Private ds_ListeCommune As dsCommuneFr1
	''' <summary>
	''' The two fields of each dataset type here are separate instances of one schema, which lets
	''' two selections be held at the same time.
	''' </summary>
	Private ds_SectActivite_2 As dsSectActivite0
	Private ds_SectActivite_3 As dsSectActivite0
	Private ds_Commercial_2 As dsCommercial0
	Private ds_Commercial_3 As dsCommercial0
	Private ds_ListeEtablis As dsEtablissement1
	Private ds_ListeFiliale As dsFiliale1
	Private ds_ListeOpport_Soc As dsOpport1
	''' <summary>
	''' These use the same dataset type as the public company list but are distinct fields, so
	''' filling one leaves the others untouched.
	''' </summary>
	Private ds_ListePart As dsSociete1
	Private ds_ListeConc As dsSociete1
	Private ds_ListeAction As dsAction1

	Private dt_TypeRelation As System.Data.DataTable
	Private dt_Telephone As System.Data.DataTable

	''' <summary>
	''' A view filters and sorts its table without changing the rows in it; none is created here, so
	''' each must be built over a filled table before it is read.
	''' </summary>
	Private dv_ListeContact As DataView
	Private dv_ListeEtablis As DataView
	Private dv_ListeCommune As DataView
	Private dv_ListeSocieteGroupe As DataView
	Private dv_ListeOpport As DataView
	Private dv_ListePart As DataView
	Private dv_ListeConc As DataView
	Private dv_ListeAction As DataView
	Private dv_ListeDoublon As DataView

	''' <summary>
	''' Typed rows pointing into the detail dataset; they stay Nothing until a record is loaded.
	''' </summary>
	Private Row_DetailSociete As dsSociete0.crmd_societeRow
	Private Row_ComplementSociete As dsSociete0.complementRow

	Private _App_Societe As claAppSociete
	Private _App_Groupe As claAppGroupe
	Private _App_Contact As claAppContact
	Private _App_Geo As claAppGeo
	Private _App_Recents As claAppRecents
	Private _App_Favoris As claAppFavoris
	Private _App_Etablis As claAppEtablis
	Private _App_Filiale As claAppFiliale
	Private _App_Opport As claAppOpport

	Private _App_Action As claAppAction


	Private _Win_Print As claWinPrint
	Private _Win_Memo As claWinMemo
	Private _Win_Meta As claWinMeta

	''' <summary>
	''' Two fields of the same enum type let one value be kept alongside the current one and
	''' compared with it.
	''' </summary>
	Private _ModeSaisie As eModeSaisie
	Private _Formulaire_Type_Relation As eSchemaTypeRelation
	Private _Formulaire_Type_Relation_Precedent As eSchemaTypeRelation

	Private _Id_relation_groupe As Int32

	Private _Contexte_TypeCube As eTypeCube
	Private _Contexte_TableListe As eSchemaTable
	''' <summary>
	''' Declared without bounds, these arrays are Nothing until sized by ReDim or assigned, and
	''' Friend makes them reachable from anywhere in the assembly.
	''' </summary>
	Friend ts_btn_Cube() As System.Windows.Forms.ToolStripButton
	Friend mnu_Aller_Cube() As System.Windows.Forms.ToolStripMenuItem

	Private _claHab As claAppProfilChampSociete

	Const _iVoirOpport_Tous As Short = 0
	Const _iVoirOpport_Equipe As Short = 1
	Const _iVoirOpport_Mes As Short = 2
	''' <summary>
	''' The upper bound of 2 gives the label array three slots, indices 0 to 2, one for each of the
	''' constants 0, 1 and 2 above.
	''' </summary>
	Const _NbVoirOpport As Short = 2
	''' <summary>
	''' Label array and backing table for the opportunity choices. The table is Nothing until filled.
	''' </summary>
	Private _LibelleVoirOpport(_NbVoirOpport) As String
	Private _dt_VoirOpport As System.Data.DataTable
	''' <summary>
	''' Integer amounts that start at 0 until computed.
	''' </summary>
	Private _MtOpport_Total As Int32
	Private _MtOpport_Selection As Int32
	Private _MtOpport_Pondere_Total As Int32
	Private _MtOpport_Pondere_Selection As Int32

	Const _iVoirAction_Tous As Short = 0
	Const _iVoirAction_Equipe As Short = 1
	Const _iVoirAction_Mes As Short = 2
	''' <summary>
	''' As with opportunities, an upper bound of 2 sizes both the label array and the filter-state
	''' array to three entries, indices 0 to 2, matching the three choice constants.
	''' </summary>
	Const _NbVoirAction As Short = 2
	''' <summary>
	''' Label array and backing table for the action choices. The table is Nothing until filled.
	''' </summary>
	Private _LibelleVoirAction(_NbVoirAction) As String
	Private _dt_VoirAction As System.Data.DataTable
	Private _Nb_Actions_Retard As Int32

	''' <summary>
	''' One filter state per action choice.
	''' </summary>
	Private _EtatCheckBoxesAction(_NbVoirAction) As sEtatCheckBoxesAction


	Const _cListeCommune_NbLignes As Short = 9

	Const _cId_link_groupe As Int32 = -9
	Const _cIdx_image_groupe As Int32 = 9

	''' <summary>
	''' Created by a field initializer, so each form instance gets its own tool tip as soon as it is
	''' constructed, unlike the fields left as Nothing above.
	''' </summary>
	Private _ToolTip As New ToolTip

End Class
