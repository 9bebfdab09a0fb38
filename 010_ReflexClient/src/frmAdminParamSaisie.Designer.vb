<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminParamSaisie
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    'Overrides qui effectue un nettoyage avant que la source ne soit supprimée par le garde-mémoire.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Annuler = New System.Windows.Forms.Button()
        Me.btn_Suivant = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_OK.Location = New System.Drawing.Point(136, 224)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(80, 23)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Annuler.Location = New System.Drawing.Point(224, 224)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(80, 23)
        Me.btn_Annuler.TabIndex = 2
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'btn_Suivant
        '
        Me.btn_Suivant.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Suivant.BackColor = System.Drawing.Color.LightSteelBlue
        Me.btn_Suivant.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Suivant.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Suivant.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Suivant.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Suivant.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Suivant.Location = New System.Drawing.Point(48, 224)
        Me.btn_Suivant.Name = "btn_Suivant"
        Me.btn_Suivant.Size = New System.Drawing.Size(80, 23)
        Me.btn_Suivant.TabIndex = 0
        Me.btn_Suivant.Text = "OK et suivant"
        Me.btn_Suivant.UseVisualStyleBackColor = False
        '
        'frmAdminParamSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Cornsilk
        Me.ClientSize = New System.Drawing.Size(314, 256)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Suivant)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminParamSaisie"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_Suivant As System.Windows.Forms.Button
End Class
