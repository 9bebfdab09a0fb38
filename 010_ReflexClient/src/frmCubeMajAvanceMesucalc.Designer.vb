<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMajAvanceMesucalc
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMajAvanceMesucalc))
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.lis_Mesures_Typ = New System.Windows.Forms.ListBox
        Me.lbl_Colonnes = New System.Windows.Forms.Label
        Me.cbo_Style = New CalreVo.Controls.VSComboBox
        Me.txt_LongName = New CalreVo.Controls.VSTextBox
        Me.cbo_Operation = New CalreVo.Controls.VSComboBox
        Me.txt_OperA = New CalreVo.Controls.VSTextBox
        Me.txt_OperB = New CalreVo.Controls.VSTextBox
        Me.txt_Complement = New CalreVo.Controls.VSTextBox
        Me.btn_OperA = New System.Windows.Forms.Button
        Me.btn_OperB = New System.Windows.Forms.Button
        Me.grp_Proprietes = New System.Windows.Forms.GroupBox
        Me.chk_Confidentiel = New System.Windows.Forms.CheckBox
        Me.txt_GroupName = New CalreVo.Controls.VSTextBox
        Me.txt_ShortName = New CalreVo.Controls.VSTextBox
        Me.txt_Index = New CalreVo.Controls.VSTextBox
        Me.txt_Code = New CalreVo.Controls.VSTextBox
        Me.lbl_Cube_DecimalDigits = New System.Windows.Forms.Label
        Me.upd_Cube_DecimalDigits = New System.Windows.Forms.NumericUpDown
        Me.rad_NoColor = New System.Windows.Forms.RadioButton
        Me.rad_ColorNormal = New System.Windows.Forms.RadioButton
        Me.rad_ColorInverted = New System.Windows.Forms.RadioButton
        Me.grp_Formule = New System.Windows.Forms.GroupBox
        Me.grp_Cube = New System.Windows.Forms.GroupBox
        Me.grp_Nature = New System.Windows.Forms.GroupBox
        Me.rad_Generique = New System.Windows.Forms.RadioButton
        Me.rad_Typee = New System.Windows.Forms.RadioButton
        Me.lis_Mesures_Gen = New System.Windows.Forms.ListBox
        Me.grp_Proprietes.SuspendLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Formule.SuspendLayout()
        Me.grp_Cube.SuspendLayout()
        Me.grp_Nature.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(742, 507)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 9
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
        Me.btn_OK.Location = New System.Drawing.Point(651, 508)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 8
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'lis_Mesures_Typ
        '
        Me.lis_Mesures_Typ.FormattingEnabled = True
        Me.lis_Mesures_Typ.Location = New System.Drawing.Point(575, 42)
        Me.lis_Mesures_Typ.Name = "lis_Mesures_Typ"
        Me.lis_Mesures_Typ.Size = New System.Drawing.Size(253, 433)
        Me.lis_Mesures_Typ.Sorted = True
        Me.lis_Mesures_Typ.TabIndex = 5
        '
        'lbl_Colonnes
        '
        Me.lbl_Colonnes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Colonnes.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_Colonnes.Location = New System.Drawing.Point(575, 22)
        Me.lbl_Colonnes.Name = "lbl_Colonnes"
        Me.lbl_Colonnes.Size = New System.Drawing.Size(251, 13)
        Me.lbl_Colonnes.TabIndex = 5
        Me.lbl_Colonnes.Text = "Label1"
        Me.lbl_Colonnes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cbo_Style
        '
        Me.cbo_Style.BoxWidth = 160
        Me.cbo_Style.ImageList = Nothing
        Me.cbo_Style.Item0ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbo_Style.LabelUnderLine = False
        Me.cbo_Style.Location = New System.Drawing.Point(126, 19)
        Me.cbo_Style.Name = "cbo_Style"
        Me.cbo_Style.Size = New System.Drawing.Size(172, 21)
        Me.cbo_Style.TabIndex = 1
        '
        'txt_LongName
        '
        Me.txt_LongName.Autoscaling = True
        Me.txt_LongName.BoxWidth = 392
        Me.txt_LongName.KeepRbtnSpace = False
        Me.txt_LongName.LabelText = "xxx"
        Me.txt_LongName.Location = New System.Drawing.Point(10, 45)
        Me.txt_LongName.MaxLength = 256
        Me.txt_LongName.MinValue = -2147483648
        Me.txt_LongName.Name = "txt_LongName"
        Me.txt_LongName.Rbtn2Image = CType(resources.GetObject("txt_LongName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_LongName.Rbtn2Visible = True
        Me.txt_LongName.Size = New System.Drawing.Size(541, 20)
        Me.txt_LongName.TabIndex = 1
        '
        'cbo_Operation
        '
        Me.cbo_Operation.BoxWidth = 300
        Me.cbo_Operation.ImageList = Nothing
        Me.cbo_Operation.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Operation.LabelText = "Opération"
        Me.cbo_Operation.Location = New System.Drawing.Point(10, 46)
        Me.cbo_Operation.MaxDropDownItems = 10
        Me.cbo_Operation.Name = "cbo_Operation"
        Me.cbo_Operation.Size = New System.Drawing.Size(439, 21)
        Me.cbo_Operation.TabIndex = 1
        '
        'txt_OperA
        '
        Me.txt_OperA.AllowDrop = True
        Me.txt_OperA.Autoscaling = True
        Me.txt_OperA.BoxRoBackColor = System.Drawing.SystemColors.Window
        Me.txt_OperA.BoxWidth = 300
        Me.txt_OperA.KeepRbtnSpace = False
        Me.txt_OperA.LabelText = "Opér A"
        Me.txt_OperA.Location = New System.Drawing.Point(10, 20)
        Me.txt_OperA.MaxLength = 256
        Me.txt_OperA.MinValue = -2147483648
        Me.txt_OperA.Name = "txt_OperA"
        Me.txt_OperA.RbtnImage = CType(resources.GetObject("txt_OperA.RbtnImage"), System.Drawing.Image)
        Me.txt_OperA.RbtnVisible = True
        Me.txt_OperA.Size = New System.Drawing.Size(457, 20)
        Me.txt_OperA.TabIndex = 0
        '
        'txt_OperB
        '
        Me.txt_OperB.AllowDrop = True
        Me.txt_OperB.Autoscaling = True
        Me.txt_OperB.BoxRoBackColor = System.Drawing.SystemColors.Window
        Me.txt_OperB.BoxWidth = 300
        Me.txt_OperB.KeepRbtnSpace = False
        Me.txt_OperB.LabelText = "Opér B"
        Me.txt_OperB.Location = New System.Drawing.Point(10, 73)
        Me.txt_OperB.MaxLength = 256
        Me.txt_OperB.MinValue = -2147483648
        Me.txt_OperB.Name = "txt_OperB"
        Me.txt_OperB.RbtnImage = CType(resources.GetObject("txt_OperB.RbtnImage"), System.Drawing.Image)
        Me.txt_OperB.RbtnVisible = True
        Me.txt_OperB.Size = New System.Drawing.Size(457, 20)
        Me.txt_OperB.TabIndex = 2
        '
        'txt_Complement
        '
        Me.txt_Complement.Autoscaling = True
        Me.txt_Complement.BoxWidth = 300
        Me.txt_Complement.KeepRbtnSpace = False
        Me.txt_Complement.LabelText = "Complément"
        Me.txt_Complement.Location = New System.Drawing.Point(10, 99)
        Me.txt_Complement.MaxLength = 256
        Me.txt_Complement.MinValue = -2147483648
        Me.txt_Complement.Name = "txt_Complement"
        Me.txt_Complement.Size = New System.Drawing.Size(439, 20)
        Me.txt_Complement.TabIndex = 3
        '
        'btn_OperA
        '
        Me.btn_OperA.Image = CType(resources.GetObject("btn_OperA.Image"), System.Drawing.Image)
        Me.btn_OperA.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OperA.Location = New System.Drawing.Point(536, 247)
        Me.btn_OperA.Name = "btn_OperA"
        Me.btn_OperA.Size = New System.Drawing.Size(32, 20)
        Me.btn_OperA.TabIndex = 3
        '
        'btn_OperB
        '
        Me.btn_OperB.Image = CType(resources.GetObject("btn_OperB.Image"), System.Drawing.Image)
        Me.btn_OperB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OperB.Location = New System.Drawing.Point(536, 300)
        Me.btn_OperB.Name = "btn_OperB"
        Me.btn_OperB.Size = New System.Drawing.Size(32, 20)
        Me.btn_OperB.TabIndex = 4
        '
        'grp_Proprietes
        '
        Me.grp_Proprietes.Controls.Add(Me.chk_Confidentiel)
        Me.grp_Proprietes.Controls.Add(Me.txt_GroupName)
        Me.grp_Proprietes.Controls.Add(Me.txt_ShortName)
        Me.grp_Proprietes.Controls.Add(Me.txt_Index)
        Me.grp_Proprietes.Controls.Add(Me.txt_LongName)
        Me.grp_Proprietes.Controls.Add(Me.txt_Code)
        Me.grp_Proprietes.Location = New System.Drawing.Point(12, 12)
        Me.grp_Proprietes.Name = "grp_Proprietes"
        Me.grp_Proprietes.Size = New System.Drawing.Size(557, 157)
        Me.grp_Proprietes.TabIndex = 0
        Me.grp_Proprietes.TabStop = False
        Me.grp_Proprietes.Text = "GroupBox1"
        '
        'chk_Confidentiel
        '
        Me.chk_Confidentiel.AutoSize = True
        Me.chk_Confidentiel.BackColor = System.Drawing.Color.Transparent
        Me.chk_Confidentiel.Location = New System.Drawing.Point(21, 128)
        Me.chk_Confidentiel.Name = "chk_Confidentiel"
        Me.chk_Confidentiel.Size = New System.Drawing.Size(80, 17)
        Me.chk_Confidentiel.TabIndex = 5
        Me.chk_Confidentiel.Text = "confidentiel"
        Me.chk_Confidentiel.UseVisualStyleBackColor = False
        '
        'txt_GroupName
        '
        Me.txt_GroupName.Autoscaling = True
        Me.txt_GroupName.BoxWidth = 392
        Me.txt_GroupName.KeepRbtnSpace = False
        Me.txt_GroupName.LabelText = "xxx"
        Me.txt_GroupName.Location = New System.Drawing.Point(8, 97)
        Me.txt_GroupName.MaxLength = 256
        Me.txt_GroupName.MinValue = -2147483648
        Me.txt_GroupName.Name = "txt_GroupName"
        Me.txt_GroupName.RbtnImage = CType(resources.GetObject("txt_GroupName.RbtnImage"), System.Drawing.Image)
        Me.txt_GroupName.RbtnVisible = True
        Me.txt_GroupName.ReadOnly = True
        Me.txt_GroupName.Size = New System.Drawing.Size(543, 20)
        Me.txt_GroupName.TabIndex = 3
        '
        'txt_ShortName
        '
        Me.txt_ShortName.Autoscaling = True
        Me.txt_ShortName.BoxWidth = 392
        Me.txt_ShortName.KeepRbtnSpace = False
        Me.txt_ShortName.LabelText = "xxx"
        Me.txt_ShortName.Location = New System.Drawing.Point(10, 71)
        Me.txt_ShortName.MaxLength = 256
        Me.txt_ShortName.MinValue = -2147483648
        Me.txt_ShortName.Name = "txt_ShortName"
        Me.txt_ShortName.Rbtn2Image = CType(resources.GetObject("txt_ShortName.Rbtn2Image"), System.Drawing.Image)
        Me.txt_ShortName.Rbtn2Visible = True
        Me.txt_ShortName.Size = New System.Drawing.Size(541, 20)
        Me.txt_ShortName.TabIndex = 2
        '
        'txt_Index
        '
        Me.txt_Index.Autoscaling = True
        Me.txt_Index.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_Index.BoxWidth = 75
        Me.txt_Index.KeepRbtnSpace = False
        Me.txt_Index.LabelText = "xxx"
        Me.txt_Index.Location = New System.Drawing.Point(11, 19)
        Me.txt_Index.MaxLength = 256
        Me.txt_Index.MinValue = -2147483648
        Me.txt_Index.Name = "txt_Index"
        Me.txt_Index.ReadOnly = True
        Me.txt_Index.Size = New System.Drawing.Size(204, 20)
        Me.txt_Index.TabIndex = 0
        Me.txt_Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_Code
        '
        Me.txt_Code.Autoscaling = True
        Me.txt_Code.BoxWidth = 275
        Me.txt_Code.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.txt_Code.KeepRbtnSpace = False
        Me.txt_Code.LabelText = "xxx"
        Me.txt_Code.Location = New System.Drawing.Point(11, 19)
        Me.txt_Code.MaxLength = 25
        Me.txt_Code.MinValue = -2147483648
        Me.txt_Code.Name = "txt_Code"
        Me.txt_Code.Size = New System.Drawing.Size(403, 20)
        Me.txt_Code.TabIndex = 4
        '
        'lbl_Cube_DecimalDigits
        '
        Me.lbl_Cube_DecimalDigits.Location = New System.Drawing.Point(19, 24)
        Me.lbl_Cube_DecimalDigits.Name = "lbl_Cube_DecimalDigits"
        Me.lbl_Cube_DecimalDigits.Size = New System.Drawing.Size(240, 16)
        Me.lbl_Cube_DecimalDigits.TabIndex = 0
        Me.lbl_Cube_DecimalDigits.Text = "decimal places"
        Me.lbl_Cube_DecimalDigits.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'upd_Cube_DecimalDigits
        '
        Me.upd_Cube_DecimalDigits.Location = New System.Drawing.Point(263, 24)
        Me.upd_Cube_DecimalDigits.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.upd_Cube_DecimalDigits.Name = "upd_Cube_DecimalDigits"
        Me.upd_Cube_DecimalDigits.Size = New System.Drawing.Size(36, 20)
        Me.upd_Cube_DecimalDigits.TabIndex = 1
        Me.upd_Cube_DecimalDigits.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.upd_Cube_DecimalDigits.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'rad_NoColor
        '
        Me.rad_NoColor.AutoSize = True
        Me.rad_NoColor.Location = New System.Drawing.Point(22, 52)
        Me.rad_NoColor.Name = "rad_NoColor"
        Me.rad_NoColor.Size = New System.Drawing.Size(40, 17)
        Me.rad_NoColor.TabIndex = 2
        Me.rad_NoColor.TabStop = True
        Me.rad_NoColor.Text = "xxx"
        Me.rad_NoColor.UseVisualStyleBackColor = True
        '
        'rad_ColorNormal
        '
        Me.rad_ColorNormal.AutoSize = True
        Me.rad_ColorNormal.Location = New System.Drawing.Point(22, 70)
        Me.rad_ColorNormal.Name = "rad_ColorNormal"
        Me.rad_ColorNormal.Size = New System.Drawing.Size(40, 17)
        Me.rad_ColorNormal.TabIndex = 3
        Me.rad_ColorNormal.TabStop = True
        Me.rad_ColorNormal.Text = "xxx"
        Me.rad_ColorNormal.UseVisualStyleBackColor = True
        '
        'rad_ColorInverted
        '
        Me.rad_ColorInverted.AutoSize = True
        Me.rad_ColorInverted.Location = New System.Drawing.Point(22, 88)
        Me.rad_ColorInverted.Name = "rad_ColorInverted"
        Me.rad_ColorInverted.Size = New System.Drawing.Size(40, 17)
        Me.rad_ColorInverted.TabIndex = 4
        Me.rad_ColorInverted.TabStop = True
        Me.rad_ColorInverted.Text = "xxx"
        Me.rad_ColorInverted.UseVisualStyleBackColor = True
        '
        'grp_Formule
        '
        Me.grp_Formule.Controls.Add(Me.txt_OperA)
        Me.grp_Formule.Controls.Add(Me.cbo_Operation)
        Me.grp_Formule.Controls.Add(Me.txt_OperB)
        Me.grp_Formule.Controls.Add(Me.txt_Complement)
        Me.grp_Formule.Location = New System.Drawing.Point(12, 247)
        Me.grp_Formule.Name = "grp_Formule"
        Me.grp_Formule.Size = New System.Drawing.Size(518, 129)
        Me.grp_Formule.TabIndex = 2
        Me.grp_Formule.TabStop = False
        Me.grp_Formule.Text = "GroupBox2"
        '
        'grp_Cube
        '
        Me.grp_Cube.Controls.Add(Me.lbl_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.upd_Cube_DecimalDigits)
        Me.grp_Cube.Controls.Add(Me.rad_NoColor)
        Me.grp_Cube.Controls.Add(Me.rad_ColorInverted)
        Me.grp_Cube.Controls.Add(Me.rad_ColorNormal)
        Me.grp_Cube.Location = New System.Drawing.Point(11, 395)
        Me.grp_Cube.Name = "grp_Cube"
        Me.grp_Cube.Size = New System.Drawing.Size(557, 110)
        Me.grp_Cube.TabIndex = 7
        Me.grp_Cube.TabStop = False
        Me.grp_Cube.Text = "GroupBox1"
        '
        'grp_Nature
        '
        Me.grp_Nature.Controls.Add(Me.rad_Generique)
        Me.grp_Nature.Controls.Add(Me.rad_Typee)
        Me.grp_Nature.Controls.Add(Me.cbo_Style)
        Me.grp_Nature.Location = New System.Drawing.Point(13, 175)
        Me.grp_Nature.Name = "grp_Nature"
        Me.grp_Nature.Size = New System.Drawing.Size(556, 66)
        Me.grp_Nature.TabIndex = 1
        Me.grp_Nature.TabStop = False
        Me.grp_Nature.Text = "GroupBox1"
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
        'lis_Mesures_Gen
        '
        Me.lis_Mesures_Gen.FormattingEnabled = True
        Me.lis_Mesures_Gen.Location = New System.Drawing.Point(575, 42)
        Me.lis_Mesures_Gen.Name = "lis_Mesures_Gen"
        Me.lis_Mesures_Gen.Size = New System.Drawing.Size(253, 433)
        Me.lis_Mesures_Gen.Sorted = True
        Me.lis_Mesures_Gen.TabIndex = 6
        '
        'frmCubeMajAvanceMesucalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(832, 542)
        Me.Controls.Add(Me.lis_Mesures_Gen)
        Me.Controls.Add(Me.grp_Nature)
        Me.Controls.Add(Me.grp_Cube)
        Me.Controls.Add(Me.grp_Formule)
        Me.Controls.Add(Me.grp_Proprietes)
        Me.Controls.Add(Me.btn_OperB)
        Me.Controls.Add(Me.btn_OperA)
        Me.Controls.Add(Me.lbl_Colonnes)
        Me.Controls.Add(Me.lis_Mesures_Typ)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMajAvanceMesucalc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.grp_Proprietes.ResumeLayout(False)
        Me.grp_Proprietes.PerformLayout()
        CType(Me.upd_Cube_DecimalDigits, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Formule.ResumeLayout(False)
        Me.grp_Cube.ResumeLayout(False)
        Me.grp_Cube.PerformLayout()
        Me.grp_Nature.ResumeLayout(False)
        Me.grp_Nature.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents lis_Mesures_Typ As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Colonnes As System.Windows.Forms.Label
    Friend WithEvents cbo_Style As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_LongName As CalreVo.Controls.VSTextBox
    Friend WithEvents cbo_Operation As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_OperA As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_OperB As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Complement As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_OperA As System.Windows.Forms.Button
    Friend WithEvents btn_OperB As System.Windows.Forms.Button
    Friend WithEvents grp_Proprietes As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Formule As System.Windows.Forms.GroupBox
    Friend WithEvents rad_ColorInverted As System.Windows.Forms.RadioButton
    Friend WithEvents rad_ColorNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rad_NoColor As System.Windows.Forms.RadioButton
    Friend WithEvents txt_Index As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_ShortName As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_GroupName As CalreVo.Controls.VSTextBox
    Friend WithEvents grp_Cube As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Cube_DecimalDigits As System.Windows.Forms.Label
    Friend WithEvents upd_Cube_DecimalDigits As System.Windows.Forms.NumericUpDown
    Friend WithEvents grp_Nature As System.Windows.Forms.GroupBox
    Friend WithEvents rad_Generique As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Typee As System.Windows.Forms.RadioButton
    Friend WithEvents lis_Mesures_Gen As System.Windows.Forms.ListBox
    Friend WithEvents txt_Code As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_Confidentiel As System.Windows.Forms.CheckBox
End Class
