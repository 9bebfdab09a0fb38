<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogOpportCloture
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_OK = New System.Windows.Forms.Button
        Me.cbo_Etat_opport = New CalreVo.Controls.VSComboBox
        Me.dat_date_cloture = New CalreVo.Controls.VSDateTimeBox
        Me.cbo_Motif_cloture = New CalreVo.Controls.VSComboBox
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(232, 104)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'cbo_Etat_opport
        '
        Me.cbo_Etat_opport.BoxWidth = 160
        Me.cbo_Etat_opport.ImageList = Nothing
        Me.cbo_Etat_opport.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Etat_opport.LabelText = "Etat"
        Me.cbo_Etat_opport.LbtnButtonEnabled = False
        Me.cbo_Etat_opport.Location = New System.Drawing.Point(8, 8)
        Me.cbo_Etat_opport.Name = "cbo_Etat_opport"
        Me.cbo_Etat_opport.RbtnButtonEnabled = False
        Me.cbo_Etat_opport.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Etat_opport.TabIndex = 0
        '
        'dat_date_cloture
        '
        Me.dat_date_cloture.BoxWidth = 65
        Me.dat_date_cloture.LabelText = "Date de cloture"
        Me.dat_date_cloture.Location = New System.Drawing.Point(8, 40)
        Me.dat_date_cloture.Name = "dat_date_cloture"
        Me.dat_date_cloture.Size = New System.Drawing.Size(225, 20)
        Me.dat_date_cloture.TabIndex = 1
        '
        'cbo_Motif_cloture
        '
        Me.cbo_Motif_cloture.BoxWidth = 160
        Me.cbo_Motif_cloture.ImageList = Nothing
        Me.cbo_Motif_cloture.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Motif_cloture.LabelText = "Motif cloture"
        Me.cbo_Motif_cloture.LbtnButtonEnabled = False
        Me.cbo_Motif_cloture.Location = New System.Drawing.Point(8, 72)
        Me.cbo_Motif_cloture.Name = "cbo_Motif_cloture"
        Me.cbo_Motif_cloture.RbtnButtonEnabled = False
        Me.cbo_Motif_cloture.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Motif_cloture.TabIndex = 2
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(312, 104)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 4
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogOpportCloture
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkTurquoise
        Me.ClientSize = New System.Drawing.Size(394, 136)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.dat_date_cloture)
        Me.Controls.Add(Me.cbo_Motif_cloture)
        Me.Controls.Add(Me.cbo_Etat_opport)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogOpportCloture"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Cloturer une opportunité"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents cbo_Etat_opport As CalreVo.Controls.VSComboBox
    Friend WithEvents dat_date_cloture As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents cbo_Motif_cloture As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
