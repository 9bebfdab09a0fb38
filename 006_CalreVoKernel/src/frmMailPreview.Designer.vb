<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailPreview
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Txt_Comment As System.Windows.Forms.TextBox

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Txt_Comment = New System.Windows.Forms.TextBox
        Me.lbl_Titre = New System.Windows.Forms.Label
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.txt_Body = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Txt_Comment
        '
        Me.Txt_Comment.Location = New System.Drawing.Point(8, 80)
        Me.Txt_Comment.Multiline = True
        Me.Txt_Comment.Name = "Txt_Comment"
        Me.Txt_Comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Txt_Comment.Size = New System.Drawing.Size(560, 112)
        Me.Txt_Comment.TabIndex = 0
        Me.Txt_Comment.Text = ""
        '
        'lbl_Titre
        '
        Me.lbl_Titre.Location = New System.Drawing.Point(8, 16)
        Me.lbl_Titre.Name = "lbl_Titre"
        Me.lbl_Titre.Size = New System.Drawing.Size(552, 56)
        Me.lbl_Titre.TabIndex = 1
        Me.lbl_Titre.Text = "com"
        '
        'btn_OK
        '
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Location = New System.Drawing.Point(408, 328)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(488, 328)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.TabIndex = 2
        Me.btn_Annuler.Text = "Annuler"
        '
        'txt_Body
        '
        Me.txt_Body.BackColor = System.Drawing.Color.LemonChiffon
        Me.txt_Body.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Body.Location = New System.Drawing.Point(8, 200)
        Me.txt_Body.Multiline = True
        Me.txt_Body.Name = "txt_Body"
        Me.txt_Body.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txt_Body.Size = New System.Drawing.Size(560, 120)
        Me.txt_Body.TabIndex = 0
        Me.txt_Body.Text = ""
        '
        'frmMailPreview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(578, 360)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_Titre)
        Me.Controls.Add(Me.Txt_Comment)
        Me.Controls.Add(Me.txt_Body)
        Me.Controls.Add(Me.btn_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmMailPreview"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Titre As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents txt_Body As System.Windows.Forms.TextBox
End Class
