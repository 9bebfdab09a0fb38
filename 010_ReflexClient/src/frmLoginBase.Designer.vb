<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLoginBase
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLoginBase))
        Me.lbl_Acces = New System.Windows.Forms.Label
        Me.img_ClePassword = New System.Windows.Forms.PictureBox
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_Ok = New System.Windows.Forms.Button
        Me.gri_Bases = New CalreVo.Controls.VSDataGrid
        CType(Me.img_ClePassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_Bases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Acces
        '
        Me.lbl_Acces.Location = New System.Drawing.Point(8, 72)
        Me.lbl_Acces.Name = "lbl_Acces"
        Me.lbl_Acces.Size = New System.Drawing.Size(432, 16)
        Me.lbl_Acces.TabIndex = 0
        Me.lbl_Acces.Text = "Veuillez choisir la base sur laquelle vous souhaitez vous connecter :"
        '
        'img_ClePassword
        '
        Me.img_ClePassword.BackgroundImage = CType(resources.GetObject("img_ClePassword.BackgroundImage"), System.Drawing.Image)
        Me.img_ClePassword.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.img_ClePassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.img_ClePassword.Enabled = False
        Me.img_ClePassword.Location = New System.Drawing.Point(0, 0)
        Me.img_ClePassword.Name = "img_ClePassword"
        Me.img_ClePassword.Size = New System.Drawing.Size(449, 60)
        Me.img_ClePassword.TabIndex = 3
        Me.img_ClePassword.TabStop = False
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.Location = New System.Drawing.Point(365, 298)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 5
        Me.btn_Annuler.Text = "Annuler"
        '
        'btn_Ok
        '
        Me.btn_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btn_Ok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Ok.Location = New System.Drawing.Point(281, 298)
        Me.btn_Ok.Name = "btn_Ok"
        Me.btn_Ok.Size = New System.Drawing.Size(75, 23)
        Me.btn_Ok.TabIndex = 4
        Me.btn_Ok.Text = "OK"
        '
        'gri_Bases
        '
        Me.gri_Bases.AlternatingBackColor = System.Drawing.Color.White
        Me.gri_Bases.BackColor = System.Drawing.Color.White
        Me.gri_Bases.BackgroundColor = System.Drawing.Color.White
        Me.gri_Bases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Bases.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Bases.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Bases.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Bases.CaptionText = "Liste des sociétés"
        Me.gri_Bases.CaptionVisible = False
        Me.gri_Bases.DataMember = resources.GetString("gri_Bases.DataMember")
        Me.gri_Bases.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Bases.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Bases.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Bases.FlatMode = True
        Me.gri_Bases.GridLineColor = System.Drawing.Color.White
        Me.gri_Bases.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Bases.HeaderBackColor = System.Drawing.Color.LightBlue
        Me.gri_Bases.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Bases.Location = New System.Drawing.Point(8, 96)
        Me.gri_Bases.Name = "gri_Bases"
        Me.gri_Bases.PreferredColumnWidth = 50
        Me.gri_Bases.PreferredRowHeight = 15
        Me.gri_Bases.ReadOnly = True
        Me.gri_Bases.RowHeadersVisible = False
        Me.gri_Bases.RowHeaderWidth = 0
        Me.gri_Bases.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Bases.RowSelectionEnabled = False
        Me.gri_Bases.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Bases.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_Bases.SelectionForeColor = System.Drawing.Color.White
        Me.gri_Bases.Size = New System.Drawing.Size(432, 196)
        Me.gri_Bases.TabIndex = 15
        '
        'frmLoginBase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(449, 327)
        Me.ControlBox = False
        Me.Controls.Add(Me.btn_Ok)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.img_ClePassword)
        Me.Controls.Add(Me.lbl_Acces)
        Me.Controls.Add(Me.gri_Bases)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLoginBase"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connexion"
        Me.TopMost = True
        CType(Me.img_ClePassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_Bases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Acces As System.Windows.Forms.Label
    Friend WithEvents img_ClePassword As System.Windows.Forms.PictureBox
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_Ok As System.Windows.Forms.Button
    Friend WithEvents gri_Bases As CalreVo.Controls.VSDataGrid
End Class
