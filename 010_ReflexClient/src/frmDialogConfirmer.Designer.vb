<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogConfirmer
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents btn_OK As System.Windows.Forms.Button
	Public WithEvents btn_Annuler As System.Windows.Forms.Button
	Friend WithEvents lbl_Message As System.Windows.Forms.Label
	Public WithEvents btn_Non As System.Windows.Forms.Button
	Public WithEvents btn_Tous As System.Windows.Forms.Button
	'Remarque : la procédure suivante est requise par le Concepteur Windows Form
	'Elle doit être modifiée à l'aide du Concepteur Windows Form.
	'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.btn_Non = New System.Windows.Forms.Button
        Me.btn_Tous = New System.Windows.Forms.Button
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
        Me.btn_OK.Location = New System.Drawing.Point(171, 84)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_OK.Size = New System.Drawing.Size(72, 23)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "Oui"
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
        Me.btn_Annuler.Location = New System.Drawing.Point(405, 84)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'lbl_Message
        '
        Me.lbl_Message.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(468, 61)
        Me.lbl_Message.TabIndex = 7
        Me.lbl_Message.Text = "Label1"
        '
        'btn_Non
        '
        Me.btn_Non.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Non.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Non.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Non.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Non.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Non.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Non.Location = New System.Drawing.Point(327, 84)
        Me.btn_Non.Name = "btn_Non"
        Me.btn_Non.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Non.Size = New System.Drawing.Size(72, 23)
        Me.btn_Non.TabIndex = 2
        Me.btn_Non.Text = "Non"
        Me.btn_Non.UseVisualStyleBackColor = False
        '
        'btn_Tous
        '
        Me.btn_Tous.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Tous.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Tous.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Tous.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Tous.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Tous.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Tous.Location = New System.Drawing.Point(249, 84)
        Me.btn_Tous.Name = "btn_Tous"
        Me.btn_Tous.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Tous.Size = New System.Drawing.Size(72, 23)
        Me.btn_Tous.TabIndex = 1
        Me.btn_Tous.Text = "Tous"
        Me.btn_Tous.UseVisualStyleBackColor = False
        '
        'frmDialogConfirmer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 119)
        Me.Controls.Add(Me.btn_Tous)
        Me.Controls.Add(Me.btn_Non)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogConfirmer"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
