<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogOpportProd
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
        Me.btn_OK = New System.Windows.Forms.Button
        Me.cbo_Produit_serv = New CalreVo.Controls.VSComboBox
        Me.cbo_Niv_interet = New CalreVo.Controls.VSComboBox
        Me.txt_Memo_Prod = New CalreVo.Controls.VSTextBox
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(232, 168)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'cbo_Produit_serv
        '
        Me.cbo_Produit_serv.BoxWidth = 160
        Me.cbo_Produit_serv.ImageList = Nothing
        Me.cbo_Produit_serv.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Produit_serv.LabelText = "Produit ou Service"
        Me.cbo_Produit_serv.LbtnButtonEnabled = False
        Me.cbo_Produit_serv.Location = New System.Drawing.Point(8, 8)
        Me.cbo_Produit_serv.Name = "cbo_Produit_serv"
        Me.cbo_Produit_serv.RbtnButtonEnabled = False
        Me.cbo_Produit_serv.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Produit_serv.TabIndex = 5
        '
        'cbo_Niv_interet
        '
        Me.cbo_Niv_interet.BoxWidth = 160
        Me.cbo_Niv_interet.ImageList = Nothing
        Me.cbo_Niv_interet.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Niv_interet.LabelText = "Niveau d'intérêt"
        Me.cbo_Niv_interet.LbtnButtonEnabled = False
        Me.cbo_Niv_interet.Location = New System.Drawing.Point(8, 40)
        Me.cbo_Niv_interet.Name = "cbo_Niv_interet"
        Me.cbo_Niv_interet.RbtnButtonEnabled = False
        Me.cbo_Niv_interet.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Niv_interet.TabIndex = 6
        '
        'txt_Memo_Prod
        '
        Me.txt_Memo_Prod.Autoscaling = True
        Me.txt_Memo_Prod.BoxWidth = 236
        Me.txt_Memo_Prod.LabelText = "Mémo"
        Me.txt_Memo_Prod.Location = New System.Drawing.Point(8, 72)
        Me.txt_Memo_Prod.MinValue = -2147483648
        Me.txt_Memo_Prod.Multiline = True
        Me.txt_Memo_Prod.Name = "txt_Memo_Prod"
        Me.txt_Memo_Prod.Size = New System.Drawing.Size(376, 88)
        Me.txt_Memo_Prod.TabIndex = 7
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(312, 168)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 55
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmDialogOpportProd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DarkTurquoise
        Me.ClientSize = New System.Drawing.Size(394, 200)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Memo_Prod)
        Me.Controls.Add(Me.cbo_Niv_interet)
        Me.Controls.Add(Me.cbo_Produit_serv)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogOpportProd"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Produit ou Service d'une opportunité"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents cbo_Produit_serv As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_Niv_interet As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_Memo_Prod As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
