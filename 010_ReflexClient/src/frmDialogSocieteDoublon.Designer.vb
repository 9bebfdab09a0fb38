<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialogSocieteDoublon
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
        Me.gri_ListeSociete = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.btn_Ouvrir = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.lbl_Attention = New System.Windows.Forms.Label
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gri_ListeSociete
        '
        Me.gri_ListeSociete.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeSociete.BackColor = System.Drawing.Color.White
        Me.gri_ListeSociete.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeSociete.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeSociete.CaptionBackColor = System.Drawing.Color.Khaki
        Me.gri_ListeSociete.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeSociete.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeSociete.CaptionText = "Liste des sociétés"
        Me.gri_ListeSociete.DataMember = ""
        Me.gri_ListeSociete.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeSociete.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeSociete.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeSociete.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeSociete.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeSociete.Location = New System.Drawing.Point(8, 40)
        Me.gri_ListeSociete.Name = "gri_ListeSociete"
        Me.gri_ListeSociete.PreferredColumnWidth = 50
        Me.gri_ListeSociete.PreferredRowHeight = 15
        Me.gri_ListeSociete.ReadOnly = True
        Me.gri_ListeSociete.RowHeaderWidth = 30
        Me.gri_ListeSociete.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeSociete.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeSociete.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeSociete.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeSociete.Size = New System.Drawing.Size(624, 224)
        Me.gri_ListeSociete.TabIndex = 3
        Me.gri_ListeSociete.TabStop = False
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
        Me.btn_OK.Location = New System.Drawing.Point(448, 272)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(184, 23)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "Poursuivre la création"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'btn_Ouvrir
        '
        Me.btn_Ouvrir.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Ouvrir.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Ouvrir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Ouvrir.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Ouvrir.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Ouvrir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Ouvrir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Ouvrir.Location = New System.Drawing.Point(66, 272)
        Me.btn_Ouvrir.Name = "btn_Ouvrir"
        Me.btn_Ouvrir.Size = New System.Drawing.Size(184, 23)
        Me.btn_Ouvrir.TabIndex = 0
        Me.btn_Ouvrir.Text = "Ouvrir la société sélectionnée"
        Me.btn_Ouvrir.UseVisualStyleBackColor = False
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
        Me.btn_Annuler.Location = New System.Drawing.Point(256, 272)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(184, 23)
        Me.btn_Annuler.TabIndex = 2
        Me.btn_Annuler.Text = "Annuler la création"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'lbl_Attention
        '
        Me.lbl_Attention.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Attention.Location = New System.Drawing.Point(8, 13)
        Me.lbl_Attention.Name = "lbl_Attention"
        Me.lbl_Attention.Size = New System.Drawing.Size(616, 16)
        Me.lbl_Attention.TabIndex = 53
        Me.lbl_Attention.Text = "Attention !"
        '
        'frmDialogSocieteDoublon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(640, 304)
        Me.Controls.Add(Me.lbl_Attention)
        Me.Controls.Add(Me.btn_Ouvrir)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.gri_ListeSociete)
        Me.Controls.Add(Me.btn_Annuler)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogSocieteDoublon"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmDoublonSociete"
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gri_ListeSociete As CalreVo.Controls.VSDataGrid
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Ouvrir As System.Windows.Forms.Button
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents lbl_Attention As System.Windows.Forms.Label

End Class
