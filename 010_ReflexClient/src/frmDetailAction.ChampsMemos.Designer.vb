Partial Class frmDetailAction
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents txt_Lib_opport As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_type_action As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_memo_objet As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_date_action As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents txt_Categorie As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Sous_categorie As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Lib_contact As CalreVo.Controls.VSTextBox
    Friend WithEvents cbo_Priorite As CalreVo.Controls.VSComboBox
    Friend WithEvents pic_Action_2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Action_1 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Etat_action As System.Windows.Forms.PictureBox
    Friend WithEvents cbo_Etat_action As CalreVo.Controls.VSComboBox
    Friend WithEvents pic_Priorite_Basse As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Priorite_Haute As System.Windows.Forms.PictureBox
    Friend WithEvents _ima_Etat_action As System.Windows.Forms.ImageList
    Friend WithEvents dat_recap_Date_cloture As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_recap_Date_creation As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_recap_Date_echeance As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_recap_Date_action As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents txt_recap_User_cloture As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_recap_User_creation As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_recap_User_action As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_User_action As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_Date_echeance As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_Date_cloture As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents txt_User_cloture As CalreVo.Controls.VSTextBox
    Friend WithEvents _ima_Famille_action As System.Windows.Forms.ImageList
    Friend WithEvents dat_recap_Date_debut As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_Date_debut As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents bar_Statut_PanelMsg As System.Windows.Forms.StatusBarPanel
    Friend WithEvents mnu_Reactiver As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ong_Notes As System.Windows.Forms.TabPage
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
    Friend WithEvents pan_ListeMemo_Entete As System.Windows.Forms.Panel
    Friend WithEvents cbo_CategorieMemo As CalreVo.Controls.VSComboBox
    Friend WithEvents Split_Memo As System.Windows.Forms.Splitter
    Friend WithEvents pan_ListeMemo_Bas As System.Windows.Forms.Panel
    Friend WithEvents mnu_sep_Fichier_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Fichier_3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Edition_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Affichage_2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_sep_Contact_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ts_Outils As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Outils_Enregistrer_Fermer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Enregistrer_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Outils_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ts_Outils_Sep3 As System.Windows.Forms.ToolStripSeparator
#End Region

End Class
