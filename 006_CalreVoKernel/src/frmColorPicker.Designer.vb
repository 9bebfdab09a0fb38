<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmColorPicker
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
        Me.pic_Dessin = New System.Windows.Forms.PictureBox
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.pic_Ancienne = New System.Windows.Forms.PictureBox
        Me.pic_Nouvelle = New System.Windows.Forms.PictureBox
        Me.lbl_Ancienne = New System.Windows.Forms.Label
        Me.lbl_Nouvelle = New System.Windows.Forms.Label
        CType(Me.pic_Dessin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Ancienne, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Nouvelle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pic_Dessin
        '
        Me.pic_Dessin.BackColor = System.Drawing.Color.White
        Me.pic_Dessin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Dessin.Location = New System.Drawing.Point(12, 12)
        Me.pic_Dessin.Name = "pic_Dessin"
        Me.pic_Dessin.Size = New System.Drawing.Size(252, 220)
        Me.pic_Dessin.TabIndex = 0
        Me.pic_Dessin.TabStop = False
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
        Me.btn_OK.Location = New System.Drawing.Point(275, 208)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(365, 208)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 8
        Me.btn_Annuler.Text = "Annuler"
        '
        'pic_Ancienne
        '
        Me.pic_Ancienne.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Ancienne.Location = New System.Drawing.Point(365, 82)
        Me.pic_Ancienne.Name = "pic_Ancienne"
        Me.pic_Ancienne.Size = New System.Drawing.Size(75, 28)
        Me.pic_Ancienne.TabIndex = 9
        Me.pic_Ancienne.TabStop = False
        '
        'pic_Nouvelle
        '
        Me.pic_Nouvelle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_Nouvelle.Location = New System.Drawing.Point(365, 118)
        Me.pic_Nouvelle.Name = "pic_Nouvelle"
        Me.pic_Nouvelle.Size = New System.Drawing.Size(75, 28)
        Me.pic_Nouvelle.TabIndex = 10
        Me.pic_Nouvelle.TabStop = False
        '
        'lbl_Ancienne
        '
        Me.lbl_Ancienne.AutoSize = True
        Me.lbl_Ancienne.Location = New System.Drawing.Point(272, 90)
        Me.lbl_Ancienne.Name = "lbl_Ancienne"
        Me.lbl_Ancienne.Size = New System.Drawing.Size(22, 13)
        Me.lbl_Ancienne.TabIndex = 11
        Me.lbl_Ancienne.Text = "xxx"
        '
        'lbl_Nouvelle
        '
        Me.lbl_Nouvelle.AutoSize = True
        Me.lbl_Nouvelle.Location = New System.Drawing.Point(273, 126)
        Me.lbl_Nouvelle.Name = "lbl_Nouvelle"
        Me.lbl_Nouvelle.Size = New System.Drawing.Size(22, 13)
        Me.lbl_Nouvelle.TabIndex = 12
        Me.lbl_Nouvelle.Text = "xxx"
        '
        'frmColorPicker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(452, 243)
        Me.Controls.Add(Me.pic_Nouvelle)
        Me.Controls.Add(Me.pic_Ancienne)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.pic_Dessin)
        Me.Controls.Add(Me.lbl_Ancienne)
        Me.Controls.Add(Me.lbl_Nouvelle)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.Name = "frmColorPicker"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        CType(Me.pic_Dessin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Ancienne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Nouvelle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pic_Dessin As System.Windows.Forms.PictureBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents pic_Ancienne As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Nouvelle As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_Ancienne As System.Windows.Forms.Label
    Friend WithEvents lbl_Nouvelle As System.Windows.Forms.Label
End Class
