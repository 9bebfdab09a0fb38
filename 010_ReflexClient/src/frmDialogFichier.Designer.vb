<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogFichier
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
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogFichier))
        Me.iml_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_Chemin = New System.Windows.Forms.Label
        Me.txt_Chemin = New CalreVo.Controls.VSTextBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'iml_boutons
        '
        Me.iml_boutons.ImageStream = CType(resources.GetObject("iml_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_boutons.Images.SetKeyName(0, "folder16.ico")
        Me.iml_boutons.Images.SetKeyName(1, "folder_default16.ico")
        '
        'lbl_Chemin
        '
        Me.lbl_Chemin.AutoSize = True
        Me.lbl_Chemin.Location = New System.Drawing.Point(12, 18)
        Me.lbl_Chemin.Name = "lbl_Chemin"
        Me.lbl_Chemin.Size = New System.Drawing.Size(82, 13)
        Me.lbl_Chemin.TabIndex = 43
        Me.lbl_Chemin.Text = "xxxxxxxxxxxxxxx"
        '
        'txt_Chemin
        '
        Me.txt_Chemin.Autoscaling = True
        Me.txt_Chemin.BoxWidth = 577
        Me.txt_Chemin.LabelText = "Libellé"
        Me.txt_Chemin.LabelUnderLine = False
        Me.txt_Chemin.Location = New System.Drawing.Point(14, 44)
        Me.txt_Chemin.MinValue = -2147483648
        Me.txt_Chemin.Name = "txt_Chemin"
        Me.txt_Chemin.RbtnImage = CType(resources.GetObject("txt_Chemin.RbtnImage"), System.Drawing.Image)
        Me.txt_Chemin.RbtnVisible = True
        Me.txt_Chemin.Size = New System.Drawing.Size(597, 20)
        Me.txt_Chemin.TabIndex = 42
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_OK.Location = New System.Drawing.Point(403, 86)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_OK.Size = New System.Drawing.Size(92, 23)
        Me.btn_OK.TabIndex = 41
        Me.btn_OK.Text = "Valider"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(519, 86)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn_Annuler.Size = New System.Drawing.Size(92, 23)
        Me.btn_Annuler.TabIndex = 42
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'frmDialogFichier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(623, 121)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_Chemin)
        Me.Controls.Add(Me.lbl_Chemin)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogFichier"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDialogFichier"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents btn_OK As System.Windows.Forms.Button
    Public WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents lbl_Chemin As System.Windows.Forms.Label
    Friend WithEvents txt_Chemin As CalreVo.Controls.VSTextBox
    Friend WithEvents iml_boutons As System.Windows.Forms.ImageList
End Class
