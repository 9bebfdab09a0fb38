<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMajAvanceSaisie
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
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_AfficherRequete = New System.Windows.Forms.Button
        Me.btn_TesterSyntaxe = New System.Windows.Forms.Button
        Me.lis_Colonnes = New System.Windows.Forms.ListBox
        Me.lbl_Colonnes = New System.Windows.Forms.Label
        Me.lbl_Valeur = New System.Windows.Forms.Label
        Me.lbl_Condition = New System.Windows.Forms.Label
        Me.txt_Valeur = New System.Windows.Forms.TextBox
        Me.txt_Condition = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(599, 260)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 5
        Me.btn_Annuler.Text = "Annuler"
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
        Me.btn_OK.Location = New System.Drawing.Point(518, 260)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 4
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_AfficherRequete
        '
        Me.btn_AfficherRequete.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_AfficherRequete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AfficherRequete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_AfficherRequete.Location = New System.Drawing.Point(12, 260)
        Me.btn_AfficherRequete.Name = "btn_AfficherRequete"
        Me.btn_AfficherRequete.Size = New System.Drawing.Size(110, 23)
        Me.btn_AfficherRequete.TabIndex = 2
        Me.btn_AfficherRequete.Text = "Voir la requête"
        Me.btn_AfficherRequete.UseVisualStyleBackColor = True
        '
        'btn_TesterSyntaxe
        '
        Me.btn_TesterSyntaxe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_TesterSyntaxe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TesterSyntaxe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_TesterSyntaxe.Location = New System.Drawing.Point(128, 260)
        Me.btn_TesterSyntaxe.Name = "btn_TesterSyntaxe"
        Me.btn_TesterSyntaxe.Size = New System.Drawing.Size(110, 23)
        Me.btn_TesterSyntaxe.TabIndex = 3
        Me.btn_TesterSyntaxe.Text = "Tester la syntaxe"
        Me.btn_TesterSyntaxe.UseVisualStyleBackColor = True
        '
        'lis_Colonnes
        '
        Me.lis_Colonnes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lis_Colonnes.FormattingEnabled = True
        Me.lis_Colonnes.Location = New System.Drawing.Point(469, 29)
        Me.lis_Colonnes.Name = "lis_Colonnes"
        Me.lis_Colonnes.Size = New System.Drawing.Size(210, 225)
        Me.lis_Colonnes.Sorted = True
        Me.lis_Colonnes.TabIndex = 6
        '
        'lbl_Colonnes
        '
        Me.lbl_Colonnes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Colonnes.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_Colonnes.Location = New System.Drawing.Point(471, 12)
        Me.lbl_Colonnes.Name = "lbl_Colonnes"
        Me.lbl_Colonnes.Size = New System.Drawing.Size(208, 13)
        Me.lbl_Colonnes.TabIndex = 29
        Me.lbl_Colonnes.Text = "Label1"
        Me.lbl_Colonnes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Valeur
        '
        Me.lbl_Valeur.AutoSize = True
        Me.lbl_Valeur.Location = New System.Drawing.Point(9, 12)
        Me.lbl_Valeur.Name = "lbl_Valeur"
        Me.lbl_Valeur.Size = New System.Drawing.Size(39, 13)
        Me.lbl_Valeur.TabIndex = 32
        Me.lbl_Valeur.Text = "Label1"
        '
        'lbl_Condition
        '
        Me.lbl_Condition.AutoSize = True
        Me.lbl_Condition.Location = New System.Drawing.Point(9, 140)
        Me.lbl_Condition.Name = "lbl_Condition"
        Me.lbl_Condition.Size = New System.Drawing.Size(39, 13)
        Me.lbl_Condition.TabIndex = 33
        Me.lbl_Condition.Text = "Label2"
        '
        'txt_Valeur
        '
        Me.txt_Valeur.AllowDrop = True
        Me.txt_Valeur.Location = New System.Drawing.Point(128, 12)
        Me.txt_Valeur.Multiline = True
        Me.txt_Valeur.Name = "txt_Valeur"
        Me.txt_Valeur.Size = New System.Drawing.Size(333, 119)
        Me.txt_Valeur.TabIndex = 0
        '
        'txt_Condition
        '
        Me.txt_Condition.AllowDrop = True
        Me.txt_Condition.Location = New System.Drawing.Point(128, 135)
        Me.txt_Condition.Multiline = True
        Me.txt_Condition.Name = "txt_Condition"
        Me.txt_Condition.Size = New System.Drawing.Size(333, 119)
        Me.txt_Condition.TabIndex = 1
        '
        'frmCubeMajAvanceSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 295)
        Me.Controls.Add(Me.txt_Condition)
        Me.Controls.Add(Me.txt_Valeur)
        Me.Controls.Add(Me.lbl_Condition)
        Me.Controls.Add(Me.lbl_Valeur)
        Me.Controls.Add(Me.lbl_Colonnes)
        Me.Controls.Add(Me.lis_Colonnes)
        Me.Controls.Add(Me.btn_AfficherRequete)
        Me.Controls.Add(Me.btn_TesterSyntaxe)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMajAvanceSaisie"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_AfficherRequete As System.Windows.Forms.Button
    Friend WithEvents btn_TesterSyntaxe As System.Windows.Forms.Button
    Friend WithEvents lis_Colonnes As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Colonnes As System.Windows.Forms.Label
    Friend WithEvents lbl_Valeur As System.Windows.Forms.Label
    Friend WithEvents lbl_Condition As System.Windows.Forms.Label
    Friend WithEvents txt_Valeur As System.Windows.Forms.TextBox
    Friend WithEvents txt_Condition As System.Windows.Forms.TextBox
End Class
