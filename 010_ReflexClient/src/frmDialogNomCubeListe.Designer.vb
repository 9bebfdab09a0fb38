<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogNomCubeListe
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
	<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lis_Noms = New System.Windows.Forms.ListBox
        Me.txt_Nom = New CalreVo.Controls.VSTextBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.chk_Detail_Societe = New System.Windows.Forms.CheckBox
        Me.lbl_affectation = New System.Windows.Forms.Label
        Me.chk_General = New System.Windows.Forms.CheckBox
        Me.SuspendLayout()
        '
        'lis_Noms
        '
        Me.lis_Noms.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lis_Noms.Location = New System.Drawing.Point(204, 12)
        Me.lis_Noms.Name = "lis_Noms"
        Me.lis_Noms.Size = New System.Drawing.Size(388, 186)
        Me.lis_Noms.TabIndex = 38
        '
        'txt_Nom
        '
        Me.txt_Nom.Autoscaling = True
        Me.txt_Nom.BoxWidth = 388
        Me.txt_Nom.LabelText = "Enregistrer la liste sous le nom :"
        Me.txt_Nom.Location = New System.Drawing.Point(4, 213)
        Me.txt_Nom.MinValue = -2147483648
        Me.txt_Nom.Name = "txt_Nom"
        Me.txt_Nom.Size = New System.Drawing.Size(588, 20)
        Me.txt_Nom.TabIndex = 41
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(428, 318)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_OK.Size = New System.Drawing.Size(72, 23)
        Me.btn_OK.TabIndex = 39
        Me.btn_OK.Text = "Enregistrer"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(517, 318)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 40
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'chk_Detail_Societe
        '
        Me.chk_Detail_Societe.AutoSize = True
        Me.chk_Detail_Societe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Detail_Societe.Location = New System.Drawing.Point(223, 297)
        Me.chk_Detail_Societe.Name = "chk_Detail_Societe"
        Me.chk_Detail_Societe.Size = New System.Drawing.Size(157, 17)
        Me.chk_Detail_Societe.TabIndex = 42
        Me.chk_Detail_Societe.Text = "La liste d'un ""détail société"""
        Me.chk_Detail_Societe.UseVisualStyleBackColor = True
        '
        'lbl_affectation
        '
        Me.lbl_affectation.AutoSize = True
        Me.lbl_affectation.Location = New System.Drawing.Point(201, 249)
        Me.lbl_affectation.Name = "lbl_affectation"
        Me.lbl_affectation.Size = New System.Drawing.Size(136, 13)
        Me.lbl_affectation.TabIndex = 43
        Me.lbl_affectation.Text = "Présenter ce modèle dans :"
        '
        'chk_General
        '
        Me.chk_General.AutoSize = True
        Me.chk_General.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_General.Location = New System.Drawing.Point(223, 274)
        Me.chk_General.Name = "chk_General"
        Me.chk_General.Size = New System.Drawing.Size(103, 17)
        Me.chk_General.TabIndex = 44
        Me.chk_General.Text = "La liste générale"
        Me.chk_General.UseVisualStyleBackColor = True
        '
        'frmDialogNomCubeListe
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 353)
        Me.Controls.Add(Me.chk_General)
        Me.Controls.Add(Me.lbl_affectation)
        Me.Controls.Add(Me.chk_Detail_Societe)
        Me.Controls.Add(Me.txt_Nom)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.lis_Noms)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogNomCubeListe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDialogFichierCubeListe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lis_Noms As System.Windows.Forms.ListBox
    Friend WithEvents txt_Nom As CalreVo.Controls.VSTextBox
    Public WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents chk_Detail_Societe As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_affectation As System.Windows.Forms.Label
    Friend WithEvents chk_General As System.Windows.Forms.CheckBox
End Class
