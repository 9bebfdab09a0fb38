Option Explicit On
Option Strict On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerOpport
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickerOpport))
        Me.pan_Recherche = New System.Windows.Forms.Panel
        Me.btn_InitRechercher = New System.Windows.Forms.Button
        Me.btn_Rechercher = New System.Windows.Forms.Button
        Me.txt_Rechercher = New CalreVo.Controls.VSTextBox
        Me.gri_ListeOpport = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.pan_Cloture = New System.Windows.Forms.Panel
        Me.chk_Filtre_Societe = New System.Windows.Forms.CheckBox
        Me.chk_Filtre_Cloture = New System.Windows.Forms.CheckBox
        Me.pan_Recherche.SuspendLayout()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.pan_Cloture.SuspendLayout()
        Me.SuspendLayout()
        '
        'pan_Recherche
        '
        Me.pan_Recherche.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_Recherche.Controls.Add(Me.btn_InitRechercher)
        Me.pan_Recherche.Controls.Add(Me.btn_Rechercher)
        Me.pan_Recherche.Controls.Add(Me.txt_Rechercher)
        Me.pan_Recherche.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Recherche.Location = New System.Drawing.Point(0, 0)
        Me.pan_Recherche.Name = "pan_Recherche"
        Me.pan_Recherche.Size = New System.Drawing.Size(338, 32)
        Me.pan_Recherche.TabIndex = 6
        '
        'btn_InitRechercher
        '
        Me.btn_InitRechercher.BackgroundImage = CType(resources.GetObject("btn_InitRechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_InitRechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_InitRechercher.Location = New System.Drawing.Point(232, 8)
        Me.btn_InitRechercher.Name = "btn_InitRechercher"
        Me.btn_InitRechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_InitRechercher.TabIndex = 20
        '
        'btn_Rechercher
        '
        Me.btn_Rechercher.BackgroundImage = CType(resources.GetObject("btn_Rechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_Rechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Rechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Rechercher.Location = New System.Drawing.Point(208, 8)
        Me.btn_Rechercher.Name = "btn_Rechercher"
        Me.btn_Rechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_Rechercher.TabIndex = 6
        '
        'txt_Rechercher
        '
        Me.txt_Rechercher.Autoscaling = True
        Me.txt_Rechercher.BoxWidth = 130
        Me.txt_Rechercher.LabelText = "Rechercher :"
        Me.txt_Rechercher.LabelUnderLine = False
        Me.txt_Rechercher.Location = New System.Drawing.Point(0, 8)
        Me.txt_Rechercher.MinValue = -2147483648
        Me.txt_Rechercher.Name = "txt_Rechercher"
        Me.txt_Rechercher.Size = New System.Drawing.Size(200, 20)
        Me.txt_Rechercher.TabIndex = 5
        '
        'gri_ListeOpport
        '
        Me.gri_ListeOpport.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpport.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeOpport.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeOpport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpport.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_ListeOpport.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeOpport.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpport.CaptionText = "Liste des sociétés"
        Me.gri_ListeOpport.CaptionVisible = False
        Me.gri_ListeOpport.DataMember = ""
        Me.gri_ListeOpport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeOpport.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpport.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpport.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpport.FlatMode = True
        Me.gri_ListeOpport.GridLineColor = System.Drawing.Color.White
        Me.gri_ListeOpport.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpport.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_ListeOpport.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpport.Location = New System.Drawing.Point(0, 96)
        Me.gri_ListeOpport.Name = "gri_ListeOpport"
        Me.gri_ListeOpport.PreferredColumnWidth = 50
        Me.gri_ListeOpport.PreferredRowHeight = 15
        Me.gri_ListeOpport.ReadOnly = True
        Me.gri_ListeOpport.RowHeaderWidth = 30
        Me.gri_ListeOpport.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpport.RowSelectionEnabled = False
        Me.gri_ListeOpport.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpport.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpport.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeOpport.Size = New System.Drawing.Size(338, 248)
        Me.gri_ListeOpport.TabIndex = 14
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
        Me.btn_OK.Location = New System.Drawing.Point(256, 5)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 344)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(338, 32)
        Me.pan_bas.TabIndex = 26
        '
        'pan_Cloture
        '
        Me.pan_Cloture.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_Cloture.Controls.Add(Me.chk_Filtre_Societe)
        Me.pan_Cloture.Controls.Add(Me.chk_Filtre_Cloture)
        Me.pan_Cloture.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Cloture.Location = New System.Drawing.Point(0, 32)
        Me.pan_Cloture.Name = "pan_Cloture"
        Me.pan_Cloture.Size = New System.Drawing.Size(338, 64)
        Me.pan_Cloture.TabIndex = 27
        '
        'chk_Filtre_Societe
        '
        Me.chk_Filtre_Societe.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Filtre_Societe.Location = New System.Drawing.Point(8, 32)
        Me.chk_Filtre_Societe.Name = "chk_Filtre_Societe"
        Me.chk_Filtre_Societe.Size = New System.Drawing.Size(328, 24)
        Me.chk_Filtre_Societe.TabIndex = 18
        Me.chk_Filtre_Societe.Text = "Voir seulement les opportunités de :"
        '
        'chk_Filtre_Cloture
        '
        Me.chk_Filtre_Cloture.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chk_Filtre_Cloture.Location = New System.Drawing.Point(8, 5)
        Me.chk_Filtre_Cloture.Name = "chk_Filtre_Cloture"
        Me.chk_Filtre_Cloture.Size = New System.Drawing.Size(328, 24)
        Me.chk_Filtre_Cloture.TabIndex = 17
        Me.chk_Filtre_Cloture.Text = "Voir les opportunités cloturées"
        '
        'frmPickerOpport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(338, 376)
        Me.Controls.Add(Me.gri_ListeOpport)
        Me.Controls.Add(Me.pan_Cloture)
        Me.Controls.Add(Me.pan_Recherche)
        Me.Controls.Add(Me.pan_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerOpport"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.pan_Recherche.ResumeLayout(False)
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.pan_Cloture.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pan_Recherche As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents btn_InitRechercher As System.Windows.Forms.Button
    Friend WithEvents btn_Rechercher As System.Windows.Forms.Button
    Friend WithEvents txt_Rechercher As CalreVo.Controls.VSTextBox
    Friend WithEvents gri_ListeOpport As CalreVo.Controls.VSDataGrid
    Friend WithEvents chk_Filtre_Cloture As System.Windows.Forms.CheckBox
    Friend WithEvents pan_Cloture As System.Windows.Forms.Panel
    Friend WithEvents chk_Filtre_Societe As System.Windows.Forms.CheckBox
End Class
