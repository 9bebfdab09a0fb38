<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErreurSimple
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmErreurSimple))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.btn_Details = New System.Windows.Forms.Button
        Me.btn_ok = New System.Windows.Forms.Button
        Me.lbl_details = New System.Windows.Forms.TextBox
        Me.lbl_Code_Erreur = New System.Windows.Forms.Label
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(34, 22)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(51, 56)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'lbl_Message
        '
        Me.lbl_Message.Location = New System.Drawing.Point(111, 22)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(349, 56)
        Me.lbl_Message.TabIndex = 1
        Me.lbl_Message.Text = "XXX"
        '
        'btn_Details
        '
        Me.btn_Details.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Details.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Details.Location = New System.Drawing.Point(304, 91)
        Me.btn_Details.Name = "btn_Details"
        Me.btn_Details.Size = New System.Drawing.Size(75, 24)
        Me.btn_Details.TabIndex = 0
        Me.btn_Details.Text = "Détails ..."
        '
        'btn_ok
        '
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(385, 91)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_ok.TabIndex = 3
        Me.btn_ok.Text = "Fermer"
        Me.btn_ok.UseVisualStyleBackColor = True
        '
        'lbl_details
        '
        Me.lbl_details.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_details.Location = New System.Drawing.Point(77, 132)
        Me.lbl_details.Multiline = True
        Me.lbl_details.Name = "lbl_details"
        Me.lbl_details.ReadOnly = True
        Me.lbl_details.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lbl_details.Size = New System.Drawing.Size(383, 248)
        Me.lbl_details.TabIndex = 4
        Me.lbl_details.Text = "---"
        Me.lbl_details.Visible = False
        '
        'lbl_Code_Erreur
        '
        Me.lbl_Code_Erreur.AutoSize = True
        Me.lbl_Code_Erreur.BackColor = System.Drawing.SystemColors.Control
        Me.lbl_Code_Erreur.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl_Code_Erreur.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Code_Erreur.ForeColor = System.Drawing.Color.Black
        Me.lbl_Code_Erreur.Location = New System.Drawing.Point(14, 81)
        Me.lbl_Code_Erreur.Name = "lbl_Code_Erreur"
        Me.lbl_Code_Erreur.Padding = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.lbl_Code_Erreur.Size = New System.Drawing.Size(88, 18)
        Me.lbl_Code_Erreur.TabIndex = 5
        Me.lbl_Code_Erreur.Text = "XXXX-XXXX"
        Me.lbl_Code_Erreur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmErreurSimple
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(472, 126)
        Me.Controls.Add(Me.lbl_Code_Erreur)
        Me.Controls.Add(Me.btn_Details)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.lbl_details)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmErreurSimple"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmErreurSimple"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents btn_Details As System.Windows.Forms.Button
    Friend WithEvents btn_ok As System.Windows.Forms.Button
    Friend WithEvents lbl_details As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Code_Erreur As System.Windows.Forms.Label
End Class
