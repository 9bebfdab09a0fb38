<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerSauvegarde
    Inherits System.Windows.Forms.Form

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gri_Liste = New CalreVo.Controls.VSDataGrid
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.SuspendLayout()
        '
        'gri_Liste
        '
        Me.gri_Liste.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Liste.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_Liste.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_Liste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Liste.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Liste.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Liste.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Liste.CaptionVisible = False
        Me.gri_Liste.DataMember = ""
        Me.gri_Liste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_Liste.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Liste.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Liste.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Liste.FlatMode = True
        Me.gri_Liste.GridLineColor = System.Drawing.Color.White
        Me.gri_Liste.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Liste.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_Liste.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Liste.Location = New System.Drawing.Point(0, 0)
        Me.gri_Liste.Name = "gri_Liste"
        Me.gri_Liste.PreferredColumnWidth = 50
        Me.gri_Liste.PreferredRowHeight = 15
        Me.gri_Liste.ReadOnly = True
        Me.gri_Liste.RowHeaderWidth = 30
        Me.gri_Liste.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Liste.RowSelectionEnabled = False
        Me.gri_Liste.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Liste.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Liste.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Liste.Size = New System.Drawing.Size(570, 304)
        Me.gri_Liste.TabIndex = 27
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Controls.Add(Me.btn_Annuler)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 304)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(570, 32)
        Me.pan_bas.TabIndex = 28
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
        Me.btn_OK.Location = New System.Drawing.Point(400, 6)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Annuler.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Annuler.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Annuler.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Annuler.Location = New System.Drawing.Point(488, 6)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 25
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'frmPickerSauvegarde
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(570, 336)
        Me.Controls.Add(Me.gri_Liste)
        Me.Controls.Add(Me.pan_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerSauvegarde"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gri_Liste As CalreVo.Controls.VSDataGrid
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button

End Class
