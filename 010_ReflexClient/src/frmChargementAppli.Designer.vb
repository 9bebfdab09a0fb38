Partial Class frmChargementAppli
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents txt_PourcentageProgressionChargement As System.Windows.Forms.Label
    Friend WithEvents bar_ProgressionChargement As System.Windows.Forms.ProgressBar
    Friend WithEvents lbl_TexteEtatChargement As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmChargementAppli))
        Me.txt_PourcentageProgressionChargement = New System.Windows.Forms.Label
        Me.bar_ProgressionChargement = New System.Windows.Forms.ProgressBar
        Me.lbl_TexteEtatChargement = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'txt_PourcentageProgressionChargement
        '
        Me.txt_PourcentageProgressionChargement.Location = New System.Drawing.Point(120, 112)
        Me.txt_PourcentageProgressionChargement.Name = "txt_PourcentageProgressionChargement"
        Me.txt_PourcentageProgressionChargement.Size = New System.Drawing.Size(56, 16)
        Me.txt_PourcentageProgressionChargement.TabIndex = 12
        Me.txt_PourcentageProgressionChargement.Text = "0 %"
        Me.txt_PourcentageProgressionChargement.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bar_ProgressionChargement
        '
        Me.bar_ProgressionChargement.Location = New System.Drawing.Point(8, 88)
        Me.bar_ProgressionChargement.Name = "bar_ProgressionChargement"
        Me.bar_ProgressionChargement.Size = New System.Drawing.Size(272, 16)
        Me.bar_ProgressionChargement.Step = 1
        Me.bar_ProgressionChargement.TabIndex = 11
        '
        'lbl_TexteEtatChargement
        '
        Me.lbl_TexteEtatChargement.Location = New System.Drawing.Point(88, 8)
        Me.lbl_TexteEtatChargement.Name = "lbl_TexteEtatChargement"
        Me.lbl_TexteEtatChargement.Size = New System.Drawing.Size(192, 64)
        Me.lbl_TexteEtatChargement.TabIndex = 10
        Me.lbl_TexteEtatChargement.Text = "-"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 72)
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'frmChargementAppli
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(290, 136)
        Me.ControlBox = False
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_PourcentageProgressionChargement)
        Me.Controls.Add(Me.bar_ProgressionChargement)
        Me.Controls.Add(Me.lbl_TexteEtatChargement)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmChargementAppli"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)

    End Sub

End Class
