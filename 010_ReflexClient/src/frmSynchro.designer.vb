<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSynchro
    Inherits System.Windows.Forms.Form

    'Form esse primaire substituise Dispose pro nettar le lista de components.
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

    'Requirite per le Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTA: Le sequentia sequente es requirite per le Windows Form Designer
    'Illo pote esser modificate uzante le Windows Form Designer.  
    'Non modifica illo in le redactor de codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSynchro))
        Me.lbl_TexteEtatSynchro = New System.Windows.Forms.Label
        Me.bar_ProgressionSynchro = New System.Windows.Forms.ProgressBar
        Me.txt_PourcentageProgressionSynchro = New System.Windows.Forms.Label
        Me.lbl_TitreProgression = New System.Windows.Forms.Label
        Me.txt_ChaineCompteurProgressionSynchro = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btn_Annuler = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_TexteEtatSynchro
        '
        Me.lbl_TexteEtatSynchro.Location = New System.Drawing.Point(88, 32)
        Me.lbl_TexteEtatSynchro.Name = "lbl_TexteEtatSynchro"
        Me.lbl_TexteEtatSynchro.Size = New System.Drawing.Size(192, 64)
        Me.lbl_TexteEtatSynchro.TabIndex = 1
        Me.lbl_TexteEtatSynchro.Text = "-"
        '
        'bar_ProgressionSynchro
        '
        Me.bar_ProgressionSynchro.Location = New System.Drawing.Point(8, 104)
        Me.bar_ProgressionSynchro.Name = "bar_ProgressionSynchro"
        Me.bar_ProgressionSynchro.Size = New System.Drawing.Size(272, 16)
        Me.bar_ProgressionSynchro.Step = 1
        Me.bar_ProgressionSynchro.TabIndex = 7
        '
        'txt_PourcentageProgressionSynchro
        '
        Me.txt_PourcentageProgressionSynchro.Location = New System.Drawing.Point(120, 128)
        Me.txt_PourcentageProgressionSynchro.Name = "txt_PourcentageProgressionSynchro"
        Me.txt_PourcentageProgressionSynchro.Size = New System.Drawing.Size(56, 16)
        Me.txt_PourcentageProgressionSynchro.TabIndex = 8
        Me.txt_PourcentageProgressionSynchro.Text = "0 %"
        Me.txt_PourcentageProgressionSynchro.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_TitreProgression
        '
        Me.lbl_TitreProgression.Location = New System.Drawing.Point(8, 8)
        Me.lbl_TitreProgression.Name = "lbl_TitreProgression"
        Me.lbl_TitreProgression.Size = New System.Drawing.Size(272, 16)
        Me.lbl_TitreProgression.TabIndex = 10
        Me.lbl_TitreProgression.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txt_ChaineCompteurProgressionSynchro
        '
        Me.txt_ChaineCompteurProgressionSynchro.Location = New System.Drawing.Point(176, 128)
        Me.txt_ChaineCompteurProgressionSynchro.Name = "txt_ChaineCompteurProgressionSynchro"
        Me.txt_ChaineCompteurProgressionSynchro.Size = New System.Drawing.Size(104, 16)
        Me.txt_ChaineCompteurProgressionSynchro.TabIndex = 11
        Me.txt_ChaineCompteurProgressionSynchro.Text = "-"
        Me.txt_ChaineCompteurProgressionSynchro.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(72, 72)
        Me.PictureBox1.TabIndex = 12
        Me.PictureBox1.TabStop = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Location = New System.Drawing.Point(98, 150)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(94, 23)
        Me.btn_Annuler.TabIndex = 13
        Me.btn_Annuler.Text = "Button1"
        Me.btn_Annuler.UseVisualStyleBackColor = True
        '
        'frmSynchro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(290, 181)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txt_ChaineCompteurProgressionSynchro)
        Me.Controls.Add(Me.lbl_TitreProgression)
        Me.Controls.Add(Me.txt_PourcentageProgressionSynchro)
        Me.Controls.Add(Me.bar_ProgressionSynchro)
        Me.Controls.Add(Me.lbl_TexteEtatSynchro)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSynchro"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_TexteEtatSynchro As System.Windows.Forms.Label
    Friend WithEvents bar_ProgressionSynchro As System.Windows.Forms.ProgressBar
    Friend WithEvents txt_PourcentageProgressionSynchro As System.Windows.Forms.Label
    Friend WithEvents lbl_TitreProgression As System.Windows.Forms.Label
    Friend WithEvents txt_ChaineCompteurProgressionSynchro As System.Windows.Forms.Label
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
