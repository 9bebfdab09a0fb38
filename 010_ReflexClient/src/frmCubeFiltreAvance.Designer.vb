<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmCubeFiltreAvance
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
        Me.btn_TesterSyntaxe = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_AfficherRequete = New System.Windows.Forms.Button
        Me.lis_Colonnes = New System.Windows.Forms.ListBox
        Me.lbl_Colonnes = New System.Windows.Forms.Label
        Me.txt_ComplementSelect = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btn_TesterSyntaxe
        '
        Me.btn_TesterSyntaxe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_TesterSyntaxe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_TesterSyntaxe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TesterSyntaxe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_TesterSyntaxe.Location = New System.Drawing.Point(128, 190)
        Me.btn_TesterSyntaxe.Name = "btn_TesterSyntaxe"
        Me.btn_TesterSyntaxe.Size = New System.Drawing.Size(110, 23)
        Me.btn_TesterSyntaxe.TabIndex = 4
        Me.btn_TesterSyntaxe.Text = "Tester la syntaxe"
        Me.btn_TesterSyntaxe.UseVisualStyleBackColor = True
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(521, 190)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 6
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
        Me.btn_OK.Location = New System.Drawing.Point(441, 190)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 5
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_AfficherRequete
        '
        Me.btn_AfficherRequete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_AfficherRequete.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_AfficherRequete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_AfficherRequete.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_AfficherRequete.Location = New System.Drawing.Point(12, 190)
        Me.btn_AfficherRequete.Name = "btn_AfficherRequete"
        Me.btn_AfficherRequete.Size = New System.Drawing.Size(110, 23)
        Me.btn_AfficherRequete.TabIndex = 3
        Me.btn_AfficherRequete.Text = "Voir la requête"
        Me.btn_AfficherRequete.UseVisualStyleBackColor = True
        '
        'lis_Colonnes
        '
        Me.lis_Colonnes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lis_Colonnes.FormattingEnabled = True
        Me.lis_Colonnes.Location = New System.Drawing.Point(463, 38)
        Me.lis_Colonnes.Name = "lis_Colonnes"
        Me.lis_Colonnes.Size = New System.Drawing.Size(131, 147)
        Me.lis_Colonnes.Sorted = True
        Me.lis_Colonnes.TabIndex = 2
        '
        'lbl_Colonnes
        '
        Me.lbl_Colonnes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Colonnes.BackColor = System.Drawing.SystemColors.Info
        Me.lbl_Colonnes.Location = New System.Drawing.Point(463, 9)
        Me.lbl_Colonnes.Name = "lbl_Colonnes"
        Me.lbl_Colonnes.Size = New System.Drawing.Size(131, 26)
        Me.lbl_Colonnes.TabIndex = 26
        Me.lbl_Colonnes.Text = "xxxxxxxxxxxxxx xxxxxxxxxxxx"
        Me.lbl_Colonnes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txt_ComplementSelect
        '
        Me.txt_ComplementSelect.AllowDrop = True
        Me.txt_ComplementSelect.Location = New System.Drawing.Point(12, 9)
        Me.txt_ComplementSelect.Multiline = True
        Me.txt_ComplementSelect.Name = "txt_ComplementSelect"
        Me.txt_ComplementSelect.Size = New System.Drawing.Size(445, 176)
        Me.txt_ComplementSelect.TabIndex = 1
        '
        'frmCubeFiltreAvance
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 225)
        Me.Controls.Add(Me.txt_ComplementSelect)
        Me.Controls.Add(Me.lbl_Colonnes)
        Me.Controls.Add(Me.lis_Colonnes)
        Me.Controls.Add(Me.btn_AfficherRequete)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_TesterSyntaxe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeFiltreAvance"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCubeFiltreAvance"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_TesterSyntaxe As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_AfficherRequete As System.Windows.Forms.Button
    Friend WithEvents lis_Colonnes As System.Windows.Forms.ListBox
    Friend WithEvents lbl_Colonnes As System.Windows.Forms.Label
    Friend WithEvents txt_ComplementSelect As System.Windows.Forms.TextBox
End Class
