Partial Class frmCubeMajAvance
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMajAvance))
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.btn_MAJ_Axe = New System.Windows.Forms.Button
        Me.ongr_principal = New System.Windows.Forms.TabControl
        Me.ong_MesuAgre = New System.Windows.Forms.TabPage
        Me.gri_MesuAgre = New CalreVo.Controls.VSDataGrid
        Me.ts_MesuAgre = New System.Windows.Forms.ToolStrip
        Me.btn_ts_MesuAgre_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuAgre_Dupliquer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuAgre_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuAgre_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_MesuAgre_Titre = New System.Windows.Forms.ToolStripLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lbl_FiltreAgre = New System.Windows.Forms.Label
        Me.chk_FiltreAgre_GeneriqueStandard = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAgre_GeneriqueSpecif = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAgre_TypeSpecifique = New System.Windows.Forms.CheckBox
        Me.ong_MesuERP = New System.Windows.Forms.TabPage
        Me.gri_MesuERP = New CalreVo.Controls.VSDataGrid
        Me.ts_MesuERP = New System.Windows.Forms.ToolStrip
        Me.btn_ts_MesuERP_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuERP_Dupliquer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuERP_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuERP_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuERP_Auto = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_MesuERP_Titre = New System.Windows.Forms.ToolStripLabel
        Me.ong_Mesures = New System.Windows.Forms.TabPage
        Me.btn_MAJ_Mesure = New System.Windows.Forms.Button
        Me.txt_Mesure4 = New CalreVo.Controls.VSTextBox
        Me.txt_Mesure3 = New CalreVo.Controls.VSTextBox
        Me.txt_Mesure2 = New CalreVo.Controls.VSTextBox
        Me.txt_Mesure1 = New CalreVo.Controls.VSTextBox
        Me.txt_Mesure0 = New CalreVo.Controls.VSFilterTextBox
        Me.ong_MesuCalc = New System.Windows.Forms.TabPage
        Me.gri_MesuCalc = New CalreVo.Controls.VSDataGrid
        Me.ts_MesuCalc = New System.Windows.Forms.ToolStrip
        Me.btn_ts_MesuCalc_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuCalc_Dupliquer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuCalc_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_MesuCalc_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_MesuCalc_Titre = New System.Windows.Forms.ToolStripLabel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lbl_FiltreCalc = New System.Windows.Forms.Label
        Me.chk_FiltreCalc_GeneriqueStandard = New System.Windows.Forms.CheckBox
        Me.chk_FiltreCalc_GeneriqueSpecif = New System.Windows.Forms.CheckBox
        Me.chk_FiltreCalc_TypeSpecifique = New System.Windows.Forms.CheckBox
        Me.ong_Axes = New System.Windows.Forms.TabPage
        Me.txt_Axe4 = New CalreVo.Controls.VSTextBox
        Me.txt_Axe3 = New CalreVo.Controls.VSTextBox
        Me.txt_Axe2 = New CalreVo.Controls.VSTextBox
        Me.txt_Axe1 = New CalreVo.Controls.VSTextBox
        Me.txt_Axe0 = New CalreVo.Controls.VSFilterTextBox
        Me.iml_TextBox = New System.Windows.Forms.ImageList(Me.components)
        Me.VsTextBox1 = New CalreVo.Controls.VSTextBox
        Me.VsTextBox2 = New CalreVo.Controls.VSTextBox
        Me.VsTextBox3 = New CalreVo.Controls.VSTextBox
        Me.VsTextBox4 = New CalreVo.Controls.VSTextBox
        Me.VsFilterTextBox1 = New CalreVo.Controls.VSFilterTextBox
        Me.btn_AgencerGroupes = New System.Windows.Forms.Button
        Me.ongr_principal.SuspendLayout()
        Me.ong_MesuAgre.SuspendLayout()
        CType(Me.gri_MesuAgre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_MesuAgre.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ong_MesuERP.SuspendLayout()
        CType(Me.gri_MesuERP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_MesuERP.SuspendLayout()
        Me.ong_Mesures.SuspendLayout()
        Me.ong_MesuCalc.SuspendLayout()
        CType(Me.gri_MesuCalc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_MesuCalc.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.ong_Axes.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.Location = New System.Drawing.Point(707, 423)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Fermer.TabIndex = 23
        Me.btn_Fermer.Text = "Fermer"
        '
        'btn_MAJ_Axe
        '
        Me.btn_MAJ_Axe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MAJ_Axe.BackColor = System.Drawing.SystemColors.Control
        Me.btn_MAJ_Axe.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MAJ_Axe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_MAJ_Axe.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MAJ_Axe.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_MAJ_Axe.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MAJ_Axe.Location = New System.Drawing.Point(585, 334)
        Me.btn_MAJ_Axe.Name = "btn_MAJ_Axe"
        Me.btn_MAJ_Axe.Size = New System.Drawing.Size(144, 23)
        Me.btn_MAJ_Axe.TabIndex = 22
        Me.btn_MAJ_Axe.Text = "xxx"
        Me.btn_MAJ_Axe.UseVisualStyleBackColor = False
        '
        'ongr_principal
        '
        Me.ongr_principal.Controls.Add(Me.ong_MesuAgre)
        Me.ongr_principal.Controls.Add(Me.ong_MesuERP)
        Me.ongr_principal.Controls.Add(Me.ong_Mesures)
        Me.ongr_principal.Controls.Add(Me.ong_MesuCalc)
        Me.ongr_principal.Controls.Add(Me.ong_Axes)
        Me.ongr_principal.Location = New System.Drawing.Point(13, 14)
        Me.ongr_principal.Multiline = True
        Me.ongr_principal.Name = "ongr_principal"
        Me.ongr_principal.SelectedIndex = 0
        Me.ongr_principal.Size = New System.Drawing.Size(769, 403)
        Me.ongr_principal.TabIndex = 24
        '
        'ong_MesuAgre
        '
        Me.ong_MesuAgre.Controls.Add(Me.gri_MesuAgre)
        Me.ong_MesuAgre.Controls.Add(Me.ts_MesuAgre)
        Me.ong_MesuAgre.Controls.Add(Me.Panel1)
        Me.ong_MesuAgre.Location = New System.Drawing.Point(4, 22)
        Me.ong_MesuAgre.Name = "ong_MesuAgre"
        Me.ong_MesuAgre.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_MesuAgre.Size = New System.Drawing.Size(761, 377)
        Me.ong_MesuAgre.TabIndex = 4
        Me.ong_MesuAgre.Text = "Agregees"
        Me.ong_MesuAgre.UseVisualStyleBackColor = True
        '
        'gri_MesuAgre
        '
        Me.gri_MesuAgre.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_MesuAgre.BackColor = System.Drawing.Color.White
        Me.gri_MesuAgre.BackgroundColor = System.Drawing.Color.White
        Me.gri_MesuAgre.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_MesuAgre.CaptionBackColor = System.Drawing.Color.Khaki
        Me.gri_MesuAgre.CaptionFont = New System.Drawing.Font("Verdana", 11.25!)
        Me.gri_MesuAgre.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_MesuAgre.CaptionVisible = False
        Me.gri_MesuAgre.DataMember = ""
        Me.gri_MesuAgre.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_MesuAgre.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_MesuAgre.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_MesuAgre.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_MesuAgre.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_MesuAgre.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_MesuAgre.Location = New System.Drawing.Point(3, 61)
        Me.gri_MesuAgre.Name = "gri_MesuAgre"
        Me.gri_MesuAgre.PreferredColumnWidth = 50
        Me.gri_MesuAgre.PreferredRowHeight = 15
        Me.gri_MesuAgre.ReadOnly = True
        Me.gri_MesuAgre.RowHeaderWidth = 30
        Me.gri_MesuAgre.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_MesuAgre.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_MesuAgre.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_MesuAgre.SelectionForeColor = System.Drawing.Color.White
        Me.gri_MesuAgre.Size = New System.Drawing.Size(755, 313)
        Me.gri_MesuAgre.TabIndex = 1
        '
        'ts_MesuAgre
        '
        Me.ts_MesuAgre.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_MesuAgre.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_MesuAgre_Supprimer, Me.btn_ts_MesuAgre_Dupliquer, Me.btn_ts_MesuAgre_Modifier, Me.btn_ts_MesuAgre_Nouveau, Me.lbl_ts_MesuAgre_Titre})
        Me.ts_MesuAgre.Location = New System.Drawing.Point(3, 36)
        Me.ts_MesuAgre.Name = "ts_MesuAgre"
        Me.ts_MesuAgre.Size = New System.Drawing.Size(755, 25)
        Me.ts_MesuAgre.TabIndex = 0
        '
        'btn_ts_MesuAgre_Supprimer
        '
        Me.btn_ts_MesuAgre_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuAgre_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_MesuAgre_Supprimer.Image = resImages.supprimer
        Me.btn_ts_MesuAgre_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuAgre_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_MesuAgre_Supprimer.Name = "btn_ts_MesuAgre_Supprimer"
        Me.btn_ts_MesuAgre_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_MesuAgre_Supprimer.Text = "Supprimer"
        '
        'btn_ts_MesuAgre_Dupliquer
        '
        Me.btn_ts_MesuAgre_Dupliquer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuAgre_Dupliquer.Image = resImages.dupliquer
        Me.btn_ts_MesuAgre_Dupliquer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuAgre_Dupliquer.Name = "btn_ts_MesuAgre_Dupliquer"
        Me.btn_ts_MesuAgre_Dupliquer.Size = New System.Drawing.Size(79, 22)
        Me.btn_ts_MesuAgre_Dupliquer.Text = "Dupliquer"
        '
        'btn_ts_MesuAgre_Modifier
        '
        Me.btn_ts_MesuAgre_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuAgre_Modifier.Image = resImages.modifier
        Me.btn_ts_MesuAgre_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuAgre_Modifier.Name = "btn_ts_MesuAgre_Modifier"
        Me.btn_ts_MesuAgre_Modifier.Size = New System.Drawing.Size(72, 22)
        Me.btn_ts_MesuAgre_Modifier.Text = "Modifier"
        '
        'btn_ts_MesuAgre_Nouveau
        '
        Me.btn_ts_MesuAgre_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuAgre_Nouveau.Image = resImages.creer
        Me.btn_ts_MesuAgre_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuAgre_Nouveau.Name = "btn_ts_MesuAgre_Nouveau"
        Me.btn_ts_MesuAgre_Nouveau.Size = New System.Drawing.Size(74, 22)
        Me.btn_ts_MesuAgre_Nouveau.Text = "Nouvelle"
        '
        'lbl_ts_MesuAgre_Titre
        '
        Me.lbl_ts_MesuAgre_Titre.Name = "lbl_ts_MesuAgre_Titre"
        Me.lbl_ts_MesuAgre_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_MesuAgre_Titre.Text = "xxx"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel1.Controls.Add(Me.lbl_FiltreAgre)
        Me.Panel1.Controls.Add(Me.chk_FiltreAgre_GeneriqueStandard)
        Me.Panel1.Controls.Add(Me.chk_FiltreAgre_GeneriqueSpecif)
        Me.Panel1.Controls.Add(Me.chk_FiltreAgre_TypeSpecifique)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(755, 33)
        Me.Panel1.TabIndex = 7
        '
        'lbl_FiltreAgre
        '
        Me.lbl_FiltreAgre.AutoSize = True
        Me.lbl_FiltreAgre.Location = New System.Drawing.Point(10, 10)
        Me.lbl_FiltreAgre.Name = "lbl_FiltreAgre"
        Me.lbl_FiltreAgre.Size = New System.Drawing.Size(32, 13)
        Me.lbl_FiltreAgre.TabIndex = 0
        Me.lbl_FiltreAgre.Text = "xxxxx"
        '
        'chk_FiltreAgre_GeneriqueStandard
        '
        Me.chk_FiltreAgre_GeneriqueStandard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreAgre_GeneriqueStandard.Location = New System.Drawing.Point(484, 5)
        Me.chk_FiltreAgre_GeneriqueStandard.Name = "chk_FiltreAgre_GeneriqueStandard"
        Me.chk_FiltreAgre_GeneriqueStandard.Size = New System.Drawing.Size(255, 24)
        Me.chk_FiltreAgre_GeneriqueStandard.TabIndex = 4
        Me.chk_FiltreAgre_GeneriqueStandard.Text = "Generique Standard"
        '
        'chk_FiltreAgre_GeneriqueSpecif
        '
        Me.chk_FiltreAgre_GeneriqueSpecif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreAgre_GeneriqueSpecif.Location = New System.Drawing.Point(250, 5)
        Me.chk_FiltreAgre_GeneriqueSpecif.Name = "chk_FiltreAgre_GeneriqueSpecif"
        Me.chk_FiltreAgre_GeneriqueSpecif.Size = New System.Drawing.Size(204, 24)
        Me.chk_FiltreAgre_GeneriqueSpecif.TabIndex = 3
        Me.chk_FiltreAgre_GeneriqueSpecif.Text = "Generique Specifique"
        '
        'chk_FiltreAgre_TypeSpecifique
        '
        Me.chk_FiltreAgre_TypeSpecifique.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreAgre_TypeSpecifique.Location = New System.Drawing.Point(75, 5)
        Me.chk_FiltreAgre_TypeSpecifique.Name = "chk_FiltreAgre_TypeSpecifique"
        Me.chk_FiltreAgre_TypeSpecifique.Size = New System.Drawing.Size(182, 24)
        Me.chk_FiltreAgre_TypeSpecifique.TabIndex = 1
        Me.chk_FiltreAgre_TypeSpecifique.Text = "Type Specifique"
        '
        'ong_MesuERP
        '
        Me.ong_MesuERP.Controls.Add(Me.gri_MesuERP)
        Me.ong_MesuERP.Controls.Add(Me.ts_MesuERP)
        Me.ong_MesuERP.Location = New System.Drawing.Point(4, 22)
        Me.ong_MesuERP.Name = "ong_MesuERP"
        Me.ong_MesuERP.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_MesuERP.Size = New System.Drawing.Size(761, 377)
        Me.ong_MesuERP.TabIndex = 3
        Me.ong_MesuERP.Text = "Mesures ERP"
        Me.ong_MesuERP.UseVisualStyleBackColor = True
        '
        'gri_MesuERP
        '
        Me.gri_MesuERP.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_MesuERP.BackColor = System.Drawing.Color.White
        Me.gri_MesuERP.BackgroundColor = System.Drawing.Color.White
        Me.gri_MesuERP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_MesuERP.CaptionBackColor = System.Drawing.Color.Khaki
        Me.gri_MesuERP.CaptionFont = New System.Drawing.Font("Verdana", 11.25!)
        Me.gri_MesuERP.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_MesuERP.CaptionVisible = False
        Me.gri_MesuERP.DataMember = ""
        Me.gri_MesuERP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_MesuERP.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_MesuERP.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_MesuERP.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_MesuERP.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_MesuERP.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_MesuERP.Location = New System.Drawing.Point(3, 28)
        Me.gri_MesuERP.Name = "gri_MesuERP"
        Me.gri_MesuERP.PreferredColumnWidth = 50
        Me.gri_MesuERP.PreferredRowHeight = 15
        Me.gri_MesuERP.ReadOnly = True
        Me.gri_MesuERP.RowHeaderWidth = 30
        Me.gri_MesuERP.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_MesuERP.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_MesuERP.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_MesuERP.SelectionForeColor = System.Drawing.Color.White
        Me.gri_MesuERP.Size = New System.Drawing.Size(755, 346)
        Me.gri_MesuERP.TabIndex = 6
        '
        'ts_MesuERP
        '
        Me.ts_MesuERP.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_MesuERP.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_MesuERP_Supprimer, Me.btn_ts_MesuERP_Dupliquer, Me.btn_ts_MesuERP_Modifier, Me.btn_ts_MesuERP_Nouveau, Me.btn_ts_MesuERP_Auto, Me.lbl_ts_MesuERP_Titre})
        Me.ts_MesuERP.Location = New System.Drawing.Point(3, 3)
        Me.ts_MesuERP.Name = "ts_MesuERP"
        Me.ts_MesuERP.Size = New System.Drawing.Size(755, 25)
        Me.ts_MesuERP.TabIndex = 5
        '
        'btn_ts_MesuERP_Supprimer
        '
        Me.btn_ts_MesuERP_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuERP_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_MesuERP_Supprimer.Image = resImages.supprimer
        Me.btn_ts_MesuERP_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuERP_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_MesuERP_Supprimer.Name = "btn_ts_MesuERP_Supprimer"
        Me.btn_ts_MesuERP_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_MesuERP_Supprimer.Text = "Supprimer"
        '
        'btn_ts_MesuERP_Dupliquer
        '
        Me.btn_ts_MesuERP_Dupliquer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuERP_Dupliquer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_MesuERP_Dupliquer.Image = resImages.dupliquer
        Me.btn_ts_MesuERP_Dupliquer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuERP_Dupliquer.Name = "btn_ts_MesuERP_Dupliquer"
        Me.btn_ts_MesuERP_Dupliquer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_MesuERP_Dupliquer.Text = "Dupliquer"
        '
        'btn_ts_MesuERP_Modifier
        '
        Me.btn_ts_MesuERP_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuERP_Modifier.Image = resImages.modifier
        Me.btn_ts_MesuERP_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuERP_Modifier.Name = "btn_ts_MesuERP_Modifier"
        Me.btn_ts_MesuERP_Modifier.Size = New System.Drawing.Size(72, 22)
        Me.btn_ts_MesuERP_Modifier.Text = "Modifier"
        '
        'btn_ts_MesuERP_Nouveau
        '
        Me.btn_ts_MesuERP_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuERP_Nouveau.Image = resImages.creer
        Me.btn_ts_MesuERP_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuERP_Nouveau.Name = "btn_ts_MesuERP_Nouveau"
        Me.btn_ts_MesuERP_Nouveau.Size = New System.Drawing.Size(74, 22)
        Me.btn_ts_MesuERP_Nouveau.Text = "Nouvelle"
        '
        'btn_ts_MesuERP_Auto
        '
        Me.btn_ts_MesuERP_Auto.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuERP_Auto.Image = resImages.synchroniser
        Me.btn_ts_MesuERP_Auto.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuERP_Auto.Name = "btn_ts_MesuERP_Auto"
        Me.btn_ts_MesuERP_Auto.Size = New System.Drawing.Size(123, 22)
        Me.btn_ts_MesuERP_Auto.Text = "Actualisation auto"
        '
        'lbl_ts_MesuERP_Titre
        '
        Me.lbl_ts_MesuERP_Titre.Name = "lbl_ts_MesuERP_Titre"
        Me.lbl_ts_MesuERP_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_MesuERP_Titre.Text = "xxx"
        '
        'ong_Mesures
        '
        Me.ong_Mesures.Controls.Add(Me.btn_MAJ_Mesure)
        Me.ong_Mesures.Controls.Add(Me.txt_Mesure4)
        Me.ong_Mesures.Controls.Add(Me.txt_Mesure3)
        Me.ong_Mesures.Controls.Add(Me.txt_Mesure2)
        Me.ong_Mesures.Controls.Add(Me.txt_Mesure1)
        Me.ong_Mesures.Controls.Add(Me.txt_Mesure0)
        Me.ong_Mesures.Location = New System.Drawing.Point(4, 22)
        Me.ong_Mesures.Name = "ong_Mesures"
        Me.ong_Mesures.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Mesures.Size = New System.Drawing.Size(761, 377)
        Me.ong_Mesures.TabIndex = 1
        Me.ong_Mesures.Text = "Mesures"
        Me.ong_Mesures.UseVisualStyleBackColor = True
        '
        'btn_MAJ_Mesure
        '
        Me.btn_MAJ_Mesure.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_MAJ_Mesure.BackColor = System.Drawing.SystemColors.Control
        Me.btn_MAJ_Mesure.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_MAJ_Mesure.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_MAJ_Mesure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_MAJ_Mesure.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_MAJ_Mesure.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_MAJ_Mesure.Location = New System.Drawing.Point(585, 334)
        Me.btn_MAJ_Mesure.Name = "btn_MAJ_Mesure"
        Me.btn_MAJ_Mesure.Size = New System.Drawing.Size(144, 23)
        Me.btn_MAJ_Mesure.TabIndex = 39
        Me.btn_MAJ_Mesure.Text = "xxx"
        Me.btn_MAJ_Mesure.UseVisualStyleBackColor = False
        '
        'txt_Mesure4
        '
        Me.txt_Mesure4.Autoscaling = True
        Me.txt_Mesure4.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Mesure4.BoxWidth = 354
        Me.txt_Mesure4.LabelText = "5"
        Me.txt_Mesure4.Location = New System.Drawing.Point(168, 191)
        Me.txt_Mesure4.MaxLength = 256
        Me.txt_Mesure4.MinValue = Integer.MinValue
        Me.txt_Mesure4.Name = "txt_Mesure4"
        Me.txt_Mesure4.RbtnImage = CType(resources.GetObject("txt_Mesure4.RbtnImage"), System.Drawing.Image)
        Me.txt_Mesure4.RbtnVisible = True
        Me.txt_Mesure4.ReadOnly = True
        Me.txt_Mesure4.Size = New System.Drawing.Size(404, 20)
        Me.txt_Mesure4.TabIndex = 38
        '
        'txt_Mesure3
        '
        Me.txt_Mesure3.Autoscaling = True
        Me.txt_Mesure3.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Mesure3.BoxWidth = 354
        Me.txt_Mesure3.LabelText = "4"
        Me.txt_Mesure3.Location = New System.Drawing.Point(168, 155)
        Me.txt_Mesure3.MaxLength = 256
        Me.txt_Mesure3.MinValue = Integer.MinValue
        Me.txt_Mesure3.Name = "txt_Mesure3"
        Me.txt_Mesure3.RbtnImage = CType(resources.GetObject("txt_Mesure3.RbtnImage"), System.Drawing.Image)
        Me.txt_Mesure3.RbtnVisible = True
        Me.txt_Mesure3.ReadOnly = True
        Me.txt_Mesure3.Size = New System.Drawing.Size(404, 20)
        Me.txt_Mesure3.TabIndex = 37
        '
        'txt_Mesure2
        '
        Me.txt_Mesure2.Autoscaling = True
        Me.txt_Mesure2.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Mesure2.BoxWidth = 354
        Me.txt_Mesure2.LabelText = "3"
        Me.txt_Mesure2.Location = New System.Drawing.Point(168, 119)
        Me.txt_Mesure2.MaxLength = 256
        Me.txt_Mesure2.MinValue = Integer.MinValue
        Me.txt_Mesure2.Name = "txt_Mesure2"
        Me.txt_Mesure2.RbtnImage = CType(resources.GetObject("txt_Mesure2.RbtnImage"), System.Drawing.Image)
        Me.txt_Mesure2.RbtnVisible = True
        Me.txt_Mesure2.ReadOnly = True
        Me.txt_Mesure2.Size = New System.Drawing.Size(404, 20)
        Me.txt_Mesure2.TabIndex = 36
        '
        'txt_Mesure1
        '
        Me.txt_Mesure1.Autoscaling = True
        Me.txt_Mesure1.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Mesure1.BoxWidth = 354
        Me.txt_Mesure1.LabelText = "2"
        Me.txt_Mesure1.Location = New System.Drawing.Point(168, 82)
        Me.txt_Mesure1.MaxLength = 256
        Me.txt_Mesure1.MinValue = Integer.MinValue
        Me.txt_Mesure1.Name = "txt_Mesure1"
        Me.txt_Mesure1.RbtnImage = CType(resources.GetObject("txt_Mesure1.RbtnImage"), System.Drawing.Image)
        Me.txt_Mesure1.RbtnVisible = True
        Me.txt_Mesure1.ReadOnly = True
        Me.txt_Mesure1.Size = New System.Drawing.Size(404, 20)
        Me.txt_Mesure1.TabIndex = 35
        '
        'txt_Mesure0
        '
        Me.txt_Mesure0.Autoscaling = True
        Me.txt_Mesure0.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Mesure0.BoxWidth = 354
        Me.txt_Mesure0.LabelText = "1"
        Me.txt_Mesure0.Location = New System.Drawing.Point(168, 47)
        Me.txt_Mesure0.MaxLength = 256
        Me.txt_Mesure0.MinValue = Integer.MinValue
        Me.txt_Mesure0.Name = "txt_Mesure0"
        Me.txt_Mesure0.RbtnImage = CType(resources.GetObject("txt_Mesure0.RbtnImage"), System.Drawing.Image)
        Me.txt_Mesure0.RbtnVisible = True
        Me.txt_Mesure0.ReadOnly = True
        Me.txt_Mesure0.Size = New System.Drawing.Size(404, 20)
        Me.txt_Mesure0.TabIndex = 34
        '
        'ong_MesuCalc
        '
        Me.ong_MesuCalc.Controls.Add(Me.gri_MesuCalc)
        Me.ong_MesuCalc.Controls.Add(Me.ts_MesuCalc)
        Me.ong_MesuCalc.Controls.Add(Me.Panel2)
        Me.ong_MesuCalc.Location = New System.Drawing.Point(4, 22)
        Me.ong_MesuCalc.Name = "ong_MesuCalc"
        Me.ong_MesuCalc.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_MesuCalc.Size = New System.Drawing.Size(761, 377)
        Me.ong_MesuCalc.TabIndex = 2
        Me.ong_MesuCalc.Text = "Mesures calculées"
        Me.ong_MesuCalc.UseVisualStyleBackColor = True
        '
        'gri_MesuCalc
        '
        Me.gri_MesuCalc.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_MesuCalc.BackColor = System.Drawing.Color.White
        Me.gri_MesuCalc.BackgroundColor = System.Drawing.Color.White
        Me.gri_MesuCalc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_MesuCalc.CaptionBackColor = System.Drawing.Color.Khaki
        Me.gri_MesuCalc.CaptionFont = New System.Drawing.Font("Verdana", 11.25!)
        Me.gri_MesuCalc.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_MesuCalc.CaptionVisible = False
        Me.gri_MesuCalc.DataMember = ""
        Me.gri_MesuCalc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_MesuCalc.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_MesuCalc.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_MesuCalc.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_MesuCalc.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_MesuCalc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_MesuCalc.Location = New System.Drawing.Point(3, 61)
        Me.gri_MesuCalc.Name = "gri_MesuCalc"
        Me.gri_MesuCalc.PreferredColumnWidth = 50
        Me.gri_MesuCalc.PreferredRowHeight = 15
        Me.gri_MesuCalc.ReadOnly = True
        Me.gri_MesuCalc.RowHeaderWidth = 30
        Me.gri_MesuCalc.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_MesuCalc.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_MesuCalc.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_MesuCalc.SelectionForeColor = System.Drawing.Color.White
        Me.gri_MesuCalc.Size = New System.Drawing.Size(755, 313)
        Me.gri_MesuCalc.TabIndex = 4
        '
        'ts_MesuCalc
        '
        Me.ts_MesuCalc.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_MesuCalc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_MesuCalc_Supprimer, Me.btn_ts_MesuCalc_Dupliquer, Me.btn_ts_MesuCalc_Modifier, Me.btn_ts_MesuCalc_Nouveau, Me.lbl_ts_MesuCalc_Titre})
        Me.ts_MesuCalc.Location = New System.Drawing.Point(3, 36)
        Me.ts_MesuCalc.Name = "ts_MesuCalc"
        Me.ts_MesuCalc.Size = New System.Drawing.Size(755, 25)
        Me.ts_MesuCalc.TabIndex = 3
        '
        'btn_ts_MesuCalc_Supprimer
        '
        Me.btn_ts_MesuCalc_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuCalc_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_MesuCalc_Supprimer.Image = resImages.supprimer
        Me.btn_ts_MesuCalc_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuCalc_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_MesuCalc_Supprimer.Name = "btn_ts_MesuCalc_Supprimer"
        Me.btn_ts_MesuCalc_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_MesuCalc_Supprimer.Text = "Supprimer"
        '
        'btn_ts_MesuCalc_Dupliquer
        '
        Me.btn_ts_MesuCalc_Dupliquer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuCalc_Dupliquer.Image = resImages.dupliquer
        Me.btn_ts_MesuCalc_Dupliquer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuCalc_Dupliquer.Name = "btn_ts_MesuCalc_Dupliquer"
        Me.btn_ts_MesuCalc_Dupliquer.Size = New System.Drawing.Size(79, 22)
        Me.btn_ts_MesuCalc_Dupliquer.Text = "Dupliquer"
        '
        'btn_ts_MesuCalc_Modifier
        '
        Me.btn_ts_MesuCalc_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuCalc_Modifier.Image = resImages.modifier
        Me.btn_ts_MesuCalc_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuCalc_Modifier.Name = "btn_ts_MesuCalc_Modifier"
        Me.btn_ts_MesuCalc_Modifier.Size = New System.Drawing.Size(72, 22)
        Me.btn_ts_MesuCalc_Modifier.Text = "Modifier"
        '
        'btn_ts_MesuCalc_Nouveau
        '
        Me.btn_ts_MesuCalc_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_MesuCalc_Nouveau.Image = resImages.creer
        Me.btn_ts_MesuCalc_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_MesuCalc_Nouveau.Name = "btn_ts_MesuCalc_Nouveau"
        Me.btn_ts_MesuCalc_Nouveau.Size = New System.Drawing.Size(74, 22)
        Me.btn_ts_MesuCalc_Nouveau.Text = "Nouvelle"
        '
        'lbl_ts_MesuCalc_Titre
        '
        Me.lbl_ts_MesuCalc_Titre.Name = "lbl_ts_MesuCalc_Titre"
        Me.lbl_ts_MesuCalc_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_MesuCalc_Titre.Text = "xxx"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.Panel2.Controls.Add(Me.lbl_FiltreCalc)
        Me.Panel2.Controls.Add(Me.chk_FiltreCalc_GeneriqueStandard)
        Me.Panel2.Controls.Add(Me.chk_FiltreCalc_GeneriqueSpecif)
        Me.Panel2.Controls.Add(Me.chk_FiltreCalc_TypeSpecifique)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(755, 33)
        Me.Panel2.TabIndex = 8
        '
        'lbl_FiltreCalc
        '
        Me.lbl_FiltreCalc.AutoSize = True
        Me.lbl_FiltreCalc.Location = New System.Drawing.Point(10, 10)
        Me.lbl_FiltreCalc.Name = "lbl_FiltreCalc"
        Me.lbl_FiltreCalc.Size = New System.Drawing.Size(32, 13)
        Me.lbl_FiltreCalc.TabIndex = 0
        Me.lbl_FiltreCalc.Text = "xxxxx"
        '
        'chk_FiltreCalc_GeneriqueStandard
        '
        Me.chk_FiltreCalc_GeneriqueStandard.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreCalc_GeneriqueStandard.Location = New System.Drawing.Point(484, 5)
        Me.chk_FiltreCalc_GeneriqueStandard.Name = "chk_FiltreCalc_GeneriqueStandard"
        Me.chk_FiltreCalc_GeneriqueStandard.Size = New System.Drawing.Size(255, 24)
        Me.chk_FiltreCalc_GeneriqueStandard.TabIndex = 4
        Me.chk_FiltreCalc_GeneriqueStandard.Text = "Generique Standard"
        '
        'chk_FiltreCalc_GeneriqueSpecif
        '
        Me.chk_FiltreCalc_GeneriqueSpecif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreCalc_GeneriqueSpecif.Location = New System.Drawing.Point(250, 5)
        Me.chk_FiltreCalc_GeneriqueSpecif.Name = "chk_FiltreCalc_GeneriqueSpecif"
        Me.chk_FiltreCalc_GeneriqueSpecif.Size = New System.Drawing.Size(204, 24)
        Me.chk_FiltreCalc_GeneriqueSpecif.TabIndex = 3
        Me.chk_FiltreCalc_GeneriqueSpecif.Text = "Generique Specifique"
        '
        'chk_FiltreCalc_TypeSpecifique
        '
        Me.chk_FiltreCalc_TypeSpecifique.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_FiltreCalc_TypeSpecifique.Location = New System.Drawing.Point(75, 5)
        Me.chk_FiltreCalc_TypeSpecifique.Name = "chk_FiltreCalc_TypeSpecifique"
        Me.chk_FiltreCalc_TypeSpecifique.Size = New System.Drawing.Size(182, 24)
        Me.chk_FiltreCalc_TypeSpecifique.TabIndex = 1
        Me.chk_FiltreCalc_TypeSpecifique.Text = "Type Specifique"
        '
        'ong_Axes
        '
        Me.ong_Axes.Controls.Add(Me.txt_Axe4)
        Me.ong_Axes.Controls.Add(Me.txt_Axe3)
        Me.ong_Axes.Controls.Add(Me.btn_MAJ_Axe)
        Me.ong_Axes.Controls.Add(Me.txt_Axe2)
        Me.ong_Axes.Controls.Add(Me.txt_Axe1)
        Me.ong_Axes.Controls.Add(Me.txt_Axe0)
        Me.ong_Axes.Location = New System.Drawing.Point(4, 22)
        Me.ong_Axes.Name = "ong_Axes"
        Me.ong_Axes.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Axes.Size = New System.Drawing.Size(761, 377)
        Me.ong_Axes.TabIndex = 0
        Me.ong_Axes.Text = "Axes"
        Me.ong_Axes.UseVisualStyleBackColor = True
        '
        'txt_Axe4
        '
        Me.txt_Axe4.Autoscaling = True
        Me.txt_Axe4.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Axe4.BoxWidth = 354
        Me.txt_Axe4.LabelText = "5"
        Me.txt_Axe4.Location = New System.Drawing.Point(168, 191)
        Me.txt_Axe4.MaxLength = 256
        Me.txt_Axe4.MinValue = Integer.MinValue
        Me.txt_Axe4.Name = "txt_Axe4"
        Me.txt_Axe4.RbtnImage = CType(resources.GetObject("txt_Axe4.RbtnImage"), System.Drawing.Image)
        Me.txt_Axe4.RbtnVisible = True
        Me.txt_Axe4.ReadOnly = True
        Me.txt_Axe4.Size = New System.Drawing.Size(404, 20)
        Me.txt_Axe4.TabIndex = 24
        '
        'txt_Axe3
        '
        Me.txt_Axe3.Autoscaling = True
        Me.txt_Axe3.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Axe3.BoxWidth = 354
        Me.txt_Axe3.LabelText = "4"
        Me.txt_Axe3.Location = New System.Drawing.Point(168, 155)
        Me.txt_Axe3.MaxLength = 256
        Me.txt_Axe3.MinValue = Integer.MinValue
        Me.txt_Axe3.Name = "txt_Axe3"
        Me.txt_Axe3.RbtnImage = CType(resources.GetObject("txt_Axe3.RbtnImage"), System.Drawing.Image)
        Me.txt_Axe3.RbtnVisible = True
        Me.txt_Axe3.ReadOnly = True
        Me.txt_Axe3.Size = New System.Drawing.Size(404, 20)
        Me.txt_Axe3.TabIndex = 23
        '
        'txt_Axe2
        '
        Me.txt_Axe2.Autoscaling = True
        Me.txt_Axe2.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Axe2.BoxWidth = 354
        Me.txt_Axe2.LabelText = "3"
        Me.txt_Axe2.Location = New System.Drawing.Point(168, 119)
        Me.txt_Axe2.MaxLength = 256
        Me.txt_Axe2.MinValue = Integer.MinValue
        Me.txt_Axe2.Name = "txt_Axe2"
        Me.txt_Axe2.RbtnImage = CType(resources.GetObject("txt_Axe2.RbtnImage"), System.Drawing.Image)
        Me.txt_Axe2.RbtnVisible = True
        Me.txt_Axe2.ReadOnly = True
        Me.txt_Axe2.Size = New System.Drawing.Size(404, 20)
        Me.txt_Axe2.TabIndex = 22
        '
        'txt_Axe1
        '
        Me.txt_Axe1.Autoscaling = True
        Me.txt_Axe1.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Axe1.BoxWidth = 354
        Me.txt_Axe1.LabelText = "2"
        Me.txt_Axe1.Location = New System.Drawing.Point(168, 82)
        Me.txt_Axe1.MaxLength = 256
        Me.txt_Axe1.MinValue = Integer.MinValue
        Me.txt_Axe1.Name = "txt_Axe1"
        Me.txt_Axe1.RbtnImage = CType(resources.GetObject("txt_Axe1.RbtnImage"), System.Drawing.Image)
        Me.txt_Axe1.RbtnVisible = True
        Me.txt_Axe1.ReadOnly = True
        Me.txt_Axe1.Size = New System.Drawing.Size(404, 20)
        Me.txt_Axe1.TabIndex = 21
        '
        'txt_Axe0
        '
        Me.txt_Axe0.Autoscaling = True
        Me.txt_Axe0.BoxRoBackColor = System.Drawing.SystemColors.Control
        Me.txt_Axe0.BoxWidth = 354
        Me.txt_Axe0.LabelText = "1"
        Me.txt_Axe0.Location = New System.Drawing.Point(168, 47)
        Me.txt_Axe0.MaxLength = 256
        Me.txt_Axe0.MinValue = Integer.MinValue
        Me.txt_Axe0.Name = "txt_Axe0"
        Me.txt_Axe0.RbtnImage = CType(resources.GetObject("txt_Axe0.RbtnImage"), System.Drawing.Image)
        Me.txt_Axe0.RbtnVisible = True
        Me.txt_Axe0.ReadOnly = True
        Me.txt_Axe0.Size = New System.Drawing.Size(404, 20)
        Me.txt_Axe0.TabIndex = 20
        '
        'iml_TextBox
        '
        Me.iml_TextBox.ImageStream = CType(resources.GetObject("iml_TextBox.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_TextBox.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_TextBox.Images.SetKeyName(0, "fiche_new16.ico")
        Me.iml_TextBox.Images.SetKeyName(1, "fiche_edit16.ico")
        Me.iml_TextBox.Images.SetKeyName(2, "fiche_supp16.ico")
        '
        'VsTextBox1
        '
        Me.VsTextBox1.Autoscaling = True
        Me.VsTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.VsTextBox1.Name = "VsTextBox1"
        Me.VsTextBox1.Size = New System.Drawing.Size(300, 40)
        Me.VsTextBox1.TabIndex = 0
        '
        'VsTextBox2
        '
        Me.VsTextBox2.Autoscaling = True
        Me.VsTextBox2.Location = New System.Drawing.Point(0, 0)
        Me.VsTextBox2.Name = "VsTextBox2"
        Me.VsTextBox2.Size = New System.Drawing.Size(300, 40)
        Me.VsTextBox2.TabIndex = 0
        '
        'VsTextBox3
        '
        Me.VsTextBox3.Autoscaling = True
        Me.VsTextBox3.Location = New System.Drawing.Point(0, 0)
        Me.VsTextBox3.Name = "VsTextBox3"
        Me.VsTextBox3.Size = New System.Drawing.Size(300, 40)
        Me.VsTextBox3.TabIndex = 0
        '
        'VsTextBox4
        '
        Me.VsTextBox4.Autoscaling = True
        Me.VsTextBox4.Location = New System.Drawing.Point(0, 0)
        Me.VsTextBox4.Name = "VsTextBox4"
        Me.VsTextBox4.Size = New System.Drawing.Size(300, 40)
        Me.VsTextBox4.TabIndex = 0
        '
        'VsFilterTextBox1
        '
        Me.VsFilterTextBox1.Autoscaling = True
        Me.VsFilterTextBox1.Location = New System.Drawing.Point(0, 0)
        Me.VsFilterTextBox1.Name = "VsFilterTextBox1"
        Me.VsFilterTextBox1.Size = New System.Drawing.Size(300, 40)
        Me.VsFilterTextBox1.TabIndex = 0
        '
        'btn_AgencerGroupes
        '
        Me.btn_AgencerGroupes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_AgencerGroupes.BackColor = System.Drawing.SystemColors.Control
        Me.btn_AgencerGroupes.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_AgencerGroupes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AgencerGroupes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_AgencerGroupes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_AgencerGroupes.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_AgencerGroupes.Location = New System.Drawing.Point(12, 423)
        Me.btn_AgencerGroupes.Name = "btn_AgencerGroupes"
        Me.btn_AgencerGroupes.Size = New System.Drawing.Size(241, 23)
        Me.btn_AgencerGroupes.TabIndex = 25
        Me.btn_AgencerGroupes.Text = "xxx"
        Me.btn_AgencerGroupes.UseVisualStyleBackColor = False
        '
        'frmCubeMajAvance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 458)
        Me.Controls.Add(Me.btn_AgencerGroupes)
        Me.Controls.Add(Me.ongr_principal)
        Me.Controls.Add(Me.btn_Fermer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMajAvance"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCubeMajAvance"
        Me.ongr_principal.ResumeLayout(False)
        Me.ong_MesuAgre.ResumeLayout(False)
        Me.ong_MesuAgre.PerformLayout()
        CType(Me.gri_MesuAgre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_MesuAgre.ResumeLayout(False)
        Me.ts_MesuAgre.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ong_MesuERP.ResumeLayout(False)
        Me.ong_MesuERP.PerformLayout()
        CType(Me.gri_MesuERP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_MesuERP.ResumeLayout(False)
        Me.ts_MesuERP.PerformLayout()
        Me.ong_Mesures.ResumeLayout(False)
        Me.ong_MesuCalc.ResumeLayout(False)
        Me.ong_MesuCalc.PerformLayout()
        CType(Me.gri_MesuCalc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_MesuCalc.ResumeLayout(False)
        Me.ts_MesuCalc.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ong_Axes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
