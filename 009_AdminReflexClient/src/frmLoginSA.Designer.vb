<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginSA
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <DebuggerNonUserCode()> _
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
    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginSA))
        Me.txt_Login = New CalreVo.Controls.VSTextBox()
        Me.txt_Password = New CalreVo.Controls.VSTextBox()
        Me.lbl_Acces = New System.Windows.Forms.Label()
        Me.img_ClePassword = New System.Windows.Forms.PictureBox()
        Me.btn_Annuler = New System.Windows.Forms.Button()
        Me.btn_Ok = New System.Windows.Forms.Button()
        CType(Me.img_ClePassword, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txt_Login
        '
        Me.txt_Login.BoxText = "sa"
        Me.txt_Login.BoxWidth = 186
        Me.txt_Login.Enabled = False
        Me.txt_Login.LabelText = "Nom d'utilisateur"
        Me.txt_Login.Location = New System.Drawing.Point(8, 104)
        Me.txt_Login.MinValue = -2147483648
        Me.txt_Login.Name = "txt_Login"
        Me.txt_Login.Size = New System.Drawing.Size(296, 20)
        Me.txt_Login.TabIndex = 1
        '
        'txt_Password
        '
        Me.txt_Password.BoxWidth = 186
        Me.txt_Password.LabelText = "Mot de passe"
        Me.txt_Password.Location = New System.Drawing.Point(8, 128)
        Me.txt_Password.MinValue = -2147483648
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txt_Password.Size = New System.Drawing.Size(296, 20)
        Me.txt_Password.TabIndex = 2
        '
        'lbl_Acces
        '
        Me.lbl_Acces.Location = New System.Drawing.Point(8, 80)
        Me.lbl_Acces.Name = "lbl_Acces"
        Me.lbl_Acces.Size = New System.Drawing.Size(288, 16)
        Me.lbl_Acces.TabIndex = 0
        Me.lbl_Acces.Text = "Accès administrateur à MSSQLServer"
        '
        'img_ClePassword
        '
        Me.img_ClePassword.BackgroundImage = CType(resources.GetObject("img_ClePassword.BackgroundImage"), System.Drawing.Image)
        Me.img_ClePassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.img_ClePassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.img_ClePassword.Enabled = False
        Me.img_ClePassword.Location = New System.Drawing.Point(0, 0)
        Me.img_ClePassword.Name = "img_ClePassword"
        Me.img_ClePassword.Size = New System.Drawing.Size(320, 60)
        Me.img_ClePassword.TabIndex = 3
        Me.img_ClePassword.TabStop = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(232, 200)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 5
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Ok
        '
        Me.btn_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Ok.Location = New System.Drawing.Point(150, 200)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_Ok.TabIndex = 4
        Me.btn_Ok.Text = "OK"
        '
        'frmLoginSA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(320, 238)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Ok)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.img_ClePassword)
        Me.Controls.Add(Me.lbl_Acces)
        Me.Controls.Add(Me.txt_Password)
        Me.Controls.Add(Me.txt_Login)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginSA"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Identification"
        Me.TopMost = True
        CType(Me.img_ClePassword, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_Login As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Password As CalreVo.Controls.VSTextBox
    Friend WithEvents lbl_Acces As System.Windows.Forms.Label
    Friend WithEvents img_ClePassword As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
End Class
