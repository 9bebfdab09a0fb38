Partial Class frmListe
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt_Select4 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select3 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select2 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select1 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents chk_Clients As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Prospects As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Suspects As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Uniquement As System.Windows.Forms.Label
    Friend WithEvents line_Uniquement As CalreVo.Controls.VSLine
    Friend WithEvents chk_InclureAnnule As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_options As System.Windows.Forms.Label
    Friend WithEvents line_options As CalreVo.Controls.VSLine
    Friend WithEvents mnu_Ouvrir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_EnregistrerSous As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents box_FiltreRestriction As System.Windows.Forms.GroupBox
    Friend WithEvents txt_FiltreCommerciauxAcheteurs As CalreVo.Controls.VSTextBox
    Friend WithEvents pan_Selection_TypeRelation As System.Windows.Forms.Panel
    Friend WithEvents pan_Selection_Options As System.Windows.Forms.Panel
    Friend WithEvents chk_Concurrents As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Partenaires As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Fournisseurs As System.Windows.Forms.CheckBox

#Region " Publipostage "
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Actions_Publi As System.Windows.Forms.ToolStripButton
    Friend WithEvents ong_Publipostage As System.Windows.Forms.TabPage
    Friend WithEvents box_Publipostage As System.Windows.Forms.GroupBox
    Friend WithEvents chk_ActiverPublipostage As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Publi1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi1desc As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi5 As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi4 As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi3 As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi5desc As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi4desc As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi3desc As System.Windows.Forms.Label
    Friend WithEvents lbl_Publi2desc As System.Windows.Forms.Label
    Friend WithEvents btn_Publi_1Word As System.Windows.Forms.Button
    Friend WithEvents txt_ModelePublipostage As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Publi_3Actualiser As System.Windows.Forms.Button
    Friend WithEvents btn_Publi_2Word As System.Windows.Forms.Button
    Friend WithEvents chk_ActuAutoPublipostage As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Publi_5Generer As System.Windows.Forms.Button
    Friend WithEvents btn_Publi_4Word As System.Windows.Forms.Button
#End Region

#Region " Action "
    Friend WithEvents Pan_MessageAttente As System.Windows.Forms.Panel
    Friend WithEvents lbl_MessageAttente As System.Windows.Forms.Label
    Friend WithEvents pan_Selection_Action As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents VsLine1 As CalreVo.Controls.VSLine
    Friend WithEvents chk_Action_Clients As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Concurrents As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Partenaires As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Fournisseurs As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Suspects As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Action_Prospects As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FiltreAction_Famille1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Etat3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Etat2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Etat1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Etat0 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FiltreAction_Famille4 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreAction_Famille5 As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_FiltreAction_Famille6 As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents chk_FiltreAction_Famille3 As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chk_FiltreAction_Famille2 As System.Windows.Forms.CheckBox
#End Region

End Class
