<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogUserPrincipal
#Region "ပ Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		Try
			If disposing Then
				If Not components Is Nothing Then
					components.Dispose()
				End If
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
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.txt_email = New CalreVo.Controls.VSEmailTextBox
        Me.txt_Prenom = New CalreVo.Controls.VSTextBox
        Me.txt_Confirmation_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.txt_Nom = New CalreVo.Controls.VSTextBox
        Me.txt_Nouveau_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.txt_Login = New CalreVo.Controls.VSTextBox
        Me.SuspendLayout()
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(274, 168)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 7
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(194, 168)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'txt_email
        '
        Me.txt_email.Autoscaling = True
        Me.txt_email.BoxWidth = 204
        Me.txt_email.LabelText = "e-mail"
        Me.txt_email.Location = New System.Drawing.Point(12, 83)
        Me.txt_email.MinValue = -2147483648
        Me.txt_email.Name = "txt_email"
        Me.txt_email.Size = New System.Drawing.Size(344, 20)
        Me.txt_email.TabIndex = 3
        '
        'txt_Prenom
        '
        Me.txt_Prenom.Autoscaling = True
        Me.txt_Prenom.BoxWidth = 204
        Me.txt_Prenom.LabelText = "Prenom"
        Me.txt_Prenom.Location = New System.Drawing.Point(12, 59)
        Me.txt_Prenom.MinValue = -2147483648
        Me.txt_Prenom.Name = "txt_Prenom"
        Me.txt_Prenom.Size = New System.Drawing.Size(344, 20)
        Me.txt_Prenom.TabIndex = 2
        '
        'txt_Confirmation_Mot_de_Passe
        '
        Me.txt_Confirmation_Mot_de_Passe.Autoscaling = True
        Me.txt_Confirmation_Mot_de_Passe.BoxWidth = 204
        Me.txt_Confirmation_Mot_de_Passe.LabelText = "Confirmation mot de passe"
        Me.txt_Confirmation_Mot_de_Passe.Location = New System.Drawing.Point(12, 135)
        Me.txt_Confirmation_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Confirmation_Mot_de_Passe.Name = "txt_Confirmation_Mot_de_Passe"
        Me.txt_Confirmation_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Confirmation_Mot_de_Passe.Size = New System.Drawing.Size(344, 20)
        Me.txt_Confirmation_Mot_de_Passe.TabIndex = 5
        '
        'txt_Nom
        '
        Me.txt_Nom.Autoscaling = True
        Me.txt_Nom.BoxWidth = 204
        Me.txt_Nom.LabelText = "Nom"
        Me.txt_Nom.Location = New System.Drawing.Point(12, 35)
        Me.txt_Nom.MinValue = -2147483648
        Me.txt_Nom.Name = "txt_Nom"
        Me.txt_Nom.Size = New System.Drawing.Size(344, 20)
        Me.txt_Nom.TabIndex = 1
        '
        'txt_Nouveau_Mot_de_Passe
        '
        Me.txt_Nouveau_Mot_de_Passe.Autoscaling = True
        Me.txt_Nouveau_Mot_de_Passe.BoxWidth = 204
        Me.txt_Nouveau_Mot_de_Passe.LabelText = "Nouveau mot de passe"
        Me.txt_Nouveau_Mot_de_Passe.Location = New System.Drawing.Point(12, 109)
        Me.txt_Nouveau_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Nouveau_Mot_de_Passe.Name = "txt_Nouveau_Mot_de_Passe"
        Me.txt_Nouveau_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Nouveau_Mot_de_Passe.Size = New System.Drawing.Size(344, 20)
        Me.txt_Nouveau_Mot_de_Passe.TabIndex = 4
        '
        'txt_Login
        '
        Me.txt_Login.Autoscaling = True
        Me.txt_Login.BoxWidth = 204
        Me.txt_Login.LabelText = "Login"
        Me.txt_Login.Location = New System.Drawing.Point(12, 11)
        Me.txt_Login.MinValue = -2147483648
        Me.txt_Login.Name = "txt_Login"
        Me.txt_Login.Size = New System.Drawing.Size(344, 20)
        Me.txt_Login.TabIndex = 0
        '
        'frmDialogUserPrincipal
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.NavajoWhite
        Me.ClientSize = New System.Drawing.Size(371, 203)
        Me.Controls.Add(Me.txt_email)
        Me.Controls.Add(Me.txt_Prenom)
        Me.Controls.Add(Me.txt_Confirmation_Mot_de_Passe)
        Me.Controls.Add(Me.txt_Nom)
        Me.Controls.Add(Me.txt_Nouveau_Mot_de_Passe)
        Me.Controls.Add(Me.txt_Login)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogUserPrincipal"
        Me.Text = "frmDialogUserPrincipal"
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents txt_email As CalreVo.Controls.VSEmailTextBox
    Friend WithEvents txt_Prenom As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Confirmation_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nom As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nouveau_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Login As CalreVo.Controls.VSTextBox
    'NOTE : Le fichier suivant est requis par le Concepteur Windows Form
	'Il peut être modifié à l'aide du Concepteur Windows Form.
	'Ne le modifiez pas à l'aide de l'éditeur de code.

#End Region

End Class
