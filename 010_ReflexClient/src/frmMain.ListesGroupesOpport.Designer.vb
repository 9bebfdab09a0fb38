Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnu_RetirerFavorisSociete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_RetirerFavorisGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AjouterFavorisGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_RetirerFavorisPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AjouterFavorisPartenaire As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_RetirerFavorisConcurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AjouterFavorisConcurrent As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ConfigurerImpression As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_InitRechercherSociete As System.Windows.Forms.Button
    Friend WithEvents btn_InitRechercherContact As System.Windows.Forms.Button
    Friend WithEvents chk_FiltreContact_Sans_Societe As System.Windows.Forms.CheckBox
    Friend WithEvents gri_ListeGroupe As CalreVo.Controls.VSDataGrid
    Friend WithEvents popr_ts_ListeGroupe As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btn_InitRechercherGroupe As System.Windows.Forms.Button
    Friend WithEvents cbo_VoirGroupe As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_RechercherGroupe As System.Windows.Forms.Button
    Friend WithEvents txt_RechercherGroupe As CalreVo.Controls.VSTextBox
    Friend WithEvents pop_ts_NouveauGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_AjouterFavorisGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_RetirerFavorisGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_sep_ListeGroupe_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_AllerFournisseurs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Fournisseurs As System.Windows.Forms.ToolStripMenuItem

    Friend WithEvents mnu_NouveauFournisseur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ModifierFournisseur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_SupprimerFournisseur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AjouterFavorisFournisseur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_RetirerFavorisFournisseur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pic_Logo_Provisoire As System.Windows.Forms.PictureBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents pan_ListeOpport_1 As System.Windows.Forms.Panel

    Friend WithEvents btn_InitRechercherOpport As System.Windows.Forms.Button
    Friend WithEvents cbo_VoirOpport As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_RechercherOpport As System.Windows.Forms.Button
    Friend WithEvents txt_RechercherOpport As CalreVo.Controls.VSTextBox
    Friend WithEvents gri_ListeOpport As CalreVo.Controls.VSDataGrid
    Friend WithEvents lbl_OpportPriorite As System.Windows.Forms.Label
    Friend WithEvents cbo_Opport_Etape As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Opport_Pourcent As CalreVo.Controls.VSComboBox
End Class
