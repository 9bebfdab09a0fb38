Partial Class frmCube
    Inherits System.Windows.Forms.Form

    Friend WithEvents cms_Cube As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents btn_RAZ_R1 As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ_C2 As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ_C1 As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ_C0 As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ_R2 As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ_R0 As System.Windows.Forms.Button
    Friend WithEvents chk_Repartition_C_Report As System.Windows.Forms.CheckBox
    Friend WithEvents chk_AnneeACeJourAuto As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Barre_R1 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Barre_R0 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Barre_R2 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_RefDates As System.Windows.Forms.GroupBox
    Friend WithEvents dat_FiltreDateAu As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_FiltreDateDu As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents chk_FiltreNbPeriodes As System.Windows.Forms.CheckBox
    Friend WithEvents upd_FiltreNbPeriodes As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_FiltreNbPeriodes As System.Windows.Forms.Label
    Friend WithEvents cbo_FiltreNbPeriodes As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_FiltrePeriodeEnCours As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_FiltrePeriodeComplet As System.Windows.Forms.Label
    Friend WithEvents rad_AnneeRef_Encours As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_AnneeRef As System.Windows.Forms.Label
    Friend WithEvents txt_AnneeRef As CalreVo.Controls.VSTextBox
    Friend WithEvents rad_AnneeRef_Forcee As System.Windows.Forms.RadioButton
    Friend WithEvents iml_Textbox As System.Windows.Forms.ImageList
    Friend WithEvents txt_FiltreJourFin As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_FiltreJourDeb As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_FiltreSemFin As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_FiltreSemDeb As CalreVo.Controls.VSTextBox
    Friend WithEvents lbl_AideFiltreJour As System.Windows.Forms.Label
    Friend WithEvents txt_Filtre0 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents grp_Filtres As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Filtre9 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre8 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre7 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre6 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre5 As CalreVo.Controls.VSFilterTextBox
End Class
