<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminParam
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminParam))
        Me.lis_Param1 = New System.Windows.Forms.ListBox
        Me.gri_Param = New CalreVo.Controls.VSDataGrid
        Me.ongr_Param = New System.Windows.Forms.TabControl
        Me.ong_Param1 = New System.Windows.Forms.TabPage
        Me.lbl_Titre_Param1 = New System.Windows.Forms.Label
        Me.ong_Param2 = New System.Windows.Forms.TabPage
        Me.btn_ImportERP_2 = New System.Windows.Forms.Button
        Me.cbo_env = New CalreVo.Controls.VSComboBox
        Me.lbl_Titre_Param2 = New System.Windows.Forms.Label
        Me.lis_Param2 = New System.Windows.Forms.ListBox
        Me.ong_Param3 = New System.Windows.Forms.TabPage
        Me.lis_Param3 = New System.Windows.Forms.ListBox
        Me.lbl_Titre_Param3 = New System.Windows.Forms.Label
        Me.cbo_Filtre = New CalreVo.Controls.VSComboBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_EquipeCom = New System.Windows.Forms.Button
        Me.txt_Num_ordre = New CalreVo.Controls.VSTextBox
        Me.pan_Grille = New System.Windows.Forms.Panel
        Me.ts_Param = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Param_Ordonner = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param_Descendre = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param_Monter = New System.Windows.Forms.ToolStripButton
        Me.sep_ts_Param_Navigation = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Param_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Param_Titre = New System.Windows.Forms.ToolStripLabel
        CType(Me.gri_Param, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Param.SuspendLayout()
        Me.ong_Param1.SuspendLayout()
        Me.ong_Param2.SuspendLayout()
        Me.ong_Param3.SuspendLayout()
        Me.pan_Grille.SuspendLayout()
        Me.ts_Param.SuspendLayout()
        Me.SuspendLayout()
        '
        'lis_Param1
        '
        Me.lis_Param1.BackColor = System.Drawing.Color.Cornsilk
        Me.lis_Param1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lis_Param1.Location = New System.Drawing.Point(2, 64)
        Me.lis_Param1.Name = "lis_Param1"
        Me.lis_Param1.Size = New System.Drawing.Size(222, 312)
        Me.lis_Param1.TabIndex = 0
        '
        'gri_Param
        '
        Me.gri_Param.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param.BackColor = System.Drawing.Color.White
        Me.gri_Param.BackgroundColor = System.Drawing.Color.White
        Me.gri_Param.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param.CaptionText = "Ma table"
        Me.gri_Param.CaptionVisible = False
        Me.gri_Param.DataMember = ""
        Me.gri_Param.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Param.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Param.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Param.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Param.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param.Location = New System.Drawing.Point(0, 25)
        Me.gri_Param.Name = "gri_Param"
        Me.gri_Param.PreferredColumnWidth = 50
        Me.gri_Param.PreferredRowHeight = 15
        Me.gri_Param.ReadOnly = True
        Me.gri_Param.RowHeaderWidth = 30
        Me.gri_Param.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param.RowSelectionEnabled = False
        Me.gri_Param.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param.Size = New System.Drawing.Size(543, 323)
        Me.gri_Param.TabIndex = 2
        '
        'ongr_Param
        '
        Me.ongr_Param.Controls.Add(Me.ong_Param1)
        Me.ongr_Param.Controls.Add(Me.ong_Param2)
        Me.ongr_Param.Controls.Add(Me.ong_Param3)
        Me.ongr_Param.Location = New System.Drawing.Point(8, 8)
        Me.ongr_Param.Name = "ongr_Param"
        Me.ongr_Param.SelectedIndex = 0
        Me.ongr_Param.Size = New System.Drawing.Size(235, 416)
        Me.ongr_Param.TabIndex = 0
        '
        'ong_Param1
        '
        Me.ong_Param1.Controls.Add(Me.lbl_Titre_Param1)
        Me.ong_Param1.Controls.Add(Me.lis_Param1)
        Me.ong_Param1.Location = New System.Drawing.Point(4, 22)
        Me.ong_Param1.Name = "ong_Param1"
        Me.ong_Param1.Size = New System.Drawing.Size(227, 390)
        Me.ong_Param1.TabIndex = 0
        Me.ong_Param1.Text = "Général"
        Me.ong_Param1.UseVisualStyleBackColor = True
        '
        'lbl_Titre_Param1
        '
        Me.lbl_Titre_Param1.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Titre_Param1.Name = "lbl_Titre_Param1"
        Me.lbl_Titre_Param1.Size = New System.Drawing.Size(184, 48)
        Me.lbl_Titre_Param1.TabIndex = 1
        Me.lbl_Titre_Param1.Text = "Paramètres généraux indépendants de l'environnement."
        '
        'ong_Param2
        '
        Me.ong_Param2.Controls.Add(Me.btn_ImportERP_2)
        Me.ong_Param2.Controls.Add(Me.cbo_env)
        Me.ong_Param2.Controls.Add(Me.lbl_Titre_Param2)
        Me.ong_Param2.Controls.Add(Me.lis_Param2)
        Me.ong_Param2.Location = New System.Drawing.Point(4, 22)
        Me.ong_Param2.Name = "ong_Param2"
        Me.ong_Param2.Size = New System.Drawing.Size(227, 390)
        Me.ong_Param2.TabIndex = 1
        Me.ong_Param2.Text = "Par environnement"
        Me.ong_Param2.UseVisualStyleBackColor = True
        '
        'btn_ImportERP_2
        '
        Me.btn_ImportERP_2.BackColor = System.Drawing.SystemColors.Control
        Me.btn_ImportERP_2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_ImportERP_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_ImportERP_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ImportERP_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_ImportERP_2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_ImportERP_2.Location = New System.Drawing.Point(25, 362)
        Me.btn_ImportERP_2.Name = "btn_ImportERP_2"
        Me.btn_ImportERP_2.Size = New System.Drawing.Size(184, 23)
        Me.btn_ImportERP_2.TabIndex = 46
        Me.btn_ImportERP_2.Text = "Importer..."
        Me.btn_ImportERP_2.UseVisualStyleBackColor = False
        '
        'cbo_env
        '
        Me.cbo_env.BoxWidth = 179
        Me.cbo_env.ImageList = Nothing
        Me.cbo_env.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_env.LabelUnderLine = False
        Me.cbo_env.LbtnButtonEnabled = False
        Me.cbo_env.Location = New System.Drawing.Point(-4, 33)
        Me.cbo_env.Name = "cbo_env"
        Me.cbo_env.RbtnButtonEnabled = False
        Me.cbo_env.Size = New System.Drawing.Size(213, 21)
        Me.cbo_env.TabIndex = 45
        '
        'lbl_Titre_Param2
        '
        Me.lbl_Titre_Param2.Location = New System.Drawing.Point(8, 8)
        Me.lbl_Titre_Param2.Name = "lbl_Titre_Param2"
        Me.lbl_Titre_Param2.Size = New System.Drawing.Size(184, 16)
        Me.lbl_Titre_Param2.TabIndex = 2
        Me.lbl_Titre_Param2.Text = "Paramètres pour l'environnement :"
        '
        'lis_Param2
        '
        Me.lis_Param2.BackColor = System.Drawing.Color.Cornsilk
        Me.lis_Param2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lis_Param2.Location = New System.Drawing.Point(2, 64)
        Me.lis_Param2.Name = "lis_Param2"
        Me.lis_Param2.Size = New System.Drawing.Size(222, 286)
        Me.lis_Param2.TabIndex = 1
        '
        'ong_Param3
        '
        Me.ong_Param3.Controls.Add(Me.lis_Param3)
        Me.ong_Param3.Controls.Add(Me.lbl_Titre_Param3)
        Me.ong_Param3.Location = New System.Drawing.Point(4, 22)
        Me.ong_Param3.Name = "ong_Param3"
        Me.ong_Param3.Size = New System.Drawing.Size(227, 390)
        Me.ong_Param3.TabIndex = 2
        Me.ong_Param3.Text = "Maintenance"
        Me.ong_Param3.UseVisualStyleBackColor = True
        '
        'lis_Param3
        '
        Me.lis_Param3.BackColor = System.Drawing.Color.Cornsilk
        Me.lis_Param3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lis_Param3.Location = New System.Drawing.Point(3, 64)
        Me.lis_Param3.Name = "lis_Param3"
        Me.lis_Param3.Size = New System.Drawing.Size(222, 312)
        Me.lis_Param3.TabIndex = 3
        '
        'lbl_Titre_Param3
        '
        Me.lbl_Titre_Param3.Location = New System.Drawing.Point(3, 8)
        Me.lbl_Titre_Param3.Name = "lbl_Titre_Param3"
        Me.lbl_Titre_Param3.Size = New System.Drawing.Size(184, 42)
        Me.lbl_Titre_Param3.TabIndex = 2
        Me.lbl_Titre_Param3.Text = "Actions de maintenance"
        '
        'cbo_Filtre
        '
        Me.cbo_Filtre.BoxWidth = 284
        Me.cbo_Filtre.ImageList = Nothing
        Me.cbo_Filtre.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Filtre.LabelUnderLine = False
        Me.cbo_Filtre.LbtnButtonEnabled = False
        Me.cbo_Filtre.Location = New System.Drawing.Point(368, 8)
        Me.cbo_Filtre.Name = "cbo_Filtre"
        Me.cbo_Filtre.RbtnButtonEnabled = False
        Me.cbo_Filtre.Size = New System.Drawing.Size(424, 21)
        Me.cbo_Filtre.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(688, 392)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(104, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "Terminer"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_EquipeCom
        '
        Me.btn_EquipeCom.BackColor = System.Drawing.SystemColors.Control
        Me.btn_EquipeCom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_EquipeCom.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_EquipeCom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EquipeCom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_EquipeCom.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_EquipeCom.Location = New System.Drawing.Point(258, 392)
        Me.btn_EquipeCom.Name = "btn_EquipeCom"
        Me.btn_EquipeCom.Size = New System.Drawing.Size(136, 23)
        Me.btn_EquipeCom.TabIndex = 4
        Me.btn_EquipeCom.Text = "Gérer les Groupes..."
        Me.btn_EquipeCom.UseVisualStyleBackColor = False
        '
        'txt_Num_ordre
        '
        Me.txt_Num_ordre.Autoscaling = True
        Me.txt_Num_ordre.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_Num_ordre.BoxWidth = 80
        Me.txt_Num_ordre.Location = New System.Drawing.Point(498, 395)
        Me.txt_Num_ordre.MinValue = 1
        Me.txt_Num_ordre.Name = "txt_Num_ordre"
        Me.txt_Num_ordre.Size = New System.Drawing.Size(80, 20)
        Me.txt_Num_ordre.TabIndex = 5
        Me.txt_Num_ordre.Visible = False
        Me.txt_Num_ordre.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
        '
        'pan_Grille
        '
        Me.pan_Grille.Controls.Add(Me.gri_Param)
        Me.pan_Grille.Controls.Add(Me.ts_Param)
        Me.pan_Grille.Location = New System.Drawing.Point(249, 38)
        Me.pan_Grille.Name = "pan_Grille"
        Me.pan_Grille.Size = New System.Drawing.Size(543, 348)
        Me.pan_Grille.TabIndex = 6
        '
        'ts_Param
        '
        Me.ts_Param.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Param.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Param_Ordonner, Me.btn_ts_Param_Descendre, Me.btn_ts_Param_Monter, Me.sep_ts_Param_Navigation, Me.btn_ts_Param_Supprimer, Me.btn_ts_Param_Modifier, Me.btn_ts_Param_Nouveau, Me.lbl_ts_Param_Titre})
        Me.ts_Param.Location = New System.Drawing.Point(0, 0)
        Me.ts_Param.Name = "ts_Param"
        Me.ts_Param.Size = New System.Drawing.Size(543, 25)
        Me.ts_Param.TabIndex = 44
        '
        'btn_ts_Param_Ordonner
        '
        Me.btn_ts_Param_Ordonner.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Ordonner.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Ordonner.Image = resImages.trier
        Me.btn_ts_Param_Ordonner.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Ordonner.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Param_Ordonner.Name = "btn_ts_Param_Ordonner"
        Me.btn_ts_Param_Ordonner.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Param_Descendre
        '
        Me.btn_ts_Param_Descendre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Descendre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Descendre.Image = resImages.flecheOrangeBas
        Me.btn_ts_Param_Descendre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Descendre.Name = "btn_ts_Param_Descendre"
        Me.btn_ts_Param_Descendre.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param_Descendre.ToolTipText = "Descendre d'une ligne"
        '
        'btn_ts_Param_Monter
        '
        Me.btn_ts_Param_Monter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Monter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Monter.Image = resImages.flecheOrangeHaut
        Me.btn_ts_Param_Monter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Monter.Name = "btn_ts_Param_Monter"
        Me.btn_ts_Param_Monter.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param_Monter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ts_Param_Monter.ToolTipText = "Monter d'une ligne"
        '
        'sep_ts_Param_Navigation
        '
        Me.sep_ts_Param_Navigation.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sep_ts_Param_Navigation.Name = "sep_ts_Param_Navigation"
        Me.sep_ts_Param_Navigation.Size = New System.Drawing.Size(6, 25)
        '
        'btn_ts_Param_Supprimer
        '
        Me.btn_ts_Param_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Param_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Supprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_ts_Param_Supprimer.Name = "btn_ts_Param_Supprimer"
        Me.btn_ts_Param_Supprimer.Size = New System.Drawing.Size(23, 25)
        Me.btn_ts_Param_Supprimer.Text = "Supprimer"
        Me.btn_ts_Param_Supprimer.ToolTipText = "Supprimer un paramètre"
        '
        'btn_ts_Param_Modifier
        '
        Me.btn_ts_Param_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Modifier.Image = resImages.modifier
        Me.btn_ts_Param_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Modifier.Name = "btn_ts_Param_Modifier"
        Me.btn_ts_Param_Modifier.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param_Modifier.ToolTipText = "Modifier un paramètre"
        '
        'btn_ts_Param_Nouveau
        '
        Me.btn_ts_Param_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param_Nouveau.Image = resImages.creer
        Me.btn_ts_Param_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param_Nouveau.Name = "btn_ts_Param_Nouveau"
        Me.btn_ts_Param_Nouveau.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param_Nouveau.ToolTipText = "Ajouter un paramètre"
        '
        'lbl_ts_Param_Titre
        '
        Me.lbl_ts_Param_Titre.Name = "lbl_ts_Param_Titre"
        Me.lbl_ts_Param_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_Param_Titre.Text = "xxx"
        '
        'frmAdminParam
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 432)
        Me.Controls.Add(Me.txt_Num_ordre)
        Me.Controls.Add(Me.pan_Grille)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.cbo_Filtre)
        Me.Controls.Add(Me.ongr_Param)
        Me.Controls.Add(Me.btn_EquipeCom)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminParam"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administration - Paramètres"
        CType(Me.gri_Param, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Param.ResumeLayout(False)
        Me.ong_Param1.ResumeLayout(False)
        Me.ong_Param2.ResumeLayout(False)
        Me.ong_Param3.ResumeLayout(False)
        Me.pan_Grille.ResumeLayout(False)
        Me.pan_Grille.PerformLayout()
        Me.ts_Param.ResumeLayout(False)
        Me.ts_Param.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gri_Param As CalreVo.Controls.VSDataGrid
    Friend WithEvents lis_Param1 As System.Windows.Forms.ListBox
    Friend WithEvents ongr_Param As System.Windows.Forms.TabControl
    Friend WithEvents ong_Param1 As System.Windows.Forms.TabPage
    Friend WithEvents ong_Param2 As System.Windows.Forms.TabPage
    Friend WithEvents lis_Param2 As System.Windows.Forms.ListBox
    Friend WithEvents cbo_env As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Filtre As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lbl_Titre_Param1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Titre_Param2 As System.Windows.Forms.Label
    Friend WithEvents btn_EquipeCom As System.Windows.Forms.Button
    Friend WithEvents btn_ImportERP_2 As System.Windows.Forms.Button
    Friend WithEvents pan_Grille As System.Windows.Forms.Panel
    Friend WithEvents ts_Param As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Param_Descendre As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param_Monter As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep_ts_Param_Navigation As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Param_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Param_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_ts_Param_Ordonner As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_Num_ordre As CalreVo.Controls.VSTextBox
    Friend WithEvents ong_Param3 As System.Windows.Forms.TabPage
    Friend WithEvents lbl_Titre_Param3 As System.Windows.Forms.Label
    Friend WithEvents lis_Param3 As System.Windows.Forms.ListBox
End Class
