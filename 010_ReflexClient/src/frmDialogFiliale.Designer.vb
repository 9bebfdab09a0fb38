<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogFiliale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogFiliale))
        Me.txt_Societe_Mere = New CalreVo.Controls.VSTextBox
        Me.txt_Societe_Filiale = New CalreVo.Controls.VSTextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.cbo_Relation = New CalreVo.Controls.VSComboBox
        Me.rad_Relation = New System.Windows.Forms.RadioButton
        Me.lbl_Filiale = New System.Windows.Forms.Label
        Me.txt_Pourcentage_Filiale = New CalreVo.Controls.VSTextBox
        Me.lbl_mere = New System.Windows.Forms.Label
        Me.txt_Pourcentage_Mere = New CalreVo.Controls.VSTextBox
        Me.rad_Filiale = New System.Windows.Forms.RadioButton
        Me.rad_Mere = New System.Windows.Forms.RadioButton
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_Inverser = New System.Windows.Forms.Button
        Me.ima_Relation = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Societe_Mere
        '
        Me.txt_Societe_Mere.Autoscaling = True
        Me.txt_Societe_Mere.BoxWidth = 200
        Me.txt_Societe_Mere.LabelText = "La Société :"
        Me.txt_Societe_Mere.LabelUnderLine = False
        Me.txt_Societe_Mere.Location = New System.Drawing.Point(12, 11)
        Me.txt_Societe_Mere.MinValue = -2147483648
        Me.txt_Societe_Mere.Name = "txt_Societe_Mere"
        Me.txt_Societe_Mere.RbtnImage = CType(resources.GetObject("txt_Societe_Mere.RbtnImage"), System.Drawing.Image)
        Me.txt_Societe_Mere.RbtnVisible = True
        Me.txt_Societe_Mere.ReadOnly = True
        Me.txt_Societe_Mere.Size = New System.Drawing.Size(307, 20)
        Me.txt_Societe_Mere.TabIndex = 0
        '
        'txt_Societe_Filiale
        '
        Me.txt_Societe_Filiale.Autoscaling = True
        Me.txt_Societe_Filiale.BoxWidth = 200
        Me.txt_Societe_Filiale.LabelText = "La Société :"
        Me.txt_Societe_Filiale.LabelUnderLine = False
        Me.txt_Societe_Filiale.Location = New System.Drawing.Point(12, 148)
        Me.txt_Societe_Filiale.MinValue = -2147483648
        Me.txt_Societe_Filiale.Name = "txt_Societe_Filiale"
        Me.txt_Societe_Filiale.RbtnImage = CType(resources.GetObject("txt_Societe_Filiale.RbtnImage"), System.Drawing.Image)
        Me.txt_Societe_Filiale.RbtnVisible = True
        Me.txt_Societe_Filiale.ReadOnly = True
        Me.txt_Societe_Filiale.Size = New System.Drawing.Size(303, 20)
        Me.txt_Societe_Filiale.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbo_Relation)
        Me.GroupBox1.Controls.Add(Me.rad_Relation)
        Me.GroupBox1.Controls.Add(Me.lbl_Filiale)
        Me.GroupBox1.Controls.Add(Me.txt_Pourcentage_Filiale)
        Me.GroupBox1.Controls.Add(Me.lbl_mere)
        Me.GroupBox1.Controls.Add(Me.txt_Pourcentage_Mere)
        Me.GroupBox1.Controls.Add(Me.rad_Filiale)
        Me.GroupBox1.Controls.Add(Me.rad_Mere)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 32)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(320, 102)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'cbo_Relation
        '
        Me.cbo_Relation.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Relation.BoxWidth = 271
        Me.cbo_Relation.ImageList = Nothing
        Me.cbo_Relation.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Relation.LbtnButtonEnabled = False
        Me.cbo_Relation.Location = New System.Drawing.Point(34, 17)
        Me.cbo_Relation.Name = "cbo_Relation"
        Me.cbo_Relation.RbtnButtonEnabled = False
        Me.cbo_Relation.Size = New System.Drawing.Size(271, 21)
        Me.cbo_Relation.TabIndex = 1
        '
        'rad_Relation
        '
        Me.rad_Relation.AutoSize = True
        Me.rad_Relation.Location = New System.Drawing.Point(14, 21)
        Me.rad_Relation.Name = "rad_Relation"
        Me.rad_Relation.Size = New System.Drawing.Size(14, 13)
        Me.rad_Relation.TabIndex = 0
        Me.rad_Relation.TabStop = True
        Me.rad_Relation.UseVisualStyleBackColor = True
        '
        'lbl_Filiale
        '
        Me.lbl_Filiale.Location = New System.Drawing.Point(215, 77)
        Me.lbl_Filiale.Name = "lbl_Filiale"
        Me.lbl_Filiale.Size = New System.Drawing.Size(88, 16)
        Me.lbl_Filiale.TabIndex = 5
        Me.lbl_Filiale.Text = "% du capital par"
        '
        'txt_Pourcentage_Filiale
        '
        Me.txt_Pourcentage_Filiale.Autoscaling = True
        Me.txt_Pourcentage_Filiale.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_Pourcentage_Filiale.BoxWidth = 46
        Me.txt_Pourcentage_Filiale.LabelUnderLine = False
        Me.txt_Pourcentage_Filiale.Location = New System.Drawing.Point(156, 73)
        Me.txt_Pourcentage_Filiale.MaxLength = 3
        Me.txt_Pourcentage_Filiale.MaxValue = 100
        Me.txt_Pourcentage_Filiale.Name = "txt_Pourcentage_Filiale"
        Me.txt_Pourcentage_Filiale.Size = New System.Drawing.Size(56, 20)
        Me.txt_Pourcentage_Filiale.TabIndex = 5
        Me.txt_Pourcentage_Filiale.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_mere
        '
        Me.lbl_mere.Location = New System.Drawing.Point(129, 50)
        Me.lbl_mere.Name = "lbl_mere"
        Me.lbl_mere.Size = New System.Drawing.Size(96, 16)
        Me.lbl_mere.TabIndex = 2
        Me.lbl_mere.Text = "% du capital de"
        '
        'txt_Pourcentage_Mere
        '
        Me.txt_Pourcentage_Mere.Autoscaling = True
        Me.txt_Pourcentage_Mere.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_Pourcentage_Mere.BoxWidth = 46
        Me.txt_Pourcentage_Mere.LabelUnderLine = False
        Me.txt_Pourcentage_Mere.Location = New System.Drawing.Point(71, 46)
        Me.txt_Pourcentage_Mere.MaxLength = 3
        Me.txt_Pourcentage_Mere.MaxValue = 100
        Me.txt_Pourcentage_Mere.Name = "txt_Pourcentage_Mere"
        Me.txt_Pourcentage_Mere.Size = New System.Drawing.Size(56, 20)
        Me.txt_Pourcentage_Mere.TabIndex = 3
        Me.txt_Pourcentage_Mere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'rad_Filiale
        '
        Me.rad_Filiale.Location = New System.Drawing.Point(14, 71)
        Me.rad_Filiale.Name = "rad_Filiale"
        Me.rad_Filiale.Size = New System.Drawing.Size(152, 24)
        Me.rad_Filiale.TabIndex = 4
        Me.rad_Filiale.Text = "Est détenue à hauteur de"
        '
        'rad_Mere
        '
        Me.rad_Mere.Location = New System.Drawing.Point(14, 44)
        Me.rad_Mere.Name = "rad_Mere"
        Me.rad_Mere.Size = New System.Drawing.Size(64, 24)
        Me.rad_Mere.TabIndex = 2
        Me.rad_Mere.Text = "Détient"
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
        Me.btn_OK.Location = New System.Drawing.Point(198, 178)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Annuler.Location = New System.Drawing.Point(284, 178)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(72, 23)
        Me.btn_Annuler.TabIndex = 5
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'btn_Inverser
        '
        Me.btn_Inverser.Image = CType(resources.GetObject("btn_Inverser.Image"), System.Drawing.Image)
        Me.btn_Inverser.Location = New System.Drawing.Point(335, 74)
        Me.btn_Inverser.Name = "btn_Inverser"
        Me.btn_Inverser.Size = New System.Drawing.Size(27, 23)
        Me.btn_Inverser.TabIndex = 3
        Me.btn_Inverser.UseVisualStyleBackColor = True
        '
        'ima_Relation
        '
        Me.ima_Relation.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ima_Relation.ImageSize = New System.Drawing.Size(16, 16)
        Me.ima_Relation.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmDialogFiliale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Khaki
        Me.ClientSize = New System.Drawing.Size(368, 210)
        Me.Controls.Add(Me.btn_Inverser)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txt_Societe_Filiale)
        Me.Controls.Add(Me.txt_Societe_Mere)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogFiliale"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Déclaration d'une Filiale"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txt_Societe_Mere As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Societe_Filiale As CalreVo.Controls.VSTextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Pourcentage_Filiale As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Pourcentage_Mere As CalreVo.Controls.VSTextBox
    Friend WithEvents rad_Filiale As System.Windows.Forms.RadioButton
    Friend WithEvents rad_Mere As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_mere As System.Windows.Forms.Label
    Friend WithEvents lbl_Filiale As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents rad_Relation As System.Windows.Forms.RadioButton
    Friend WithEvents cbo_Relation As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_Inverser As System.Windows.Forms.Button
    Friend WithEvents ima_Relation As System.Windows.Forms.ImageList
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
