<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMajAvanceColonne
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMajAvanceColonne))
        Me.grp_Proprietes = New System.Windows.Forms.GroupBox
        Me.chk_Confidentiel = New System.Windows.Forms.CheckBox
        Me.txt_GroupName = New CalreVo.Controls.VSTextBox
        Me.txt_ShortName = New CalreVo.Controls.VSTextBox
        Me.txt_IndexCol = New CalreVo.Controls.VSTextBox
        Me.txt_LongName = New CalreVo.Controls.VSTextBox
        Me.cbo_Style = New CalreVo.Controls.VSComboBox
        Me.pan_Bas = New System.Windows.Forms.Panel
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.gri_Req = New CalreVo.Controls.VSDataGrid
        Me.ts_Requete = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Requete_Descendre = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Requete_Monter = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Sep_1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Requete_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Requete_Dupliquer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Requete_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Requete_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Requete_Titre = New System.Windows.Forms.ToolStripLabel
        Me.pan_Requetes = New System.Windows.Forms.Panel
        Me.pan_Flow = New System.Windows.Forms.FlowLayoutPanel
        Me.Pan_Mesure = New System.Windows.Forms.Panel
        Me.grp_Cube = New System.Windows.Forms.GroupBox
        Me.upd_Cube_DecimalDigits = New System.Windows.Forms.NumericUpDown
        Me.chk_CubeEnabled = New System.Windows.Forms.CheckBox
        Me.rad_NoColor = New System.Windows.Forms.RadioButton
        Me.lbl_Cube_DecimalDigits = New System.Windows.Forms.Label
        Me.rad_ColorNormal = New System.Windows.Forms.RadioButton
        Me.rad_ColorInverted = New System.Windows.Forms.RadioButton
        Me.grp_Liste = New System.Windows.Forms.GroupBox
        Me.lbl_List_DecimalDigits = New System.Windows.Forms.Label
        Me.upd_List_DecimalDigits = New System.Windows.Forms.NumericUpDown
        Me.txt_List_Width = New CalreVo.Controls.VSTextBox
        Me.chk_List_SumVisible = New System.Windows.Forms.CheckBox
        Me.chk_Listes = New System.Windows.Forms.CheckBox
        Me.grp_Proprietes.SuspendLayout()
        Me.pan_Bas.SuspendLayout()
        CType(Me.gri_Req, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_Requete.SuspendLayout()
        Me.pan_Requetes.SuspendLayout()
        Me.pan_Flow.SuspendLayout()
        Me.Pan_Mesure.SuspendLayout()
        Me.grp_Cube.SuspendLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Liste.SuspendLayout()
        CType(Me.upd_List_DecimalDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grp_Proprietes
        '
        Me.grp_Proprietes.Controls.Add(Me.chk_Confidentiel)
        Me.grp_Proprietes.Controls.Add(Me.txt_GroupName)
        Me.grp_Proprietes.Controls.Add(Me.txt_ShortName)
        Me.grp_Proprietes.Controls.Add(Me.txt_IndexCol)
        Me.grp_Proprietes.Controls.Add(Me.txt_LongName)
        Me.grp_Proprietes.Controls.Add(Me.cbo_Style)
        Me.grp_Proprietes.Location = New System.Drawing.Point(3, 3)
        Me.grp_Proprietes.Name = "grp_Proprietes"
        Me.grp_Proprietes.Size = New System.Drawing.Size(569, 173)
        Me.grp_Proprietes.TabIndex = 0
        Me.grp_Proprietes.TabStop = False
        Me.grp_Proprietes.Text = "GroupBox1"
        '
        'chk_Confidentiel
        '
        Me.chk_Confidentiel.AutoSize = True
        Me.chk_Confidentiel.BackColor = System.Drawing.Color.Transparent
        Me.chk_Confidentiel.Location = New System.Drawing.Point(12, 127)
        Me.chk_Confidentiel.Name = "chk_Confidentiel"
        Me.chk_Confidentiel.Size = New System.Drawing.Size(80, 17)
        Me.chk_Confidentiel.TabIndex = 4
        Me.chk_Confidentiel.Text = "confidentiel"
        Me.chk_Confidentiel.UseVisualStyleBackColor = False
        '
        'txt_GroupName
        '
        Me.txt_GroupName.Autoscaling = True
        Me.txt_GroupName.BoxWidth = 395
        Me.txt_GroupName.KeepRbtnSpace = False
        Me.txt_GroupName.LabelText = "xxx"
        Me.txt_GroupName.Location = New System.Drawing.Point(12, 98)
        Me.txt_GroupName.MaxLength = 256
        Me.txt_GroupName.MinValue = -2147483648
        Me.txt_GroupName.Name = "txt_GroupName"
        Me.txt_GroupName.RbtnImage = CType(resources.GetObject("txt_GroupName.RbtnImage"), System.Drawing.Image)
        Me.txt_GroupName.RbtnVisible = True
        Me.txt_GroupName.ReadOnly = True
        Me.txt_GroupName.Size = New System.Drawing.Size(551, 20)
        Me.txt_GroupName.TabIndex = 3
        '
        'txt_ShortName
        '
        Me.txt_ShortName.Autoscaling = True
        Me.txt_ShortName.BoxWidth = 395
        Me.txt_ShortName.KeepRbtnSpace = False
        Me.txt_ShortName.LabelText = "xxx"
        Me.txt_ShortName.Location = New System.Drawing.Point(10, 71)
        Me.txt_ShortName.MaxLength = 256
        Me.txt_ShortName.MinValue = -2147483648
        Me.txt_ShortName.Name = "txt_ShortName"
        Me.txt_ShortName.Rbtn2Image = CType(resources.GetObject("txt_ShortName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_ShortName.Rbtn2Visible = True
        Me.txt_ShortName.Size = New System.Drawing.Size(553, 20)
        Me.txt_ShortName.TabIndex = 2
        '
        'txt_IndexCol
        '
        Me.txt_IndexCol.Autoscaling = True
        Me.txt_IndexCol.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_IndexCol.BoxWidth = 75
        Me.txt_IndexCol.KeepRbtnSpace = False
        Me.txt_IndexCol.LabelText = "xxx"
        Me.txt_IndexCol.Location = New System.Drawing.Point(10, 19)
        Me.txt_IndexCol.MaxLength = 256
        Me.txt_IndexCol.MaxValue = 100
        Me.txt_IndexCol.MinValue = 1
        Me.txt_IndexCol.Name = "txt_IndexCol"
        Me.txt_IndexCol.ReadOnly = True
        Me.txt_IndexCol.Size = New System.Drawing.Size(214, 20)
        Me.txt_IndexCol.TabIndex = 0
        Me.txt_IndexCol.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_IndexCol.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_LongName
        '
        Me.txt_LongName.Autoscaling = True
        Me.txt_LongName.BoxWidth = 395
        Me.txt_LongName.KeepRbtnSpace = False
        Me.txt_LongName.LabelText = "xxx"
        Me.txt_LongName.Location = New System.Drawing.Point(10, 45)
        Me.txt_LongName.MaxLength = 256
        Me.txt_LongName.MinValue = -2147483648
        Me.txt_LongName.Name = "txt_LongName"
        Me.txt_LongName.Rbtn2Image = CType(resources.GetObject("txt_LongName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_LongName.Rbtn2Visible = True
        Me.txt_LongName.Size = New System.Drawing.Size(553, 20)
        Me.txt_LongName.TabIndex = 1
        '
        'cbo_Style
        '
        Me.cbo_Style.BoxWidth = 160
        Me.cbo_Style.ImageList = Nothing
        Me.cbo_Style.Item0ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbo_Style.LabelText = "xxx"
        Me.cbo_Style.Location = New System.Drawing.Point(9, 146)
        Me.cbo_Style.Name = "cbo_Style"
        Me.cbo_Style.Size = New System.Drawing.Size(299, 21)
        Me.cbo_Style.TabIndex = 5
        '
        'pan_Bas
        '
        Me.pan_Bas.Controls.Add(Me.btn_Annuler)
        Me.pan_Bas.Controls.Add(Me.btn_OK)
        Me.pan_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_Bas.Location = New System.Drawing.Point(0, 605)
        Me.pan_Bas.Name = "pan_Bas"
        Me.pan_Bas.Size = New System.Drawing.Size(579, 35)
        Me.pan_Bas.TabIndex = 3
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(497, 6)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 56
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
        Me.btn_OK.Location = New System.Drawing.Point(417, 6)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 55
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'gri_Req
        '
        Me.gri_Req.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Req.BackColor = System.Drawing.Color.White
        Me.gri_Req.BackgroundColor = System.Drawing.Color.White
        Me.gri_Req.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Req.CaptionBackColor = System.Drawing.Color.Khaki
        Me.gri_Req.CaptionFont = New System.Drawing.Font("Verdana", 11.25!)
        Me.gri_Req.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Req.CaptionVisible = False
        Me.gri_Req.DataMember = ""
        Me.gri_Req.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Req.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Req.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Req.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Req.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Req.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Req.Location = New System.Drawing.Point(0, 25)
        Me.gri_Req.Name = "gri_Req"
        Me.gri_Req.PreferredColumnWidth = 50
        Me.gri_Req.PreferredRowHeight = 15
        Me.gri_Req.ReadOnly = True
        Me.gri_Req.RowHeaderWidth = 30
        Me.gri_Req.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Req.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Req.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Req.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Req.Size = New System.Drawing.Size(569, 221)
        Me.gri_Req.TabIndex = 1
        '
        'ts_Requete
        '
        Me.ts_Requete.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Requete.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Requete_Descendre, Me.btn_ts_Requete_Monter, Me.btn_ts_Sep_1, Me.btn_ts_Requete_Supprimer, Me.btn_ts_Requete_Dupliquer, Me.btn_ts_Requete_Modifier, Me.btn_ts_Requete_Nouveau, Me.lbl_ts_Requete_Titre})
        Me.ts_Requete.Location = New System.Drawing.Point(0, 0)
        Me.ts_Requete.Name = "ts_Requete"
        Me.ts_Requete.Size = New System.Drawing.Size(569, 25)
        Me.ts_Requete.TabIndex = 0
        '
        'btn_ts_Requete_Descendre
        '
        Me.btn_ts_Requete_Descendre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Descendre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Requete_Descendre.Image = resImages.flecheOrangeBas
        Me.btn_ts_Requete_Descendre.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Descendre.Name = "btn_ts_Requete_Descendre"
        Me.btn_ts_Requete_Descendre.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Requete_Monter
        '
        Me.btn_ts_Requete_Monter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Monter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Requete_Monter.Image = resImages.flecheOrangeHaut
        Me.btn_ts_Requete_Monter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Monter.Name = "btn_ts_Requete_Monter"
        Me.btn_ts_Requete_Monter.Size = New System.Drawing.Size(23, 22)
        '
        'btn_ts_Sep_1
        '
        Me.btn_ts_Sep_1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Sep_1.Name = "btn_ts_Sep_1"
        Me.btn_ts_Sep_1.Size = New System.Drawing.Size(6, 25)
        '
        'btn_ts_Requete_Supprimer
        '
        Me.btn_ts_Requete_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Requete_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Requete_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Requete_Supprimer.Name = "btn_ts_Requete_Supprimer"
        Me.btn_ts_Requete_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_Requete_Supprimer.Text = "Supprimer"
        '
        'btn_ts_Requete_Dupliquer
        '
        Me.btn_ts_Requete_Dupliquer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Dupliquer.Image = resImages.dupliquer
        Me.btn_ts_Requete_Dupliquer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Dupliquer.Name = "btn_ts_Requete_Dupliquer"
        Me.btn_ts_Requete_Dupliquer.Size = New System.Drawing.Size(79, 22)
        Me.btn_ts_Requete_Dupliquer.Text = "Dupliquer"
        '
        'btn_ts_Requete_Modifier
        '
        Me.btn_ts_Requete_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Modifier.Image = resImages.modifier
        Me.btn_ts_Requete_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Modifier.Name = "btn_ts_Requete_Modifier"
        Me.btn_ts_Requete_Modifier.Size = New System.Drawing.Size(72, 22)
        Me.btn_ts_Requete_Modifier.Text = "Modifier"
        '
        'btn_ts_Requete_Nouveau
        '
        Me.btn_ts_Requete_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Requete_Nouveau.Image = resImages.creer
        Me.btn_ts_Requete_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_Requete_Nouveau.Name = "btn_ts_Requete_Nouveau"
        Me.btn_ts_Requete_Nouveau.Size = New System.Drawing.Size(74, 22)
        Me.btn_ts_Requete_Nouveau.Text = "Nouvelle"
        '
        'lbl_ts_Requete_Titre
        '
        Me.lbl_ts_Requete_Titre.Name = "lbl_ts_Requete_Titre"
        Me.lbl_ts_Requete_Titre.Size = New System.Drawing.Size(22, 22)
        Me.lbl_ts_Requete_Titre.Text = "xxx"
        '
        'pan_Requetes
        '
        Me.pan_Requetes.Controls.Add(Me.gri_Req)
        Me.pan_Requetes.Controls.Add(Me.ts_Requete)
        Me.pan_Requetes.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Requetes.Location = New System.Drawing.Point(3, 354)
        Me.pan_Requetes.Name = "pan_Requetes"
        Me.pan_Requetes.Size = New System.Drawing.Size(569, 246)
        Me.pan_Requetes.TabIndex = 20
        '
        'pan_Flow
        '
        Me.pan_Flow.Controls.Add(Me.grp_Proprietes)
        Me.pan_Flow.Controls.Add(Me.Pan_Mesure)
        Me.pan_Flow.Controls.Add(Me.pan_Requetes)
        Me.pan_Flow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_Flow.Location = New System.Drawing.Point(0, 0)
        Me.pan_Flow.Name = "pan_Flow"
        Me.pan_Flow.Size = New System.Drawing.Size(579, 605)
        Me.pan_Flow.TabIndex = 5
        '
        'Pan_Mesure
        '
        Me.Pan_Mesure.Controls.Add(Me.grp_Cube)
        Me.Pan_Mesure.Controls.Add(Me.grp_Liste)
        Me.Pan_Mesure.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Mesure.Location = New System.Drawing.Point(3, 182)
        Me.Pan_Mesure.Name = "Pan_Mesure"
        Me.Pan_Mesure.Size = New System.Drawing.Size(576, 166)
        Me.Pan_Mesure.TabIndex = 18
        '
        'grp_Cube
        '
        Me.grp_Cube.Controls.Add(Me.upd_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.chk_CubeEnabled)
        Me.grp_Cube.Controls.Add(Me.rad_NoColor)
        Me.grp_Cube.Controls.Add(Me.lbl_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.rad_ColorNormal)
        Me.grp_Cube.Controls.Add(Me.rad_ColorInverted)
        Me.grp_Cube.Location = New System.Drawing.Point(3, 3)
        Me.grp_Cube.Name = "grp_Cube"
        Me.grp_Cube.Size = New System.Drawing.Size(299, 157)
        Me.grp_Cube.TabIndex = 0
        Me.grp_Cube.TabStop = False
        Me.grp_Cube.Text = "GroupBox1"
        '
        'upd_Cube_DecimalDigits
        '
        Me.upd_Cube_DecimalDigits.Location = New System.Drawing.Point(192, 41)
        Me.upd_Cube_DecimalDigits.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.upd_Cube_DecimalDigits.Name = "upd_Cube_DecimalDigits"
        Me.upd_Cube_DecimalDigits.Size = New System.Drawing.Size(36, 20)
        Me.upd_Cube_DecimalDigits.TabIndex = 2
        Me.upd_Cube_DecimalDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.upd_Cube_DecimalDigits.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'chk_CubeEnabled
        '
        Me.chk_CubeEnabled.AutoSize = True
        Me.chk_CubeEnabled.BackColor = System.Drawing.Color.Transparent
        Me.chk_CubeEnabled.Location = New System.Drawing.Point(10, 19)
        Me.chk_CubeEnabled.Name = "chk_CubeEnabled"
        Me.chk_CubeEnabled.Size = New System.Drawing.Size(55, 17)
        Me.chk_CubeEnabled.TabIndex = 0
        Me.chk_CubeEnabled.Text = "CUBE"
        Me.chk_CubeEnabled.UseVisualStyleBackColor = False
        '
        'rad_NoColor
        '
        Me.rad_NoColor.Location = New System.Drawing.Point(21, 61)
        Me.rad_NoColor.Name = "rad_NoColor"
        Me.rad_NoColor.Size = New System.Drawing.Size(268, 30)
        Me.rad_NoColor.TabIndex = 3
        Me.rad_NoColor.TabStop = True
        Me.rad_NoColor.Text = "xxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "xxxxxxxxxxxxxxxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rad_NoColor.UseVisualStyleBackColor = True
        '
        'lbl_Cube_DecimalDigits
        '
        Me.lbl_Cube_DecimalDigits.Location = New System.Drawing.Point(18, 40)
        Me.lbl_Cube_DecimalDigits.Name = "lbl_Cube_DecimalDigits"
        Me.lbl_Cube_DecimalDigits.Size = New System.Drawing.Size(145, 17)
        Me.lbl_Cube_DecimalDigits.TabIndex = 1
        Me.lbl_Cube_DecimalDigits.Text = "decimal places"
        Me.lbl_Cube_DecimalDigits.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rad_ColorNormal
        '
        Me.rad_ColorNormal.Location = New System.Drawing.Point(21, 91)
        Me.rad_ColorNormal.Name = "rad_ColorNormal"
        Me.rad_ColorNormal.Size = New System.Drawing.Size(268, 30)
        Me.rad_ColorNormal.TabIndex = 4
        Me.rad_ColorNormal.TabStop = True
        Me.rad_ColorNormal.Text = "xxx"
        Me.rad_ColorNormal.UseVisualStyleBackColor = True
        '
        'rad_ColorInverted
        '
        Me.rad_ColorInverted.Location = New System.Drawing.Point(21, 121)
        Me.rad_ColorInverted.Name = "rad_ColorInverted"
        Me.rad_ColorInverted.Size = New System.Drawing.Size(268, 30)
        Me.rad_ColorInverted.TabIndex = 5
        Me.rad_ColorInverted.TabStop = True
        Me.rad_ColorInverted.Text = "xxx" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "yyy" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.rad_ColorInverted.UseVisualStyleBackColor = True
        '
        'grp_Liste
        '
        Me.grp_Liste.Controls.Add(Me.lbl_List_DecimalDigits)
        Me.grp_Liste.Controls.Add(Me.upd_List_DecimalDigits)
        Me.grp_Liste.Controls.Add(Me.txt_List_Width)
        Me.grp_Liste.Controls.Add(Me.chk_List_SumVisible)
        Me.grp_Liste.Controls.Add(Me.chk_Listes)
        Me.grp_Liste.Location = New System.Drawing.Point(308, 3)
        Me.grp_Liste.Name = "grp_Liste"
        Me.grp_Liste.Size = New System.Drawing.Size(261, 157)
        Me.grp_Liste.TabIndex = 6
        Me.grp_Liste.TabStop = False
        Me.grp_Liste.Text = "GroupBox2"
        '
        'lbl_List_DecimalDigits
        '
        Me.lbl_List_DecimalDigits.AutoSize = True
        Me.lbl_List_DecimalDigits.Location = New System.Drawing.Point(39, 43)
        Me.lbl_List_DecimalDigits.Name = "lbl_List_DecimalDigits"
        Me.lbl_List_DecimalDigits.Size = New System.Drawing.Size(39, 13)
        Me.lbl_List_DecimalDigits.TabIndex = 1
        Me.lbl_List_DecimalDigits.Text = "Label1"
        '
        'upd_List_DecimalDigits
        '
        Me.upd_List_DecimalDigits.Location = New System.Drawing.Point(196, 41)
        Me.upd_List_DecimalDigits.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.upd_List_DecimalDigits.Name = "upd_List_DecimalDigits"
        Me.upd_List_DecimalDigits.Size = New System.Drawing.Size(37, 20)
        Me.upd_List_DecimalDigits.TabIndex = 2
        Me.upd_List_DecimalDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_List_Width
        '
        Me.txt_List_Width.Autoscaling = True
        Me.txt_List_Width.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_List_Width.BoxWidth = 60
        Me.txt_List_Width.KeepRbtnSpace = False
        Me.txt_List_Width.LabelText = "xxx"
        Me.txt_List_Width.LabelUnderLine = False
        Me.txt_List_Width.Location = New System.Drawing.Point(42, 96)
        Me.txt_List_Width.MaxLength = 256
        Me.txt_List_Width.MaxValue = 1000
        Me.txt_List_Width.MinValue = 1
        Me.txt_List_Width.Name = "txt_List_Width"
        Me.txt_List_Width.Size = New System.Drawing.Size(191, 20)
        Me.txt_List_Width.TabIndex = 4
        Me.txt_List_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'chk_List_SumVisible
        '
        Me.chk_List_SumVisible.AutoSize = True
        Me.chk_List_SumVisible.Location = New System.Drawing.Point(42, 69)
        Me.chk_List_SumVisible.Name = "chk_List_SumVisible"
        Me.chk_List_SumVisible.Size = New System.Drawing.Size(191, 17)
        Me.chk_List_SumVisible.TabIndex = 3
        Me.chk_List_SumVisible.Text = "Affichage du total en bas de la liste"
        Me.chk_List_SumVisible.UseVisualStyleBackColor = True
        '
        'chk_Listes
        '
        Me.chk_Listes.AutoSize = True
        Me.chk_Listes.BackColor = System.Drawing.Color.Transparent
        Me.chk_Listes.Location = New System.Drawing.Point(10, 19)
        Me.chk_Listes.Name = "chk_Listes"
        Me.chk_Listes.Size = New System.Drawing.Size(122, 17)
        Me.chk_Listes.TabIndex = 0
        Me.chk_Listes.Text = "Listes paramètrables"
        Me.chk_Listes.UseVisualStyleBackColor = False
        '
        'frmCubeMajAvanceColonne
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(579, 640)
        Me.Controls.Add(Me.pan_Flow)
        Me.Controls.Add(Me.pan_Bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMajAvanceColonne"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grp_Proprietes.ResumeLayout(False)
        Me.grp_Proprietes.PerformLayout()
        Me.pan_Bas.ResumeLayout(False)
        CType(Me.gri_Req, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_Requete.ResumeLayout(False)
        Me.ts_Requete.PerformLayout()
        Me.pan_Requetes.ResumeLayout(False)
        Me.pan_Requetes.PerformLayout()
        Me.pan_Flow.ResumeLayout(False)
        Me.Pan_Mesure.ResumeLayout(False)
        Me.grp_Cube.ResumeLayout(False)
        Me.grp_Cube.PerformLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Liste.ResumeLayout(False)
        Me.grp_Liste.PerformLayout()
        CType(Me.upd_List_DecimalDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan_Bas As System.Windows.Forms.Panel
    Friend WithEvents gri_Req As CalreVo.Controls.VSDataGrid
    Friend WithEvents ts_Requete As System.Windows.Forms.ToolStrip
    Friend WithEvents btn_ts_Requete_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Requete_Modifier As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Requete_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents lbl_ts_Requete_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_ts_Requete_Dupliquer As System.Windows.Forms.ToolStripButton
    Friend WithEvents grp_Proprietes As System.Windows.Forms.GroupBox
    Friend WithEvents txt_ShortName As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_IndexCol As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_LongName As CalreVo.Controls.VSTextBox
    Friend WithEvents cbo_Style As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_GroupName As CalreVo.Controls.VSTextBox
    Friend WithEvents pan_Requetes As System.Windows.Forms.Panel
    Friend WithEvents pan_Flow As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Pan_Mesure As System.Windows.Forms.Panel
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_ts_Sep_1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_ts_Requete_Monter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_Requete_Descendre As System.Windows.Forms.ToolStripButton
    Friend WithEvents grp_Cube As System.Windows.Forms.GroupBox
    Friend WithEvents upd_Cube_DecimalDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents chk_CubeEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents rad_NoColor As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Cube_DecimalDigits As System.Windows.Forms.Label
    Friend WithEvents rad_ColorNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rad_ColorInverted As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Liste As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_List_DecimalDigits As System.Windows.Forms.Label
    Friend WithEvents upd_List_DecimalDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_List_Width As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_List_SumVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Listes As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Confidentiel As System.Windows.Forms.CheckBox
End Class
