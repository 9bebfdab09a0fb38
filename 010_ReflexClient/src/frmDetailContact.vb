<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDetailContact
    Inherits System.Windows.Forms.Form

    ''Windows Form Designer generated code 
    Private components As System.ComponentModel.IContainer
    'UPGRADE_NOTE: DefInst a ete etendu pour inclure les proprietes Default possibles. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
    'UPGRADE_NOTE: Certains membres     chk_Decideur peuvent exiger l'initialisation de la variable. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="23610FB1-E0E3-4135-B866-CAEDDB630F34"'
    'UPGRADE_NOTE: Certains membres     chk_Principal_Etablis peuvent exiger l'initialisation de la variable. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="23610FB1-E0E3-4135-B866-CAEDDB630F34"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    'UPGRADE_NOTE: CheckBox a ete mis a niveau vers CheckBox. Cliquez ici pour plus d'informations. 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="0AE25D05-85BA-44D2-A02A-C41CF67E18CB"'
    Friend WithEvents btn_ts_Outils_Element_Dernier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_LivreBord_Precedent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_LivreBord_Suivant As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Action_Nouveau_Rapide As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts_Action As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Action_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Action_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Action_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents pan_ListeMemo_Entete As System.Windows.Forms.Panel
    Friend WithEvents cbo_CategorieMemo As CalreVo.Controls.VSComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Memo_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Memo_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Opport As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Opport_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Opport_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Opport_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Opport_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Pan_bar_Outlook As System.Windows.Forms.Panel
    ''' <summary>
    ''' Visual Basic names are case-insensitive, so Calrevo here and CalreVo elsewhere resolve to
    ''' the same namespace.
    ''' </summary>
    Friend WithEvents ts_bar_Outlook As Calrevo.Controls.VSTabControl
    Friend WithEvents ts_cat_Donnees As System.Windows.Forms.TabPage
    Friend WithEvents ts_Donnees As System.Windows.Forms.ToolStrip
    Friend WithEvents ts_btn_General As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeOpportunites As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_btn_ListeActions As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Annule As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txt_Memo_Titre As CalreVo.Controls.VSTextBox
    Friend WithEvents ong_Meta As System.Windows.Forms.TabPage
    Friend WithEvents lvw_PJ As System.Windows.Forms.ListView
    Friend WithEvents cbo_UserCreationMemo As CalreVo.Controls.VSComboBox

#Region "Entête "

    ''' <summary>
    ''' Shared, so one reference is held for the whole application rather than one per window. An
    ''' instance stored here stays reachable after its window closes, until the field is replaced or
    ''' set to Nothing.
    ''' </summary>
    Private Shared s_DefInstance As frmDetailContact

    Public ds_ListeContact As StorageArea.dsContact1
    Public ds_ListeSociete As StorageArea.dsSociete1
    Public ds_ListeRecents As StorageArea.dsRecents1

    Private _oBag As StorageArea.claBag
    Private ds_DetailContact As StorageArea.dsContact0
    Private ds_ListeOpport As StorageArea.dsOpport1
    Private ds_ListeAction As StorageArea.dsAction1
    ''' <summary>
    ''' RowFilter and Sort on a DataView change only what the view exposes. The rows of the
    ''' underlying table stay as they are, so a filter can be cleared without reloading.
    ''' </summary>
    Private dv_ListeOpport As DataView
    Private dv_ListeAction As DataView
    Private dt_Telephone As DataTable
    ''' <summary>
    ''' Typed row from the dsContact0 schema, the same dataset type as ds_DetailContact, so its
    ''' columns are read through typed properties rather than by column name.
    ''' </summary>
    Private row_DetailContact As StorageArea.dsContact0.crmd_contactRow
    Private _App_Societe As AppLayer.claAppSociete
    Private _App_Etablis As AppLayer.claAppEtablis
    Private _App_Contact As AppLayer.claAppContact
    Private _App_Recents As AppLayer.claAppRecents
    Private _App_Opport As AppLayer.claAppOpport
    Private _App_Action As AppLayer.claAppAction

#End Region

#Region "Etat"

    '------------
    'Code Pays par défaut
    Private _ModeSaisie As eModeSaisie  'Ajouter ou Modifier

#End Region

#Region "Etat "

#End Region

#Region "Références "

    Private _Win_Print As claWinPrint
    Private _Win_Memo As claWinMemo
    Private _Win_Meta As claWinMeta

#End Region

#Region "------> Images"

#End Region

#Region "Affichage"
#End Region

#Region "Navigation "

    Public _oNavigation As CalreVo.Kernel.claNavigation

#End Region

#Region "Constante Vue Opportunité"

    Private Const _iVoirOpport_Tous As Short = 0
    Private Const _iVoirOpport_Equipe As Short = 1
    Private Const _iVoirOpport_Mes As Short = 2
    ''' <summary>
    ''' This is the highest view index, not the number of views. With Tous = 0, Equipe = 1 and Mes =
    ''' 2 there are three views, so an array bound or a loop 0 To _NbVoirOpport covers all three. A
    ''' new view needs this raised to its index.
    ''' </summary>
    Private Const _NbVoirOpport As Short = 2

#End Region

#Region "Vue Opportunite "

    Private _dt_VoirOpport As DataTable

#End Region

#Region "Calcul de potentiel Opport"

    'Calcul de potentiel ( nous permet de limiter les calculs
    'Pour tout afficher
    'Pondéré

#End Region

#Region "Constante Vue Actions"

    Private Const _iVoirAction_Tous As Short = 0
    Private Const _iVoirAction_Equipe As Short = 1
    Private Const _iVoirAction_Mes As Short = 2
    ''' <summary>
    ''' Same rule as for the opportunity views: 2 is the last index of the three action views (0, 1,
    ''' 2), not their count. Keep it equal to the highest _iVoirAction constant.
    ''' </summary>
    Private Const _NbVoirAction As Short = 2

#End Region

#Region "Vue Actions "

    Private _dt_VoirAction As DataTable

#End Region

#Region "Calcul du nombre d'actions en retard concernant le contact"

#End Region

#Region "Etat des actions"

    'Variable d'état des cases à cocher

#End Region

End Class
