<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgression
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txt_PourcentageProgression2 = New System.Windows.Forms.Label
        Me.bar_Progression2 = New System.Windows.Forms.ProgressBar
        Me.txt_PourcentageProgression1 = New System.Windows.Forms.Label
        Me.bar_Progression1 = New System.Windows.Forms.ProgressBar
        Me.lbl_TexteEtat2 = New System.Windows.Forms.Label
        Me.lbl_TexteEtat1 = New System.Windows.Forms.Label
        Me.lbl_Etat = New System.Windows.Forms.Label
        Me.lbl_Titre = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txt_PourcentageProgression2
        '
        Me.txt_PourcentageProgression2.Location = New System.Drawing.Point(114, 169)
        Me.txt_PourcentageProgression2.Name = "txt_PourcentageProgression2"
        Me.txt_PourcentageProgression2.Size = New System.Drawing.Size(56, 16)
        Me.txt_PourcentageProgression2.TabIndex = 17
        Me.txt_PourcentageProgression2.Text = "0 %"
        Me.txt_PourcentageProgression2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bar_Progression2
        '
        Me.bar_Progression2.Location = New System.Drawing.Point(10, 151)
        Me.bar_Progression2.Name = "bar_Progression2"
        Me.bar_Progression2.Size = New System.Drawing.Size(272, 16)
        Me.bar_Progression2.Step = 1
        Me.bar_Progression2.TabIndex = 16
        '
        'txt_PourcentageProgression1
        '
        Me.txt_PourcentageProgression1.Location = New System.Drawing.Point(114, 93)
        Me.txt_PourcentageProgression1.Name = "txt_PourcentageProgression1"
        Me.txt_PourcentageProgression1.Size = New System.Drawing.Size(56, 16)
        Me.txt_PourcentageProgression1.TabIndex = 15
        Me.txt_PourcentageProgression1.Text = "0 %"
        Me.txt_PourcentageProgression1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'bar_Progression1
        '
        Me.bar_Progression1.Location = New System.Drawing.Point(10, 74)
        Me.bar_Progression1.Name = "bar_Progression1"
        Me.bar_Progression1.Size = New System.Drawing.Size(272, 16)
        Me.bar_Progression1.Step = 1
        Me.bar_Progression1.TabIndex = 14
        '
        'lbl_TexteEtat2
        '
        Me.lbl_TexteEtat2.Location = New System.Drawing.Point(48, 111)
        Me.lbl_TexteEtat2.Name = "lbl_TexteEtat2"
        Me.lbl_TexteEtat2.Size = New System.Drawing.Size(232, 37)
        Me.lbl_TexteEtat2.TabIndex = 12
        Me.lbl_TexteEtat2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_TexteEtat1
        '
        Me.lbl_TexteEtat1.Location = New System.Drawing.Point(48, 34)
        Me.lbl_TexteEtat1.Name = "lbl_TexteEtat1"
        Me.lbl_TexteEtat1.Size = New System.Drawing.Size(232, 37)
        Me.lbl_TexteEtat1.TabIndex = 13
        Me.lbl_TexteEtat1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Etat
        '
        Me.lbl_Etat.Location = New System.Drawing.Point(12, 34)
        Me.lbl_Etat.Name = "lbl_Etat"
        Me.lbl_Etat.Size = New System.Drawing.Size(40, 37)
        Me.lbl_Etat.TabIndex = 11
        Me.lbl_Etat.Text = "Etat :"
        Me.lbl_Etat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Titre
        '
        Me.lbl_Titre.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lbl_Titre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Titre.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lbl_Titre.Location = New System.Drawing.Point(7, 9)
        Me.lbl_Titre.Name = "lbl_Titre"
        Me.lbl_Titre.Size = New System.Drawing.Size(275, 16)
        Me.lbl_Titre.TabIndex = 18
        Me.lbl_Titre.Text = "xxx"
        Me.lbl_Titre.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmProgression
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(292, 184)
        Me.ControlBox = False
        Me.Controls.Add(Me.lbl_Titre)
        Me.Controls.Add(Me.txt_PourcentageProgression2)
        Me.Controls.Add(Me.bar_Progression2)
        Me.Controls.Add(Me.txt_PourcentageProgression1)
        Me.Controls.Add(Me.bar_Progression1)
        Me.Controls.Add(Me.lbl_TexteEtat2)
        Me.Controls.Add(Me.lbl_TexteEtat1)
        Me.Controls.Add(Me.lbl_Etat)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgression"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents txt_PourcentageProgression2 As System.Windows.Forms.Label
	Friend WithEvents bar_Progression2 As System.Windows.Forms.ProgressBar
	Friend WithEvents txt_PourcentageProgression1 As System.Windows.Forms.Label
	Friend WithEvents bar_Progression1 As System.Windows.Forms.ProgressBar
	Friend WithEvents lbl_TexteEtat2 As System.Windows.Forms.Label
	Friend WithEvents lbl_TexteEtat1 As System.Windows.Forms.Label
	Friend WithEvents lbl_Etat As System.Windows.Forms.Label
	Friend WithEvents lbl_Titre As System.Windows.Forms.Label
#End Region 
End Class
