<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMajAvanceGroupe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMajAvanceGroupe))
        Me.pan_Bas = New System.Windows.Forms.Panel
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.pan_Droite = New System.Windows.Forms.Panel
        Me.btn_Dernier = New System.Windows.Forms.Button
        Me.btn_Premier = New System.Windows.Forms.Button
        Me.btn_Descendre = New System.Windows.Forms.Button
        Me.btn_Monter = New System.Windows.Forms.Button
        Me.ts_Groupe = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Groupe_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Groupe_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Groupe_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Groupe_Titre = New System.Windows.Forms.ToolStripLabel
        Me.tvw_Groupe = New System.Windows.Forms.TreeView
        Me.iml_Treeview = New System.Windows.Forms.ImageList(Me.components)
        Me.popr_ts_Treeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_nouveauGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pan_Bas.SuspendLayout()
        Me.pan_Droite.SuspendLayout()
        Me.ts_Groupe.SuspendLayout()
        Me.popr_ts_Treeview.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_Bas
        '
        Me.pan_Bas.Controls.Add(Me.btn_OK)
        Me.pan_Bas.Controls.Add(Me.btn_Annuler)
        Me.pan_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Bas.Location = New System.Drawing.Point(0, 496)
        Me.pan_Bas.Name = "pan_Bas"
        Me.pan_Bas.Size = New System.Drawing.Size(747, 40)
        Me.pan_Bas.TabIndex = 59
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
        Me.btn_OK.Location = New System.Drawing.Point(571, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 56
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(659, 8)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 57
        Me.btn_Annuler.Text = "Annuler"
        '
        'pan_Droite
        '
        Me.pan_Droite.Controls.Add(Me.btn_Dernier)
        Me.pan_Droite.Controls.Add(Me.btn_Premier)
        Me.pan_Droite.Controls.Add(Me.btn_Descendre)
        Me.pan_Droite.Controls.Add(Me.btn_Monter)
        Me.pan_Droite.Dock = System.Windows.Forms.DockStyle.Right
        Me.pan_Droite.Location = New System.Drawing.Point(676, 0)
        Me.pan_Droite.Name = "pan_Droite"
        Me.pan_Droite.Size = New System.Drawing.Size(71, 496)
        Me.pan_Droite.TabIndex = 60
        '
        'btn_Dernier
        '
        Me.btn_Dernier.Image = resImages.flecheDernier
        Me.btn_Dernier.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Dernier.Location = New System.Drawing.Point(19, 294)
        Me.btn_Dernier.Name = "btn_Dernier"
        Me.btn_Dernier.Size = New System.Drawing.Size(32, 24)
        Me.btn_Dernier.TabIndex = 13
        '
        'btn_Premier
        '
        Me.btn_Premier.Image = resImages.flechePremier
        Me.btn_Premier.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Premier.Location = New System.Drawing.Point(19, 156)
        Me.btn_Premier.Name = "btn_Premier"
        Me.btn_Premier.Size = New System.Drawing.Size(32, 24)
        Me.btn_Premier.TabIndex = 10
        '
        'btn_Descendre
        '
        Me.btn_Descendre.Image = CType(resources.GetObject("btn_Descendre.Image"), System.Drawing.Image)
        Me.btn_Descendre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Descendre.Location = New System.Drawing.Point(19, 236)
        Me.btn_Descendre.Name = "btn_Descendre"
        Me.btn_Descendre.Size = New System.Drawing.Size(32, 24)
        Me.btn_Descendre.TabIndex = 12
        '
        'btn_Monter
        '
        Me.btn_Monter.Image = CType(resources.GetObject("btn_Monter.Image"), System.Drawing.Image)
        Me.btn_Monter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Monter.Location = New System.Drawing.Point(19, 211)
        Me.btn_Monter.Name = "btn_Monter"
        Me.btn_Monter.Size = New System.Drawing.Size(32, 24)
        Me.btn_Monter.TabIndex = 11
        '
        'ts_Groupe
        '
        Me.ts_Groupe.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Groupe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Groupe_Supprimer, Me.btn_ts_Groupe_Modifier, Me.btn_ts_Groupe_Nouveau, Me.lbl_ts_Groupe_Titre})
        Me.ts_Groupe.Location = New System.Drawing.Point(0, 0)
        Me.ts_Groupe.Name = "ts_Groupe"
        Me.ts_Groupe.Size = New System.Drawing.Size(676, 25)
        Me.ts_Groupe.TabIndex = 61
        '
        'btn_ts_Groupe_Supprimer
        '
        Me.btn_ts_Groupe_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Groupe_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Groupe_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Groupe_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Groupe_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Groupe_Supprimer.Name = "btn_ts_Groupe_Supprimer"
        Me.btn_ts_Groupe_Supprimer.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Groupe_Modifier
        '
        Me.btn_ts_Groupe_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Groupe_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Groupe_Modifier.Image = resImages.modifier
        Me.btn_ts_Groupe_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Groupe_Modifier.Name = "btn_ts_Groupe_Modifier"
        Me.btn_ts_Groupe_Modifier.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Groupe_Nouveau
        '
        Me.btn_ts_Groupe_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Groupe_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Groupe_Nouveau.Image = resImages.creer
        Me.btn_ts_Groupe_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Groupe_Nouveau.Name = "btn_ts_Groupe_Nouveau"
        Me.btn_ts_Groupe_Nouveau.Size = New System.Drawing.Size(23, 22)
        '
        'lbl_ts_Groupe_Titre
        '
        Me.lbl_ts_Groupe_Titre.Name = "lbl_ts_Groupe_Titre"
        Me.lbl_ts_Groupe_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_Groupe_Titre.Text = "xxx"
        '
        'tvw_Groupe
        '
        Me.tvw_Groupe.AllowDrop = True
        Me.tvw_Groupe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvw_Groupe.HideSelection = False
        Me.tvw_Groupe.ImageIndex = 0
        Me.tvw_Groupe.ImageList = Me.iml_Treeview
        Me.tvw_Groupe.Location = New System.Drawing.Point(0, 25)
        Me.tvw_Groupe.Name = "tvw_Groupe"
        Me.tvw_Groupe.SelectedImageIndex = 0
        Me.tvw_Groupe.Size = New System.Drawing.Size(676, 471)
        Me.tvw_Groupe.Sorted = True
        Me.tvw_Groupe.TabIndex = 62
        '
        'iml_Treeview
        '
        Me.iml_Treeview.ImageStream = CType(resources.GetObject("iml_Treeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Treeview.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Treeview.Images.SetKeyName(0, "groupe_ferme_std.ico")
        Me.iml_Treeview.Images.SetKeyName(1, "groupe_ferme_spe.ico")
        Me.iml_Treeview.Images.SetKeyName(2, "groupe_ouvert_std.ico")
        Me.iml_Treeview.Images.SetKeyName(3, "groupe_ouvert_spe.ico")
        Me.iml_Treeview.Images.SetKeyName(4, "mesure_std.ico")
        Me.iml_Treeview.Images.SetKeyName(5, "mesure_spe.ico")
        '
        'popr_ts_Treeview
        '
        Me.popr_ts_Treeview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_nouveauGroupe, Me.pop_ts_ModifierGroupe, Me.pop_ts_SupprimerGroupe})
        Me.popr_ts_Treeview.Name = "popr_ts_Treeview"
        Me.popr_ts_Treeview.Size = New System.Drawing.Size(139, 70)
        '
        'pop_ts_nouveauGroupe
        '
        Me.pop_ts_nouveauGroupe.MergeIndex = 0
        Me.pop_ts_nouveauGroupe.Name = "pop_ts_nouveauGroupe"
        Me.pop_ts_nouveauGroupe.Size = New System.Drawing.Size(138, 22)
        Me.pop_ts_nouveauGroupe.Text = "Nouvelle..."
        '
        'pop_ts_ModifierGroupe
        '
        Me.pop_ts_ModifierGroupe.MergeIndex = 1
        Me.pop_ts_ModifierGroupe.Name = "pop_ts_ModifierGroupe"
        Me.pop_ts_ModifierGroupe.Size = New System.Drawing.Size(138, 22)
        Me.pop_ts_ModifierGroupe.Text = "&Modifier..."
        '
        'pop_ts_SupprimerGroupe
        '
        Me.pop_ts_SupprimerGroupe.MergeIndex = 2
        Me.pop_ts_SupprimerGroupe.Name = "pop_ts_SupprimerGroupe"
        Me.pop_ts_SupprimerGroupe.Size = New System.Drawing.Size(138, 22)
        Me.pop_ts_SupprimerGroupe.Text = "&Supprimer..."
        '
        'frmCubeMajAvanceGroupe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 536)
        Me.ContextMenuStrip = Me.popr_ts_Treeview
        Me.Controls.Add(Me.tvw_Groupe)
        Me.Controls.Add(Me.ts_Groupe)
        Me.Controls.Add(Me.pan_Droite)
        Me.Controls.Add(Me.pan_Bas)
        Me.KeyPreview = True
        Me.Name = "frmCubeMajAvanceGroupe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCubeMajAvanceGroupe"
        Me.pan_Bas.ResumeLayout(False)
        Me.pan_Droite.ResumeLayout(False)
        Me.ts_Groupe.ResumeLayout(False)
        Me.ts_Groupe.PerformLayout()
        Me.popr_ts_Treeview.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pan_Bas As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents pan_Droite As System.Windows.Forms.Panel
    Friend WithEvents ts_Groupe As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Groupe_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Groupe_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Groupe_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Groupe_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tvw_Groupe As System.Windows.Forms.TreeView
    Friend WithEvents btn_Dernier As System.Windows.Forms.Button
    Friend WithEvents btn_Premier As System.Windows.Forms.Button
    Friend WithEvents btn_Descendre As System.Windows.Forms.Button
    Friend WithEvents btn_Monter As System.Windows.Forms.Button
    Friend WithEvents iml_Treeview As System.Windows.Forms.ImageList
    Friend WithEvents popr_ts_Treeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_nouveauGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierGroupe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerGroupe As System.Windows.Forms.ToolStripMenuItem

End Class
