<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogAutoCubeListe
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogAutoCubeListe))
        Me.pan_Boutons = New System.Windows.Forms.Panel
        Me.btn_RAZ = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.pan_Importer = New System.Windows.Forms.Panel
        Me.lbl_Chemin_Importer = New System.Windows.Forms.Label
        Me.txt_Chemin_Importer = New CalreVo.Controls.VSTextBox
        Me.pan_Auto = New System.Windows.Forms.Panel
        Me.Pan_MessageAttente = New System.Windows.Forms.Panel
        Me.lbl_MessageAttente = New System.Windows.Forms.Label
        Me.chk_Auto_Actif = New System.Windows.Forms.CheckBox
        Me.iml_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.pan_Boutons.SuspendLayout()
        Me.pan_Importer.SuspendLayout()
        Me.pan_Auto.SuspendLayout()
        Me.Pan_MessageAttente.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_Boutons
        '
        Me.pan_Boutons.Controls.Add(Me.btn_RAZ)
        Me.pan_Boutons.Controls.Add(Me.btn_OK)
        Me.pan_Boutons.Controls.Add(Me.btn_Fermer)
        Me.pan_Boutons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Boutons.Location = New System.Drawing.Point(0, 121)
        Me.pan_Boutons.Name = "pan_Boutons"
        Me.pan_Boutons.Size = New System.Drawing.Size(623, 49)
        Me.pan_Boutons.TabIndex = 3
        '
        'btn_RAZ
        '
        Me.btn_RAZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_RAZ.BackColor = System.Drawing.SystemColors.Control
        Me.btn_RAZ.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_RAZ.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_RAZ.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_RAZ.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_RAZ.Location = New System.Drawing.Point(15, 14)
        Me.btn_RAZ.Name = "btn_RAZ"
        Me.btn_RAZ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_RAZ.Size = New System.Drawing.Size(193, 23)
        Me.btn_RAZ.TabIndex = 41
        Me.btn_RAZ.Text = "Supprimer tous les modèles locaux"
        Me.btn_RAZ.UseVisualStyleBackColor = False
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(371, 14)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_OK.Size = New System.Drawing.Size(135, 23)
        Me.btn_OK.TabIndex = 41
        Me.btn_OK.Text = "Exporter les modèles"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Fermer.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Fermer.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(536, 14)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Fermer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Fermer.TabIndex = 42
        Me.btn_Fermer.Text = "Annuler"
        Me.btn_Fermer.UseVisualStyleBackColor = False
        '
        'pan_Importer
        '
        Me.pan_Importer.Controls.Add(Me.lbl_Chemin_Importer)
        Me.pan_Importer.Controls.Add(Me.txt_Chemin_Importer)
        Me.pan_Importer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Importer.Location = New System.Drawing.Point(0, 0)
        Me.pan_Importer.Name = "pan_Importer"
        Me.pan_Importer.Size = New System.Drawing.Size(623, 67)
        Me.pan_Importer.TabIndex = 4
        '
        'lbl_Chemin_Importer
        '
        Me.lbl_Chemin_Importer.AutoSize = True
        Me.lbl_Chemin_Importer.Location = New System.Drawing.Point(12, 10)
        Me.lbl_Chemin_Importer.Name = "lbl_Chemin_Importer"
        Me.lbl_Chemin_Importer.Size = New System.Drawing.Size(132, 13)
        Me.lbl_Chemin_Importer.TabIndex = 45
        Me.lbl_Chemin_Importer.Text = "Importer vers le répertoire :"
        '
        'txt_Chemin_Importer
        '
        Me.txt_Chemin_Importer.Autoscaling = True
        Me.txt_Chemin_Importer.BoxWidth = 556
        Me.txt_Chemin_Importer.LabelUnderLine = False
        Me.txt_Chemin_Importer.LbtnImage = CType(resources.GetObject("txt_Chemin_Importer.LbtnImage"), System.Drawing.Image)
        Me.txt_Chemin_Importer.LbtnVisible = True
        Me.txt_Chemin_Importer.Location = New System.Drawing.Point(-2, 41)
        Me.txt_Chemin_Importer.MinValue = -2147483648
        Me.txt_Chemin_Importer.Name = "txt_Chemin_Importer"
        Me.txt_Chemin_Importer.RbtnImage = CType(resources.GetObject("txt_Chemin_Importer.RbtnImage"), System.Drawing.Image)
        Me.txt_Chemin_Importer.RbtnVisible = True
        Me.txt_Chemin_Importer.Size = New System.Drawing.Size(611, 20)
        Me.txt_Chemin_Importer.TabIndex = 44
        '
        'pan_Auto
        '
        Me.pan_Auto.Controls.Add(Me.Pan_MessageAttente)
        Me.pan_Auto.Controls.Add(Me.chk_Auto_Actif)
        Me.pan_Auto.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Auto.Location = New System.Drawing.Point(0, 67)
        Me.pan_Auto.Name = "pan_Auto"
        Me.pan_Auto.Size = New System.Drawing.Size(623, 54)
        Me.pan_Auto.TabIndex = 5
        '
        'Pan_MessageAttente
        '
        Me.Pan_MessageAttente.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        Me.Pan_MessageAttente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_MessageAttente.Controls.Add(Me.lbl_MessageAttente)
        Me.Pan_MessageAttente.Location = New System.Drawing.Point(169, 6)
        Me.Pan_MessageAttente.MaximumSize = New System.Drawing.Size(251, 58)
        Me.Pan_MessageAttente.Name = "Pan_MessageAttente"
        Me.Pan_MessageAttente.Size = New System.Drawing.Size(251, 39)
        Me.Pan_MessageAttente.TabIndex = 31
        Me.Pan_MessageAttente.Visible = False
        '
        'lbl_MessageAttente
        '
        Me.lbl_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbl_MessageAttente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MessageAttente.Location = New System.Drawing.Point(-3, 8)
        Me.lbl_MessageAttente.Name = "lbl_MessageAttente"
        Me.lbl_MessageAttente.Size = New System.Drawing.Size(247, 22)
        Me.lbl_MessageAttente.TabIndex = 5
        Me.lbl_MessageAttente.Text = "Calcul en cours, veuillez patienter..."
        Me.lbl_MessageAttente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_Auto_Actif
        '
        Me.chk_Auto_Actif.AutoSize = True
        Me.chk_Auto_Actif.Location = New System.Drawing.Point(15, 20)
        Me.chk_Auto_Actif.Name = "chk_Auto_Actif"
        Me.chk_Auto_Actif.Size = New System.Drawing.Size(56, 17)
        Me.chk_Auto_Actif.TabIndex = 0
        Me.chk_Auto_Actif.Text = "xxxxxx"
        Me.chk_Auto_Actif.UseVisualStyleBackColor = True
        '
        'iml_boutons
        '
        Me.iml_boutons.ImageStream = CType(resources.GetObject("iml_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_boutons.Images.SetKeyName(0, "folder16.ico")
        Me.iml_boutons.Images.SetKeyName(1, "folder_default16.ico")
        '
        'frmDialogAutoCubeListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 170)
        Me.Controls.Add(Me.pan_Auto)
        Me.Controls.Add(Me.pan_Importer)
        Me.Controls.Add(Me.pan_Boutons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogAutoCubeListe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDialogImportAutoCubesListes"
        Me.pan_Boutons.ResumeLayout(False)
        Me.pan_Importer.ResumeLayout(False)
        Me.pan_Importer.PerformLayout()
        Me.pan_Auto.ResumeLayout(False)
        Me.pan_Auto.PerformLayout()
        Me.Pan_MessageAttente.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan_Boutons As System.Windows.Forms.Panel
    Public WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents pan_Importer As System.Windows.Forms.Panel
    Friend WithEvents lbl_Chemin_Importer As System.Windows.Forms.Label
    Friend WithEvents txt_Chemin_Importer As CalreVo.Controls.VSTextBox
    Friend WithEvents pan_Auto As System.Windows.Forms.Panel
    Friend WithEvents chk_Auto_Actif As System.Windows.Forms.CheckBox
    Friend WithEvents iml_boutons As System.Windows.Forms.ImageList
    Friend WithEvents Pan_MessageAttente As System.Windows.Forms.Panel
    Friend WithEvents lbl_MessageAttente As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents btn_RAZ As System.Windows.Forms.Button
End Class
