<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogOpportConc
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogOpportConc))
    Me.btn_OK = New System.Windows.Forms.Button
    Me.cbo_Niv_concur = New CalreVo.Controls.VSComboBox
    Me.txt_Memo_conc = New CalreVo.Controls.VSTextBox
    Me.txt_Objet_conc = New CalreVo.Controls.VSTextBox
    Me.txt_Lib_Societe = New CalreVo.Controls.VSTextBox
    Me.txt_Lib_Contact = New CalreVo.Controls.VSTextBox
    Me.txt_Montant_eval = New CalreVo.Controls.VSTextBox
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
    Me.btn_OK.Location = New System.Drawing.Point(232, 224)
    Me.btn_OK.Name = "btn_OK"
    Me.btn_OK.Size = New System.Drawing.Size(75, 23)
    Me.btn_OK.TabIndex = 6
    Me.btn_OK.Text = "OK"
    Me.btn_OK.UseVisualStyleBackColor = False
    '
    'cbo_Niv_concur
    '
    Me.cbo_Niv_concur.BoxWidth = 160
    Me.cbo_Niv_concur.ImageList = Nothing
    Me.cbo_Niv_concur.Item0ForeColor = System.Drawing.Color.Blue
    Me.cbo_Niv_concur.LabelText = "Niveau de concurrence"
    Me.cbo_Niv_concur.LbtnButtonEnabled = False
    Me.cbo_Niv_concur.Location = New System.Drawing.Point(8, 80)
    Me.cbo_Niv_concur.Name = "cbo_Niv_concur"
    Me.cbo_Niv_concur.RbtnButtonEnabled = False
    Me.cbo_Niv_concur.Size = New System.Drawing.Size(300, 21)
    Me.cbo_Niv_concur.TabIndex = 3
    '
    'txt_Memo_conc
    '
    Me.txt_Memo_conc.Autoscaling = True
    Me.txt_Memo_conc.BoxWidth = 236
    Me.txt_Memo_conc.LabelText = "Mémo"
    Me.txt_Memo_conc.Location = New System.Drawing.Point(8, 128)
    Me.txt_Memo_conc.MinValue = -2147483648
    Me.txt_Memo_conc.Multiline = True
    Me.txt_Memo_conc.Name = "txt_Memo_conc"
    Me.txt_Memo_conc.Size = New System.Drawing.Size(376, 88)
    Me.txt_Memo_conc.TabIndex = 5
    '
    'txt_Objet_conc
    '
    Me.txt_Objet_conc.Autoscaling = True
    Me.txt_Objet_conc.BoxWidth = 236
    Me.txt_Objet_conc.LabelText = "Objet"
    Me.txt_Objet_conc.Location = New System.Drawing.Point(8, 8)
    Me.txt_Objet_conc.MinValue = -2147483648
    Me.txt_Objet_conc.Name = "txt_Objet_conc"
    Me.txt_Objet_conc.Size = New System.Drawing.Size(376, 20)
    Me.txt_Objet_conc.TabIndex = 0
    '
    'txt_Lib_Societe
    '
    Me.txt_Lib_Societe.Autoscaling = True
    Me.txt_Lib_Societe.BackColor = System.Drawing.Color.DarkTurquoise
    Me.txt_Lib_Societe.BoxWidth = 216
    Me.txt_Lib_Societe.ImeMode = System.Windows.Forms.ImeMode.NoControl
    Me.txt_Lib_Societe.LabelText = "Societé"
    Me.txt_Lib_Societe.LbtnImage = CType(resources.GetObject("txt_Lib_Societe.LbtnImage"),System.Drawing.Image)
    Me.txt_Lib_Societe.LbtnVisible = True
    Me.txt_Lib_Societe.Location = New System.Drawing.Point(8, 32)
    Me.txt_Lib_Societe.MinValue = -2147483648
    Me.txt_Lib_Societe.Name = "txt_Lib_Societe"
    Me.txt_Lib_Societe.RbtnImage = CType(resources.GetObject("txt_Lib_Societe.RbtnImage"),System.Drawing.Image)
    Me.txt_Lib_Societe.RbtnVisible = True
    Me.txt_Lib_Societe.ReadOnly = True
    Me.txt_Lib_Societe.Size = New System.Drawing.Size(376, 20)
    Me.txt_Lib_Societe.TabIndex = 1
    '
    'txt_Lib_Contact
    '
    Me.txt_Lib_Contact.Autoscaling = True
    Me.txt_Lib_Contact.BoxWidth = 216
    Me.txt_Lib_Contact.CausesValidation = False
    Me.txt_Lib_Contact.LabelText = "Contact"
    Me.txt_Lib_Contact.LbtnImage = CType(resources.GetObject("txt_Lib_Contact.LbtnImage"),System.Drawing.Image)
    Me.txt_Lib_Contact.LbtnVisible = True
    Me.txt_Lib_Contact.Location = New System.Drawing.Point(8, 56)
    Me.txt_Lib_Contact.MinValue = -2147483648
    Me.txt_Lib_Contact.Name = "txt_Lib_Contact"
    Me.txt_Lib_Contact.RbtnImage = CType(resources.GetObject("txt_Lib_Contact.RbtnImage"),System.Drawing.Image)
    Me.txt_Lib_Contact.RbtnVisible = True
    Me.txt_Lib_Contact.ReadOnly = True
    Me.txt_Lib_Contact.Size = New System.Drawing.Size(376, 20)
    Me.txt_Lib_Contact.TabIndex = 2
    '
    'txt_Montant_eval
    '
    Me.txt_Montant_eval.Autoscaling = True
    Me.txt_Montant_eval.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
    Me.txt_Montant_eval.BoxWidth = 160
    Me.txt_Montant_eval.LabelText = "Montant estimé"
    Me.txt_Montant_eval.Location = New System.Drawing.Point(8, 104)
    Me.txt_Montant_eval.MaxValue = 1000000
    Me.txt_Montant_eval.Name = "txt_Montant_eval"
    Me.txt_Montant_eval.Size = New System.Drawing.Size(300, 20)
    Me.txt_Montant_eval.TabIndex = 4
    Me.txt_Montant_eval.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
    Me.txt_Montant_eval.ThousandsVisible = True
    Me.txt_Montant_eval.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
    '
    'btn_Annuler
    '
    Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btn_Annuler.Location = New System.Drawing.Point(312, 224)
    Me.btn_Annuler.Name = "btn_Annuler"
    Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
    Me.btn_Annuler.TabIndex = 7
    Me.btn_Annuler.Text = "Annuler"
    '
    'frmDialogOpportConc
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.DarkTurquoise
    Me.ClientSize = New System.Drawing.Size(394, 256)
    Me.Controls.Add(Me.btn_Annuler)
    Me.Controls.Add(Me.txt_Montant_eval)
    Me.Controls.Add(Me.txt_Lib_Contact)
    Me.Controls.Add(Me.txt_Lib_Societe)
    Me.Controls.Add(Me.txt_Objet_conc)
    Me.Controls.Add(Me.txt_Memo_conc)
    Me.Controls.Add(Me.cbo_Niv_concur)
    Me.Controls.Add(Me.btn_OK)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmDialogOpportConc"
    Me.ShowInTaskbar = False
    Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
    Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
    Me.Text = "Concurrent sur une opportunité"
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents btn_OK As System.Windows.Forms.Button
  Friend WithEvents cbo_Niv_concur As CalreVo.Controls.VSComboBox
  Friend WithEvents txt_Memo_conc As CalreVo.Controls.VSTextBox
  Friend WithEvents txt_Objet_conc As CalreVo.Controls.VSTextBox
  Friend WithEvents txt_Montant_eval As CalreVo.Controls.VSTextBox
  Friend WithEvents txt_Lib_Societe As CalreVo.Controls.VSTextBox
  Friend WithEvents txt_Lib_Contact As CalreVo.Controls.VSTextBox
  Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
