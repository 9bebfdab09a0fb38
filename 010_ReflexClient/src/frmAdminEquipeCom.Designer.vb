<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminEquipeCom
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminEquipeCom))
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_Bas = New System.Windows.Forms.Panel
        Me.tvw_EquipeCom = New System.Windows.Forms.TreeView
        Me.popr_ts_Treeview = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_nouveauEquipe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierEquipe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerEquipe = New System.Windows.Forms.ToolStripMenuItem
        Me.iml_Treeview = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Retirer = New System.Windows.Forms.Button
        Me.btn_Ajouter = New System.Windows.Forms.Button
        Me.pan_Commercial = New System.Windows.Forms.Panel
        Me.lvw_Commercial = New System.Windows.Forms.ListView
        Me.ts_Commercial = New System.Windows.Forms.ToolStrip
        Me.lbl_ts_Commercial_Titre = New System.Windows.Forms.ToolStripLabel
        Me.ts_EquipeCom = New System.Windows.Forms.ToolStrip
        Me.btn_ts_EquipeCom_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_EquipeCom_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_EquipeCom_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_EquipeCom_Titre = New System.Windows.Forms.ToolStripLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.pan_Bas.SuspendLayout()
        Me.popr_ts_Treeview.SuspendLayout()
        Me.pan_Commercial.SuspendLayout()
        Me.ts_Commercial.SuspendLayout()
        Me.ts_EquipeCom.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(674, 8)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 57
        Me.btn_Annuler.Text = "Annuler"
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
        Me.btn_OK.Location = New System.Drawing.Point(586, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 56
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_Bas
        '
        Me.pan_Bas.Controls.Add(Me.btn_OK)
        Me.pan_Bas.Controls.Add(Me.btn_Annuler)
        Me.pan_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Bas.Location = New System.Drawing.Point(0, 462)
        Me.pan_Bas.Name = "pan_Bas"
        Me.pan_Bas.Size = New System.Drawing.Size(762, 40)
        Me.pan_Bas.TabIndex = 58
        '
        'tvw_EquipeCom
        '
        Me.tvw_EquipeCom.AllowDrop = True
        Me.tvw_EquipeCom.ContextMenuStrip = Me.popr_ts_Treeview
        Me.tvw_EquipeCom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvw_EquipeCom.HideSelection = False
        Me.tvw_EquipeCom.ImageIndex = 0
        Me.tvw_EquipeCom.ImageList = Me.iml_Treeview
        Me.tvw_EquipeCom.Location = New System.Drawing.Point(0, 25)
        Me.tvw_EquipeCom.Name = "tvw_EquipeCom"
        Me.tvw_EquipeCom.SelectedImageIndex = 0
        Me.tvw_EquipeCom.Size = New System.Drawing.Size(323, 437)
        Me.tvw_EquipeCom.Sorted = True
        Me.tvw_EquipeCom.TabIndex = 59
        '
        'popr_ts_Treeview
        '
        Me.popr_ts_Treeview.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_nouveauEquipe, Me.pop_ts_ModifierEquipe, Me.pop_ts_SupprimerEquipe})
        Me.popr_ts_Treeview.Name = "popr_ts_Treeview"
        Me.popr_ts_Treeview.Size = New System.Drawing.Size(153, 92)
        '
        'pop_ts_nouveauEquipe
        '
        Me.pop_ts_nouveauEquipe.MergeIndex = 0
        Me.pop_ts_nouveauEquipe.Name = "pop_ts_nouveauEquipe"
        Me.pop_ts_nouveauEquipe.Size = New System.Drawing.Size(152, 22)
        Me.pop_ts_nouveauEquipe.Text = "Nouvelle..."
        '
        'pop_ts_ModifierEquipe
        '
        Me.pop_ts_ModifierEquipe.MergeIndex = 1
        Me.pop_ts_ModifierEquipe.Name = "pop_ts_ModifierEquipe"
        Me.pop_ts_ModifierEquipe.Size = New System.Drawing.Size(152, 22)
        Me.pop_ts_ModifierEquipe.Text = "&Modifier..."
        '
        'pop_ts_SupprimerEquipe
        '
        Me.pop_ts_SupprimerEquipe.MergeIndex = 2
        Me.pop_ts_SupprimerEquipe.Name = "pop_ts_SupprimerEquipe"
        Me.pop_ts_SupprimerEquipe.Size = New System.Drawing.Size(152, 22)
        Me.pop_ts_SupprimerEquipe.Text = "&Supprimer..."
        '
        'iml_Treeview
        '
        Me.iml_Treeview.ImageStream = CType(resources.GetObject("iml_Treeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Treeview.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Treeview.Images.SetKeyName(0, "")
        Me.iml_Treeview.Images.SetKeyName(1, "")
        Me.iml_Treeview.Images.SetKeyName(2, "")
        '
        'btn_Retirer
        '
        Me.btn_Retirer.Image = CType(resources.GetObject("btn_Retirer.Image"), System.Drawing.Image)
        Me.btn_Retirer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Retirer.Location = New System.Drawing.Point(2, 187)
        Me.btn_Retirer.Name = "btn_Retirer"
        Me.btn_Retirer.Size = New System.Drawing.Size(32, 24)
        Me.btn_Retirer.TabIndex = 65
        '
        'btn_Ajouter
        '
        Me.btn_Ajouter.Image = CType(resources.GetObject("btn_Ajouter.Image"), System.Drawing.Image)
        Me.btn_Ajouter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Ajouter.Location = New System.Drawing.Point(3, 237)
        Me.btn_Ajouter.Name = "btn_Ajouter"
        Me.btn_Ajouter.Size = New System.Drawing.Size(32, 24)
        Me.btn_Ajouter.TabIndex = 66
        '
        'pan_Commercial
        '
        Me.pan_Commercial.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pan_Commercial.Controls.Add(Me.lvw_Commercial)
        Me.pan_Commercial.Controls.Add(Me.ts_Commercial)
        Me.pan_Commercial.Location = New System.Drawing.Point(41, 2)
        Me.pan_Commercial.Name = "pan_Commercial"
        Me.pan_Commercial.Size = New System.Drawing.Size(394, 462)
        Me.pan_Commercial.TabIndex = 64
        '
        'lvw_Commercial
        '
        Me.lvw_Commercial.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.lvw_Commercial.AllowDrop = True
        Me.lvw_Commercial.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvw_Commercial.HideSelection = False
        Me.lvw_Commercial.Location = New System.Drawing.Point(0, 25)
        Me.lvw_Commercial.MultiSelect = False
        Me.lvw_Commercial.Name = "lvw_Commercial"
        Me.lvw_Commercial.Size = New System.Drawing.Size(394, 437)
        Me.lvw_Commercial.SmallImageList = Me.iml_Treeview
        Me.lvw_Commercial.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvw_Commercial.TabIndex = 63
        Me.lvw_Commercial.UseCompatibleStateImageBehavior = False
        Me.lvw_Commercial.View = System.Windows.Forms.View.List
        '
        'ts_Commercial
        '
        Me.ts_Commercial.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Commercial.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_ts_Commercial_Titre})
        Me.ts_Commercial.Location = New System.Drawing.Point(0, 0)
        Me.ts_Commercial.Name = "ts_Commercial"
        Me.ts_Commercial.Size = New System.Drawing.Size(394, 25)
        Me.ts_Commercial.TabIndex = 64
        '
        'lbl_ts_Commercial_Titre
        '
        Me.lbl_ts_Commercial_Titre.Name = "lbl_ts_Commercial_Titre"
        Me.lbl_ts_Commercial_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_Commercial_Titre.Text = "xxx"
        '
        'ts_EquipeCom
        '
        Me.ts_EquipeCom.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_EquipeCom.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_EquipeCom_Supprimer, Me.btn_ts_EquipeCom_Modifier, Me.btn_ts_EquipeCom_Nouveau, Me.lbl_ts_EquipeCom_Titre})
        Me.ts_EquipeCom.Location = New System.Drawing.Point(0, 0)
        Me.ts_EquipeCom.Name = "ts_EquipeCom"
        Me.ts_EquipeCom.Size = New System.Drawing.Size(323, 25)
        Me.ts_EquipeCom.TabIndex = 60
        '
        'btn_ts_EquipeCom_Supprimer
        '
        Me.btn_ts_EquipeCom_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EquipeCom_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EquipeCom_Supprimer.Image = resImages.supprimer
        Me.btn_ts_EquipeCom_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_EquipeCom_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_EquipeCom_Supprimer.Name = "btn_ts_EquipeCom_Supprimer"
        Me.btn_ts_EquipeCom_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_EquipeCom_Supprimer.Text = "Supprimer"
        Me.btn_ts_EquipeCom_Supprimer.ToolTipText = "Supprimer une équipe commerciale"
        '
        'btn_ts_EquipeCom_Modifier
        '
        Me.btn_ts_EquipeCom_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EquipeCom_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EquipeCom_Modifier.Image = resImages.modifier
        Me.btn_ts_EquipeCom_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_EquipeCom_Modifier.Name = "btn_ts_EquipeCom_Modifier"
        Me.btn_ts_EquipeCom_Modifier.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_EquipeCom_Modifier.ToolTipText = "Modifier le nom d'une équipe commerciale"
        '
        'btn_ts_EquipeCom_Nouveau
        '
        Me.btn_ts_EquipeCom_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EquipeCom_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EquipeCom_Nouveau.Image = resImages.creer
        Me.btn_ts_EquipeCom_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_EquipeCom_Nouveau.Name = "btn_ts_EquipeCom_Nouveau"
        Me.btn_ts_EquipeCom_Nouveau.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_EquipeCom_Nouveau.ToolTipText = "Nouvelle équipe commerciale"
        '
        'lbl_ts_EquipeCom_Titre
        '
        Me.lbl_ts_EquipeCom_Titre.Name = "lbl_ts_EquipeCom_Titre"
        Me.lbl_ts_EquipeCom_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_EquipeCom_Titre.Text = "xxx"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.tvw_EquipeCom)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ts_EquipeCom)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pan_Commercial)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btn_Ajouter)
        Me.SplitContainer1.Panel2.Controls.Add(Me.btn_Retirer)
        Me.SplitContainer1.Size = New System.Drawing.Size(762, 462)
        Me.SplitContainer1.SplitterDistance = 323
        Me.SplitContainer1.TabIndex = 65
        '
        'frmAdminEquipeCom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 502)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.pan_Bas)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdminEquipeCom"
        Me.Text = "Gestion des équipes commerciales"
        Me.pan_Bas.ResumeLayout(False)
        Me.popr_ts_Treeview.ResumeLayout(False)
        Me.pan_Commercial.ResumeLayout(False)
        Me.pan_Commercial.PerformLayout()
        Me.ts_Commercial.ResumeLayout(False)
        Me.ts_Commercial.PerformLayout()
        Me.ts_EquipeCom.ResumeLayout(False)
        Me.ts_EquipeCom.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents tvw_EquipeCom As System.Windows.Forms.TreeView
    Friend WithEvents iml_Treeview As System.Windows.Forms.ImageList
    Friend WithEvents popr_ts_Treeview As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_nouveauEquipe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_ModifierEquipe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_SupprimerEquipe As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lvw_Commercial As System.Windows.Forms.ListView
    Friend WithEvents pan_Bas As System.Windows.Forms.Panel
    Friend WithEvents pan_Commercial As System.Windows.Forms.Panel
    Friend WithEvents ts_EquipeCom As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_EquipeCom_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_EquipeCom_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_EquipeCom_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_EquipeCom_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ts_Commercial As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_Retirer As System.Windows.Forms.Button
    Friend WithEvents btn_Ajouter As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lbl_ts_Commercial_Titre As System.Windows.Forms.ToolStripLabel

End Class
