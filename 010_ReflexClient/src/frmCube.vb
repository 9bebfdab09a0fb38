' Declares the state of the cube window: the toolbar, filter, check box, combo, track bar and tree
' controls whose events it handles, plus the typed data tables, views and flags that hold the
' cube's categories, measures, time axis and zoom filters. The _Contexte_ fields, the data tables,
' the category strings and _EventHandle are Public, so they can be filled from outside the form.
' The drag-and-drop, print, chart, scroll and click-tracking fields are Private. Only
' _Flag_Zoom_pose, _ToolTip, _oVSCtlManager and the three arrays sized at declaration are created
' with the form; every other reference field starts as Nothing, and each value-type field starts
' at its default.
Imports VSWinCtls
Imports CalreVo.Controls
Imports VSWebDAL
Imports VSKernel9
Imports ReflexClient.StorageArea.dsDefautTCDSchema
Imports System.Xml.XPath
Imports ReflexClient.StorageArea.dsCubeSchema
Imports ReflexClient.StorageArea.dsCubeConfig
Imports ZedGraph

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with a Handles clause on these names receive the controls' events.
    ''' Assigning another control to one of these fields moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents btn_ts_ChoixPanel_FiltresTemporels As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_PanSelection2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_TableauConfigurer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts_ChoixPanelGraphique As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_ChoixPanelGraphique_Construction As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Actions_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Ouvrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Enregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_Apercu As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Imprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_SynchoniserCube As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_Calculer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Graphique As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_ExportTableur As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Configurer As System.Windows.Forms.ToolStripButton
    Friend WithEvents bar_Status As System.Windows.Forms.StatusStrip
    Friend WithEvents bar_Status_Label1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btn_ts_Actions_EffacerSelection As System.Windows.Forms.ToolStripButton
    ''' <summary>
    ''' Only four filter boxes are declared as controls, but _tab_txt_Filtre has room for ten,
    ''' indexes 0 to _ctMaxFiltre.
    ''' </summary>
    Friend WithEvents txt_Filtre4 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre3 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre2 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre1 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents grp_Commande As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Cde_Autre As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_commerciale As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_production As System.Windows.Forms.CheckBox
    Friend WithEvents btn_FiltreAvance As System.Windows.Forms.Button
    Friend WithEvents grp_Devis As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Devis_accepte As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Devis_renouvellement As System.Windows.Forms.CheckBox
    Friend WithEvents mnu_Renommer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tvw_Disponible As System.Windows.Forms.TreeView
    Friend WithEvents lbl_MoisFin As System.Windows.Forms.Label
    Friend WithEvents lbl_MoisDeb As System.Windows.Forms.Label
    Friend WithEvents lbl_Graphic_Message As System.Windows.Forms.Label
    Friend WithEvents chk_Cde_dossier_histo As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Cde_dossier_clos As System.Windows.Forms.CheckBox
    Friend WithEvents grp_PrixRevient As System.Windows.Forms.GroupBox
    Friend WithEvents chk_RepartitionCum_C_Report As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Cum_C_Report As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ts_Actions_Mesures As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_TableauMesures As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents grp_Opport As System.Windows.Forms.GroupBox
    Friend WithEvents chk_Opport_Perdu As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Opport_Ouvert As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Opport_Gagne As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Opport_Abandon As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_Opport_Etape As CalreVo.Controls.VSComboBox
    Friend WithEvents grp_Opport_Probabilite As System.Windows.Forms.GroupBox
    Friend WithEvents trk_Opport_Probabilite As System.Windows.Forms.TrackBar
    Friend WithEvents lbl_Opport_100 As System.Windows.Forms.Label
    Friend WithEvents lbl_Opport_50 As System.Windows.Forms.Label
    Friend WithEvents lbl_Opport_0 As System.Windows.Forms.Label
    Friend WithEvents lbl_Opport_Probabilite As System.Windows.Forms.Label

#Region "déclarations"

    ''' <summary>
    ''' Shared, so one value is held for all frmCube instances rather than one per window.
    ''' </summary>
    Private Shared s_DefInstance As frmCube


