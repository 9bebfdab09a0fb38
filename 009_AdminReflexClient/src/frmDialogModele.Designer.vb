Imports CalreVo.Kernel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogModele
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
        Me.cbo_Serveur_Modeles = New System.Windows.Forms.ComboBox
        Me.lbl_Message = New System.Windows.Forms.Label
        Me.lbl_Modele = New System.Windows.Forms.Label
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cbo_Serveur_Modeles
        '
        Me.cbo_Serveur_Modeles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_Serveur_Modeles.ItemHeight = 13
        Me.cbo_Serveur_Modeles.Location = New System.Drawing.Point(115, 63)
        Me.cbo_Serveur_Modeles.Name = "cbo_Serveur_Modeles"
        Me.cbo_Serveur_Modeles.Size = New System.Drawing.Size(224, 21)
        Me.cbo_Serveur_Modeles.TabIndex = 3
        '
        'lbl_Message
        '
        Me.lbl_Message.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lbl_Message.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Message.Location = New System.Drawing.Point(12, 9)
        Me.lbl_Message.Name = "lbl_Message"
        Me.lbl_Message.Size = New System.Drawing.Size(327, 50)
        Me.lbl_Message.TabIndex = 4
        Me.lbl_Message.Text = "xxx"
        Me.lbl_Message.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Modele
        '
        Me.lbl_Modele.AutoSize = True
        Me.lbl_Modele.Location = New System.Drawing.Point(12, 66)
        Me.lbl_Modele.Name = "lbl_Modele"
        Me.lbl_Modele.Size = New System.Drawing.Size(22, 13)
        Me.lbl_Modele.TabIndex = 5
        Me.lbl_Modele.Text = "xxx"
        '
        'btn_OK
        '
        Me.btn_OK.Location = New System.Drawing.Point(76, 110)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Location = New System.Drawing.Point(205, 110)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 6
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = True
        '
        'frmDialogModele
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(349, 145)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.lbl_Modele)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.cbo_Serveur_Modeles)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogModele"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDialogModele"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cbo_Serveur_Modeles As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents lbl_Modele As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
End Class
