<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerStandard
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickerStandard))
        Me.gri_Liste = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.ts_Outils = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Outils_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.pan_Recherche = New System.Windows.Forms.Panel
        Me.btn_InitRechercher = New System.Windows.Forms.Button
        Me.btn_Rechercher = New System.Windows.Forms.Button
        Me.txt_Rechercher = New CalreVo.Controls.VSFilterTextBox
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.ts_Outils.SuspendLayout()
        Me.pan_Recherche.SuspendLayout()
        Me.SuspendLayout()
        '
        'gri_Liste
        '
        Me.gri_Liste.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Liste.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_Liste.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_Liste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Liste.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Liste.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Liste.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Liste.CaptionVisible = False
        Me.gri_Liste.DataMember = ""
        Me.gri_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Liste.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Liste.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Liste.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Liste.FlatMode = True
        Me.gri_Liste.GridLineColor = System.Drawing.Color.White
        Me.gri_Liste.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Liste.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_Liste.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Liste.Location = New System.Drawing.Point(0, 57)
        Me.gri_Liste.Name = "gri_Liste"
        Me.gri_Liste.PreferredColumnWidth = 50
        Me.gri_Liste.PreferredRowHeight = 15
        Me.gri_Liste.ReadOnly = True
        Me.gri_Liste.RowHeaderWidth = 30
        Me.gri_Liste.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Liste.RowSelectionEnabled = False
        Me.gri_Liste.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Liste.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Liste.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Liste.Size = New System.Drawing.Size(347, 287)
        Me.gri_Liste.TabIndex = 2
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(267, 5)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 344)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(347, 32)
        Me.pan_bas.TabIndex = 3
        '
        'ts_Outils
        '
        Me.ts_Outils.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Outils_Supprimer, Me.btn_ts_Outils_Modifier, Me.btn_ts_Outils_Nouveau})
        Me.ts_Outils.Location = New System.Drawing.Point(0, 32)
        Me.ts_Outils.Name = "ts_Outils"
        Me.ts_Outils.Size = New System.Drawing.Size(347, 25)
        Me.ts_Outils.TabIndex = 1
        '
        'btn_ts_Outils_Supprimer
        '
        Me.btn_ts_Outils_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Outils_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Outils_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Outils_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Outils_Supprimer.Name = "btn_ts_Outils_Supprimer"
        Me.btn_ts_Outils_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Outils_Supprimer.Text = "Supprimer"
        '
        'btn_ts_Outils_Modifier
        '
        Me.btn_ts_Outils_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Outils_Modifier.Image = resImages.modifier
        Me.btn_ts_Outils_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Outils_Modifier.Name = "btn_ts_Outils_Modifier"
        Me.btn_ts_Outils_Modifier.Size = New System.Drawing.Size(72, 22)
        Me.btn_ts_Outils_Modifier.Text = "Modifier"
        '
        'btn_ts_Outils_Nouveau
        '
        Me.btn_ts_Outils_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Outils_Nouveau.Image = resImages.creer
        Me.btn_ts_Outils_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Outils_Nouveau.Name = "btn_ts_Outils_Nouveau"
        Me.btn_ts_Outils_Nouveau.Size = New System.Drawing.Size(74, 22)
        Me.btn_ts_Outils_Nouveau.Text = "Nouvelle"
        '
        'pan_Recherche
        '
        Me.pan_Recherche.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_Recherche.Controls.Add(Me.btn_InitRechercher)
        Me.pan_Recherche.Controls.Add(Me.btn_Rechercher)
        Me.pan_Recherche.Controls.Add(Me.txt_Rechercher)
        Me.pan_Recherche.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Recherche.Location = New System.Drawing.Point(0, 0)
        Me.pan_Recherche.Name = "pan_Recherche"
        Me.pan_Recherche.Size = New System.Drawing.Size(347, 32)
        Me.pan_Recherche.TabIndex = 0
        '
        'btn_InitRechercher
        '
        Me.btn_InitRechercher.BackgroundImage = CType(resources.GetObject("btn_InitRechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_InitRechercher.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_InitRechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_InitRechercher.Location = New System.Drawing.Point(320, 8)
        Me.btn_InitRechercher.Name = "btn_InitRechercher"
        Me.btn_InitRechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_InitRechercher.TabIndex = 2
        '
        'btn_Rechercher
        '
        Me.btn_Rechercher.BackgroundImage = CType(resources.GetObject("btn_Rechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_Rechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Rechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Rechercher.Location = New System.Drawing.Point(296, 8)
        Me.btn_Rechercher.Name = "btn_Rechercher"
        Me.btn_Rechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_Rechercher.TabIndex = 1
        '
        'txt_Rechercher
        '
        Me.txt_Rechercher.Autoscaling = True
        Me.txt_Rechercher.BoxWidth = 200
        Me.txt_Rechercher.LabelText = "Rechercher :"
        Me.txt_Rechercher.LabelUnderLine = False
        Me.txt_Rechercher.Location = New System.Drawing.Point(3, 8)
        Me.txt_Rechercher.MinValue = -2147483648
        Me.txt_Rechercher.Name = "txt_Rechercher"
        Me.txt_Rechercher.Size = New System.Drawing.Size(288, 20)
        Me.txt_Rechercher.TabIndex = 0
        '
        'frmPickerStandard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 376)
        Me.Controls.Add(Me.gri_Liste)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.pan_bas)
        Me.Controls.Add(Me.pan_Recherche)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerStandard"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Recherche"
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.ts_Outils.ResumeLayout(False)
        Me.ts_Outils.PerformLayout()
        Me.pan_Recherche.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents gri_Liste As CalreVo.Controls.VSDataGrid
    Friend WithEvents ts_Outils As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Outils_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Outils_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents pan_Recherche As System.Windows.Forms.Panel
    Friend WithEvents btn_InitRechercher As System.Windows.Forms.Button
    Friend WithEvents btn_Rechercher As System.Windows.Forms.Button
    Friend WithEvents txt_Rechercher As CalreVo.Controls.VSFilterTextBox

End Class
