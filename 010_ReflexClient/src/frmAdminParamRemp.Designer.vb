<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminParamRemp
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gri_Param = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.pan_Form = New System.Windows.Forms.Panel
        Me.Pan_haut = New System.Windows.Forms.Panel
        Me.lbl_Titre = New System.Windows.Forms.Label
        CType(Me.gri_Param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.pan_Form.SuspendLayout()
        Me.Pan_haut.SuspendLayout()
        Me.SuspendLayout()
        '
        'gri_Param
        '
        Me.gri_Param.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param.BackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_Param.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Param.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param.CaptionText = "Liste des sociétés"
        Me.gri_Param.CaptionVisible = False
        Me.gri_Param.DataMember = ""
        Me.gri_Param.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Param.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Param.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Param.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Param.FlatMode = True
        Me.gri_Param.GridLineColor = System.Drawing.Color.White
        Me.gri_Param.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_Param.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param.Location = New System.Drawing.Point(0, 36)
        Me.gri_Param.Name = "gri_Param"
        Me.gri_Param.PreferredColumnWidth = 50
        Me.gri_Param.PreferredRowHeight = 15
        Me.gri_Param.ReadOnly = True
        Me.gri_Param.RowHeaderWidth = 30
        Me.gri_Param.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param.Size = New System.Drawing.Size(424, 214)
        Me.gri_Param.TabIndex = 28
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.Location = New System.Drawing.Point(235, 6)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(80, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_Annuler)
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 250)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(424, 32)
        Me.pan_bas.TabIndex = 29
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.Location = New System.Drawing.Point(333, 6)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(80, 23)
        Me.btn_Annuler.TabIndex = 25
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'pan_Form
        '
        Me.pan_Form.BackColor = System.Drawing.Color.Bisque
        Me.pan_Form.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Form.Controls.Add(Me.gri_Param)
        Me.pan_Form.Controls.Add(Me.pan_bas)
        Me.pan_Form.Controls.Add(Me.Pan_haut)
        Me.pan_Form.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Form.Location = New System.Drawing.Point(0, 0)
        Me.pan_Form.Name = "pan_Form"
        Me.pan_Form.Size = New System.Drawing.Size(426, 284)
        Me.pan_Form.TabIndex = 30
        '
        'Pan_haut
        '
        Me.Pan_haut.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.Pan_haut.Controls.Add(Me.lbl_Titre)
        Me.Pan_haut.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_haut.Location = New System.Drawing.Point(0, 0)
        Me.Pan_haut.Name = "Pan_haut"
        Me.Pan_haut.Size = New System.Drawing.Size(424, 36)
        Me.Pan_haut.TabIndex = 32
        '
        'lbl_Titre
        '
        Me.lbl_Titre.AutoSize = True
        Me.lbl_Titre.Location = New System.Drawing.Point(12, 10)
        Me.lbl_Titre.Name = "lbl_Titre"
        Me.lbl_Titre.Size = New System.Drawing.Size(27, 13)
        Me.lbl_Titre.TabIndex = 0
        Me.lbl_Titre.Text = "xxxx"
        '
        'frmAdminParamRemp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(426, 284)
        Me.Controls.Add(Me.pan_Form)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminParamRemp"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.gri_Param, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.pan_Form.ResumeLayout(False)
        Me.Pan_haut.ResumeLayout(False)
        Me.Pan_haut.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gri_Param As CalreVo.Controls.VSDataGrid
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents pan_Form As System.Windows.Forms.Panel
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents Pan_haut As System.Windows.Forms.Panel
    Friend WithEvents lbl_Titre As System.Windows.Forms.Label

End Class
