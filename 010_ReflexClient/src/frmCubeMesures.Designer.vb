<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCubeMesures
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMesures))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.btn_Fermer = New System.Windows.Forms.Button()
        Me.ongr_Mesures = New System.Windows.Forms.TabControl()
        Me.ong_Mesures = New System.Windows.Forms.TabPage()
        Me.grp_MesureDefaut = New System.Windows.Forms.GroupBox()
        Me.lbl_MesureDefaut = New System.Windows.Forms.Label()
        Me.cbo_MesureRef = New CalreVo.Controls.VSComboBox()
        Me.grp_SelectionMesures = New System.Windows.Forms.GroupBox()
        Me.tvw_MesureSelect = New CalreVo.Controls.VSTreeView()
        Me.iml_Treeview = New System.Windows.Forms.ImageList(Me.components)
        Me.tvw_MesureDispo = New CalreVo.Controls.VSTreeView()
        Me.btn_Dernier = New System.Windows.Forms.Button()
        Me.btn_Premier = New System.Windows.Forms.Button()
        Me.lbl_MesureScore = New System.Windows.Forms.Label()
        Me.btn_Descendre = New System.Windows.Forms.Button()
        Me.btn_Monter = New System.Windows.Forms.Button()
        Me.btn_Ajouter = New System.Windows.Forms.Button()
        Me.btn_ToutRetirer = New System.Windows.Forms.Button()
        Me.btn_Retirer = New System.Windows.Forms.Button()
        Me.btn_ToutAjouter = New System.Windows.Forms.Button()
        Me.lbl_Tvw_Mesures = New System.Windows.Forms.Label()
        Me.lbl_lis_MesureSelect = New System.Windows.Forms.Label()
        Me.cbo_MesureScore = New CalreVo.Controls.VSComboBox()
        Me.ong_Comparatif = New System.Windows.Forms.TabPage()
        Me.grp_Comparatif = New System.Windows.Forms.GroupBox()
        Me.btn_Comp_Cocher = New System.Windows.Forms.Button()
        Me.btn_Comp_Decocher = New System.Windows.Forms.Button()
        Me.gri_ListeComp = New CalreVo.Controls.VSDataGridView()
        Me.lbl_Desc_Comparatif = New System.Windows.Forms.Label()
        Me.btn_Appliquer = New System.Windows.Forms.Button()
        Me.ongr_Mesures.SuspendLayout()
        Me.ong_Mesures.SuspendLayout()
        Me.grp_MesureDefaut.SuspendLayout()
        Me.grp_SelectionMesures.SuspendLayout()
        Me.ong_Comparatif.SuspendLayout()
        Me.grp_Comparatif.SuspendLayout()
        CType(Me.gri_ListeComp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_Fermer
        '
        Me.btn_Fermer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Fermer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Fermer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Fermer.Location = New System.Drawing.Point(659, 691)
        Me.btn_Fermer.Name = "btn_Fermer"
        Me.btn_Fermer.Size = New System.Drawing.Size(75, 23)
        Me.btn_Fermer.TabIndex = 1
        Me.btn_Fermer.Text = "Fermer"
        '
        'ongr_Mesures
        '
        Me.ongr_Mesures.Controls.Add(Me.ong_Mesures)
        Me.ongr_Mesures.Controls.Add(Me.ong_Comparatif)
        Me.ongr_Mesures.Location = New System.Drawing.Point(2, 3)
        Me.ongr_Mesures.Name = "ongr_Mesures"
        Me.ongr_Mesures.SelectedIndex = 0
        Me.ongr_Mesures.Size = New System.Drawing.Size(868, 682)
        Me.ongr_Mesures.TabIndex = 2
        '
        'ong_Mesures
        '
        Me.ong_Mesures.Controls.Add(Me.grp_MesureDefaut)
        Me.ong_Mesures.Controls.Add(Me.grp_SelectionMesures)
        Me.ong_Mesures.Location = New System.Drawing.Point(4, 22)
        Me.ong_Mesures.Name = "ong_Mesures"
        Me.ong_Mesures.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Mesures.Size = New System.Drawing.Size(860, 656)
        Me.ong_Mesures.TabIndex = 0
        Me.ong_Mesures.Text = "Mesures"
        Me.ong_Mesures.UseVisualStyleBackColor = True
        '
        'grp_MesureDefaut
        '
        Me.grp_MesureDefaut.Controls.Add(Me.lbl_MesureDefaut)
        Me.grp_MesureDefaut.Controls.Add(Me.cbo_MesureRef)
        Me.grp_MesureDefaut.Location = New System.Drawing.Point(6, 6)
        Me.grp_MesureDefaut.Name = "grp_MesureDefaut"
        Me.grp_MesureDefaut.Size = New System.Drawing.Size(848, 64)
        Me.grp_MesureDefaut.TabIndex = 52
        Me.grp_MesureDefaut.TabStop = False
        Me.grp_MesureDefaut.Text = "La mesure par défaut"
        '
        'lbl_MesureDefaut
        '
        Me.lbl_MesureDefaut.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_MesureDefaut.Location = New System.Drawing.Point(9, 22)
        Me.lbl_MesureDefaut.Name = "lbl_MesureDefaut"
        Me.lbl_MesureDefaut.Size = New System.Drawing.Size(447, 36)
        Me.lbl_MesureDefaut.TabIndex = 50
        Me.lbl_MesureDefaut.Text = "Sélectionnez la mesure à afficher lorsque l'axe des 'Mesures' n'apparaît ni en lig" & _
            "ne, ni en colonne"
        '
        'cbo_MesureRef
        '
        Me.cbo_MesureRef.BoxWidth = 340
        Me.cbo_MesureRef.ImageList = Nothing
        Me.cbo_MesureRef.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_MesureRef.LabelUnderLine = False
        Me.cbo_MesureRef.Location = New System.Drawing.Point(456, 22)
        Me.cbo_MesureRef.Name = "cbo_MesureRef"
        Me.cbo_MesureRef.Size = New System.Drawing.Size(350, 24)
        Me.cbo_MesureRef.TabIndex = 48
        '
        'grp_SelectionMesures
        '
        Me.grp_SelectionMesures.Controls.Add(Me.tvw_MesureSelect)
        Me.grp_SelectionMesures.Controls.Add(Me.tvw_MesureDispo)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Dernier)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Premier)
        Me.grp_SelectionMesures.Controls.Add(Me.lbl_MesureScore)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Descendre)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Monter)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Ajouter)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_ToutRetirer)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_Retirer)
        Me.grp_SelectionMesures.Controls.Add(Me.btn_ToutAjouter)
        Me.grp_SelectionMesures.Controls.Add(Me.lbl_Tvw_Mesures)
        Me.grp_SelectionMesures.Controls.Add(Me.lbl_lis_MesureSelect)
        Me.grp_SelectionMesures.Controls.Add(Me.cbo_MesureScore)
        Me.grp_SelectionMesures.Location = New System.Drawing.Point(6, 76)
        Me.grp_SelectionMesures.Name = "grp_SelectionMesures"
        Me.grp_SelectionMesures.Size = New System.Drawing.Size(848, 574)
        Me.grp_SelectionMesures.TabIndex = 51
        Me.grp_SelectionMesures.TabStop = False
        Me.grp_SelectionMesures.Text = "Sélection des mesures"
        '
        'tvw_MesureSelect
        '
        Me.tvw_MesureSelect.AllowDrop = True
        Me.tvw_MesureSelect.EnableMultiSelection = True
        Me.tvw_MesureSelect.FullRowSelect = True
        Me.tvw_MesureSelect.ImageIndex = 0
        Me.tvw_MesureSelect.ImageList = Me.iml_Treeview
        Me.tvw_MesureSelect.Location = New System.Drawing.Point(466, 45)
        Me.tvw_MesureSelect.Name = "tvw_MesureSelect"
        Me.tvw_MesureSelect.SelectedImageIndex = 0
        Me.tvw_MesureSelect.SelectedNodesList = CType(resources.GetObject("tvw_MesureSelect.SelectedNodesList"), System.Collections.Generic.List(Of System.Windows.Forms.TreeNode))
        Me.tvw_MesureSelect.ShowLines = False
        Me.tvw_MesureSelect.Size = New System.Drawing.Size(340, 472)
        Me.tvw_MesureSelect.TabIndex = 7
        '
        'iml_Treeview
        '
        Me.iml_Treeview.ImageStream = CType(resources.GetObject("iml_Treeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Treeview.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Treeview.Images.SetKeyName(0, "groupe_ferme_std.ico")
        Me.iml_Treeview.Images.SetKeyName(1, "groupe_ferme_spe.ico")
        Me.iml_Treeview.Images.SetKeyName(2, "groupe_ouvert_std.ico")
        Me.iml_Treeview.Images.SetKeyName(3, "groupe_ouvert_spe.ico")
        Me.iml_Treeview.Images.SetKeyName(4, "mesure_std.ico")
        Me.iml_Treeview.Images.SetKeyName(5, "mesure_spe.ico")
        '
        'tvw_MesureDispo
        '
        Me.tvw_MesureDispo.AllowDrop = True
        Me.tvw_MesureDispo.EnableMultiSelection = True
        Me.tvw_MesureDispo.ImageIndex = 0
        Me.tvw_MesureDispo.ImageList = Me.iml_Treeview
        Me.tvw_MesureDispo.Location = New System.Drawing.Point(9, 45)
        Me.tvw_MesureDispo.Name = "tvw_MesureDispo"
        Me.tvw_MesureDispo.SelectedImageIndex = 0
        Me.tvw_MesureDispo.SelectedNodesList = CType(resources.GetObject("tvw_MesureDispo.SelectedNodesList"), System.Collections.Generic.List(Of System.Windows.Forms.TreeNode))
        Me.tvw_MesureDispo.Size = New System.Drawing.Size(413, 472)
        Me.tvw_MesureDispo.TabIndex = 1
        '
        'btn_Dernier
        '
        Me.btn_Dernier.Image = resImages.flecheDernier
        Me.btn_Dernier.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Dernier.Location = New System.Drawing.Point(810, 337)
        Me.btn_Dernier.Name = "btn_Dernier"
        Me.btn_Dernier.Size = New System.Drawing.Size(32, 24)
        Me.btn_Dernier.TabIndex = 11
        '
        'btn_Premier
        '
        Me.btn_Premier.Image = resImages.flechePremier
        Me.btn_Premier.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Premier.Location = New System.Drawing.Point(810, 199)
        Me.btn_Premier.Name = "btn_Premier"
        Me.btn_Premier.Size = New System.Drawing.Size(32, 24)
        Me.btn_Premier.TabIndex = 8
        '
        'lbl_MesureScore
        '
        Me.lbl_MesureScore.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_MesureScore.Location = New System.Drawing.Point(6, 525)
        Me.lbl_MesureScore.Name = "lbl_MesureScore"
        Me.lbl_MesureScore.Size = New System.Drawing.Size(450, 34)
        Me.lbl_MesureScore.TabIndex = 12
        Me.lbl_MesureScore.Text = "Lorsque l'axe des 'Mesures' apparaît en colonne, les indicateurs de tendance sero" & _
            "nt affichés sur :"
        Me.lbl_MesureScore.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'btn_Descendre
        '
        Me.btn_Descendre.Image = CType(resources.GetObject("btn_Descendre.Image"), System.Drawing.Image)
        Me.btn_Descendre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Descendre.Location = New System.Drawing.Point(810, 279)
        Me.btn_Descendre.Name = "btn_Descendre"
        Me.btn_Descendre.Size = New System.Drawing.Size(32, 24)
        Me.btn_Descendre.TabIndex = 10
        '
        'btn_Monter
        '
        Me.btn_Monter.Image = CType(resources.GetObject("btn_Monter.Image"), System.Drawing.Image)
        Me.btn_Monter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Monter.Location = New System.Drawing.Point(810, 254)
        Me.btn_Monter.Name = "btn_Monter"
        Me.btn_Monter.Size = New System.Drawing.Size(32, 24)
        Me.btn_Monter.TabIndex = 9
        '
        'btn_Ajouter
        '
        Me.btn_Ajouter.Image = CType(resources.GetObject("btn_Ajouter.Image"), System.Drawing.Image)
        Me.btn_Ajouter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Ajouter.Location = New System.Drawing.Point(428, 199)
        Me.btn_Ajouter.Name = "btn_Ajouter"
        Me.btn_Ajouter.Size = New System.Drawing.Size(32, 24)
        Me.btn_Ajouter.TabIndex = 2
        '
        'btn_ToutRetirer
        '
        Me.btn_ToutRetirer.Image = CType(resources.GetObject("btn_ToutRetirer.Image"), System.Drawing.Image)
        Me.btn_ToutRetirer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_ToutRetirer.Location = New System.Drawing.Point(428, 310)
        Me.btn_ToutRetirer.Name = "btn_ToutRetirer"
        Me.btn_ToutRetirer.Size = New System.Drawing.Size(32, 24)
        Me.btn_ToutRetirer.TabIndex = 4
        '
        'btn_Retirer
        '
        Me.btn_Retirer.Image = CType(resources.GetObject("btn_Retirer.Image"), System.Drawing.Image)
        Me.btn_Retirer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Retirer.Location = New System.Drawing.Point(428, 337)
        Me.btn_Retirer.Name = "btn_Retirer"
        Me.btn_Retirer.Size = New System.Drawing.Size(32, 24)
        Me.btn_Retirer.TabIndex = 5
        '
        'btn_ToutAjouter
        '
        Me.btn_ToutAjouter.Image = CType(resources.GetObject("btn_ToutAjouter.Image"), System.Drawing.Image)
        Me.btn_ToutAjouter.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_ToutAjouter.Location = New System.Drawing.Point(428, 227)
        Me.btn_ToutAjouter.Name = "btn_ToutAjouter"
        Me.btn_ToutAjouter.Size = New System.Drawing.Size(32, 24)
        Me.btn_ToutAjouter.TabIndex = 3
        '
        'lbl_Tvw_Mesures
        '
        Me.lbl_Tvw_Mesures.AutoSize = True
        Me.lbl_Tvw_Mesures.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Tvw_Mesures.Location = New System.Drawing.Point(6, 29)
        Me.lbl_Tvw_Mesures.Name = "lbl_Tvw_Mesures"
        Me.lbl_Tvw_Mesures.Size = New System.Drawing.Size(102, 13)
        Me.lbl_Tvw_Mesures.TabIndex = 0
        Me.lbl_Tvw_Mesures.Text = "Mesures disponibles"
        '
        'lbl_lis_MesureSelect
        '
        Me.lbl_lis_MesureSelect.AutoSize = True
        Me.lbl_lis_MesureSelect.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_lis_MesureSelect.Location = New System.Drawing.Point(463, 29)
        Me.lbl_lis_MesureSelect.Name = "lbl_lis_MesureSelect"
        Me.lbl_lis_MesureSelect.Size = New System.Drawing.Size(115, 13)
        Me.lbl_lis_MesureSelect.TabIndex = 6
        Me.lbl_lis_MesureSelect.Text = "Mesures sélectionnées"
        '
        'cbo_MesureScore
        '
        Me.cbo_MesureScore.BoxWidth = 340
        Me.cbo_MesureScore.ImageList = Nothing
        Me.cbo_MesureScore.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_MesureScore.LabelUnderLine = False
        Me.cbo_MesureScore.Location = New System.Drawing.Point(462, 535)
        Me.cbo_MesureScore.Name = "cbo_MesureScore"
        Me.cbo_MesureScore.Size = New System.Drawing.Size(344, 24)
        Me.cbo_MesureScore.TabIndex = 13
        '
        'ong_Comparatif
        '
        Me.ong_Comparatif.Controls.Add(Me.grp_Comparatif)
        Me.ong_Comparatif.Location = New System.Drawing.Point(4, 22)
        Me.ong_Comparatif.Name = "ong_Comparatif"
        Me.ong_Comparatif.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_Comparatif.Size = New System.Drawing.Size(860, 656)
        Me.ong_Comparatif.TabIndex = 1
        Me.ong_Comparatif.Text = "Comparatif"
        Me.ong_Comparatif.UseVisualStyleBackColor = True
        '
        'grp_Comparatif
        '
        Me.grp_Comparatif.Controls.Add(Me.btn_Comp_Cocher)
        Me.grp_Comparatif.Controls.Add(Me.btn_Comp_Decocher)
        Me.grp_Comparatif.Controls.Add(Me.gri_ListeComp)
        Me.grp_Comparatif.Controls.Add(Me.lbl_Desc_Comparatif)
        Me.grp_Comparatif.Location = New System.Drawing.Point(6, 6)
        Me.grp_Comparatif.Name = "grp_Comparatif"
        Me.grp_Comparatif.Size = New System.Drawing.Size(806, 644)
        Me.grp_Comparatif.TabIndex = 21
        Me.grp_Comparatif.TabStop = False
        Me.grp_Comparatif.Text = "Définition des colonnes des axes 'Comparatif N/N-1' et 'Comparatif N/N-1/N-2'"
        '
        'btn_Comp_Cocher
        '
        Me.btn_Comp_Cocher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Comp_Cocher.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Comp_Cocher.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Comp_Cocher.Location = New System.Drawing.Point(415, 615)
        Me.btn_Comp_Cocher.Name = "btn_Comp_Cocher"
        Me.btn_Comp_Cocher.Size = New System.Drawing.Size(167, 23)
        Me.btn_Comp_Cocher.TabIndex = 54
        Me.btn_Comp_Cocher.Text = "Cocher toute la colonne"
        '
        'btn_Comp_Decocher
        '
        Me.btn_Comp_Decocher.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Comp_Decocher.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Comp_Decocher.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Comp_Decocher.Location = New System.Drawing.Point(232, 615)
        Me.btn_Comp_Decocher.Name = "btn_Comp_Decocher"
        Me.btn_Comp_Decocher.Size = New System.Drawing.Size(167, 23)
        Me.btn_Comp_Decocher.TabIndex = 53
        Me.btn_Comp_Decocher.Text = "Décocher toute la colonne"
        '
        'gri_ListeComp
        '
        Me.gri_ListeComp.AllowUserToAddRows = False
        Me.gri_ListeComp.AllowUserToDeleteRows = False
        Me.gri_ListeComp.AllowUserToOrderColumns = True
        Me.gri_ListeComp.AllowUserToResizeRows = False
        Me.gri_ListeComp.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gri_ListeComp.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeComp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeComp.BreakSumPrinted = False
        Me.gri_ListeComp.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gri_ListeComp.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gri_ListeComp.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gri_ListeComp.Location = New System.Drawing.Point(9, 78)
        Me.gri_ListeComp.Name = "gri_ListeComp"
        Me.gri_ListeComp.ReadOnly = True
        Me.gri_ListeComp.ReportSumPrinted = False
        Me.gri_ListeComp.RowHeadersVisible = False
        Me.gri_ListeComp.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gri_ListeComp.Size = New System.Drawing.Size(790, 531)
        Me.gri_ListeComp.TabIndex = 52
        Me.gri_ListeComp.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'lbl_Desc_Comparatif
        '
        Me.lbl_Desc_Comparatif.AutoEllipsis = True
        Me.lbl_Desc_Comparatif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Desc_Comparatif.Location = New System.Drawing.Point(6, 16)
        Me.lbl_Desc_Comparatif.Name = "lbl_Desc_Comparatif"
        Me.lbl_Desc_Comparatif.Size = New System.Drawing.Size(644, 59)
        Me.lbl_Desc_Comparatif.TabIndex = 51
        Me.lbl_Desc_Comparatif.Text = "xxxx"
        '
        'btn_Appliquer
        '
        Me.btn_Appliquer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Appliquer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Appliquer.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Appliquer.Location = New System.Drawing.Point(751, 691)
        Me.btn_Appliquer.Name = "btn_Appliquer"
        Me.btn_Appliquer.Size = New System.Drawing.Size(115, 23)
        Me.btn_Appliquer.TabIndex = 3
        Me.btn_Appliquer.Text = "Fermer et Appliquer"
        '
        'frmCubeMesures
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(874, 726)
        Me.Controls.Add(Me.btn_Appliquer)
        Me.Controls.Add(Me.ongr_Mesures)
        Me.Controls.Add(Me.btn_Fermer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMesures"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCubeMesures"
        Me.ongr_Mesures.ResumeLayout(False)
        Me.ong_Mesures.ResumeLayout(False)
        Me.grp_MesureDefaut.ResumeLayout(False)
        Me.grp_SelectionMesures.ResumeLayout(False)
        Me.grp_SelectionMesures.PerformLayout()
        Me.ong_Comparatif.ResumeLayout(False)
        Me.grp_Comparatif.ResumeLayout(False)
        CType(Me.gri_ListeComp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents ongr_Mesures As System.Windows.Forms.TabControl
    Friend WithEvents ong_Mesures As System.Windows.Forms.TabPage
    Friend WithEvents ong_Comparatif As System.Windows.Forms.TabPage
    Friend WithEvents grp_MesureDefaut As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_MesureDefaut As System.Windows.Forms.Label
    Friend WithEvents cbo_MesureRef As CalreVo.Controls.VSComboBox
    Friend WithEvents grp_SelectionMesures As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Dernier As System.Windows.Forms.Button
    Friend WithEvents btn_Premier As System.Windows.Forms.Button
    Friend WithEvents lbl_MesureScore As System.Windows.Forms.Label
    Friend WithEvents btn_Descendre As System.Windows.Forms.Button
    Friend WithEvents btn_Monter As System.Windows.Forms.Button
    Friend WithEvents btn_Ajouter As System.Windows.Forms.Button
    Friend WithEvents btn_ToutRetirer As System.Windows.Forms.Button
    Friend WithEvents btn_Retirer As System.Windows.Forms.Button
    Friend WithEvents btn_ToutAjouter As System.Windows.Forms.Button
    Friend WithEvents lbl_Tvw_Mesures As System.Windows.Forms.Label
    Friend WithEvents lbl_lis_MesureSelect As System.Windows.Forms.Label
    Friend WithEvents cbo_MesureScore As CalreVo.Controls.VSComboBox
    Friend WithEvents grp_Comparatif As System.Windows.Forms.GroupBox
    Friend WithEvents btn_Comp_Cocher As System.Windows.Forms.Button
    Friend WithEvents btn_Comp_Decocher As System.Windows.Forms.Button
    Friend WithEvents gri_ListeComp As CalreVo.Controls.VSDataGridView
    Friend WithEvents lbl_Desc_Comparatif As System.Windows.Forms.Label
    Friend WithEvents iml_Treeview As System.Windows.Forms.ImageList
    Friend WithEvents tvw_MesureDispo As CalreVo.Controls.VSTreeView
    Friend WithEvents btn_Appliquer As System.Windows.Forms.Button
    Friend WithEvents tvw_MesureSelect As CalreVo.Controls.VSTreeView
End Class
