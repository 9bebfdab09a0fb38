<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogCopieCubeListe
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogCopieCubeListe))
        Me.pan_Importer = New System.Windows.Forms.Panel()
        Me.lbl_Chemin_Importer = New System.Windows.Forms.Label()
        Me.txt_Chemin_Importer = New CalreVo.Controls.VSTextBox()
        Me.iml_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.pan_Exporter = New System.Windows.Forms.Panel()
        Me.lbl_Chemin_Exporter = New System.Windows.Forms.Label()
        Me.txt_Chemin_Exporter = New CalreVo.Controls.VSTextBox()
        Me.pan_Boutons = New System.Windows.Forms.Panel()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Annuler = New System.Windows.Forms.Button()
        Me.pan_Listes = New System.Windows.Forms.Panel()
        Me.Pan_MessageAttente = New System.Windows.Forms.Panel()
        Me.lbl_MessageAttente = New System.Windows.Forms.Label()
        Me.lbl_lis_selectionnes = New System.Windows.Forms.Label()
        Me.lbl_lis_choix = New System.Windows.Forms.Label()
        Me.btn_ToutAjouter = New System.Windows.Forms.Button()
        Me.btn_ToutRetirer = New System.Windows.Forms.Button()
        Me.btn_Retirer = New System.Windows.Forms.Button()
        Me.btn_ajouter = New System.Windows.Forms.Button()
        Me.lis_selectionnes = New System.Windows.Forms.ListBox()
        Me.lis_choix = New System.Windows.Forms.ListBox()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.pan_Importer.SuspendLayout()
        Me.pan_Exporter.SuspendLayout()
        Me.pan_Boutons.SuspendLayout()
        Me.pan_Listes.SuspendLayout()
        Me.Pan_MessageAttente.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_Importer
        '
        Me.pan_Importer.Controls.Add(Me.lbl_Chemin_Importer)
        Me.pan_Importer.Controls.Add(Me.txt_Chemin_Importer)
        Me.pan_Importer.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Importer.Location = New System.Drawing.Point(0, 0)
        Me.pan_Importer.Name = "pan_Importer"
        Me.pan_Importer.Size = New System.Drawing.Size(623, 67)
        Me.pan_Importer.TabIndex = 0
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
        'iml_boutons
        '
        Me.iml_boutons.ImageStream = CType(resources.GetObject("iml_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_boutons.Images.SetKeyName(0, "folder16.ico")
        Me.iml_boutons.Images.SetKeyName(1, "folder_default16.ico")
        '
        'pan_Exporter
        '
        Me.pan_Exporter.Controls.Add(Me.lbl_Chemin_Exporter)
        Me.pan_Exporter.Controls.Add(Me.txt_Chemin_Exporter)
        Me.pan_Exporter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Exporter.Location = New System.Drawing.Point(0, 359)
        Me.pan_Exporter.Name = "pan_Exporter"
        Me.pan_Exporter.Size = New System.Drawing.Size(623, 58)
        Me.pan_Exporter.TabIndex = 1
        '
        'lbl_Chemin_Exporter
        '
        Me.lbl_Chemin_Exporter.AutoSize = True
        Me.lbl_Chemin_Exporter.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Chemin_Exporter.Name = "lbl_Chemin_Exporter"
        Me.lbl_Chemin_Exporter.Size = New System.Drawing.Size(133, 13)
        Me.lbl_Chemin_Exporter.TabIndex = 43
        Me.lbl_Chemin_Exporter.Text = "Exporter vers le répertoire :"
        '
        'txt_Chemin_Exporter
        '
        Me.txt_Chemin_Exporter.Autoscaling = True
        Me.txt_Chemin_Exporter.BoxWidth = 577
        Me.txt_Chemin_Exporter.LabelText = "Libellé"
        Me.txt_Chemin_Exporter.LabelUnderLine = False
        Me.txt_Chemin_Exporter.Location = New System.Drawing.Point(12, 32)
        Me.txt_Chemin_Exporter.MinValue = -2147483648
        Me.txt_Chemin_Exporter.Name = "txt_Chemin_Exporter"
        Me.txt_Chemin_Exporter.RbtnImage = CType(resources.GetObject("txt_Chemin_Exporter.RbtnImage"), System.Drawing.Image)
        Me.txt_Chemin_Exporter.RbtnVisible = True
        Me.txt_Chemin_Exporter.Size = New System.Drawing.Size(597, 20)
        Me.txt_Chemin_Exporter.TabIndex = 42
        '
        'pan_Boutons
        '
        Me.pan_Boutons.Controls.Add(Me.btn_OK)
        Me.pan_Boutons.Controls.Add(Me.btn_Annuler)
        Me.pan_Boutons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Boutons.Location = New System.Drawing.Point(0, 417)
        Me.pan_Boutons.Name = "pan_Boutons"
        Me.pan_Boutons.Size = New System.Drawing.Size(623, 49)
        Me.pan_Boutons.TabIndex = 2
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
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(536, 14)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 42
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'pan_Listes
        '
        Me.pan_Listes.Controls.Add(Me.Pan_MessageAttente)
        Me.pan_Listes.Controls.Add(Me.lbl_lis_selectionnes)
        Me.pan_Listes.Controls.Add(Me.lbl_lis_choix)
        Me.pan_Listes.Controls.Add(Me.btn_ToutAjouter)
        Me.pan_Listes.Controls.Add(Me.btn_ToutRetirer)
        Me.pan_Listes.Controls.Add(Me.btn_Retirer)
        Me.pan_Listes.Controls.Add(Me.btn_ajouter)
        Me.pan_Listes.Controls.Add(Me.lis_selectionnes)
        Me.pan_Listes.Controls.Add(Me.lis_choix)
        Me.pan_Listes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Listes.Location = New System.Drawing.Point(0, 67)
        Me.pan_Listes.Name = "pan_Listes"
        Me.pan_Listes.Size = New System.Drawing.Size(623, 292)
        Me.pan_Listes.TabIndex = 3
        '
        'Pan_MessageAttente
        '
        Me.Pan_MessageAttente.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pan_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        Me.Pan_MessageAttente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_MessageAttente.Controls.Add(Me.lbl_MessageAttente)
        Me.Pan_MessageAttente.Location = New System.Drawing.Point(181, 130)
        Me.Pan_MessageAttente.MaximumSize = New System.Drawing.Size(251, 58)
        Me.Pan_MessageAttente.Name = "Pan_MessageAttente"
        Me.Pan_MessageAttente.Size = New System.Drawing.Size(251, 58)
        Me.Pan_MessageAttente.TabIndex = 30
        Me.Pan_MessageAttente.Visible = False
        '
        'lbl_MessageAttente
        '
        Me.lbl_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        Me.lbl_MessageAttente.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_MessageAttente.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MessageAttente.Location = New System.Drawing.Point(0, 0)
        Me.lbl_MessageAttente.Name = "lbl_MessageAttente"
        Me.lbl_MessageAttente.Size = New System.Drawing.Size(247, 54)
        Me.lbl_MessageAttente.TabIndex = 5
        Me.lbl_MessageAttente.Text = "Calcul en cours, veuillez patienter..."
        Me.lbl_MessageAttente.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_lis_selectionnes
        '
        Me.lbl_lis_selectionnes.AutoSize = True
        Me.lbl_lis_selectionnes.Location = New System.Drawing.Point(330, 8)
        Me.lbl_lis_selectionnes.Name = "lbl_lis_selectionnes"
        Me.lbl_lis_selectionnes.Size = New System.Drawing.Size(102, 13)
        Me.lbl_lis_selectionnes.TabIndex = 3
        Me.lbl_lis_selectionnes.Text = "Modèles à importer :"
        '
        'lbl_lis_choix
        '
        Me.lbl_lis_choix.AutoSize = True
        Me.lbl_lis_choix.Location = New System.Drawing.Point(19, 8)
        Me.lbl_lis_choix.Name = "lbl_lis_choix"
        Me.lbl_lis_choix.Size = New System.Drawing.Size(108, 13)
        Me.lbl_lis_choix.TabIndex = 3
        Me.lbl_lis_choix.Text = "Modèles disponibles :"
        '
        'btn_ToutAjouter
        '
        Me.btn_ToutAjouter.Image = resImages.flecheDoubleDroite
        Me.btn_ToutAjouter.Location = New System.Drawing.Point(287, 111)
        Me.btn_ToutAjouter.Name = "btn_ToutAjouter"
        Me.btn_ToutAjouter.Size = New System.Drawing.Size(28, 23)
        Me.btn_ToutAjouter.TabIndex = 2
        Me.btn_ToutAjouter.UseVisualStyleBackColor = True
        '
        'btn_ToutRetirer
        '
        Me.btn_ToutRetirer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ToutRetirer.Image = resImages.flecheDoubleGauche
        Me.btn_ToutRetirer.Location = New System.Drawing.Point(287, 185)
        Me.btn_ToutRetirer.Name = "btn_ToutRetirer"
        Me.btn_ToutRetirer.Size = New System.Drawing.Size(28, 23)
        Me.btn_ToutRetirer.TabIndex = 2
        Me.btn_ToutRetirer.UseVisualStyleBackColor = True
        '
        'btn_Retirer
        '
        Me.btn_Retirer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Retirer.Image = resImages.flecheGauche
        Me.btn_Retirer.Location = New System.Drawing.Point(287, 214)
        Me.btn_Retirer.Name = "btn_Retirer"
        Me.btn_Retirer.Size = New System.Drawing.Size(28, 23)
        Me.btn_Retirer.TabIndex = 2
        Me.btn_Retirer.UseVisualStyleBackColor = True
        '
        'btn_ajouter
        '
        Me.btn_ajouter.Image = resImages.flecheDroite
        Me.btn_ajouter.Location = New System.Drawing.Point(287, 82)
        Me.btn_ajouter.Name = "btn_ajouter"
        Me.btn_ajouter.Size = New System.Drawing.Size(28, 23)
        Me.btn_ajouter.TabIndex = 2
        Me.btn_ajouter.UseVisualStyleBackColor = True
        '
        'lis_selectionnes
        '
        Me.lis_selectionnes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lis_selectionnes.FormattingEnabled = True
        Me.lis_selectionnes.Location = New System.Drawing.Point(321, 29)
        Me.lis_selectionnes.Name = "lis_selectionnes"
        Me.lis_selectionnes.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lis_selectionnes.Size = New System.Drawing.Size(270, 251)
        Me.lis_selectionnes.TabIndex = 1
        '
        'lis_choix
        '
        Me.lis_choix.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lis_choix.FormattingEnabled = True
        Me.lis_choix.Location = New System.Drawing.Point(12, 29)
        Me.lis_choix.Name = "lis_choix"
        Me.lis_choix.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lis_choix.Size = New System.Drawing.Size(270, 251)
        Me.lis_choix.TabIndex = 0
        '
        'frmDialogCopieCubeListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 466)
        Me.Controls.Add(Me.pan_Listes)
        Me.Controls.Add(Me.pan_Exporter)
        Me.Controls.Add(Me.pan_Importer)
        Me.Controls.Add(Me.pan_Boutons)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogCopieCubeListe"
        Me.ShowInTaskbar = False
        Me.Text = "frmDialogImportExportCubeListe"
        Me.pan_Importer.ResumeLayout(False)
        Me.pan_Importer.PerformLayout()
        Me.pan_Exporter.ResumeLayout(False)
        Me.pan_Exporter.PerformLayout()
        Me.pan_Boutons.ResumeLayout(False)
        Me.pan_Listes.ResumeLayout(False)
        Me.pan_Listes.PerformLayout()
        Me.Pan_MessageAttente.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan_Importer As System.Windows.Forms.Panel
    Friend WithEvents pan_Exporter As System.Windows.Forms.Panel
    Friend WithEvents pan_Boutons As System.Windows.Forms.Panel
    Friend WithEvents pan_Listes As System.Windows.Forms.Panel
    Public WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents lbl_Chemin_Exporter As System.Windows.Forms.Label
    Friend WithEvents txt_Chemin_Exporter As CalreVo.Controls.VSTextBox
    Friend WithEvents iml_boutons As System.Windows.Forms.ImageList
    Friend WithEvents lbl_Chemin_Importer As System.Windows.Forms.Label
    Friend WithEvents txt_Chemin_Importer As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_ajouter As System.Windows.Forms.Button
    Friend WithEvents lis_selectionnes As System.Windows.Forms.ListBox
    Friend WithEvents lis_choix As System.Windows.Forms.ListBox
    Friend WithEvents btn_ToutAjouter As System.Windows.Forms.Button
    Friend WithEvents btn_ToutRetirer As System.Windows.Forms.Button
    Friend WithEvents btn_Retirer As System.Windows.Forms.Button
    Friend WithEvents lbl_lis_selectionnes As System.Windows.Forms.Label
    Friend WithEvents lbl_lis_choix As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Pan_MessageAttente As System.Windows.Forms.Panel
    Friend WithEvents lbl_MessageAttente As System.Windows.Forms.Label
End Class