#Region "Propriétés"
    Public _Contexte_TypeCube As StorageArea.eTypeCube           'Module Cube de ce formulaire  
    Public _Contexte_AppelDepuisFicheSociete As Boolean       'True si appel depuis une fiche société
    Public _Contexte_IdSociete As Integer                   'ID de la fiche Société ayant appelé le cube
    ''' <summary>
    ''' Nothing until assigned, while the Integer ID above it starts at 0.
    ''' </summary>
    Public _Contexte_CodeSociete As String
    Public _Contexte_NomFichier As String                   'Nom sous lequel a été enregistré le fichier Config Cube

    Private _oBag As StorageArea.claBag                               'Pour les attributs d'entreprise
    Public _App_Cube As AppLayer.claAppCubeAbstract                'Lien avec l'App Layer (Règles de gestion)
    Public _Win_Cube As claWinCube
    ''' <summary>
    ''' Private, unlike the typed tables below, so outside code reaches the cube data only through
    ''' the public tables and views.
    ''' </summary>
    Private ds_Cube As DataSet                            'Lien avec les données

    'Données technique du cube
    Public _dt_CatGroupe As StorageArea.dsCubeSchema.dtCubeGroupeDataTable                                      'Datatable des regroupement
    ''' <summary>
    ''' Reference and available categories use the same typed table class, but an ADO.NET row
    ''' belongs to one table. Adding a row of one directly to the other raises an error, so rows
    ''' must be imported or copied.
    ''' </summary>
    Public _dt_CatRef As StorageArea.dsCubeConfig.dtCubeCategorieDataTable                               ' Datatable référence des catégories
    Public _dt_CatDispo As StorageArea.dsCubeConfig.dtCubeCategorieDataTable                             'Datatable disponible des catégories
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until it is assigned or given a size with
    ''' ReDim. Indexing it before then fails.
    ''' </summary>
    Public _tab_CatEnfant() As StorageArea.dsCubeConfig.dtCubeCategorieRow             'Tabmeau des enfants

    'Données techniques de la mesure
    Public _dt_MesureRef As StorageArea.dsCubeConfig.dtCubeMesureDataTable
    ''' <summary>
    ''' The reference, available and selected measure tables share one row type, so the same
    ''' table-ownership rule applies when rows move between them.
    ''' </summary>
    Public _dt_MesureDispo As StorageArea.dsCubeConfig.dtCubeMesureDataTable
    Public _dt_MesureSelect As StorageArea.dsCubeConfig.dtCubeMesureDataTable
    Public _dv_MesureSelect As DataView

    ''' <summary>
    ''' Nothing until assigned, so a lookup before then throws NullReferenceException.
    ''' </summary>
    Private _ListeOperandes As Dictionary(Of String, String)

    'Données technique de l'axe temporel
    Public _dt_AxeTemporel As StorageArea.dsCubeConfig.dtCubeAxeTemporelDataTable

    'Données techniques des zooms/filtres
    Public _dt_Zoom As StorageArea.dsCubeConfig.dtCubeZoomDataTable
    Public _dv_Zoom As DataView
    ''' <summary>
    ''' Created with the form, so it is never Nothing at first. Reading a key that was never added
    ''' through Item throws KeyNotFoundException, so check with ContainsKey or TryGetValue.
    ''' </summary>
    Private _Flag_Zoom_pose As New Dictionary(Of String, Boolean)

    'Structures
    Public _Categorie_pan_R0 As String
    ''' <summary>
    ''' The six category strings, R0 to R2 and C0 to C2, all start as Nothing.
    ''' </summary>
    Public _Categorie_pan_R1 As String
    Public _Categorie_pan_R2 As String
    Public _Categorie_pan_C0 As String
    Public _Categorie_pan_C1 As String
    Public _Categorie_pan_C2 As String

    Public _Aff_General As Boolean
    Public _Aff_Detail_Societe As Boolean

    Private _frmAttente As frmSynchro                   'Déclaration du formulaire SYNCHRONISATIOn
    ''' <summary>
    ''' Sized (0), so it holds exactly one slot, and that slot is Nothing until a handle is stored
    ''' in it.
    ''' </summary>
    Public _EventHandle(0) As System.Threading.EventWaitHandle

    'Variables techniques de travail 
    Private _flag_LevelMeasure As Boolean
    ''' <summary>
    ''' Starts at 0 with each new form.
    ''' </summary>
    Private _Level_MesuresCalculees As Integer
#End Region

    ''' <summary>
    ''' One style per measure unit, 0 to 8 (eCubeStyleMesure), made again by Cube_Parametrer_Styles.
    ''' </summary>
    Private _Style(8) As VSCubeStyle

    Public _RowSortValue As ArrayList
    Private _FilterText As String
    Private _ColumnTitle As String
    Private _RowTitle As String
    Private _ValueTitleText As String           'Nom du champs en cours de Drop

    Private _FieldName_Decochage_LimiterLignes As String

    'Variable technique du composant graphique ZED GRAPH
    Private _Graphic_Titre_Row As String
    Private _Graphic_Titre_Column As String
    Private _Graphic_Lib_Unite As String

    'Exemple à mettre dans propriétés pour gérer la visisbilité
    'http://msdn2.microsoft.com/en-us/library/3a85a7s5%28VS.80%29.aspx

    'Variable pour le drag and drop
    Public _tab_txt_Filtre(_ctMaxFiltre) As VSFilterTextBox
    ''' <summary>
    ''' Both Integers start at 0, and the Boolean after them starts at False.
    ''' </summary>
    Private _DragDrop_SortName As Integer
    Private _DragDrop_SortOrder As Integer
    Private _DragDrop_BarreChecked As Boolean

    'Visibilité des Checkbox
    Private _Flag_chk_Sum_C0_Visible As Boolean
    ''' <summary>
    ''' Each visibility flag starts at False until code sets it.
    ''' </summary>
    Private _Flag_chk_Sum_C1_Visible As Boolean
    Private _Flag_chk_Sum_C_Report_Visible As Boolean

    Private _Flag_chk_Sum_R0_Visible As Boolean
    Private _Flag_chk_Sum_R1_Visible As Boolean
    Private _Flag_chk_Sum_R_Report_Visible As Boolean

    Private _Settings_Section_MenuContextuel As String

    'Variables techniques pour affichage formulaire
    Private _RecalculerCube As Boolean
    ''' <summary>
    ''' False from construction until code marks the form as loaded, so a check on it can tell setup
    ''' from user actions.
    ''' </summary>
    Private _FormulaireCharge As Boolean            'Var indiquant que le formulaire et ces composants sont initialisés ou non
    Private _Btn_OK_clic As Boolean                 'Variable indiquant que le bouton Ok à été cliqué
    Private _Btn_Escape_clic As Boolean             'Variable indiquant si le boutan Escape ou le bouton fermture ont été actionné

    Private _tvw_Graphic_DefaultNode As TreeNode

    ''' <summary>
    ''' Four distinct Short values, 0 to 3, fixed at compile time.
    ''' </summary>
    Const _cIndex_Tvw_Reduit As Short = 0
    Const _cIndex_Tvw_Deploye As Short = 1
    Const _cIndex_Tvw_Histo As Short = 2
    Const _cIndex_Tvw_Cam As Short = 3

    ''' <summary>
    ''' Fixed category key string "measure".
    ''' </summary>
    Private Const _ctCategorie_Mesures As String = "measure"

    Private Const _ctZedgraph_Max_Tics As Integer = 60
    Private Const _ctZedgraph_Max_Detail As Integer = 20

    ''' <summary>
    ''' VB array bounds are inclusive, so the value 9 gives _tab_txt_Filtre ten slots, 0 to 9.
    ''' Changing this constant resizes that array, and any loop that runs 0 To _ctMaxFiltre follows
    ''' the new size.
    ''' </summary>
    Public Const _ctMaxFiltre As Integer = 9

    ''' <summary>
    ''' One ToolTip is created per form instance, together with the VSCtlManager below.
    ''' </summary>
    Private _ToolTip As New ToolTip


    Private _oVSCtlManager As New VSCtlManager

    Private _Win_Print As claWinPrint

    ''' <summary>
    ''' Point is a structure, so this starts at (0, 0) and is never Nothing.
    ''' </summary>
    Private _Cube_ScrollPosition As System.Drawing.Point


    ''' <summary>
    ''' Single fields start at 0 until assigned.
    ''' </summary>
    Private _XScaleFactor As Single
    Private _YScaleFactor As Single

    Private _Msg_Sum_C_Report_NOT_Visible As String
    Private _Msg_Sum_R_Report_NOT_Visible As String
    Private _Msg_Sum_C0_NOT_Visible As String
    Private _Msg_Sum_R0_NOT_Visible As String
    Private _Msg_Controle As String
    Public _Msg_Test_Syntaxe As String

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this chart control. Its events
    ''' have to be wired with AddHandler.
    ''' </summary>
    Private _zgh As ZedGraph.ZedGraphControl

    ''' <summary>
    ''' Nothing until a Stopwatch is created, so calling Start or Elapsed before then throws.
    ''' </summary>
    Private _Chrono As Stopwatch

    Private _DragCursor As Cursor
    Private _DragObjectName As String

    ''' <summary>
    ''' The four click-tracking fields start as Nothing, so code reading them should test for
    ''' Nothing first.
    ''' </summary>
    Private _CellClic As VSCubeCell
    Private _HeaderBoxClic As VSCubeHeaderBox
    Private _RowHeaderClic As VSCubeHeader
    Private _ColumnHeaderClic As VSCubeHeader

    ''' <summary>
    ''' Color is a structure and starts as Color.Empty. Color.Empty does not compare equal to
    ''' Color.Black, even though both have zero RGB values.
    ''' </summary>
    Public _Color_VertNiveau1 As Color
    Public _Color_Mesure_Calculee As Color
#End Region

End Class
