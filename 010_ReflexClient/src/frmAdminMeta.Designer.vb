<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminMeta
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminMeta))
        Me.btn_OK = New System.Windows.Forms.Button
        Me.cbo_Filtre = New CalreVo.Controls.VSComboBox
        Me.gri_Param1 = New CalreVo.Controls.VSDataGrid
        Me.gri_Param2 = New CalreVo.Controls.VSDataGrid
        Me.lbl_Warning = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ts_Param1 = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Param1_Droite = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param1_Descendre = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param1_Monter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Param1_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param1_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Param1_Titre = New System.Windows.Forms.ToolStripLabel
        Me.ts_Param2 = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Param2_Gauche = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param2_Descendre = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param2_Monter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Param2_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Param2_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Param2_Titre = New System.Windows.Forms.ToolStripLabel
        CType(Me.gri_Param1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_Param2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ts_Param1.SuspendLayout()
        Me.ts_Param2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(560, 376)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "Terminer"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'cbo_Filtre
        '
        Me.cbo_Filtre.BoxBackColor = System.Drawing.SystemColors.Window
        Me.cbo_Filtre.BoxForeColor = System.Drawing.SystemColors.WindowText
        Me.cbo_Filtre.DataSource = Nothing
        Me.cbo_Filtre.LabelAlignment = System.Drawing.StringAlignment.Near
        Me.cbo_Filtre.LabelText = ""
        Me.cbo_Filtre.LabelUnderLine = False
        Me.cbo_Filtre.BoxWidth = 124
        Me.cbo_Filtre.LbtnButtonEnabled = False
        Me.cbo_Filtre.LineColor = System.Drawing.SystemColors.Window
        Me.cbo_Filtre.Location = New System.Drawing.Point(160, 8)
        Me.cbo_Filtre.MaxDropDownItems = 8
        Me.cbo_Filtre.Name = "cbo_Filtre"
        Me.cbo_Filtre.RbtnButtonEnabled = False
        Me.cbo_Filtre.SelectedIndex = -1
        Me.cbo_Filtre.SelectedKey = "-1"
        Me.cbo_Filtre.SelectedValue = Nothing
        Me.cbo_Filtre.Size = New System.Drawing.Size(324, 21)
        Me.cbo_Filtre.TabIndex = 5
        '
        'gri_Param1
        '
        Me.gri_Param1.AllowColumnMoving = False
        Me.gri_Param1.AllowDrop = True
        Me.gri_Param1.AllowSorting = False
        Me.gri_Param1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param1.BackColor = System.Drawing.Color.White
        Me.gri_Param1.BackgroundColor = System.Drawing.Color.White
        Me.gri_Param1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param1.BreakSumPrinted = False
        Me.gri_Param1.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param1.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param1.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param1.CaptionText = "Ma table"
        Me.gri_Param1.CaptionVisible = False
        Me.gri_Param1.DataMember = ""
        Me.gri_Param1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Param1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param1.Location = New System.Drawing.Point(0, 25)
        Me.gri_Param1.Name = "gri_Param1"
        Me.gri_Param1.PreferredColumnWidth = 50
        Me.gri_Param1.PreferredRowHeight = 15
        Me.gri_Param1.ReadOnly = True
        Me.gri_Param1.ReportSumPrinted = False
        Me.gri_Param1.RowHeaderWidth = 30
        Me.gri_Param1.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param1.RowSelectionEnabled = False
        Me.gri_Param1.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param1.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param1.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param1.Size = New System.Drawing.Size(312, 295)
        Me.gri_Param1.TabIndex = 6
        Me.gri_Param1.UseAlternateColor = False
        '
        'gri_Param2
        '
        Me.gri_Param2.AllowColumnMoving = False
        Me.gri_Param2.AllowDrop = True
        Me.gri_Param2.AllowSorting = False
        Me.gri_Param2.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param2.BackColor = System.Drawing.Color.White
        Me.gri_Param2.BackgroundColor = System.Drawing.Color.White
        Me.gri_Param2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param2.BreakSumPrinted = False
        Me.gri_Param2.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param2.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param2.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param2.CaptionText = "Ma table"
        Me.gri_Param2.CaptionVisible = False
        Me.gri_Param2.DataMember = ""
        Me.gri_Param2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Param2.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param2.Location = New System.Drawing.Point(0, 25)
        Me.gri_Param2.Name = "gri_Param2"
        Me.gri_Param2.PreferredColumnWidth = 50
        Me.gri_Param2.PreferredRowHeight = 15
        Me.gri_Param2.ReadOnly = True
        Me.gri_Param2.ReportSumPrinted = False
        Me.gri_Param2.RowHeaderWidth = 30
        Me.gri_Param2.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param2.RowSelectionEnabled = False
        Me.gri_Param2.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param2.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param2.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param2.Size = New System.Drawing.Size(309, 294)
        Me.gri_Param2.TabIndex = 6
        Me.gri_Param2.UseAlternateColor = False
        '
        'lbl_Warning
        '
        Me.lbl_Warning.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Warning.Location = New System.Drawing.Point(13, 381)
        Me.lbl_Warning.Name = "lbl_Warning"
        Me.lbl_Warning.Size = New System.Drawing.Size(444, 16)
        Me.lbl_Warning.TabIndex = 10
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.gri_Param1)
        Me.Panel1.Controls.Add(Me.ts_Param1)
        Me.Panel1.Location = New System.Drawing.Point(6, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(312, 320)
        Me.Panel1.TabIndex = 11
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.gri_Param2)
        Me.Panel2.Controls.Add(Me.ts_Param2)
        Me.Panel2.Location = New System.Drawing.Point(327, 48)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(309, 319)
        Me.Panel2.TabIndex = 12
        '
        'ts_Param1
        '
        Me.ts_Param1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Param1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Param1_Droite, Me.btn_ts_Param1_Descendre, Me.btn_ts_Param1_Monter, Me.ToolStripSeparator1, Me.btn_ts_Param1_Modifier, Me.btn_ts_Param1_Nouveau, Me.lbl_ts_Param1_Titre})
        Me.ts_Param1.Location = New System.Drawing.Point(0, 0)
        Me.ts_Param1.Name = "ts_Param1"
        Me.ts_Param1.Size = New System.Drawing.Size(312, 25)
        Me.ts_Param1.TabIndex = 45
        '
        'btn_ts_Param1_Droite
        '
        Me.btn_ts_Param1_Droite.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param1_Droite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param1_Droite.Image = resImages.flecheDroite
        Me.btn_ts_Param1_Droite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param1_Droite.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Param1_Droite.Name = "btn_ts_Param1_Droite"
        Me.btn_ts_Param1_Droite.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Param1_Descendre
        '
        Me.btn_ts_Param1_Descendre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param1_Descendre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param1_Descendre.Image = resImages.flecheOrangeBas
        Me.btn_ts_Param1_Descendre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param1_Descendre.Name = "btn_ts_Param1_Descendre"
        Me.btn_ts_Param1_Descendre.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param1_Descendre.ToolTipText = "Descendre d'une ligne"
        '
        'btn_ts_Param1_Monter
        '
        Me.btn_ts_Param1_Monter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param1_Monter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param1_Monter.Image = resImages.flecheOrangeHaut
        Me.btn_ts_Param1_Monter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param1_Monter.Name = "btn_ts_Param1_Monter"
        Me.btn_ts_Param1_Monter.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param1_Monter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ts_Param1_Monter.ToolTipText = "Monter d'une ligne"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btn_ts_Param1_Modifier
        '
        Me.btn_ts_Param1_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param1_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param1_Modifier.Image = resImages.modifier
        Me.btn_ts_Param1_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param1_Modifier.Name = "btn_ts_Param1_Modifier"
        Me.btn_ts_Param1_Modifier.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param1_Modifier.ToolTipText = "Modifier un élément"
        '
        'btn_ts_Param1_Nouveau
        '
        Me.btn_ts_Param1_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param1_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param1_Nouveau.Image = resImages.creer
        Me.btn_ts_Param1_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param1_Nouveau.Name = "btn_ts_Param1_Nouveau"
        Me.btn_ts_Param1_Nouveau.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param1_Nouveau.ToolTipText = "Ajouter un élement"
        '
        'lbl_ts_Param1_Titre
        '
        Me.lbl_ts_Param1_Titre.Name = "lbl_ts_Param1_Titre"
        Me.lbl_ts_Param1_Titre.Size = New System.Drawing.Size(25, 22)
        Me.lbl_ts_Param1_Titre.Text = "xxx"
        '
        'ts_Param2
        '
        Me.ts_Param2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Param2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Param2_Descendre, Me.btn_ts_Param2_Monter, Me.btn_ts_Param2_Gauche, Me.ToolStripSeparator2, Me.btn_ts_Param2_Modifier, Me.btn_ts_Param2_Nouveau, Me.lbl_ts_Param2_Titre})
        Me.ts_Param2.Location = New System.Drawing.Point(0, 0)
        Me.ts_Param2.Name = "ts_Param2"
        Me.ts_Param2.Size = New System.Drawing.Size(309, 25)
        Me.ts_Param2.TabIndex = 45
        '
        'btn_ts_Param2_Gauche
        '
        Me.btn_ts_Param2_Gauche.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param2_Gauche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param2_Gauche.Image = resImages.flecheGauche
        Me.btn_ts_Param2_Gauche.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param2_Gauche.Name = "btn_ts_Param2_Gauche"
        Me.btn_ts_Param2_Gauche.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Param2_Descendre
        '
        Me.btn_ts_Param2_Descendre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param2_Descendre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param2_Descendre.Image = resImages.flecheOrangeBas
        Me.btn_ts_Param2_Descendre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param2_Descendre.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Param2_Descendre.Name = "btn_ts_Param2_Descendre"
        Me.btn_ts_Param2_Descendre.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param2_Descendre.ToolTipText = "Descendre d'une ligne"
        '
        'btn_ts_Param2_Monter
        '
        Me.btn_ts_Param2_Monter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param2_Monter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param2_Monter.Image = resImages.flecheOrangeHaut
        Me.btn_ts_Param2_Monter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param2_Monter.Name = "btn_ts_Param2_Monter"
        Me.btn_ts_Param2_Monter.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param2_Monter.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ts_Param2_Monter.ToolTipText = "Monter d'une ligne"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'btn_ts_Param2_Modifier
        '
        Me.btn_ts_Param2_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param2_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param2_Modifier.Image = resImages.modifier
        Me.btn_ts_Param2_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param2_Modifier.Name = "btn_ts_Param2_Modifier"
        Me.btn_ts_Param2_Modifier.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param2_Modifier.ToolTipText = "Modifier un élément"
        '
        'btn_ts_Param2_Nouveau
        '
        Me.btn_ts_Param2_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Param2_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Param2_Nouveau.Image = resImages.creer
        Me.btn_ts_Param2_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Param2_Nouveau.Name = "btn_ts_Param2_Nouveau"
        Me.btn_ts_Param2_Nouveau.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Param2_Nouveau.ToolTipText = "Ajouter un élément"
        '
        'lbl_ts_Param2_Titre
        '
        Me.lbl_ts_Param2_Titre.Name = "lbl_ts_Param2_Titre"
        Me.lbl_ts_Param2_Titre.Size = New System.Drawing.Size(25, 22)
        Me.lbl_ts_Param2_Titre.Text = "xxx"
        '
        'frmAdminMeta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 408)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lbl_Warning)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.cbo_Filtre)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminMeta"
        Me.Text = "frmAdminMeta"
        CType(Me.gri_Param1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_Param2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ts_Param1.ResumeLayout(False)
        Me.ts_Param1.PerformLayout()
        Me.ts_Param2.ResumeLayout(False)
        Me.ts_Param2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents cbo_Filtre As CalreVo.Controls.VSComboBox
    Friend WithEvents gri_Param1 As CalreVo.Controls.VSDataGrid
    Friend WithEvents gri_Param2 As CalreVo.Controls.VSDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ts_Param1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Param1_Droite As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param1_Descendre As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param1_Monter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Param1_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param1_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Param1_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ts_Param2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Param2_Gauche As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param2_Descendre As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param2_Monter As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Param2_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Param2_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Param2_Titre As System.Windows.Forms.ToolStripLabel

    Friend WithEvents lbl_Warning As System.Windows.Forms.Label
End Class
