Imports CalreVo.Controls
Imports CalreVo.ReflexClient
Imports CalreVo.ReflexClient.VSS
Imports CalreVo.ReflexShared

Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt_InfoReserved As CalreVo.Controls.VSTextBox
    Friend WithEvents ong_Tables As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListeTables As CalreVo.Controls.VSDataGrid
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents chk_FiltreTableData As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreTableParam As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreTableSys As System.Windows.Forms.CheckBox
    Friend WithEvents gri_ListeFichiers As CalreVo.Controls.VSDataGrid
    Friend WithEvents txt_InfoFileData As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoFileLog As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine1 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine3 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine2 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine4 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine5 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine6 As CalreVo.Controls.VSLine
    Friend WithEvents chk_FiltreTableTech As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btn_StatsImprimer As System.Windows.Forms.Button
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btn_TablesImprimer As System.Windows.Forms.Button
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents btn_BasesImprimer As System.Windows.Forms.Button
    Friend WithEvents btn_DropBase As System.Windows.Forms.Button
    Friend WithEvents chk_DropBase As System.Windows.Forms.CheckBox
    Friend WithEvents btn_PurgeHisto As System.Windows.Forms.Button
    Friend WithEvents chk_PurgeHisto As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_DropBase As System.Windows.Forms.Label
    Friend WithEvents btn_bar_Session_Modifier As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Administrer As System.Windows.Forms.Button
    Friend WithEvents ong_Traitement As System.Windows.Forms.TabPage
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents gri_ListeTraitement As CalreVo.Controls.VSDataGrid
    Friend WithEvents ong_Preferences As System.Windows.Forms.TabPage
    Friend WithEvents VsLine_Pref1 As CalreVo.Controls.VSLine
    Friend WithEvents txt_NbJours_Alerte As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Sauvegarder_Preferences As System.Windows.Forms.Button
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents Panel_bas As System.Windows.Forms.Panel
    Friend WithEvents popr_ts_ListeBase As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_NouveauBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ZoomBase As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popr_ts_ListeSession As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_ModifierSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ZoomSession As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl_Fichiers As System.Windows.Forms.Label
    Friend WithEvents lbl_SupprLock As System.Windows.Forms.Label
    Friend WithEvents lbl_InitBaseServeur As System.Windows.Forms.Label
    Friend WithEvents lbl_PurgeHisto As System.Windows.Forms.Label
    Friend WithEvents txt_Symb_Devise As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_SrvOrganisation As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_ModifierSrvOrganisation As System.Windows.Forms.Button
    Friend WithEvents VsLine_Pref2 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine_Pref3 As CalreVo.Controls.VSLine
    Friend WithEvents txt_SmtpServer As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_AdminEmail As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_AdminName As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_CompacterBase As System.Windows.Forms.Button
    Friend WithEvents lbl_CompacterBase As System.Windows.Forms.Label
    Friend WithEvents bar_bases As System.Windows.Forms.ToolBar
    Friend WithEvents btn_bar_Base_Ajouter As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_bar_Base_Modifier As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_bar_Base_Zoomer As System.Windows.Forms.ToolBarButton
    Friend WithEvents pic_DropBase As System.Windows.Forms.PictureBox
    Friend WithEvents pic_InitBaseServeur As System.Windows.Forms.PictureBox
    Friend WithEvents grb_Options As System.Windows.Forms.GroupBox
    Friend WithEvents chk_OptionGRC As System.Windows.Forms.CheckBox
    Friend WithEvents btn_ModifierOptions As System.Windows.Forms.Button
End Class
