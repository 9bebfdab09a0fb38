<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogTypeRelation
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
        Me.cbo_Type_Relation = New CalreVo.Controls.VSComboBox()
        Me.txt_Code_ERP = New CalreVo.Controls.VSTextBox()
        Me.btn_Annuler = New System.Windows.Forms.Button()
        Me.btn_Valider = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbo_Type_Relation
        '
        Me.cbo_Type_Relation.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Type_Relation.BoxWidth = 160
        Me.cbo_Type_Relation.ImageList = Nothing
        Me.cbo_Type_Relation.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Type_Relation.LabelText = "Type de relation"
        Me.cbo_Type_Relation.LbtnButtonEnabled = False
        Me.cbo_Type_Relation.Location = New System.Drawing.Point(12, 12)
        Me.cbo_Type_Relation.Name = "cbo_Type_Relation"
        Me.cbo_Type_Relation.RbtnButtonEnabled = False
        Me.cbo_Type_Relation.Size = New System.Drawing.Size(300, 21)
        Me.cbo_Type_Relation.TabIndex = 2
        '
        'txt_Code_ERP
        '
        Me.txt_Code_ERP.Autoscaling = True
        Me.txt_Code_ERP.BoxWidth = 70
        Me.txt_Code_ERP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_Code_ERP.LabelText = "Code ERP"
        Me.txt_Code_ERP.Location = New System.Drawing.Point(12, 49)
        Me.txt_Code_ERP.MaxLength = 6
        Me.txt_Code_ERP.Name = "txt_Code_ERP"
        Me.txt_Code_ERP.Size = New System.Drawing.Size(211, 20)
        Me.txt_Code_ERP.TabIndex = 3
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Location = New System.Drawing.Point(262, 80)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 4
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = True
        '
        'btn_Valider
        '
        Me.btn_Valider.Location = New System.Drawing.Point(181, 80)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 5
        Me.btn_Valider.Text = "Valider"
        Me.btn_Valider.UseVisualStyleBackColor = True
        '
        'frmDialogTypeRelation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(345, 115)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.txt_Code_ERP)
        Me.Controls.Add(Me.cbo_Type_Relation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogTypeRelation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Changement de type de relation"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbo_Type_Relation As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_Code_ERP As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_Valider As System.Windows.Forms.Button
End Class
