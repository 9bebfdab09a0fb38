<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogOpportEtape
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer

	'Form overrides dispose to clean up the component list.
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

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.btn_OK = New System.Windows.Forms.Button
		Me.txt_Memo_etape = New CalreVo.Controls.VSTextBox
		Me.txt_etape_vente = New CalreVo.Controls.VSTextBox
		Me.txt_Scenario_vente = New CalreVo.Controls.VSTextBox
		Me.dat_date_deb_etape = New CalreVo.Controls.VSDateTimeBox
		Me.txt_Montant = New CalreVo.Controls.VSTextBox
		Me.dat_date_sign_prevue = New CalreVo.Controls.VSDateTimeBox
		Me.trk_Probabilite = New System.Windows.Forms.TrackBar
		Me.grp_proba = New System.Windows.Forms.GroupBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.lbl_Probabilite = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.lbl_Titre_Proba = New System.Windows.Forms.Label
		Me.txt_Montant_pondere = New CalreVo.Controls.VSTextBox
		Me.dat_Date_echean_etape = New CalreVo.Controls.VSDateTimeBox
		Me.btn_Annuler = New System.Windows.Forms.Button
		Me.txt_Indicateur = New CalreVo.Controls.VSTextBox
		Me.txt_Indicateur_Pondere = New CalreVo.Controls.VSTextBox
		Me.txt_Indicateur_Calcule = New CalreVo.Controls.VSTextBox
		CType(Me.trk_Probabilite, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.grp_proba.SuspendLayout()
		Me.SuspendLayout()
		'
		'btn_OK
		'
		Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
		Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
		Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btn_OK.Location = New System.Drawing.Point(327, 408)
		Me.btn_OK.Name = "btn_OK"
		Me.btn_OK.Size = New System.Drawing.Size(75, 23)
		Me.btn_OK.TabIndex = 12
		Me.btn_OK.Text = "OK"
		Me.btn_OK.UseVisualStyleBackColor = False
		'
		'txt_Memo_etape
		'
		Me.txt_Memo_etape.Autoscaling = True
		Me.txt_Memo_etape.BoxWidth = 244
		Me.txt_Memo_etape.LabelText = "Commentaire"
		Me.txt_Memo_etape.Location = New System.Drawing.Point(8, 256)
		Me.txt_Memo_etape.MinValue = -2147483648
		Me.txt_Memo_etape.Multiline = True
		Me.txt_Memo_etape.Name = "txt_Memo_etape"
		Me.txt_Memo_etape.Size = New System.Drawing.Size(394, 144)
		Me.txt_Memo_etape.TabIndex = 10
		'
		'txt_etape_vente
		'
		Me.txt_etape_vente.Autoscaling = True
		Me.txt_etape_vente.BoxWidth = 244
		Me.txt_etape_vente.CausesValidation = False
		Me.txt_etape_vente.LabelText = "Etape de vente"
		Me.txt_etape_vente.Location = New System.Drawing.Point(8, 32)
		Me.txt_etape_vente.MinValue = -2147483648
		Me.txt_etape_vente.Name = "txt_etape_vente"
		Me.txt_etape_vente.ReadOnly = True
		Me.txt_etape_vente.Size = New System.Drawing.Size(394, 20)
		Me.txt_etape_vente.TabIndex = 1
		'
		'txt_Scenario_vente
		'
		Me.txt_Scenario_vente.Autoscaling = True
		Me.txt_Scenario_vente.BoxWidth = 244
		Me.txt_Scenario_vente.CausesValidation = False
		Me.txt_Scenario_vente.LabelText = "Scenario de vente"
		Me.txt_Scenario_vente.Location = New System.Drawing.Point(8, 8)
		Me.txt_Scenario_vente.MinValue = -2147483648
		Me.txt_Scenario_vente.Name = "txt_Scenario_vente"
		Me.txt_Scenario_vente.ReadOnly = True
		Me.txt_Scenario_vente.Size = New System.Drawing.Size(394, 20)
		Me.txt_Scenario_vente.TabIndex = 0
		'
		'dat_date_deb_etape
		'
		Me.dat_date_deb_etape.BoxWidth = 65
		Me.dat_date_deb_etape.LabelText = "Date de début de l'étape"
		Me.dat_date_deb_etape.Location = New System.Drawing.Point(8, 56)
		Me.dat_date_deb_etape.Name = "dat_date_deb_etape"
		Me.dat_date_deb_etape.Size = New System.Drawing.Size(234, 20)
		Me.dat_date_deb_etape.TabIndex = 2
		'
		'txt_Montant
		'
		Me.txt_Montant.Autoscaling = True
		Me.txt_Montant.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
		Me.txt_Montant.BoxWidth = 156
		Me.txt_Montant.LabelText = "Montant"
		Me.txt_Montant.Location = New System.Drawing.Point(8, 104)
		Me.txt_Montant.MaxValue = 1000000
		Me.txt_Montant.Name = "txt_Montant"
		Me.txt_Montant.Size = New System.Drawing.Size(306, 20)
		Me.txt_Montant.TabIndex = 4
		Me.txt_Montant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txt_Montant.ThousandsVisible = True
		Me.txt_Montant.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
		'
		'dat_date_sign_prevue
		'
		Me.dat_date_sign_prevue.BoxWidth = 65
		Me.dat_date_sign_prevue.LabelText = "Date de signature prévue"
		Me.dat_date_sign_prevue.Location = New System.Drawing.Point(8, 232)
		Me.dat_date_sign_prevue.Name = "dat_date_sign_prevue"
		Me.dat_date_sign_prevue.Size = New System.Drawing.Size(234, 20)
		Me.dat_date_sign_prevue.TabIndex = 9
		'
		'trk_Probabilite
		'
		Me.trk_Probabilite.BackColor = System.Drawing.Color.DarkTurquoise
		Me.trk_Probabilite.Cursor = System.Windows.Forms.Cursors.Hand
		Me.trk_Probabilite.LargeChange = 10
		Me.trk_Probabilite.Location = New System.Drawing.Point(24, 8)
		Me.trk_Probabilite.Maximum = 100
		Me.trk_Probabilite.Name = "trk_Probabilite"
		Me.trk_Probabilite.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.trk_Probabilite.Size = New System.Drawing.Size(45, 240)
		Me.trk_Probabilite.SmallChange = 5
		Me.trk_Probabilite.TabIndex = 0
		Me.trk_Probabilite.TickFrequency = 10
		Me.trk_Probabilite.TickStyle = System.Windows.Forms.TickStyle.Both
		'
		'grp_proba
		'
		Me.grp_proba.BackColor = System.Drawing.Color.Transparent
		Me.grp_proba.Controls.Add(Me.Label3)
		Me.grp_proba.Controls.Add(Me.Label2)
		Me.grp_proba.Controls.Add(Me.lbl_Probabilite)
		Me.grp_proba.Controls.Add(Me.trk_Probabilite)
		Me.grp_proba.Controls.Add(Me.Label1)
		Me.grp_proba.Controls.Add(Me.lbl_Titre_Proba)
		Me.grp_proba.Location = New System.Drawing.Point(418, 45)
		Me.grp_proba.Name = "grp_proba"
		Me.grp_proba.Size = New System.Drawing.Size(72, 311)
		Me.grp_proba.TabIndex = 11
		Me.grp_proba.TabStop = False
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(15, 227)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(16, 16)
		Me.Label3.TabIndex = 3
		Me.Label3.Text = "0"
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(3, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(28, 16)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "100"
		'
		'lbl_Probabilite
		'
		Me.lbl_Probabilite.BackColor = System.Drawing.Color.Black
		Me.lbl_Probabilite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl_Probabilite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbl_Probabilite.ForeColor = System.Drawing.Color.Yellow
		Me.lbl_Probabilite.Location = New System.Drawing.Point(8, 248)
		Me.lbl_Probabilite.Name = "lbl_Probabilite"
		Me.lbl_Probabilite.Size = New System.Drawing.Size(56, 17)
		Me.lbl_Probabilite.TabIndex = 4
		Me.lbl_Probabilite.Text = "50 %"
		Me.lbl_Probabilite.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(8, 122)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(24, 16)
		Me.Label1.TabIndex = 2
		Me.Label1.Text = "50"
		'
		'lbl_Titre_Proba
		'
		Me.lbl_Titre_Proba.Location = New System.Drawing.Point(8, 272)
		Me.lbl_Titre_Proba.Name = "lbl_Titre_Proba"
		Me.lbl_Titre_Proba.Size = New System.Drawing.Size(59, 40)
		Me.lbl_Titre_Proba.TabIndex = 5
		Me.lbl_Titre_Proba.Text = "Estimation de réussite"
		Me.lbl_Titre_Proba.TextAlign = System.Drawing.ContentAlignment.TopCenter
		'
		'txt_Montant_pondere
		'
		Me.txt_Montant_pondere.Autoscaling = True
		Me.txt_Montant_pondere.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
		Me.txt_Montant_pondere.BoxWidth = 156
		Me.txt_Montant_pondere.LabelText = "Montant pondéré"
		Me.txt_Montant_pondere.Location = New System.Drawing.Point(8, 128)
		Me.txt_Montant_pondere.MaxValue = 1000000000
		Me.txt_Montant_pondere.MinValue = -2147483648
		Me.txt_Montant_pondere.Name = "txt_Montant_pondere"
		Me.txt_Montant_pondere.ReadOnly = True
		Me.txt_Montant_pondere.Size = New System.Drawing.Size(306, 20)
		Me.txt_Montant_pondere.TabIndex = 5
		Me.txt_Montant_pondere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txt_Montant_pondere.ThousandsVisible = True
		Me.txt_Montant_pondere.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
		'
		'dat_Date_echean_etape
		'
		Me.dat_Date_echean_etape.BoxWidth = 65
		Me.dat_Date_echean_etape.LabelText = "Date d'échéance de l'étape"
		Me.dat_Date_echean_etape.Location = New System.Drawing.Point(8, 80)
		Me.dat_Date_echean_etape.Name = "dat_Date_echean_etape"
		Me.dat_Date_echean_etape.Size = New System.Drawing.Size(234, 20)
		Me.dat_Date_echean_etape.TabIndex = 3
		'
		'btn_Annuler
		'
		Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
		Me.btn_Annuler.Location = New System.Drawing.Point(415, 408)
		Me.btn_Annuler.Name = "btn_Annuler"
		Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
		Me.btn_Annuler.TabIndex = 13
		Me.btn_Annuler.Text = "Annuler"
		'
		'txt_Indicateur
		'
		Me.txt_Indicateur.Autoscaling = True
		Me.txt_Indicateur.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
		Me.txt_Indicateur.BoxWidth = 156
		Me.txt_Indicateur.DecimalDigits = 3
		Me.txt_Indicateur.Location = New System.Drawing.Point(8, 154)
		Me.txt_Indicateur.MaxValue = 1000000
		Me.txt_Indicateur.Name = "txt_Indicateur"
		Me.txt_Indicateur.Size = New System.Drawing.Size(306, 20)
		Me.txt_Indicateur.TabIndex = 6
		Me.txt_Indicateur.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txt_Indicateur.ThousandsVisible = True
		Me.txt_Indicateur.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
		'
		'txt_Indicateur_Pondere
		'
		Me.txt_Indicateur_Pondere.Autoscaling = True
		Me.txt_Indicateur_Pondere.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
		Me.txt_Indicateur_Pondere.BoxWidth = 156
		Me.txt_Indicateur_Pondere.DecimalDigits = 3
		Me.txt_Indicateur_Pondere.Location = New System.Drawing.Point(8, 180)
		Me.txt_Indicateur_Pondere.MaxValue = 1000000000
		Me.txt_Indicateur_Pondere.MinValue = -2147483648
		Me.txt_Indicateur_Pondere.Name = "txt_Indicateur_Pondere"
		Me.txt_Indicateur_Pondere.ReadOnly = True
		Me.txt_Indicateur_Pondere.Size = New System.Drawing.Size(306, 20)
		Me.txt_Indicateur_Pondere.TabIndex = 7
		Me.txt_Indicateur_Pondere.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txt_Indicateur_Pondere.ThousandsVisible = True
		Me.txt_Indicateur_Pondere.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
		'
		'txt_Indicateur_Calcule
		'
		Me.txt_Indicateur_Calcule.Autoscaling = True
		Me.txt_Indicateur_Calcule.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
		Me.txt_Indicateur_Calcule.BoxWidth = 156
		Me.txt_Indicateur_Calcule.DecimalDigits = 3
		Me.txt_Indicateur_Calcule.Location = New System.Drawing.Point(8, 206)
		Me.txt_Indicateur_Calcule.MaxValue = 1000000000
		Me.txt_Indicateur_Calcule.MinValue = -2147483648
		Me.txt_Indicateur_Calcule.Name = "txt_Indicateur_Calcule"
		Me.txt_Indicateur_Calcule.ReadOnly = True
		Me.txt_Indicateur_Calcule.Size = New System.Drawing.Size(306, 20)
		Me.txt_Indicateur_Calcule.TabIndex = 8
		Me.txt_Indicateur_Calcule.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		Me.txt_Indicateur_Calcule.ThousandsVisible = True
		Me.txt_Indicateur_Calcule.ZeroValue = CalreVo.Controls.eTextBoxZero.Display_EmptyString
		'
		'frmDialogOpportEtape
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.DarkTurquoise
		Me.ClientSize = New System.Drawing.Size(507, 438)
		Me.Controls.Add(Me.txt_Indicateur_Calcule)
		Me.Controls.Add(Me.txt_Indicateur_Pondere)
		Me.Controls.Add(Me.txt_Indicateur)
		Me.Controls.Add(Me.btn_Annuler)
		Me.Controls.Add(Me.txt_Montant_pondere)
		Me.Controls.Add(Me.grp_proba)
		Me.Controls.Add(Me.dat_date_sign_prevue)
		Me.Controls.Add(Me.txt_Montant)
		Me.Controls.Add(Me.dat_date_deb_etape)
		Me.Controls.Add(Me.txt_Scenario_vente)
		Me.Controls.Add(Me.txt_etape_vente)
		Me.Controls.Add(Me.txt_Memo_etape)
		Me.Controls.Add(Me.btn_OK)
		Me.Controls.Add(Me.dat_Date_echean_etape)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmDialogOpportEtape"
		Me.ShowInTaskbar = False
		Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "Etape de vente d'une opportunité"
		CType(Me.trk_Probabilite, System.ComponentModel.ISupportInitialize).EndInit()
		Me.grp_proba.ResumeLayout(False)
		Me.grp_proba.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btn_OK As System.Windows.Forms.Button
	Friend WithEvents txt_Memo_etape As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_etape_vente As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Scenario_vente As CalreVo.Controls.VSTextBox
	Friend WithEvents dat_date_deb_etape As CalreVo.Controls.VSDateTimeBox
	Friend WithEvents txt_Montant As CalreVo.Controls.VSTextBox
	Friend WithEvents dat_date_sign_prevue As CalreVo.Controls.VSDateTimeBox
	Friend WithEvents trk_Probabilite As System.Windows.Forms.TrackBar
	Friend WithEvents grp_proba As System.Windows.Forms.GroupBox
	Friend WithEvents lbl_Probabilite As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents lbl_Titre_Proba As System.Windows.Forms.Label
	Friend WithEvents txt_Montant_pondere As CalreVo.Controls.VSTextBox
	Friend WithEvents dat_Date_echean_etape As CalreVo.Controls.VSDateTimeBox
	Friend WithEvents btn_Annuler As System.Windows.Forms.Button
	Friend WithEvents txt_Indicateur As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Indicateur_Pondere As CalreVo.Controls.VSTextBox
	Friend WithEvents txt_Indicateur_Calcule As CalreVo.Controls.VSTextBox
End Class
