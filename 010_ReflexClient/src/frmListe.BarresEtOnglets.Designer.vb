Partial Class frmListe
    Inherits System.Windows.Forms.Form

    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ts_Actions As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Actions_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Ouvrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Enregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_Apercu As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_Imprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Actions_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_Calculer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Actions_ExportTableur As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnu_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents mnut_Fichier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Nouveau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Enregistrer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_ExportTableur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_ConfigImpression As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Apercu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Imprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_Quitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnut_Liste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ListeAfficher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ss_Liste As System.Windows.Forms.StatusStrip
    Friend WithEvents ss_Liste_Texte As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ongr_Liste As System.Windows.Forms.TabControl
    Friend WithEvents ong_Criteres As System.Windows.Forms.TabPage
    Friend WithEvents ong_CriteresAvances As System.Windows.Forms.TabPage
    Friend WithEvents ong_Options As System.Windows.Forms.TabPage
    Friend WithEvents ong_Resultat As System.Windows.Forms.TabPage
    Friend WithEvents grs_Liste As CalreVo.Controls.VSDataGridSumBar
    Friend WithEvents grf_Liste As CalreVo.Controls.VSDataGridFilterBar
    Friend WithEvents gri_Liste As CalreVo.Controls.VSDataGrid
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents txt_Filtre9 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre8 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre7 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre6 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre5 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre4 As CalreVo.Controls.VSFilterTextBox
End Class
