<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMajAvanceMesuAgre
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    'Do not remove or modify the following three procedures.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    '
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMajAvanceMesuAgre))
        Me.grp_Proprietes = New System.Windows.Forms.GroupBox()
        Me.chk_Confidentiel = New System.Windows.Forms.CheckBox()
        Me.lbl_Prefixe_Code = New System.Windows.Forms.Label()
        Me.txt_GroupName = New CalreVo.Controls.VSTextBox()
        Me.txt_ShortName = New CalreVo.Controls.VSTextBox()
        Me.txt_Code = New CalreVo.Controls.VSTextBox()
        Me.txt_LongName = New CalreVo.Controls.VSTextBox()
        Me.lbl_Cube_DecimalDigits = New System.Windows.Forms.Label()
        Me.upd_Cube_DecimalDigits = New System.Windows.Forms.NumericUpDown()
        Me.grp_Nature = New System.Windows.Forms.GroupBox()
        Me.cbo_Style = New CalreVo.Controls.VSComboBox()
        Me.rad_Generique = New System.Windows.Forms.RadioButton()
        Me.rad_Typee = New System.Windows.Forms.RadioButton()
        Me.grp_Expression = New System.Windows.Forms.GroupBox()
        Me.btn_Aide = New System.Windows.Forms.Button()
        Me.btn_AfficherRequete = New System.Windows.Forms.Button()
        Me.btn_TesterSyntaxe = New System.Windows.Forms.Button()
        Me.txt_Expression = New System.Windows.Forms.TextBox()
        Me.grp_Cube = New System.Windows.Forms.GroupBox()
        Me.chk_CubeEnabled = New System.Windows.Forms.CheckBox()
        Me.rad_NoColor = New System.Windows.Forms.RadioButton()
        Me.rad_ColorNormal = New System.Windows.Forms.RadioButton()
        Me.rad_ColorInverted = New System.Windows.Forms.RadioButton()
        Me.grp_Liste = New System.Windows.Forms.GroupBox()
        Me.lbl_List_DecimalDigits = New System.Windows.Forms.Label()
        Me.upd_List_DecimalDigits = New System.Windows.Forms.NumericUpDown()
        Me.txt_List_Width = New CalreVo.Controls.VSTextBox()
        Me.chk_List_SumVisible = New System.Windows.Forms.CheckBox()
        Me.chk_Listes = New System.Windows.Forms.CheckBox()
        Me.lis_Mesures = New System.Windows.Forms.ListBox()
        Me.btn_Annuler = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.ongr_Champs = New System.Windows.Forms.TabControl()
        Me.ong_Mesures = New System.Windows.Forms.TabPage()
        Me.ong_Colonnes = New System.Windows.Forms.TabPage()
        Me.lis_Colonnes = New System.Windows.Forms.ListBox()
        Me.grp_Proprietes.SuspendLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Nature.SuspendLayout()
        Me.grp_Expression.SuspendLayout()
        Me.grp_Cube.SuspendLayout()
        Me.grp_Liste.SuspendLayout()
        CType(Me.upd_List_DecimalDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Champs.SuspendLayout()
        Me.ong_Mesures.SuspendLayout()
        Me.ong_Colonnes.SuspendLayout()
        Me.SuspendLayout()
        '
        'grp_Proprietes
        '
        Me.grp_Proprietes.Controls.Add(Me.chk_Confidentiel)
        Me.grp_Proprietes.Controls.Add(Me.lbl_Prefixe_Code)
        Me.grp_Proprietes.Controls.Add(Me.txt_GroupName)
        Me.grp_Proprietes.Controls.Add(Me.txt_ShortName)
        Me.grp_Proprietes.Controls.Add(Me.txt_Code)
        Me.grp_Proprietes.Controls.Add(Me.txt_LongName)
        Me.grp_Proprietes.Location = New System.Drawing.Point(12, 12)
        Me.grp_Proprietes.Name = "grp_Proprietes"
        Me.grp_Proprietes.Size = New System.Drawing.Size(567, 153)
        Me.grp_Proprietes.TabIndex = 0
        Me.grp_Proprietes.TabStop = False
        Me.grp_Proprietes.Text = "GroupBox1"
        '
        'chk_Confidentiel
        '
        Me.chk_Confidentiel.AutoSize = True
        Me.chk_Confidentiel.BackColor = System.Drawing.Color.Transparent
        Me.chk_Confidentiel.Location = New System.Drawing.Point(21, 126)
        Me.chk_Confidentiel.Name = "chk_Confidentiel"
        Me.chk_Confidentiel.Size = New System.Drawing.Size(80, 17)
        Me.chk_Confidentiel.TabIndex = 5
        Me.chk_Confidentiel.Text = "confidentiel"
        Me.chk_Confidentiel.UseVisualStyleBackColor = False
        '
        'lbl_Prefixe_Code
        '
        Me.lbl_Prefixe_Code.AutoSize = True
        Me.lbl_Prefixe_Code.Location = New System.Drawing.Point(150, 23)
        Me.lbl_Prefixe_Code.Name = "lbl_Prefixe_Code"
        Me.lbl_Prefixe_Code.Size = New System.Drawing.Size(94, 13)
        Me.lbl_Prefixe_Code.TabIndex = 1
        Me.lbl_Prefixe_Code.Text = "mesure_gen_spe_"
        '
        'txt_GroupName
        '
        Me.txt_GroupName.Autoscaling = True
        Me.txt_GroupName.BoxWidth = 393
        Me.txt_GroupName.KeepRbtnSpace = False
        Me.txt_GroupName.LabelText = "xxx"
        Me.txt_GroupName.Location = New System.Drawing.Point(10, 98)
        Me.txt_GroupName.MaxLength = 256
        Me.txt_GroupName.MinValue = -2147483648
        Me.txt_GroupName.Name = "txt_GroupName"
        Me.txt_GroupName.RbtnImage = CType(resources.GetObject("txt_GroupName.RbtnImage"), System.Drawing.Image)
        Me.txt_GroupName.RbtnVisible = True
        Me.txt_GroupName.ReadOnly = True
        Me.txt_GroupName.Size = New System.Drawing.Size(551, 20)
        Me.txt_GroupName.TabIndex = 4
        '
        'txt_ShortName
        '
        Me.txt_ShortName.Autoscaling = True
        Me.txt_ShortName.BoxWidth = 393
        Me.txt_ShortName.KeepRbtnSpace = False
        Me.txt_ShortName.LabelText = "xxx"
        Me.txt_ShortName.Location = New System.Drawing.Point(10, 71)
        Me.txt_ShortName.MaxLength = 256
        Me.txt_ShortName.MinValue = -2147483648
        Me.txt_ShortName.Name = "txt_ShortName"
        Me.txt_ShortName.Rbtn2Image = CType(resources.GetObject("txt_ShortName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_ShortName.Rbtn2Visible = True
        Me.txt_ShortName.Size = New System.Drawing.Size(551, 20)
        Me.txt_ShortName.TabIndex = 3
        '
        'txt_Code
        '
        Me.txt_Code.Autoscaling = True
        Me.txt_Code.BoxWidth = 180
        Me.txt_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txt_Code.KeepRbtnSpace = False
        Me.txt_Code.LabelText = "xxx"
        Me.txt_Code.Location = New System.Drawing.Point(10, 19)
        Me.txt_Code.MaxLength = 25
        Me.txt_Code.MinValue = -2147483648
        Me.txt_Code.Name = "txt_Code"
        Me.txt_Code.ReadOnly = True
        Me.txt_Code.Size = New System.Drawing.Size(434, 20)
        Me.txt_Code.TabIndex = 0
        '
        'txt_LongName
        '
        Me.txt_LongName.Autoscaling = True
        Me.txt_LongName.BoxWidth = 393
        Me.txt_LongName.KeepRbtnSpace = False
        Me.txt_LongName.LabelText = "xxx"
        Me.txt_LongName.Location = New System.Drawing.Point(10, 45)
        Me.txt_LongName.MaxLength = 256
        Me.txt_LongName.MinValue = -2147483648
        Me.txt_LongName.Name = "txt_LongName"
        Me.txt_LongName.Rbtn2Image = CType(resources.GetObject("txt_LongName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_LongName.Rbtn2Visible = True
        Me.txt_LongName.Size = New System.Drawing.Size(551, 20)
        Me.txt_LongName.TabIndex = 2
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
        'grp_Nature
        '
        Me.grp_Nature.Controls.Add(Me.cbo_Style)
        Me.grp_Nature.Controls.Add(Me.rad_Generique)
        Me.grp_Nature.Controls.Add(Me.rad_Typee)
        Me.grp_Nature.Location = New System.Drawing.Point(12, 171)
        Me.grp_Nature.Name = "grp_Nature"
        Me.grp_Nature.Size = New System.Drawing.Size(567, 66)
        Me.grp_Nature.TabIndex = 1
        Me.grp_Nature.TabStop = False
        Me.grp_Nature.Text = "GroupBox1"
        '
        'cbo_Style
        '
        Me.cbo_Style.BoxWidth = 160
        Me.cbo_Style.ImageList = Nothing
        Me.cbo_Style.Item0ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbo_Style.LabelUnderLine = False
        Me.cbo_Style.Location = New System.Drawing.Point(131, 19)
        Me.cbo_Style.Name = "cbo_Style"
        Me.cbo_Style.Size = New System.Drawing.Size(178, 21)
        Me.cbo_Style.TabIndex = 1
        '
        'rad_Generique
        '
        Me.rad_Generique.AutoSize = True
        Me.rad_Generique.Location = New System.Drawing.Point(21, 42)
        Me.rad_Generique.Name = "rad_Generique"
        Me.rad_Generique.Size = New System.Drawing.Size(74, 17)
        Me.rad_Generique.TabIndex = 4
        Me.rad_Generique.TabStop = True
        Me.rad_Generique.Text = "Générique"
        Me.rad_Generique.UseVisualStyleBackColor = True
        '
        'rad_Typee
        '
        Me.rad_Typee.AutoSize = True
        Me.rad_Typee.Location = New System.Drawing.Point(21, 20)
        Me.rad_Typee.Name = "rad_Typee"
        Me.rad_Typee.Size = New System.Drawing.Size(55, 17)
        Me.rad_Typee.TabIndex = 0
        Me.rad_Typee.TabStop = True
        Me.rad_Typee.Text = "Typée"
        Me.rad_Typee.UseVisualStyleBackColor = True
        '
        'grp_Expression
        '
        Me.grp_Expression.Controls.Add(Me.btn_Aide)
        Me.grp_Expression.Controls.Add(Me.btn_AfficherRequete)
        Me.grp_Expression.Controls.Add(Me.btn_TesterSyntaxe)
        Me.grp_Expression.Controls.Add(Me.txt_Expression)
        Me.grp_Expression.Location = New System.Drawing.Point(12, 243)
        Me.grp_Expression.Name = "grp_Expression"
        Me.grp_Expression.Size = New System.Drawing.Size(566, 127)
        Me.grp_Expression.TabIndex = 2
        Me.grp_Expression.TabStop = False
        Me.grp_Expression.Text = "GroupBox1"
        '
        'btn_Aide
        '
        Me.btn_Aide.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_Aide.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Aide.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Aide.Location = New System.Drawing.Point(21, 93)
        Me.btn_Aide.Name = "btn_Aide"
        Me.btn_Aide.Size = New System.Drawing.Size(110, 23)
        Me.btn_Aide.TabIndex = 3
        Me.btn_Aide.Text = "Aide"
        Me.btn_Aide.UseVisualStyleBackColor = True
        '
        'btn_AfficherRequete
        '
        Me.btn_AfficherRequete.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_AfficherRequete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AfficherRequete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_AfficherRequete.Location = New System.Drawing.Point(21, 23)
        Me.btn_AfficherRequete.Name = "btn_AfficherRequete"
        Me.btn_AfficherRequete.Size = New System.Drawing.Size(110, 23)
        Me.btn_AfficherRequete.TabIndex = 1
        Me.btn_AfficherRequete.Text = "Voir la requête"
        Me.btn_AfficherRequete.UseVisualStyleBackColor = True
        '
        'btn_TesterSyntaxe
        '
        Me.btn_TesterSyntaxe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_TesterSyntaxe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TesterSyntaxe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_TesterSyntaxe.Location = New System.Drawing.Point(21, 58)
        Me.btn_TesterSyntaxe.Name = "btn_TesterSyntaxe"
        Me.btn_TesterSyntaxe.Size = New System.Drawing.Size(110, 23)
        Me.btn_TesterSyntaxe.TabIndex = 2
        Me.btn_TesterSyntaxe.Text = "Tester la syntaxe"
        Me.btn_TesterSyntaxe.UseVisualStyleBackColor = True
        '
        'txt_Expression
        '
        Me.txt_Expression.AllowDrop = True
        Me.txt_Expression.Location = New System.Drawing.Point(144, 14)
        Me.txt_Expression.Multiline = True
        Me.txt_Expression.Name = "txt_Expression"
        Me.txt_Expression.Size = New System.Drawing.Size(416, 106)
        Me.txt_Expression.TabIndex = 0
        '
        'grp_Cube
        '
        Me.grp_Cube.Controls.Add(Me.upd_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.chk_CubeEnabled)
        Me.grp_Cube.Controls.Add(Me.rad_NoColor)
        Me.grp_Cube.Controls.Add(Me.lbl_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.rad_ColorNormal)
        Me.grp_Cube.Controls.Add(Me.rad_ColorInverted)
        Me.grp_Cube.Location = New System.Drawing.Point(12, 376)
        Me.grp_Cube.Name = "grp_Cube"
        Me.grp_Cube.Size = New System.Drawing.Size(299, 157)
        Me.grp_Cube.TabIndex = 3
        Me.grp_Cube.TabStop = False
        Me.grp_Cube.Text = "GroupBox1"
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
        Me.grp_Liste.Location = New System.Drawing.Point(317, 376)
        Me.grp_Liste.Name = "grp_Liste"
        Me.grp_Liste.Size = New System.Drawing.Size(261, 157)
        Me.grp_Liste.TabIndex = 4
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
        'lis_Mesures
        '
        Me.lis_Mesures.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lis_Mesures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lis_Mesures.FormattingEnabled = True
        Me.lis_Mesures.Location = New System.Drawing.Point(3, 3)
        Me.lis_Mesures.Name = "lis_Mesures"
        Me.lis_Mesures.Size = New System.Drawing.Size(197, 481)
        Me.lis_Mesures.Sorted = True
        Me.lis_Mesures.TabIndex = 6
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(720, 540)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 8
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
        Me.btn_OK.Location = New System.Drawing.Point(625, 540)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'ongr_Champs
        '
        Me.ongr_Champs.Controls.Add(Me.ong_Mesures)
        Me.ongr_Champs.Controls.Add(Me.ong_Colonnes)
        Me.ongr_Champs.Location = New System.Drawing.Point(584, 12)
        Me.ongr_Champs.Name = "ongr_Champs"
        Me.ongr_Champs.SelectedIndex = 0
        Me.ongr_Champs.Size = New System.Drawing.Size(211, 521)
        Me.ongr_Champs.TabIndex = 9
        '
        'ong_Mesures
        '
        Me.ong_Mesures.Controls.Add(Me.lis_Mesures)
        Me.ong_Mesures.Location = New System.Drawing.Point(4, 22)
        Me.ong_Mesures.Name = "ong_Mesures"
        Me.ong_Mesures.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Mesures.Size = New System.Drawing.Size(203, 495)
        Me.ong_Mesures.TabIndex = 0
        Me.ong_Mesures.Text = "Mesures"
        Me.ong_Mesures.UseVisualStyleBackColor = True
        '
        'ong_Colonnes
        '
        Me.ong_Colonnes.Controls.Add(Me.lis_Colonnes)
        Me.ong_Colonnes.Location = New System.Drawing.Point(4, 22)
        Me.ong_Colonnes.Name = "ong_Colonnes"
        Me.ong_Colonnes.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Colonnes.Size = New System.Drawing.Size(203, 495)
        Me.ong_Colonnes.TabIndex = 1
        Me.ong_Colonnes.Text = "Colonnes"
        Me.ong_Colonnes.UseVisualStyleBackColor = True
        '
        'lis_Colonnes
        '
        Me.lis_Colonnes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lis_Colonnes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lis_Colonnes.FormattingEnabled = True
        Me.lis_Colonnes.Location = New System.Drawing.Point(3, 3)
        Me.lis_Colonnes.Name = "lis_Colonnes"
        Me.lis_Colonnes.Size = New System.Drawing.Size(197, 481)
        Me.lis_Colonnes.Sorted = True
        Me.lis_Colonnes.TabIndex = 7
        '
        'frmCubeMajAvanceMesuAgre
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(804, 575)
        Me.Controls.Add(Me.ongr_Champs)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.grp_Cube)
        Me.Controls.Add(Me.grp_Nature)
        Me.Controls.Add(Me.grp_Liste)
        Me.Controls.Add(Me.grp_Expression)
        Me.Controls.Add(Me.grp_Proprietes)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMajAvanceMesuAgre"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCubeMajAvanceMesuAgre"
        Me.grp_Proprietes.ResumeLayout(False)
        Me.grp_Proprietes.PerformLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Nature.ResumeLayout(False)
        Me.grp_Nature.PerformLayout()
        Me.grp_Expression.ResumeLayout(False)
        Me.grp_Expression.PerformLayout()
        Me.grp_Cube.ResumeLayout(False)
        Me.grp_Cube.PerformLayout()
        Me.grp_Liste.ResumeLayout(False)
        Me.grp_Liste.PerformLayout()
        CType(Me.upd_List_DecimalDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Champs.ResumeLayout(False)
        Me.ong_Mesures.ResumeLayout(False)
        Me.ong_Colonnes.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grp_Proprietes As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Cube_DecimalDigits As System.Windows.Forms.Label
    Friend WithEvents upd_Cube_DecimalDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_GroupName As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_ShortName As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Code As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_LongName As CalreVo.Controls.VSTextBox
    Friend WithEvents lbl_Prefixe_Code As System.Windows.Forms.Label
    Friend WithEvents grp_Nature As System.Windows.Forms.GroupBox
    Friend WithEvents rad_Generique As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Typee As System.Windows.Forms.RadioButton
    Friend WithEvents cbo_Style As CalreVo.Controls.VSComboBox
    Friend WithEvents grp_Expression As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Expression As System.Windows.Forms.TextBox
    Friend WithEvents btn_AfficherRequete As System.Windows.Forms.Button
    Friend WithEvents btn_TesterSyntaxe As System.Windows.Forms.Button
    Friend WithEvents btn_Aide As System.Windows.Forms.Button
    Friend WithEvents grp_Cube As System.Windows.Forms.GroupBox
    Friend WithEvents chk_CubeEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents rad_NoColor As System.Windows.Forms.RadioButton
    Friend WithEvents rad_ColorNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rad_ColorInverted As System.Windows.Forms.RadioButton
    Friend WithEvents grp_Liste As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_List_DecimalDigits As System.Windows.Forms.Label
    Friend WithEvents upd_List_DecimalDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents txt_List_Width As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_List_SumVisible As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Listes As System.Windows.Forms.CheckBox
    Friend WithEvents lis_Mesures As System.Windows.Forms.ListBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents ongr_Champs As System.Windows.Forms.TabControl
    Friend WithEvents ong_Mesures As System.Windows.Forms.TabPage
    Friend WithEvents ong_Colonnes As System.Windows.Forms.TabPage
    Friend WithEvents lis_Colonnes As System.Windows.Forms.ListBox
    Friend WithEvents chk_Confidentiel As System.Windows.Forms.CheckBox
#End Region
End Class
