Partial Class frmDetailSociete
    Inherits System.Windows.Forms.Form

    Friend WithEvents gri_ListeEtablis As CalreVo.Controls.VSDataGrid
    Friend WithEvents ong_ListeEtablissements As System.Windows.Forms.TabPage
    Friend WithEvents popr_ts_ListeEtablis As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_NouveauEtablis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierEtablis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerEtablis As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txt_Groupe As CalreVo.Controls.VSTextBox
    Friend WithEvents lis_Commune As System.Windows.Forms.ListBox
    Friend WithEvents pan_Filiales As System.Windows.Forms.Panel
    Friend WithEvents mnu_RecentrerFiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dia_Filiale As CalreVo.Controls.VSDiagram1
    Friend WithEvents popr_ts_DiagramFiliale As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_NouveauFiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierFiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerFiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_RecentrerFiliale As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents lnk_societe_com As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_carto1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lnk_carto2 As System.Windows.Forms.LinkLabel
    Friend WithEvents mnu_BarreOutlook As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_BarreStatut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gri_ListeOpport As CalreVo.Controls.VSDataGrid
    Friend WithEvents pan_ListeOpport_1 As System.Windows.Forms.Panel
    Friend WithEvents chk_FiltreOpport_Societe As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Cloture As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Conc As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreOpport_Part As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents popr_ts_ListeOpport As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_NouveauOpport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierOpport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerOpport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ong_ListePartenaires As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListePart As CalreVo.Controls.VSDataGrid
    Friend WithEvents ong_ListeConcurrents As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListeConc As CalreVo.Controls.VSDataGrid
    Friend WithEvents popr_ts_ListeConcurrent As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_ModifierConcurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents popr_ts_ListePartenaire As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_ModifierPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ModifierPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dat_date_creation As CalreVo.Controls.VSDateTimeBox
End Class
