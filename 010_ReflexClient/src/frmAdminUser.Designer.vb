<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminUser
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminUser))
        Me.gri_ListeUser = New CalreVo.Controls.VSDataGrid
        Me.btn_Terminer = New System.Windows.Forms.Button
        Me.chk_filtre_voir_inactif = New CalreVo.Controls.VSCheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ts_AdminUser = New System.Windows.Forms.ToolStrip
        Me.btn_ts_AdminUser_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AdminUser_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_AdminUser_Titre = New System.Windows.Forms.ToolStripLabel
        CType(Me.gri_ListeUser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.ts_AdminUser.SuspendLayout()
        Me.SuspendLayout()
        '
        'gri_ListeUser
        '
        Me.gri_ListeUser.AllowColumnMoving = False
        Me.gri_ListeUser.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeUser.BreakSumPrinted = False
        Me.gri_ListeUser.CaptionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeUser.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeUser.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeUser.CaptionText = "Liste des utilisateurs"
        Me.gri_ListeUser.CaptionVisible = False
        Me.gri_ListeUser.DataMember = ""
        Me.gri_ListeUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeUser.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeUser.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeUser.Location = New System.Drawing.Point(0, 25)
        Me.gri_ListeUser.Name = "gri_ListeUser"
        Me.gri_ListeUser.PreferredColumnWidth = 50
        Me.gri_ListeUser.PreferredRowHeight = 15
        Me.gri_ListeUser.ReadOnly = True
        Me.gri_ListeUser.ReportSumPrinted = False
        Me.gri_ListeUser.RowSelectionBackColor = System.Drawing.Color.Black
        Me.gri_ListeUser.RowSelectionEnabled = False
        Me.gri_ListeUser.RowSelectionForeColor = System.Drawing.Color.LightBlue
        Me.gri_ListeUser.SelectionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeUser.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeUser.Size = New System.Drawing.Size(521, 421)
        Me.gri_ListeUser.TabIndex = 2
        Me.gri_ListeUser.UseAlternateColor = False
        '
        'btn_Terminer
        '
        Me.btn_Terminer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Terminer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Terminer.Location = New System.Drawing.Point(464, 488)
        Me.btn_Terminer.Name = "btn_Terminer"
        Me.btn_Terminer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Terminer.TabIndex = 0
        Me.btn_Terminer.Text = "Terminer"
        '
        'chk_filtre_voir_inactif
        '
        Me.chk_filtre_voir_inactif.Checked = False
        Me.chk_filtre_voir_inactif.ImageList = Nothing
        Me.chk_filtre_voir_inactif.LabelAlignment = System.Drawing.StringAlignment.Near
        Me.chk_filtre_voir_inactif.LabelText = "Voir les utilisateurs non actifs"
        Me.chk_filtre_voir_inactif.LineColor = System.Drawing.SystemColors.Window
        Me.chk_filtre_voir_inactif.Location = New System.Drawing.Point(8, 464)
        Me.chk_filtre_voir_inactif.Name = "chk_filtre_voir_inactif"
        Me.chk_filtre_voir_inactif.RbtnButtonEnabled = False
        Me.chk_filtre_voir_inactif.Size = New System.Drawing.Size(248, 20)
        Me.chk_filtre_voir_inactif.TabIndex = 50
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gri_ListeUser)
        Me.Panel1.Controls.Add(Me.ts_AdminUser)
        Me.Panel1.Location = New System.Drawing.Point(13, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(521, 446)
        Me.Panel1.TabIndex = 51
        '
        'ts_AdminUser
        '
        Me.ts_AdminUser.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_AdminUser.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_AdminUser_Modifier, Me.btn_ts_AdminUser_Nouveau, Me.lbl_ts_AdminUser_Titre})
        Me.ts_AdminUser.Location = New System.Drawing.Point(0, 0)
        Me.ts_AdminUser.Name = "ts_AdminUser"
        Me.ts_AdminUser.Size = New System.Drawing.Size(521, 25)
        Me.ts_AdminUser.TabIndex = 33
        '
        'btn_ts_AdminUser_Modifier
        '
        Me.btn_ts_AdminUser_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminUser_Modifier.Image = CType(resImages.modifier, System.Drawing.Image)
        Me.btn_ts_AdminUser_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminUser_Modifier.Name = "btn_ts_AdminUser_Modifier"
        Me.btn_ts_AdminUser_Modifier.Size = New System.Drawing.Size(65, 22)
        Me.btn_ts_AdminUser_Modifier.Text = "Modifier"
        Me.btn_ts_AdminUser_Modifier.ToolTipText = "Modifier un utilisateur"
        '
        'btn_ts_AdminUser_Nouveau
        '
        Me.btn_ts_AdminUser_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminUser_Nouveau.Image = CType(resImages.creer, System.Drawing.Image)
        Me.btn_ts_AdminUser_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminUser_Nouveau.Name = "btn_ts_AdminUser_Nouveau"
        Me.btn_ts_AdminUser_Nouveau.Size = New System.Drawing.Size(70, 22)
        Me.btn_ts_AdminUser_Nouveau.Text = "Nouveau"
        Me.btn_ts_AdminUser_Nouveau.ToolTipText = "Nouvel utilisateur"
        '
        'lbl_ts_AdminUser_Titre
        '
        Me.lbl_ts_AdminUser_Titre.Name = "lbl_ts_AdminUser_Titre"
        Me.lbl_ts_AdminUser_Titre.Size = New System.Drawing.Size(25, 22)
        Me.lbl_ts_AdminUser_Titre.Text = "xxx"
        '
        'frmAdminUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(546, 520)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.chk_filtre_voir_inactif)
        Me.Controls.Add(Me.btn_Terminer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminUser"
        Me.Text = "Administration des utilisateurs"
        CType(Me.gri_ListeUser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ts_AdminUser.ResumeLayout(False)
        Me.ts_AdminUser.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gri_ListeUser As CalreVo.Controls.VSDataGrid
    Friend WithEvents btn_Terminer As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ts_AdminUser As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_AdminUser_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_AdminUser_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_AdminUser_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents chk_filtre_voir_inactif As CalreVo.Controls.VSCheckBox
End Class
