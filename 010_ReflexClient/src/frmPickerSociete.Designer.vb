<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPickerSociete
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
    Friend WithEvents gri_ListeSociete As CalreVo.Controls.VSDataGrid
    Friend WithEvents pan_Recherche As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents btn_InitRechercher As System.Windows.Forms.Button
    Friend WithEvents btn_Rechercher As System.Windows.Forms.Button
    Friend WithEvents txt_Rechercher As CalreVo.Controls.VSTextBox
    Friend WithEvents pan_Relation As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents chk_Clients As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Concurrents As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Partenaires As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Fournisseurs As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Suspects As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Prospects As System.Windows.Forms.CheckBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickerSociete))
        Me.pan_Recherche = New System.Windows.Forms.Panel
        Me.btn_InitRechercher = New System.Windows.Forms.Button
        Me.btn_Rechercher = New System.Windows.Forms.Button
        Me.txt_Rechercher = New CalreVo.Controls.VSTextBox
        Me.gri_ListeSociete = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.pan_Relation = New System.Windows.Forms.Panel
        Me.chk_Clients = New System.Windows.Forms.CheckBox
        Me.chk_Concurrents = New System.Windows.Forms.CheckBox
        Me.chk_Partenaires = New System.Windows.Forms.CheckBox
        Me.chk_Fournisseurs = New System.Windows.Forms.CheckBox
        Me.chk_Suspects = New System.Windows.Forms.CheckBox
        Me.chk_Prospects = New System.Windows.Forms.CheckBox
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.pan_Recherche.SuspendLayout()
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
        Me.pan_Relation.SuspendLayout()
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
        Me.pan_Recherche.Size = New System.Drawing.Size(347, 32)
        Me.pan_Recherche.TabIndex = 0
        '
        'btn_InitRechercher
        '
        Me.btn_InitRechercher.BackgroundImage = CType(resources.GetObject("btn_InitRechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_InitRechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_InitRechercher.Location = New System.Drawing.Point(320, 8)
        Me.btn_InitRechercher.Name = "btn_InitRechercher"
        Me.btn_InitRechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_InitRechercher.TabIndex = 20
        '
        'btn_Rechercher
        '
        Me.btn_Rechercher.BackgroundImage = CType(resources.GetObject("btn_Rechercher.BackgroundImage"), System.Drawing.Image)
        Me.btn_Rechercher.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Rechercher.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Rechercher.Location = New System.Drawing.Point(296, 8)
        Me.btn_Rechercher.Name = "btn_Rechercher"
        Me.btn_Rechercher.Size = New System.Drawing.Size(20, 20)
        Me.btn_Rechercher.TabIndex = 6
        '
        'txt_Rechercher
        '
        Me.txt_Rechercher.Autoscaling = True
        Me.txt_Rechercher.BoxWidth = 200
        Me.txt_Rechercher.LabelText = "Rechercher :"
        Me.txt_Rechercher.LabelUnderLine = False
        Me.txt_Rechercher.Location = New System.Drawing.Point(3, 8)
        Me.txt_Rechercher.MinValue = Integer.MinValue
        Me.txt_Rechercher.Name = "txt_Rechercher"
        Me.txt_Rechercher.Size = New System.Drawing.Size(290, 20)
        Me.txt_Rechercher.TabIndex = 5
        '
        'gri_ListeSociete
        '
        Me.gri_ListeSociete.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeSociete.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeSociete.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeSociete.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeSociete.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_ListeSociete.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeSociete.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeSociete.CaptionText = "Liste des sociétés"
        Me.gri_ListeSociete.CaptionVisible = False
        Me.gri_ListeSociete.DataMember = ""
        Me.gri_ListeSociete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeSociete.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeSociete.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeSociete.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeSociete.FlatMode = True
        Me.gri_ListeSociete.GridLineColor = System.Drawing.Color.White
        Me.gri_ListeSociete.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeSociete.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_ListeSociete.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeSociete.Location = New System.Drawing.Point(0, 78)
        Me.gri_ListeSociete.Name = "gri_ListeSociete"
        Me.gri_ListeSociete.PreferredColumnWidth = 50
        Me.gri_ListeSociete.PreferredRowHeight = 15
        Me.gri_ListeSociete.ReadOnly = True
        Me.gri_ListeSociete.RowHeaderWidth = 30
        Me.gri_ListeSociete.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeSociete.RowSelectionEnabled = False
        Me.gri_ListeSociete.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeSociete.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeSociete.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeSociete.Size = New System.Drawing.Size(347, 344)
        Me.gri_ListeSociete.TabIndex = 2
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
        Me.btn_OK.Location = New System.Drawing.Point(265, 5)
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
        Me.pan_bas.Location = New System.Drawing.Point(0, 422)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(347, 32)
        Me.pan_bas.TabIndex = 3
        '
        'pan_Relation
        '
        Me.pan_Relation.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_Relation.Controls.Add(Me.chk_Clients)
        Me.pan_Relation.Controls.Add(Me.chk_Concurrents)
        Me.pan_Relation.Controls.Add(Me.chk_Partenaires)
        Me.pan_Relation.Controls.Add(Me.chk_Fournisseurs)
        Me.pan_Relation.Controls.Add(Me.chk_Suspects)
        Me.pan_Relation.Controls.Add(Me.chk_Prospects)
        Me.pan_Relation.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_Relation.Location = New System.Drawing.Point(0, 32)
        Me.pan_Relation.Name = "pan_Relation"
        Me.pan_Relation.Size = New System.Drawing.Size(347, 46)
        Me.pan_Relation.TabIndex = 1
        '
        'chk_Clients
        '
        Me.chk_Clients.AutoSize = True
        Me.chk_Clients.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Clients.Location = New System.Drawing.Point(246, 6)
        Me.chk_Clients.Name = "chk_Clients"
        Me.chk_Clients.Size = New System.Drawing.Size(57, 17)
        Me.chk_Clients.TabIndex = 10
        Me.chk_Clients.Text = "Clients"
        Me.chk_Clients.UseVisualStyleBackColor = True
        '
        'chk_Concurrents
        '
        Me.chk_Concurrents.AutoSize = True
        Me.chk_Concurrents.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Concurrents.Location = New System.Drawing.Point(246, 24)
        Me.chk_Concurrents.Name = "chk_Concurrents"
        Me.chk_Concurrents.Size = New System.Drawing.Size(83, 17)
        Me.chk_Concurrents.TabIndex = 13
        Me.chk_Concurrents.Text = "Concurrents"
        Me.chk_Concurrents.UseVisualStyleBackColor = True
        '
        'chk_Partenaires
        '
        Me.chk_Partenaires.AutoSize = True
        Me.chk_Partenaires.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Partenaires.Location = New System.Drawing.Point(127, 24)
        Me.chk_Partenaires.Name = "chk_Partenaires"
        Me.chk_Partenaires.Size = New System.Drawing.Size(79, 17)
        Me.chk_Partenaires.TabIndex = 12
        Me.chk_Partenaires.Text = "Partenaires"
        Me.chk_Partenaires.UseVisualStyleBackColor = True
        '
        'chk_Fournisseurs
        '
        Me.chk_Fournisseurs.AutoSize = True
        Me.chk_Fournisseurs.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Fournisseurs.Location = New System.Drawing.Point(9, 24)
        Me.chk_Fournisseurs.Name = "chk_Fournisseurs"
        Me.chk_Fournisseurs.Size = New System.Drawing.Size(85, 17)
        Me.chk_Fournisseurs.TabIndex = 11
        Me.chk_Fournisseurs.Text = "Fournisseurs"
        Me.chk_Fournisseurs.UseVisualStyleBackColor = True
        '
        'chk_Suspects
        '
        Me.chk_Suspects.AutoSize = True
        Me.chk_Suspects.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Suspects.Location = New System.Drawing.Point(9, 6)
        Me.chk_Suspects.Name = "chk_Suspects"
        Me.chk_Suspects.Size = New System.Drawing.Size(70, 17)
        Me.chk_Suspects.TabIndex = 8
        Me.chk_Suspects.Text = "Suspects"
        Me.chk_Suspects.UseVisualStyleBackColor = True
        '
        'chk_Prospects
        '
        Me.chk_Prospects.AutoSize = True
        Me.chk_Prospects.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chk_Prospects.Location = New System.Drawing.Point(127, 6)
        Me.chk_Prospects.Name = "chk_Prospects"
        Me.chk_Prospects.Size = New System.Drawing.Size(73, 17)
        Me.chk_Prospects.TabIndex = 9
        Me.chk_Prospects.Text = "Prospects"
        Me.chk_Prospects.UseVisualStyleBackColor = True
        '
        'frmPickerSociete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(347, 454)
        Me.Controls.Add(Me.gri_ListeSociete)
        Me.Controls.Add(Me.pan_Relation)
        Me.Controls.Add(Me.pan_Recherche)
        Me.Controls.Add(Me.pan_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerSociete"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Recherche d'une Societé"
        Me.pan_Recherche.ResumeLayout(False)
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.pan_Relation.ResumeLayout(False)
        Me.pan_Relation.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
