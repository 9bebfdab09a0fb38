Partial Class frmListe
    Inherits System.Windows.Forms.Form

    Friend WithEvents txt_Filtre3 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre2 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Filtre1 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents box_Tri As System.Windows.Forms.GroupBox
    Friend WithEvents box_Impression As System.Windows.Forms.GroupBox
    Friend WithEvents VsLine2 As CalreVo.Controls.VSLine
    Friend WithEvents cbo_sort2 As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_sort1 As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_sort0 As CalreVo.Controls.VSComboBox
    Friend WithEvents pan_SortSens2 As System.Windows.Forms.Panel
    Friend WithEvents rad_SortDesc2 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_SortAsc2 As System.Windows.Forms.RadioButton
    Friend WithEvents pan_SortSens1 As System.Windows.Forms.Panel
    Friend WithEvents rad_SortDesc1 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_SortAsc1 As System.Windows.Forms.RadioButton
    Friend WithEvents pan_SortSens0 As System.Windows.Forms.Panel
    Friend WithEvents rad_SortDesc0 As System.Windows.Forms.RadioButton
    Friend WithEvents rad_SortAsc0 As System.Windows.Forms.RadioButton
    Friend WithEvents cbo_PageBreak As CalreVo.Controls.VSComboBox
    Friend WithEvents chk_BreakSumPrinted As System.Windows.Forms.CheckBox
    Friend WithEvents chk_PageBreak As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ReportSumPrinted As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents VsLine4 As CalreVo.Controls.VSLine
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents VsLine3 As CalreVo.Controls.VSLine
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Filtre0 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents box_FiltreTemporel As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_AxeTemporel As CalreVo.Controls.VSComboBox
    Friend WithEvents rad_AxeTemporel_Plage As System.Windows.Forms.RadioButton
    Friend WithEvents rad_AxeTemporel_cbo As System.Windows.Forms.RadioButton
    Friend WithEvents rad_AxeTemporel_Tout As System.Windows.Forms.RadioButton
    Friend WithEvents dat_AxeTemporel_au As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents dat_AxeTemporel_du As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents box_Selection As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Select0 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select9 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select8 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select7 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select6 As CalreVo.Controls.VSFilterTextBox
    Friend WithEvents txt_Select5 As CalreVo.Controls.VSFilterTextBox
End Class
