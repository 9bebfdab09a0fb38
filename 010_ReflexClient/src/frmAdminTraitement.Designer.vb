<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminTraitement
    Inherits System.Windows.Forms.Form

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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_TesterSyntaxe = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_AfficherRequete = New System.Windows.Forms.Button
        Me.txt_ComplementSelect = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'btn_TesterSyntaxe
        '
        Me.btn_TesterSyntaxe.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_TesterSyntaxe.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_TesterSyntaxe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_TesterSyntaxe.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_TesterSyntaxe.Location = New System.Drawing.Point(12, 104)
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
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Default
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
        Me.btn_AfficherRequete.Location = New System.Drawing.Point(12, 54)
        Me.btn_AfficherRequete.Name = "btn_AfficherRequete"
        Me.btn_AfficherRequete.Size = New System.Drawing.Size(110, 23)
        Me.btn_AfficherRequete.TabIndex = 3
        Me.btn_AfficherRequete.Text = "Voir la requête"
        Me.btn_AfficherRequete.UseVisualStyleBackColor = True
        '
        'txt_ComplementSelect
        '
        Me.txt_ComplementSelect.AllowDrop = True
        Me.txt_ComplementSelect.Location = New System.Drawing.Point(149, 8)
        Me.txt_ComplementSelect.Multiline = True
        Me.txt_ComplementSelect.Name = "txt_ComplementSelect"
        Me.txt_ComplementSelect.Size = New System.Drawing.Size(445, 176)
        Me.txt_ComplementSelect.TabIndex = 1
        '
        'frmAdminTraitement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(606, 225)
        Me.Controls.Add(Me.txt_ComplementSelect)
        Me.Controls.Add(Me.btn_AfficherRequete)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_TesterSyntaxe)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminTraitement"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmAdminTraitement"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_TesterSyntaxe As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_AfficherRequete As System.Windows.Forms.Button
    Friend WithEvents txt_ComplementSelect As System.Windows.Forms.TextBox
End Class
