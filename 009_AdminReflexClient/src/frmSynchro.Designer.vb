Option Explicit On

Partial Public Class frmSynchro
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not (components Is Nothing) Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	Friend WithEvents lbl_EtatSynchro As System.Windows.Forms.Label
	Friend WithEvents lbl_TexteEtatSynchro1 As System.Windows.Forms.Label
	Friend WithEvents bar_ProgressionSynchro1 As System.Windows.Forms.ProgressBar
	Friend WithEvents lbl_TexteEtatSynchro2 As System.Windows.Forms.Label
	Friend WithEvents txt_PourcentageProgressionSynchro2 As System.Windows.Forms.Label
	Friend WithEvents bar_ProgressionSynchro2 As System.Windows.Forms.ProgressBar
	Friend WithEvents txt_PourcentageProgressionSynchro1 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSynchro))
		Me.lbl_EtatSynchro = New System.Windows.Forms.Label()
		Me.lbl_TexteEtatSynchro1 = New System.Windows.Forms.Label()
		Me.bar_ProgressionSynchro1 = New System.Windows.Forms.ProgressBar()
		Me.txt_PourcentageProgressionSynchro1 = New System.Windows.Forms.Label()
		Me.lbl_TexteEtatSynchro2 = New System.Windows.Forms.Label()
		Me.txt_PourcentageProgressionSynchro2 = New System.Windows.Forms.Label()
		Me.bar_ProgressionSynchro2 = New System.Windows.Forms.ProgressBar()
		Me.SuspendLayout()
		'
		'lbl_EtatSynchro
		'
		Me.lbl_EtatSynchro.Location = New System.Drawing.Point(5, 8)
		Me.lbl_EtatSynchro.Name = "lbl_EtatSynchro"
		Me.lbl_EtatSynchro.Size = New System.Drawing.Size(40, 37)
		Me.lbl_EtatSynchro.TabIndex = 0
		Me.lbl_EtatSynchro.Text = "Etat :"
		Me.lbl_EtatSynchro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lbl_TexteEtatSynchro1
		'
		Me.lbl_TexteEtatSynchro1.Location = New System.Drawing.Point(46, 8)
		Me.lbl_TexteEtatSynchro1.Name = "lbl_TexteEtatSynchro1"
		Me.lbl_TexteEtatSynchro1.Size = New System.Drawing.Size(232, 37)
		Me.lbl_TexteEtatSynchro1.TabIndex = 1
		Me.lbl_TexteEtatSynchro1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'bar_ProgressionSynchro1
		'
		Me.bar_ProgressionSynchro1.Location = New System.Drawing.Point(8, 48)
		Me.bar_ProgressionSynchro1.Name = "bar_ProgressionSynchro1"
		Me.bar_ProgressionSynchro1.Size = New System.Drawing.Size(272, 16)
		Me.bar_ProgressionSynchro1.Step = 1
		Me.bar_ProgressionSynchro1.TabIndex = 7
		'
		'txt_PourcentageProgressionSynchro1
		'
		Me.txt_PourcentageProgressionSynchro1.Location = New System.Drawing.Point(112, 67)
		Me.txt_PourcentageProgressionSynchro1.Name = "txt_PourcentageProgressionSynchro1"
		Me.txt_PourcentageProgressionSynchro1.Size = New System.Drawing.Size(56, 16)
		Me.txt_PourcentageProgressionSynchro1.TabIndex = 8
		Me.txt_PourcentageProgressionSynchro1.Text = "0 %"
		Me.txt_PourcentageProgressionSynchro1.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'lbl_TexteEtatSynchro2
		'
		Me.lbl_TexteEtatSynchro2.Location = New System.Drawing.Point(46, 95)
		Me.lbl_TexteEtatSynchro2.Name = "lbl_TexteEtatSynchro2"
		Me.lbl_TexteEtatSynchro2.Size = New System.Drawing.Size(232, 37)
		Me.lbl_TexteEtatSynchro2.TabIndex = 1
		Me.lbl_TexteEtatSynchro2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txt_PourcentageProgressionSynchro2
		'
		Me.txt_PourcentageProgressionSynchro2.Location = New System.Drawing.Point(112, 153)
		Me.txt_PourcentageProgressionSynchro2.Name = "txt_PourcentageProgressionSynchro2"
		Me.txt_PourcentageProgressionSynchro2.Size = New System.Drawing.Size(56, 16)
		Me.txt_PourcentageProgressionSynchro2.TabIndex = 10
		Me.txt_PourcentageProgressionSynchro2.Text = "0 %"
		Me.txt_PourcentageProgressionSynchro2.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'bar_ProgressionSynchro2
		'
		Me.bar_ProgressionSynchro2.Location = New System.Drawing.Point(8, 135)
		Me.bar_ProgressionSynchro2.Name = "bar_ProgressionSynchro2"
		Me.bar_ProgressionSynchro2.Size = New System.Drawing.Size(272, 16)
		Me.bar_ProgressionSynchro2.Step = 1
		Me.bar_ProgressionSynchro2.TabIndex = 9
		'
		'frmSynchro
		'
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(290, 172)
		Me.ControlBox = False
		Me.Controls.Add(Me.txt_PourcentageProgressionSynchro2)
		Me.Controls.Add(Me.bar_ProgressionSynchro2)
		Me.Controls.Add(Me.txt_PourcentageProgressionSynchro1)
		Me.Controls.Add(Me.bar_ProgressionSynchro1)
		Me.Controls.Add(Me.lbl_TexteEtatSynchro2)
		Me.Controls.Add(Me.lbl_TexteEtatSynchro1)
		Me.Controls.Add(Me.lbl_EtatSynchro)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSynchro"
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.TopMost = True
		Me.ResumeLayout(False)

	End Sub

End Class
