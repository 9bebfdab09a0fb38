<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerContact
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickerContact))
        Me.pan_Recherche = New System.Windows.Forms.Panel
        Me.btn_InitRechercher = New System.Windows.Forms.Button
        Me.btn_Rechercher = New System.Windows.Forms.Button
        Me.txt_Rechercher = New CalreVo.Controls.VSTextBox
        Me.gri_ListeContact = New CalreVo.Controls.VSDataGrid
        Me.btn_OK = New System.Windows.Forms.Button
        Me.pan_bas = New System.Windows.Forms.Panel
        Me.btn_Email = New System.Windows.Forms.Button
        Me.pan_Recherche.SuspendLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_bas.SuspendLayout()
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
        Me.pan_Recherche.Size = New System.Drawing.Size(298, 32)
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
        'gri_ListeContact
        '
        Me.gri_ListeContact.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeContact.BackColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeContact.BackgroundColor = System.Drawing.Color.LemonChiffon
        Me.gri_ListeContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeContact.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_ListeContact.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeContact.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeContact.CaptionText = "Liste des sociétés"
        Me.gri_ListeContact.CaptionVisible = False
        Me.gri_ListeContact.DataMember = ""
        Me.gri_ListeContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeContact.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeContact.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeContact.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeContact.FlatMode = True
        Me.gri_ListeContact.GridLineColor = System.Drawing.Color.White
        Me.gri_ListeContact.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeContact.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_ListeContact.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeContact.Location = New System.Drawing.Point(0, 32)
        Me.gri_ListeContact.Name = "gri_ListeContact"
        Me.gri_ListeContact.PreferredColumnWidth = 50
        Me.gri_ListeContact.PreferredRowHeight = 15
        Me.gri_ListeContact.ReadOnly = True
        Me.gri_ListeContact.RowHeaderWidth = 30
        Me.gri_ListeContact.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeContact.RowSelectionEnabled = False
        Me.gri_ListeContact.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeContact.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeContact.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeContact.Size = New System.Drawing.Size(298, 320)
        Me.gri_ListeContact.TabIndex = 14
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.BackColor = System.Drawing.SystemColors.Control
        Me.btn_OK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_OK.Location = New System.Drawing.Point(216, 5)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.TabIndex = 25
        Me.btn_OK.Text = "Sélectionner"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'pan_bas
        '
        Me.pan_bas.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.pan_bas.Controls.Add(Me.btn_Email)
        Me.pan_bas.Controls.Add(Me.btn_OK)
        Me.pan_bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pan_bas.Location = New System.Drawing.Point(0, 352)
        Me.pan_bas.Name = "pan_bas"
        Me.pan_bas.Size = New System.Drawing.Size(298, 32)
        Me.pan_bas.TabIndex = 26
        '
        'btn_Email
        '
        Me.btn_Email.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Email.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Email.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Email.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Email.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Email.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Email.Location = New System.Drawing.Point(90, 5)
        Me.btn_Email.Name = "btn_Email"
        Me.btn_Email.Size = New System.Drawing.Size(110, 23)
        Me.btn_Email.TabIndex = 26
        Me.btn_Email.Text = "Envoyer un email"
        Me.btn_Email.UseVisualStyleBackColor = False
        '
        'frmPickerContact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(298, 384)
        Me.Controls.Add(Me.gri_ListeContact)
        Me.Controls.Add(Me.pan_Recherche)
        Me.Controls.Add(Me.pan_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerContact"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Recherche d'un Contact"
        Me.pan_Recherche.ResumeLayout(False)
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_bas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gri_ListeContact As CalreVo.Controls.VSDataGrid
    Friend WithEvents pan_Recherche As System.Windows.Forms.Panel
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents pan_bas As System.Windows.Forms.Panel
    Friend WithEvents btn_InitRechercher As System.Windows.Forms.Button
    Friend WithEvents btn_Rechercher As System.Windows.Forms.Button
    Friend WithEvents txt_Rechercher As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Email As System.Windows.Forms.Button
End Class
