<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickerTypeAction
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPickerTypeAction))
        Me.gri_Emis = New CalreVo.Controls.VSDataGrid
        Me.lbl_Famille_action = New System.Windows.Forms.Label
        Me.bar_ChoixAction = New System.Windows.Forms.ToolBar
        Me.btn_Telephone = New System.Windows.Forms.ToolBarButton
        Me.btn_Courrier = New System.Windows.Forms.ToolBarButton
        Me.btn_Fax = New System.Windows.Forms.ToolBarButton
        Me.btn_Email = New System.Windows.Forms.ToolBarButton
        Me.btn_Rendezvous = New System.Windows.Forms.ToolBarButton
        Me.btn_Tache = New System.Windows.Forms.ToolBarButton
        Me.ima_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.lbl_TypeAction = New System.Windows.Forms.Label
        Me.gri_Recu = New CalreVo.Controls.VSDataGrid
        Me.lbl_Recu = New System.Windows.Forms.Label
        Me.lbl_Emis = New System.Windows.Forms.Label
        Me.pic_Recu = New System.Windows.Forms.PictureBox
        Me.pic_Emis = New System.Windows.Forms.PictureBox
        CType(Me.gri_Emis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_Recu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Recu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Emis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gri_Emis
        '
        Me.gri_Emis.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Emis.BackColor = System.Drawing.Color.SteelBlue
        Me.gri_Emis.BackgroundColor = System.Drawing.Color.SteelBlue
        Me.gri_Emis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Emis.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Emis.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Emis.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_Emis.CaptionVisible = False
        Me.gri_Emis.ColumnHeadersVisible = False
        Me.gri_Emis.DataMember = ""
        Me.gri_Emis.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Emis.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Emis.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Emis.FlatMode = True
        Me.gri_Emis.ForeColor = System.Drawing.Color.White
        Me.gri_Emis.GridLineColor = System.Drawing.Color.White
        Me.gri_Emis.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Emis.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_Emis.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Emis.Location = New System.Drawing.Point(320, 88)
        Me.gri_Emis.Name = "gri_Emis"
        Me.gri_Emis.PreferredColumnWidth = 50
        Me.gri_Emis.PreferredRowHeight = 15
        Me.gri_Emis.ReadOnly = True
        Me.gri_Emis.RowHeadersVisible = False
        Me.gri_Emis.RowHeaderWidth = 30
        Me.gri_Emis.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Emis.RowSelectionEnabled = False
        Me.gri_Emis.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Emis.SelectionBackColor = System.Drawing.Color.White
        Me.gri_Emis.SelectionForeColor = System.Drawing.Color.SteelBlue
        Me.gri_Emis.Size = New System.Drawing.Size(296, 296)
        Me.gri_Emis.TabIndex = 78
        '
        'lbl_Famille_action
        '
        Me.lbl_Famille_action.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Famille_action.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Famille_action.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Famille_action.Location = New System.Drawing.Point(392, 16)
        Me.lbl_Famille_action.Name = "lbl_Famille_action"
        Me.lbl_Famille_action.Size = New System.Drawing.Size(224, 24)
        Me.lbl_Famille_action.TabIndex = 76
        Me.lbl_Famille_action.Text = "Appel téléphonique"
        '
        'bar_ChoixAction
        '
        Me.bar_ChoixAction.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.bar_ChoixAction.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.bar_ChoixAction.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btn_Telephone, Me.btn_Courrier, Me.btn_Fax, Me.btn_Email, Me.btn_Rendezvous, Me.btn_Tache})
        Me.bar_ChoixAction.Dock = System.Windows.Forms.DockStyle.None
        Me.bar_ChoixAction.DropDownArrows = True
        Me.bar_ChoixAction.ImageList = Me.ima_boutons
        Me.bar_ChoixAction.Location = New System.Drawing.Point(136, 8)
        Me.bar_ChoixAction.Name = "bar_ChoixAction"
        Me.bar_ChoixAction.ShowToolTips = True
        Me.bar_ChoixAction.Size = New System.Drawing.Size(240, 44)
        Me.bar_ChoixAction.TabIndex = 73
        '
        'btn_Telephone
        '
        Me.btn_Telephone.ImageIndex = 2
        Me.btn_Telephone.Name = "btn_Telephone"
        Me.btn_Telephone.Pushed = True
        '
        'btn_Courrier
        '
        Me.btn_Courrier.ImageIndex = 3
        Me.btn_Courrier.Name = "btn_Courrier"
        '
        'btn_Fax
        '
        Me.btn_Fax.ImageIndex = 4
        Me.btn_Fax.Name = "btn_Fax"
        '
        'btn_Email
        '
        Me.btn_Email.ImageIndex = 5
        Me.btn_Email.Name = "btn_Email"
        '
        'btn_Rendezvous
        '
        Me.btn_Rendezvous.ImageIndex = 6
        Me.btn_Rendezvous.Name = "btn_Rendezvous"
        '
        'btn_Tache
        '
        Me.btn_Tache.ImageIndex = 7
        Me.btn_Tache.Name = "btn_Tache"
        '
        'ima_boutons
        '
        Me.ima_boutons.ImageStream = CType(resources.GetObject("ima_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ima_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_boutons.Images.SetKeyName(0, "")
        Me.ima_boutons.Images.SetKeyName(1, "")
        Me.ima_boutons.Images.SetKeyName(2, "")
        Me.ima_boutons.Images.SetKeyName(3, "")
        Me.ima_boutons.Images.SetKeyName(4, "")
        Me.ima_boutons.Images.SetKeyName(5, "")
        Me.ima_boutons.Images.SetKeyName(6, "")
        Me.ima_boutons.Images.SetKeyName(7, "")
        '
        'lbl_TypeAction
        '
        Me.lbl_TypeAction.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TypeAction.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TypeAction.Location = New System.Drawing.Point(16, 16)
        Me.lbl_TypeAction.Name = "lbl_TypeAction"
        Me.lbl_TypeAction.Size = New System.Drawing.Size(128, 24)
        Me.lbl_TypeAction.TabIndex = 72
        Me.lbl_TypeAction.Text = "Type d'action :"
        '
        'gri_Recu
        '
        Me.gri_Recu.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_Recu.BackColor = System.Drawing.Color.SteelBlue
        Me.gri_Recu.BackgroundColor = System.Drawing.Color.SteelBlue
        Me.gri_Recu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Recu.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_Recu.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_Recu.CaptionForeColor = System.Drawing.Color.White
        Me.gri_Recu.CaptionVisible = False
        Me.gri_Recu.ColumnHeadersVisible = False
        Me.gri_Recu.DataMember = ""
        Me.gri_Recu.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Recu.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Recu.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Recu.FlatMode = True
        Me.gri_Recu.ForeColor = System.Drawing.Color.White
        Me.gri_Recu.GridLineColor = System.Drawing.Color.White
        Me.gri_Recu.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_Recu.HeaderBackColor = System.Drawing.Color.Gold
        Me.gri_Recu.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Recu.Location = New System.Drawing.Point(8, 88)
        Me.gri_Recu.Name = "gri_Recu"
        Me.gri_Recu.PreferredColumnWidth = 50
        Me.gri_Recu.PreferredRowHeight = 15
        Me.gri_Recu.ReadOnly = True
        Me.gri_Recu.RowHeadersVisible = False
        Me.gri_Recu.RowHeaderWidth = 30
        Me.gri_Recu.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_Recu.RowSelectionEnabled = False
        Me.gri_Recu.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_Recu.SelectionBackColor = System.Drawing.Color.White
        Me.gri_Recu.SelectionForeColor = System.Drawing.Color.SteelBlue
        Me.gri_Recu.Size = New System.Drawing.Size(288, 296)
        Me.gri_Recu.TabIndex = 79
        '
        'lbl_Recu
        '
        Me.lbl_Recu.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Recu.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Recu.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Recu.Location = New System.Drawing.Point(56, 56)
        Me.lbl_Recu.Name = "lbl_Recu"
        Me.lbl_Recu.Size = New System.Drawing.Size(232, 24)
        Me.lbl_Recu.TabIndex = 74
        Me.lbl_Recu.Text = "Recu :"
        Me.lbl_Recu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Emis
        '
        Me.lbl_Emis.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Emis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Emis.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_Emis.Location = New System.Drawing.Point(368, 56)
        Me.lbl_Emis.Name = "lbl_Emis"
        Me.lbl_Emis.Size = New System.Drawing.Size(240, 24)
        Me.lbl_Emis.TabIndex = 75
        Me.lbl_Emis.Text = "Emis :"
        Me.lbl_Emis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pic_Recu
        '
        Me.pic_Recu.Image = CType(resources.GetObject("pic_Recu.Image"), System.Drawing.Image)
        Me.pic_Recu.Location = New System.Drawing.Point(16, 48)
        Me.pic_Recu.Name = "pic_Recu"
        Me.pic_Recu.Size = New System.Drawing.Size(32, 32)
        Me.pic_Recu.TabIndex = 70
        Me.pic_Recu.TabStop = False
        '
        'pic_Emis
        '
        Me.pic_Emis.Image = CType(resources.GetObject("pic_Emis.Image"), System.Drawing.Image)
        Me.pic_Emis.Location = New System.Drawing.Point(328, 56)
        Me.pic_Emis.Name = "pic_Emis"
        Me.pic_Emis.Size = New System.Drawing.Size(32, 32)
        Me.pic_Emis.TabIndex = 71
        Me.pic_Emis.TabStop = False
        '
        'frmPickerTypeAction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(624, 392)
        Me.Controls.Add(Me.gri_Emis)
        Me.Controls.Add(Me.gri_Recu)
        Me.Controls.Add(Me.lbl_Famille_action)
        Me.Controls.Add(Me.bar_ChoixAction)
        Me.Controls.Add(Me.lbl_TypeAction)
        Me.Controls.Add(Me.lbl_Recu)
        Me.Controls.Add(Me.lbl_Emis)
        Me.Controls.Add(Me.pic_Recu)
        Me.Controls.Add(Me.pic_Emis)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPickerTypeAction"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.gri_Emis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_Recu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Recu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Emis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gri_Emis As CalreVo.Controls.VSDataGrid
    Friend WithEvents lbl_Famille_action As System.Windows.Forms.Label
    Friend WithEvents bar_ChoixAction As System.Windows.Forms.ToolBar
    Friend WithEvents btn_Telephone As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Courrier As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Fax As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Email As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Rendezvous As System.Windows.Forms.ToolBarButton
    Friend WithEvents btn_Tache As System.Windows.Forms.ToolBarButton
    Friend WithEvents lbl_TypeAction As System.Windows.Forms.Label
    Friend WithEvents gri_Recu As CalreVo.Controls.VSDataGrid
    Friend WithEvents lbl_Recu As System.Windows.Forms.Label
    Friend WithEvents lbl_Emis As System.Windows.Forms.Label
    Friend WithEvents pic_Recu As System.Windows.Forms.PictureBox
    Friend WithEvents pic_Emis As System.Windows.Forms.PictureBox
    Friend WithEvents ima_boutons As System.Windows.Forms.ImageList
End Class
