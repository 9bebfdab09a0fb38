<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogPassword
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
        Me.txt_Confirmation_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.txt_Nouveau_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txt_Confirmation_Mot_de_Passe
        '
        Me.txt_Confirmation_Mot_de_Passe.Autoscaling = True
        Me.txt_Confirmation_Mot_de_Passe.BoxWidth = 140
        Me.txt_Confirmation_Mot_de_Passe.LabelText = "Confirmation mot de passe"
        Me.txt_Confirmation_Mot_de_Passe.Location = New System.Drawing.Point(11, 48)
        Me.txt_Confirmation_Mot_de_Passe.MaxLength = 10
        Me.txt_Confirmation_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Confirmation_Mot_de_Passe.Name = "txt_Confirmation_Mot_de_Passe"
        Me.txt_Confirmation_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Confirmation_Mot_de_Passe.Size = New System.Drawing.Size(366, 20)
        Me.txt_Confirmation_Mot_de_Passe.TabIndex = 5
        '
        'txt_Nouveau_Mot_de_Passe
        '
        Me.txt_Nouveau_Mot_de_Passe.Autoscaling = True
        Me.txt_Nouveau_Mot_de_Passe.BoxWidth = 140
        Me.txt_Nouveau_Mot_de_Passe.LabelText = "Nouveau mot de passe"
        Me.txt_Nouveau_Mot_de_Passe.Location = New System.Drawing.Point(12, 12)
        Me.txt_Nouveau_Mot_de_Passe.MaxLength = 10
        Me.txt_Nouveau_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Nouveau_Mot_de_Passe.Name = "txt_Nouveau_Mot_de_Passe"
        Me.txt_Nouveau_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Nouveau_Mot_de_Passe.Size = New System.Drawing.Size(365, 20)
        Me.txt_Nouveau_Mot_de_Passe.TabIndex = 4
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(212, 85)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(302, 85)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 7
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogPassword
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(395, 120)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Confirmation_Mot_de_Passe)
        Me.Controls.Add(Me.txt_Nouveau_Mot_de_Passe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogPassword"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_Confirmation_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nouveau_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
