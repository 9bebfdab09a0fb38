<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerNaf
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents pan_Recherche As System.Windows.Forms.Panel
    Friend WithEvents gri_ListeNaf As CalreVo.Controls.VSDataGrid
    Friend WithEvents cbo_Sect_Naf As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.gri_ListeNaf = New CalreVo.Controls.VSDataGrid
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_Recherche = New System.Windows.Forms.Panel
        Me.cbo_Sect_Naf = New CalreVo.Controls.VSComboBox
        CType(Me.gri_ListeNaf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.pan_Recherche.SuspendLayout()
        Me.SuspendLayout()
        '
        'gri_ListeNaf
        '
        Me.gri_ListeNaf.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeNaf.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeNaf.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeNaf.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeNaf.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_ListeNaf.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeNaf.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeNaf.CaptionVisible = False
        Me.gri_ListeNaf.ColumnHeadersVisible = False
        Me.gri_ListeNaf.DataMember = ""
        Me.gri_ListeNaf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeNaf.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeNaf.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeNaf.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeNaf.FlatMode = True
        Me.gri_ListeNaf.GridLineColor = System.Drawing.Color.White
        Me.gri_ListeNaf.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeNaf.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_ListeNaf.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeNaf.Location = New System.Drawing.Point(0, 32)
        Me.gri_ListeNaf.Name = "gri_ListeNaf"
        Me.gri_ListeNaf.PreferredColumnWidth = 50
        Me.gri_ListeNaf.PreferredRowHeight = 15
        Me.gri_ListeNaf.ReadOnly = True
        Me.gri_ListeNaf.RowHeaderWidth = 30
        Me.gri_ListeNaf.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeNaf.RowSelectionEnabled = False
        Me.gri_ListeNaf.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeNaf.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeNaf.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeNaf.Size = New System.Drawing.Size(458, 304)
        Me.gri_ListeNaf.TabIndex = 27
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 336)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(458, 32)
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
        Me.btn_OK.Location = New System.Drawing.Point(376, 5)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_Recherche
        '
        Me.pan_Recherche.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_Recherche.Controls.Add(Me.cbo_Sect_Naf)
        Me.pan_Recherche.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Recherche.Location = New System.Drawing.Point(0, 0)
        Me.pan_Recherche.Name = "pan_Recherche"
        Me.pan_Recherche.Size = New System.Drawing.Size(458, 32)
        Me.pan_Recherche.TabIndex = 29
        '
        'cbo_Sect_Naf
        '
        Me.cbo_Sect_Naf.BoxWidth = 379
        Me.cbo_Sect_Naf.ImageList = Nothing
        Me.cbo_Sect_Naf.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Sect_Naf.LabelText = "Division :"
        Me.cbo_Sect_Naf.LabelUnderLine = False
        Me.cbo_Sect_Naf.Location = New System.Drawing.Point(6, 6)
        Me.cbo_Sect_Naf.Name = "cbo_Sect_Naf"
        Me.cbo_Sect_Naf.Size = New System.Drawing.Size(434, 21)
        Me.cbo_Sect_Naf.TabIndex = 0
        '
        'frmPickerNaf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 368)
        Me.Controls.Add(Me.gri_ListeNaf)
        Me.Controls.Add(Me.pan_Recherche)
        Me.Controls.Add(Me.pan_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerNaf"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Recherche d'un code NAF"
        CType(Me.gri_ListeNaf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.pan_Recherche.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
