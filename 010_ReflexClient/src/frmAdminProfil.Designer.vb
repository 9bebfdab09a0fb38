<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminProfil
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminProfil))
        Me.pnl_Profil = New System.Windows.Forms.Panel()
        Me.gri_ListeProfil = New CalreVo.Controls.VSDataGrid()
        Me.ts_AdminProfil = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_AdminProfil_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_AdminProfil_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_AdminProfil_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.chk_filtre_voir_inactif = New CalreVo.Controls.VSCheckBox()
        Me.btn_Terminer = New System.Windows.Forms.Button()
        Me.pnl_Profil.SuspendLayout()
        CType(Me.gri_ListeProfil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_AdminProfil.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_Profil
        '
        Me.pnl_Profil.Controls.Add(Me.gri_ListeProfil)
        Me.pnl_Profil.Controls.Add(Me.ts_AdminProfil)
        Me.pnl_Profil.Location = New System.Drawing.Point(12, 12)
        Me.pnl_Profil.Name = "pnl_Profil"
        Me.pnl_Profil.Size = New System.Drawing.Size(521, 446)
        Me.pnl_Profil.TabIndex = 36
        '
        'gri_ListeProfil
        '
        Me.gri_ListeProfil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeProfil.CaptionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeProfil.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeProfil.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeProfil.CaptionText = "Liste des utilisateurs"
        Me.gri_ListeProfil.CaptionVisible = False
        Me.gri_ListeProfil.DataMember = ""
        Me.gri_ListeProfil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeProfil.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeProfil.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeProfil.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeProfil.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeProfil.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeProfil.Location = New System.Drawing.Point(0, 25)
        Me.gri_ListeProfil.Name = "gri_ListeProfil"
        Me.gri_ListeProfil.PreferredColumnWidth = 50
        Me.gri_ListeProfil.PreferredRowHeight = 15
        Me.gri_ListeProfil.ReadOnly = True
        Me.gri_ListeProfil.RowSelectionBackColor = System.Drawing.Color.Black
        Me.gri_ListeProfil.RowSelectionEnabled = False
        Me.gri_ListeProfil.SelectionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeProfil.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeProfil.Size = New System.Drawing.Size(521, 421)
        Me.gri_ListeProfil.TabIndex = 36
        '
        'ts_AdminProfil
        '
        Me.ts_AdminProfil.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_AdminProfil.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_AdminProfil_Modifier, Me.btn_ts_AdminProfil_Nouveau, Me.lbl_ts_AdminProfil_Titre})
        Me.ts_AdminProfil.Location = New System.Drawing.Point(0, 0)
        Me.ts_AdminProfil.Name = "ts_AdminProfil"
        Me.ts_AdminProfil.Size = New System.Drawing.Size(521, 25)
        Me.ts_AdminProfil.TabIndex = 37
        '
        'btn_ts_AdminProfil_Modifier
        '
        Me.btn_ts_AdminProfil_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminProfil_Modifier.Image = CType(resImages.modifier, System.Drawing.Image)
        Me.btn_ts_AdminProfil_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminProfil_Modifier.Name = "btn_ts_AdminProfil_Modifier"
        Me.btn_ts_AdminProfil_Modifier.Size = New System.Drawing.Size(65, 22)
        Me.btn_ts_AdminProfil_Modifier.Text = "Modifier"
        Me.btn_ts_AdminProfil_Modifier.ToolTipText = "Modifier un utilisateur"
        '
        'btn_ts_AdminProfil_Nouveau
        '
        Me.btn_ts_AdminProfil_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminProfil_Nouveau.Image = CType(resImages.creer, System.Drawing.Image)
        Me.btn_ts_AdminProfil_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminProfil_Nouveau.Name = "btn_ts_AdminProfil_Nouveau"
        Me.btn_ts_AdminProfil_Nouveau.Size = New System.Drawing.Size(70, 22)
        Me.btn_ts_AdminProfil_Nouveau.Text = "Nouveau"
        Me.btn_ts_AdminProfil_Nouveau.ToolTipText = "Nouvel utilisateur"
        '
        'lbl_ts_AdminProfil_Titre
        '
        Me.lbl_ts_AdminProfil_Titre.Name = "lbl_ts_AdminProfil_Titre"
        Me.lbl_ts_AdminProfil_Titre.Size = New System.Drawing.Size(25, 22)
        Me.lbl_ts_AdminProfil_Titre.Text = "xxx"
        '
        'chk_filtre_voir_inactif
        '
        Me.chk_filtre_voir_inactif.ImageList = Nothing
        Me.chk_filtre_voir_inactif.LabelText = "Voir les profils non actifs"
        Me.chk_filtre_voir_inactif.Location = New System.Drawing.Point(12, 464)
        Me.chk_filtre_voir_inactif.Name = "chk_filtre_voir_inactif"
        Me.chk_filtre_voir_inactif.RbtnButtonEnabled = False
        Me.chk_filtre_voir_inactif.Size = New System.Drawing.Size(248, 20)
        Me.chk_filtre_voir_inactif.TabIndex = 51
        '
        'btn_Terminer
        '
        Me.btn_Terminer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Terminer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Terminer.Location = New System.Drawing.Point(457, 483)
        Me.btn_Terminer.Name = "btn_Terminer"
        Me.btn_Terminer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Terminer.TabIndex = 52
        Me.btn_Terminer.Text = "Terminer"
        '
        'frmAdminProfil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(544, 518)
        Me.Controls.Add(Me.btn_Terminer)
        Me.Controls.Add(Me.chk_filtre_voir_inactif)
        Me.Controls.Add(Me.pnl_Profil)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdminProfil"
        Me.Text = "Administration des profils"
        Me.pnl_Profil.ResumeLayout(False)
        Me.pnl_Profil.PerformLayout()
        CType(Me.gri_ListeProfil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_AdminProfil.ResumeLayout(False)
        Me.ts_AdminProfil.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_Profil As System.Windows.Forms.Panel
    Friend WithEvents gri_ListeProfil As CalreVo.Controls.VSDataGrid
    Friend WithEvents ts_AdminProfil As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_AdminProfil_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_AdminProfil_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_AdminProfil_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chk_filtre_voir_inactif As CalreVo.Controls.VSCheckBox
    Friend WithEvents btn_Terminer As System.Windows.Forms.Button
End Class
