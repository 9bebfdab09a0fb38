<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDialogImprimer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.btn_OK = New System.Windows.Forms.Button
    Me.btn_Annuler = New System.Windows.Forms.Button
    Me.grp_Orientation = New System.Windows.Forms.GroupBox
    Me.rad_Paysage = New System.Windows.Forms.RadioButton
    Me.rad_Portrait = New System.Windows.Forms.RadioButton
    Me.grp_Ajustement = New System.Windows.Forms.GroupBox
    Me.rad_AjusterPage = New System.Windows.Forms.RadioButton
    Me.rad_AjusterLargeur = New System.Windows.Forms.RadioButton
    Me.rad_AjusterAucun = New System.Windows.Forms.RadioButton
    Me.btn_Options = New System.Windows.Forms.Button
    Me.grp_Orientation.SuspendLayout()
    Me.grp_Ajustement.SuspendLayout()
    Me.SuspendLayout()
    '
    'btn_OK
    '
    Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
    Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
    Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btn_OK.Location = New System.Drawing.Point(196, 118)
    Me.btn_OK.Name = "btn_OK"
    Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btn_OK.Size = New System.Drawing.Size(72, 23)
    Me.btn_OK.TabIndex = 3
    Me.btn_OK.Text = "OK"
    Me.btn_OK.UseVisualStyleBackColor = False
    '
    'btn_Annuler
    '
    Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
    Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Default
    Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btn_Annuler.Location = New System.Drawing.Point(284, 118)
    Me.btn_Annuler.Name = "btn_Annuler"
    Me.btn_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
    Me.btn_Annuler.TabIndex = 4
    Me.btn_Annuler.Text = "Annuler"
    Me.btn_Annuler.UseVisualStyleBackColor = False
    '
    'grp_Orientation
    '
    Me.grp_Orientation.Controls.Add(Me.rad_Paysage)
    Me.grp_Orientation.Controls.Add(Me.rad_Portrait)
    Me.grp_Orientation.Location = New System.Drawing.Point(12, 12)
    Me.grp_Orientation.Name = "grp_Orientation"
    Me.grp_Orientation.Size = New System.Drawing.Size(133, 69)
    Me.grp_Orientation.TabIndex = 0
    Me.grp_Orientation.TabStop = False
    Me.grp_Orientation.Text = "xxx"
    '
    'rad_Paysage
    '
    Me.rad_Paysage.AutoSize = True
    Me.rad_Paysage.Location = New System.Drawing.Point(16, 42)
    Me.rad_Paysage.Name = "rad_Paysage"
    Me.rad_Paysage.Size = New System.Drawing.Size(40, 17)
    Me.rad_Paysage.TabIndex = 1
    Me.rad_Paysage.TabStop = True
    Me.rad_Paysage.Text = "xxx"
    Me.rad_Paysage.UseVisualStyleBackColor = True
    '
    'rad_Portrait
    '
    Me.rad_Portrait.AutoSize = True
    Me.rad_Portrait.Location = New System.Drawing.Point(16, 19)
    Me.rad_Portrait.Name = "rad_Portrait"
    Me.rad_Portrait.Size = New System.Drawing.Size(40, 17)
    Me.rad_Portrait.TabIndex = 0
    Me.rad_Portrait.TabStop = True
    Me.rad_Portrait.Text = "xxx"
    Me.rad_Portrait.UseVisualStyleBackColor = True
    '
    'grp_Ajustement
    '
    Me.grp_Ajustement.Controls.Add(Me.rad_AjusterPage)
    Me.grp_Ajustement.Controls.Add(Me.rad_AjusterLargeur)
    Me.grp_Ajustement.Controls.Add(Me.rad_AjusterAucun)
    Me.grp_Ajustement.Location = New System.Drawing.Point(167, 12)
    Me.grp_Ajustement.Name = "grp_Ajustement"
    Me.grp_Ajustement.Size = New System.Drawing.Size(192, 91)
    Me.grp_Ajustement.TabIndex = 1
    Me.grp_Ajustement.TabStop = False
    Me.grp_Ajustement.Text = "xxx"
    '
    'rad_AjusterPage
    '
    Me.rad_AjusterPage.AutoSize = True
    Me.rad_AjusterPage.Location = New System.Drawing.Point(16, 42)
    Me.rad_AjusterPage.Name = "rad_AjusterPage"
    Me.rad_AjusterPage.Size = New System.Drawing.Size(40, 17)
    Me.rad_AjusterPage.TabIndex = 1
    Me.rad_AjusterPage.TabStop = True
    Me.rad_AjusterPage.Text = "xxx"
    Me.rad_AjusterPage.UseVisualStyleBackColor = True
    '
    'rad_AjusterLargeur
    '
    Me.rad_AjusterLargeur.AutoSize = True
    Me.rad_AjusterLargeur.Location = New System.Drawing.Point(16, 19)
    Me.rad_AjusterLargeur.Name = "rad_AjusterLargeur"
    Me.rad_AjusterLargeur.Size = New System.Drawing.Size(40, 17)
    Me.rad_AjusterLargeur.TabIndex = 0
    Me.rad_AjusterLargeur.TabStop = True
    Me.rad_AjusterLargeur.Text = "xxx"
    Me.rad_AjusterLargeur.UseVisualStyleBackColor = True
    '
    'rad_AjusterAucun
    '
    Me.rad_AjusterAucun.AutoSize = True
    Me.rad_AjusterAucun.Location = New System.Drawing.Point(16, 65)
    Me.rad_AjusterAucun.Name = "rad_AjusterAucun"
    Me.rad_AjusterAucun.Size = New System.Drawing.Size(40, 17)
    Me.rad_AjusterAucun.TabIndex = 2
    Me.rad_AjusterAucun.TabStop = True
    Me.rad_AjusterAucun.Text = "xxx"
    Me.rad_AjusterAucun.UseVisualStyleBackColor = True
    '
    'btn_Options
    '
    Me.btn_Options.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.btn_Options.BackColor = System.Drawing.SystemColors.Control
    Me.btn_Options.Cursor = System.Windows.Forms.Cursors.Default
    Me.btn_Options.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btn_Options.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btn_Options.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.btn_Options.Location = New System.Drawing.Point(12, 118)
    Me.btn_Options.Name = "btn_Options"
    Me.btn_Options.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btn_Options.Size = New System.Drawing.Size(105, 23)
    Me.btn_Options.TabIndex = 2
    Me.btn_Options.Text = "Options"
    Me.btn_Options.UseVisualStyleBackColor = False
    '
    'frmDialogImprimer
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(371, 153)
    Me.Controls.Add(Me.grp_Ajustement)
    Me.Controls.Add(Me.grp_Orientation)
    Me.Controls.Add(Me.btn_Options)
    Me.Controls.Add(Me.btn_OK)
    Me.Controls.Add(Me.btn_Annuler)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDialogImprimer"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "frmDialogOptionImp"
    Me.grp_Orientation.ResumeLayout(False)
    Me.grp_Orientation.PerformLayout()
    Me.grp_Ajustement.ResumeLayout(False)
    Me.grp_Ajustement.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Public WithEvents btn_OK As System.Windows.Forms.Button
  Public WithEvents btn_Annuler As System.Windows.Forms.Button
  Friend WithEvents grp_Orientation As System.Windows.Forms.GroupBox
  Friend WithEvents rad_Paysage As System.Windows.Forms.RadioButton
  Friend WithEvents rad_Portrait As System.Windows.Forms.RadioButton
  Friend WithEvents grp_Ajustement As System.Windows.Forms.GroupBox
  Friend WithEvents rad_AjusterLargeur As System.Windows.Forms.RadioButton
  Friend WithEvents rad_AjusterAucun As System.Windows.Forms.RadioButton
  Friend WithEvents rad_AjusterPage As System.Windows.Forms.RadioButton
  Public WithEvents btn_Options As System.Windows.Forms.Button
End Class
