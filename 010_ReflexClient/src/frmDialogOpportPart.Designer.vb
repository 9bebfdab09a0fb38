<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogOpportPart
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogOpportPart))
        Me.btn_OK = New System.Windows.Forms.Button
        Me.txt_Memo_Part = New CalreVo.Controls.VSTextBox
        Me.txt_Objet_Part = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Societe = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Contact = New CalreVo.Controls.VSTextBox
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
        Me.btn_OK.Location = New System.Drawing.Point(232, 176)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'txt_Memo_Part
        '
        Me.txt_Memo_Part.Autoscaling = True
        Me.txt_Memo_Part.BoxWidth = 236
        Me.txt_Memo_Part.LabelText = "Mémo"
        Me.txt_Memo_Part.Location = New System.Drawing.Point(8, 80)
        Me.txt_Memo_Part.MinValue = -2147483648
        Me.txt_Memo_Part.Multiline = True
        Me.txt_Memo_Part.Name = "txt_Memo_Part"
        Me.txt_Memo_Part.Size = New System.Drawing.Size(376, 88)
        Me.txt_Memo_Part.TabIndex = 5
        '
        'txt_Objet_Part
        '
        Me.txt_Objet_Part.Autoscaling = True
        Me.txt_Objet_Part.BoxWidth = 236
        Me.txt_Objet_Part.LabelText = "Objet"
        Me.txt_Objet_Part.Location = New System.Drawing.Point(8, 8)
        Me.txt_Objet_Part.MinValue = -2147483648
        Me.txt_Objet_Part.Name = "txt_Objet_Part"
        Me.txt_Objet_Part.Size = New System.Drawing.Size(376, 20)
        Me.txt_Objet_Part.TabIndex = 0
        '
        'txt_Lib_Societe
        '
        Me.txt_Lib_Societe.Autoscaling = True
        Me.txt_Lib_Societe.BackColor = System.Drawing.Color.DarkTurquoise
        Me.txt_Lib_Societe.BoxWidth = 216
        Me.txt_Lib_Societe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.txt_Lib_Societe.LabelText = "Societé"
        Me.txt_Lib_Societe.LbtnImage = CType(resources.GetObject("txt_Lib_Societe.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Societe.LbtnVisible = True
        Me.txt_Lib_Societe.Location = New System.Drawing.Point(8, 32)
        Me.txt_Lib_Societe.MinValue = -2147483648
        Me.txt_Lib_Societe.Name = "txt_Lib_Societe"
        Me.txt_Lib_Societe.RbtnImage = CType(resources.GetObject("txt_Lib_Societe.RbtnImage"), System.Drawing.Image)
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
        Me.txt_Lib_Contact.LbtnImage = CType(resources.GetObject("txt_Lib_Contact.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Contact.LbtnVisible = True
        Me.txt_Lib_Contact.Location = New System.Drawing.Point(8, 56)
        Me.txt_Lib_Contact.MinValue = -2147483648
        Me.txt_Lib_Contact.Name = "txt_Lib_Contact"
        Me.txt_Lib_Contact.RbtnImage = CType(resources.GetObject("txt_Lib_Contact.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Contact.RbtnVisible = True
        Me.txt_Lib_Contact.ReadOnly = True
        Me.txt_Lib_Contact.Size = New System.Drawing.Size(376, 20)
        Me.txt_Lib_Contact.TabIndex = 2
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(312, 176)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 55
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogOpportPart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkTurquoise
        Me.ClientSize = New System.Drawing.Size(394, 208)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Lib_Contact)
        Me.Controls.Add(Me.txt_Lib_Societe)
        Me.Controls.Add(Me.txt_Objet_Part)
        Me.Controls.Add(Me.txt_Memo_Part)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogOpportPart"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Partenaire sur une opportunité"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents txt_Memo_Part As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Objet_Part As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Lib_Societe As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Lib_Contact As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
