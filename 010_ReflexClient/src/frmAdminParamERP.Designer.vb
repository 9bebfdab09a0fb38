<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminParamERP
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminParamERP))
        Me.lbl_Warning = New System.Windows.Forms.Label
        Me.gri_Param1 = New CalreVo.Controls.VSDataGrid
        Me.gri_Param2 = New CalreVo.Controls.VSDataGrid
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_OK = New System.Windows.Forms.Button
        Me.lbl_Nom_Table = New System.Windows.Forms.Label
        Me.btn_Importer = New System.Windows.Forms.Button
        Me.btn_ImporterTout = New System.Windows.Forms.Button
        CType(Me.gri_Param1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_Param2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Warning
        '
        Me.lbl_Warning.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Warning.Location = New System.Drawing.Point(11, 404)
        Me.lbl_Warning.Name = "lbl_Warning"
        Me.lbl_Warning.Size = New System.Drawing.Size(565, 16)
        Me.lbl_Warning.TabIndex = 16
        '
        'gri_Param1
        '
        Me.gri_Param1.AllowColumnMoving = False
        Me.gri_Param1.AllowDrop = True
        Me.gri_Param1.AllowSorting = False
        Me.gri_Param1.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param1.BackColor = System.Drawing.Color.White
        Me.gri_Param1.BackgroundColor = System.Drawing.Color.White
        Me.gri_Param1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param1.BreakSumPrinted = False
        Me.gri_Param1.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param1.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param1.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param1.CaptionText = "Ma table"
        Me.gri_Param1.DataMember = ""
        Me.gri_Param1.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param1.Location = New System.Drawing.Point(8, 48)
        Me.gri_Param1.Name = "gri_Param1"
        Me.gri_Param1.PreferredColumnWidth = 50
        Me.gri_Param1.PreferredRowHeight = 15
        Me.gri_Param1.ReadOnly = True
        Me.gri_Param1.ReportSumPrinted = False
        Me.gri_Param1.RowHeaderWidth = 30
        Me.gri_Param1.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param1.RowSelectionEnabled = False
        Me.gri_Param1.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param1.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param1.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param1.Size = New System.Drawing.Size(296, 344)
        Me.gri_Param1.TabIndex = 15
        Me.gri_Param1.UseAlternateColor = False
        '
        'gri_Param2
        '
        Me.gri_Param2.AllowColumnMoving = False
        Me.gri_Param2.AllowDrop = True
        Me.gri_Param2.AllowSorting = False
        Me.gri_Param2.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Param2.BackColor = System.Drawing.Color.White
        Me.gri_Param2.BackgroundColor = System.Drawing.Color.White
        Me.gri_Param2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Param2.BreakSumPrinted = False
        Me.gri_Param2.CaptionBackColor = System.Drawing.Color.Cornsilk
        Me.gri_Param2.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Param2.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Param2.CaptionText = "Ma table"
        Me.gri_Param2.DataMember = ""
        Me.gri_Param2.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Param2.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Param2.Location = New System.Drawing.Point(344, 48)
        Me.gri_Param2.Name = "gri_Param2"
        Me.gri_Param2.PreferredColumnWidth = 50
        Me.gri_Param2.PreferredRowHeight = 15
        Me.gri_Param2.ReadOnly = True
        Me.gri_Param2.ReportSumPrinted = False
        Me.gri_Param2.RowHeaderWidth = 30
        Me.gri_Param2.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Param2.RowSelectionEnabled = False
        Me.gri_Param2.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Param2.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Param2.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Param2.Size = New System.Drawing.Size(368, 344)
        Me.gri_Param2.TabIndex = 14
        Me.gri_Param2.UseAlternateColor = False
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
        Me.btn_Annuler.Location = New System.Drawing.Point(638, 400)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 52
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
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
        Me.btn_OK.Location = New System.Drawing.Point(550, 400)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 51
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'lbl_Nom_Table
        '
        Me.lbl_Nom_Table.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Nom_Table.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Nom_Table.Location = New System.Drawing.Point(16, 16)
        Me.lbl_Nom_Table.Name = "lbl_Nom_Table"
        Me.lbl_Nom_Table.Size = New System.Drawing.Size(688, 16)
        Me.lbl_Nom_Table.TabIndex = 53
        Me.lbl_Nom_Table.Text = "Ma table"
        Me.lbl_Nom_Table.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Importer
        '
        Me.btn_Importer.Image = CType(resources.GetObject("btn_Importer.Image"), System.Drawing.Image)
        Me.btn_Importer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Importer.Location = New System.Drawing.Point(308, 176)
        Me.btn_Importer.Name = "btn_Importer"
        Me.btn_Importer.Size = New System.Drawing.Size(32, 24)
        Me.btn_Importer.TabIndex = 54
        '
        'btn_ImporterTout
        '
        Me.btn_ImporterTout.Image = CType(resources.GetObject("btn_ImporterTout.Image"), System.Drawing.Image)
        Me.btn_ImporterTout.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_ImporterTout.Location = New System.Drawing.Point(308, 216)
        Me.btn_ImporterTout.Name = "btn_ImporterTout"
        Me.btn_ImporterTout.Size = New System.Drawing.Size(32, 24)
        Me.btn_ImporterTout.TabIndex = 55
        '
        'frmAdminParamERP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(720, 432)
        Me.Controls.Add(Me.btn_Importer)
        Me.Controls.Add(Me.btn_ImporterTout)
        Me.Controls.Add(Me.lbl_Nom_Table)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.gri_Param1)
        Me.Controls.Add(Me.gri_Param2)
        Me.Controls.Add(Me.lbl_Warning)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAdminParamERP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Administration - Import ERP"
        CType(Me.gri_Param1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_Param2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Warning As System.Windows.Forms.Label
    Friend WithEvents gri_Param1 As CalreVo.Controls.VSDataGrid
    Friend WithEvents gri_Param2 As CalreVo.Controls.VSDataGrid
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Importer As System.Windows.Forms.Button
    Friend WithEvents btn_ImporterTout As System.Windows.Forms.Button
    Friend WithEvents lbl_Nom_Table As System.Windows.Forms.Label
End Class
