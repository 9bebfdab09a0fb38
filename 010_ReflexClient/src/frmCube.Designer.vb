Partial Class frmCube
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents mnu_Ouvrir As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Nouveau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Enregistrer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_EnregistrerSous As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Apercu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Imprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_Quitter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AllerA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AllerTableau As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_AllerGraphique As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_PanSelection1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_PanConstruction As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu_ExportTableur As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tab_Principal As System.Windows.Forms.TabControl
    Friend WithEvents ong_Tableau As System.Windows.Forms.TabPage
    Friend WithEvents ong_Graphique As System.Windows.Forms.TabPage
    Friend WithEvents mnu_Main As System.Windows.Forms.MenuStrip
    Friend WithEvents pan_Cube As System.Windows.Forms.Panel
    Friend WithEvents vs_Cube As CalreVo.Controls.VSCube
    Friend WithEvents lbl_Disponible As System.Windows.Forms.Label
    Friend WithEvents lbl_Ligne As System.Windows.Forms.Label
    Friend WithEvents lbl_Colonne As System.Windows.Forms.Label
    Friend WithEvents pan_R0 As System.Windows.Forms.Panel
    Friend WithEvents pan_R1 As System.Windows.Forms.Panel
    Friend WithEvents pan_C1 As System.Windows.Forms.Panel
    Friend WithEvents pan_C0 As System.Windows.Forms.Panel
    Friend WithEvents lbl_FieldName_C0 As System.Windows.Forms.Label
    Friend WithEvents pan_C2 As System.Windows.Forms.Panel
    Friend WithEvents cbo_SortName_R0 As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_FieldName_R0 As System.Windows.Forms.Label
    Friend WithEvents cbo_SortName_R1 As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_FieldName_R1 As System.Windows.Forms.Label
    Friend WithEvents pan_R2 As System.Windows.Forms.Panel
    Friend WithEvents cbo_SortName_R2 As CalreVo.Controls.VSComboBox
    Friend WithEvents lbl_FieldName_R2 As System.Windows.Forms.Label
    Friend WithEvents lbl_FieldName_C1 As System.Windows.Forms.Label
    Friend WithEvents lbl_FieldName_C2 As System.Windows.Forms.Label
    Friend WithEvents Chk_Sum_C_Report As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_Sum_R_Report As System.Windows.Forms.CheckBox
    Friend WithEvents pan_Construction As System.Windows.Forms.Panel
    Friend WithEvents cbo_SortOrder_R0 As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_SortOrder_R1 As CalreVo.Controls.VSComboBox

End Class
