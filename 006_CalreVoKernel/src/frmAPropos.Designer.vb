Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAPropos
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lbl_App As System.Windows.Forms.Label
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents lbl_Licence As System.Windows.Forms.Label
    Friend WithEvents lbl_Avertissement As System.Windows.Forms.Label
    Friend WithEvents btn_Configurer As System.Windows.Forms.Button
    Friend WithEvents lbl_Copyright As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_Infos As System.Windows.Forms.Button
    Friend WithEvents Link_Produit As System.Windows.Forms.LinkLabel
    Friend WithEvents Pic_logo As System.Windows.Forms.PictureBox
    Friend WithEvents Pan_logo As System.Windows.Forms.Panel
    Friend WithEvents lbl_CopyrightComposants As System.Windows.Forms.LinkLabel
    Friend WithEvents lbl_SepCopyright As System.Windows.Forms.Label

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAPropos))
        Me.lbl_Avertissement = New System.Windows.Forms.Label
        Me.Pic_logo = New System.Windows.Forms.PictureBox
        Me.Pan_logo = New System.Windows.Forms.Panel
        Me.lbl_App = New System.Windows.Forms.Label
        Me.btn_Configurer = New System.Windows.Forms.Button
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.lbl_Licence = New System.Windows.Forms.Label
        Me.lbl_Copyright = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btn_Infos = New System.Windows.Forms.Button
        Me.Link_Produit = New System.Windows.Forms.LinkLabel
        Me.lbl_SepCopyright = New System.Windows.Forms.Label
        Me.lbl_CopyrightComposants = New System.Windows.Forms.LinkLabel
        CType(Me.Pic_logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pan_logo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Avertissement
        '
        Me.lbl_Avertissement.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Avertissement.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.lbl_Avertissement.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Avertissement.Location = New System.Drawing.Point(8, 280)
        Me.lbl_Avertissement.Name = "lbl_Avertissement"
        Me.lbl_Avertissement.Size = New System.Drawing.Size(320, 83)
        Me.lbl_Avertissement.TabIndex = 0
        Me.lbl_Avertissement.Text = "XXX"
        '
        'Pic_logo
        '
        Me.Pic_logo.Image = CType(resources.GetObject("Pic_logo.Image"), System.Drawing.Image)
        Me.Pic_logo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Pic_logo.Location = New System.Drawing.Point(7, 8)
        Me.Pic_logo.Name = "Pic_logo"
        Me.Pic_logo.Size = New System.Drawing.Size(70, 70)
        Me.Pic_logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic_logo.TabIndex = 1
        Me.Pic_logo.TabStop = False
        '
        'Pan_logo
        '
        Me.Pan_logo.BackColor = System.Drawing.Color.LightSkyBlue
        Me.Pan_logo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_logo.Controls.Add(Me.Pic_logo)
        Me.Pan_logo.Location = New System.Drawing.Point(8, 8)
        Me.Pan_logo.Name = "Pan_logo"
        Me.Pan_logo.Size = New System.Drawing.Size(88, 256)
        Me.Pan_logo.TabIndex = 2
        '
        'lbl_App
        '
        Me.lbl_App.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_App.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_App.Location = New System.Drawing.Point(104, 8)
        Me.lbl_App.Name = "lbl_App"
        Me.lbl_App.Size = New System.Drawing.Size(344, 16)
        Me.lbl_App.TabIndex = 4
        Me.lbl_App.Text = "XXX"
        '
        'btn_Configurer
        '
        Me.btn_Configurer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Configurer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Configurer.Location = New System.Drawing.Point(336, 280)
        Me.btn_Configurer.Name = "btn_Configurer"
        Me.btn_Configurer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Configurer.TabIndex = 7
        Me.btn_Configurer.Text = "Configuration..."
        '
        'btn_Fermer
        '
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(336, 344)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(112, 24)
        Me.btn_Fermer.TabIndex = 8
        Me.btn_Fermer.Text = "Fermer"
        '
        'lbl_Licence
        '
        Me.lbl_Licence.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Licence.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Licence.Location = New System.Drawing.Point(104, 160)
        Me.lbl_Licence.Name = "lbl_Licence"
        Me.lbl_Licence.Size = New System.Drawing.Size(344, 104)
        Me.lbl_Licence.TabIndex = 11
        Me.lbl_Licence.Text = "xxx"
        '
        'lbl_Copyright
        '
        Me.lbl_Copyright.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_Copyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Copyright.Location = New System.Drawing.Point(104, 32)
        Me.lbl_Copyright.Name = "lbl_Copyright"
        Me.lbl_Copyright.Size = New System.Drawing.Size(344, 16)
        Me.lbl_Copyright.TabIndex = 14
        Me.lbl_Copyright.Text = "xxx"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Silver
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(8, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(440, 2)
        Me.Label2.TabIndex = 15
        '
        'btn_Infos
        '
        Me.btn_Infos.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Infos.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Infos.Location = New System.Drawing.Point(336, 312)
        Me.btn_Infos.Name = "btn_Infos"
        Me.btn_Infos.Size = New System.Drawing.Size(112, 24)
        Me.btn_Infos.TabIndex = 16
        Me.btn_Infos.Text = "Infos système..."
        '
        'Link_Produit
        '
        Me.Link_Produit.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Link_Produit.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Link_Produit.LinkArea = New System.Windows.Forms.LinkArea(15, 0)
        Me.Link_Produit.Location = New System.Drawing.Point(104, 56)
        Me.Link_Produit.Name = "Link_Produit"
        Me.Link_Produit.Size = New System.Drawing.Size(344, 16)
        Me.Link_Produit.TabIndex = 17
        Me.Link_Produit.Text = "xxx"
        Me.Link_Produit.UseCompatibleTextRendering = True
        '
        'lbl_SepCopyright
        '
        Me.lbl_SepCopyright.BackColor = System.Drawing.Color.Silver
        Me.lbl_SepCopyright.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_SepCopyright.Location = New System.Drawing.Point(104, 80)
        Me.lbl_SepCopyright.Name = "lbl_SepCopyright"
        Me.lbl_SepCopyright.Size = New System.Drawing.Size(344, 2)
        Me.lbl_SepCopyright.TabIndex = 18
        '
        'lbl_CopyrightComposants
        '
        Me.lbl_CopyrightComposants.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.lbl_CopyrightComposants.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_CopyrightComposants.LinkArea = New System.Windows.Forms.LinkArea(15, 0)
        Me.lbl_CopyrightComposants.Location = New System.Drawing.Point(104, 88)
        Me.lbl_CopyrightComposants.Name = "lbl_CopyrightComposants"
        Me.lbl_CopyrightComposants.Size = New System.Drawing.Size(344, 64)
        Me.lbl_CopyrightComposants.TabIndex = 17
        Me.lbl_CopyrightComposants.Text = "xxx"
        Me.lbl_CopyrightComposants.UseCompatibleTextRendering = True
        '
        'frmAPropos
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btn_Fermer
        Me.ClientSize = New System.Drawing.Size(458, 376)
        Me.Controls.Add(Me.lbl_SepCopyright)
        Me.Controls.Add(Me.Link_Produit)
        Me.Controls.Add(Me.btn_Infos)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lbl_Avertissement)
        Me.Controls.Add(Me.lbl_Copyright)
        Me.Controls.Add(Me.lbl_Licence)
        Me.Controls.Add(Me.btn_Fermer)
        Me.Controls.Add(Me.btn_Configurer)
        Me.Controls.Add(Me.lbl_App)
        Me.Controls.Add(Me.Pan_logo)
        Me.Controls.Add(Me.lbl_CopyrightComposants)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAPropos"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "A propos de ..."
        CType(Me.Pic_logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_logo.ResumeLayout(False)
        Me.Pan_logo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
