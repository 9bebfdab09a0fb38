<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmDialogMemo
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDialogMemo))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.btn_OK = New System.Windows.Forms.Button
        Me.dat_Date_creation = New CalreVo.Controls.VSDateTimeBox
        Me.btn_Couleur = New System.Windows.Forms.Button
        Me.cbo_CategorieMemo = New CalreVo.Controls.VSComboBox
        Me.txt_Memo = New CalreVo.Controls.VSRichTextBox
        Me.popr_ts_Edition = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_EditionCouper = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EditionCopier = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EditionColler = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EditionSupprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EditionSep2 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_EditionSelectionnerTout = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_Imprimer = New System.Windows.Forms.Button
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.SplitContainer = New System.Windows.Forms.SplitContainer
        Me.Pan_Text = New System.Windows.Forms.Panel
        Me.Pan_Boutons_Gauche = New System.Windows.Forms.Panel
        Me.btn_Insert_Today = New System.Windows.Forms.Button
        Me.btn_Insert_LienFichier = New System.Windows.Forms.Button
        Me.btn_Insert_User = New System.Windows.Forms.Button
        Me.gri_ListePJ = New CalreVo.Controls.VSDataGrid
        Me.ts_PJ = New System.Windows.Forms.ToolStrip
        Me.ts_PJ_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_PJ_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_PJ_DragDrop = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_PJ_Synchroniser = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_PJ_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_PJ_Consulter = New System.Windows.Forms.ToolStripButton
        Me.Pan_Bas = New System.Windows.Forms.Panel
        Me.Pan_Haut = New System.Windows.Forms.Panel
        Me.txt_User_Modif = New CalreVo.Controls.VSTextBox
        Me.dat_Date_Modif = New CalreVo.Controls.VSDateTimeBox
        Me.txt_User_creation = New CalreVo.Controls.VSTextBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btn_Contacts = New System.Windows.Forms.Button
        Me.popr_ts_Edition.SuspendLayout()
        Me.SplitContainer.Panel1.SuspendLayout()
        Me.SplitContainer.Panel2.SuspendLayout()
        Me.SplitContainer.SuspendLayout()
        Me.Pan_Text.SuspendLayout()
        Me.Pan_Boutons_Gauche.SuspendLayout()
        CType(Me.gri_ListePJ, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_PJ.SuspendLayout()
        Me.Pan_Bas.SuspendLayout()
        Me.Pan_Haut.SuspendLayout()
        Me.SuspendLayout()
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
        Me.btn_OK.Location = New System.Drawing.Point(571, 6)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(72, 23)
        Me.btn_OK.TabIndex = 7
        Me.btn_OK.Text = "Valider"
        Me.btn_OK.UseVisualStyleBackColor = False
        '
        'dat_Date_creation
        '
        Me.dat_Date_creation.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_creation.BoxDate = New Date(2004, 6, 1, 0, 0, 0, 0)
        Me.dat_Date_creation.BoxWidth = 65
        Me.dat_Date_creation.DayNameVisible = True
        Me.dat_Date_creation.Location = New System.Drawing.Point(259, 12)
        Me.dat_Date_creation.Name = "dat_Date_creation"
        Me.dat_Date_creation.ReadOnly = True
        Me.dat_Date_creation.Size = New System.Drawing.Size(172, 20)
        Me.dat_Date_creation.TabIndex = 5
        '
        'btn_Couleur
        '
        Me.btn_Couleur.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Couleur.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Couleur.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Couleur.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Couleur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Couleur.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Couleur.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Couleur.Location = New System.Drawing.Point(654, 40)
        Me.btn_Couleur.Name = "btn_Couleur"
        Me.btn_Couleur.Size = New System.Drawing.Size(80, 23)
        Me.btn_Couleur.TabIndex = 1
        Me.btn_Couleur.Text = "Couleur..."
        Me.btn_Couleur.UseVisualStyleBackColor = False
        '
        'cbo_CategorieMemo
        '
        Me.cbo_CategorieMemo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbo_CategorieMemo.BoxWidth = 160
        Me.cbo_CategorieMemo.ImageList = Nothing
        Me.cbo_CategorieMemo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_CategorieMemo.LabelText = "Catégorie :"
        Me.cbo_CategorieMemo.LbtnButtonEnabled = False
        Me.cbo_CategorieMemo.Location = New System.Drawing.Point(484, 11)
        Me.cbo_CategorieMemo.Name = "cbo_CategorieMemo"
        Me.cbo_CategorieMemo.RbtnButtonEnabled = False
        Me.cbo_CategorieMemo.Size = New System.Drawing.Size(250, 21)
        Me.cbo_CategorieMemo.TabIndex = 0
        '
        'txt_Memo
        '
        Me.txt_Memo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_Memo.ContextMenuStrip = Me.popr_ts_Edition
        Me.txt_Memo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_Memo.HideSelection = False
        Me.txt_Memo.Location = New System.Drawing.Point(5, 5)
        Me.txt_Memo.Name = "txt_Memo"
        Me.txt_Memo.ScrollBars = System.Windows.Forms.RichTextBoxScrollBars.Vertical
        Me.txt_Memo.Size = New System.Drawing.Size(669, 275)
        Me.txt_Memo.TabIndex = 0
        Me.txt_Memo.Text = "Mois"
        '
        'popr_ts_Edition
        '
        Me.popr_ts_Edition.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EditionCouper, Me.pop_ts_EditionCopier, Me.pop_ts_EditionColler, Me.pop_ts_EditionSupprimer, Me.pop_ts_EditionSep2, Me.pop_ts_EditionSelectionnerTout})
        Me.popr_ts_Edition.Name = "popr_ts_Edition"
        Me.popr_ts_Edition.Size = New System.Drawing.Size(165, 120)
        '
        'pop_ts_EditionCouper
        '
        Me.pop_ts_EditionCouper.MergeIndex = 0
        Me.pop_ts_EditionCouper.Name = "pop_ts_EditionCouper"
        Me.pop_ts_EditionCouper.Size = New System.Drawing.Size(164, 22)
        Me.pop_ts_EditionCouper.Text = "&Couper"
        '
        'pop_ts_EditionCopier
        '
        Me.pop_ts_EditionCopier.MergeIndex = 1
        Me.pop_ts_EditionCopier.Name = "pop_ts_EditionCopier"
        Me.pop_ts_EditionCopier.Size = New System.Drawing.Size(164, 22)
        Me.pop_ts_EditionCopier.Text = "Co&pier"
        '
        'pop_ts_EditionColler
        '
        Me.pop_ts_EditionColler.MergeIndex = 2
        Me.pop_ts_EditionColler.Name = "pop_ts_EditionColler"
        Me.pop_ts_EditionColler.Size = New System.Drawing.Size(164, 22)
        Me.pop_ts_EditionColler.Text = "C&oller"
        '
        'pop_ts_EditionSupprimer
        '
        Me.pop_ts_EditionSupprimer.MergeIndex = 3
        Me.pop_ts_EditionSupprimer.Name = "pop_ts_EditionSupprimer"
        Me.pop_ts_EditionSupprimer.Size = New System.Drawing.Size(164, 22)
        Me.pop_ts_EditionSupprimer.Text = "&Supprimer"
        '
        'pop_ts_EditionSep2
        '
        Me.pop_ts_EditionSep2.MergeIndex = 4
        Me.pop_ts_EditionSep2.Name = "pop_ts_EditionSep2"
        Me.pop_ts_EditionSep2.Size = New System.Drawing.Size(161, 6)
        '
        'pop_ts_EditionSelectionnerTout
        '
        Me.pop_ts_EditionSelectionnerTout.MergeIndex = 5
        Me.pop_ts_EditionSelectionnerTout.Name = "pop_ts_EditionSelectionnerTout"
        Me.pop_ts_EditionSelectionnerTout.Size = New System.Drawing.Size(164, 22)
        Me.pop_ts_EditionSelectionnerTout.Text = "Sélectio&nner tout"
        '
        'btn_Imprimer
        '
        Me.btn_Imprimer.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_Imprimer.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Imprimer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Imprimer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Imprimer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Imprimer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Imprimer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Imprimer.Location = New System.Drawing.Point(12, 6)
        Me.btn_Imprimer.Name = "btn_Imprimer"
        Me.btn_Imprimer.Size = New System.Drawing.Size(72, 23)
        Me.btn_Imprimer.TabIndex = 7
        Me.btn_Imprimer.Text = "Imprimer..."
        Me.btn_Imprimer.UseVisualStyleBackColor = False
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
        Me.btn_Annuler.Location = New System.Drawing.Point(662, 6)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(72, 23)
        Me.btn_Annuler.TabIndex = 7
        Me.btn_Annuler.Text = "Annuler"
        Me.btn_Annuler.UseVisualStyleBackColor = False
        '
        'SplitContainer
        '
        Me.SplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer.Location = New System.Drawing.Point(0, 69)
        Me.SplitContainer.Name = "SplitContainer"
        Me.SplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer.Panel1
        '
        Me.SplitContainer.Panel1.Controls.Add(Me.Pan_Text)
        Me.SplitContainer.Panel1.Controls.Add(Me.Pan_Boutons_Gauche)
        Me.SplitContainer.Panel1MinSize = 120
        '
        'SplitContainer.Panel2
        '
        Me.SplitContainer.Panel2.Controls.Add(Me.gri_ListePJ)
        Me.SplitContainer.Panel2.Controls.Add(Me.ts_PJ)
        Me.SplitContainer.Panel2.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
        Me.SplitContainer.Panel2MinSize = 60
        Me.SplitContainer.Size = New System.Drawing.Size(746, 446)
        Me.SplitContainer.SplitterDistance = 285
        Me.SplitContainer.TabIndex = 9
        '
        'Pan_Text
        '
        Me.Pan_Text.BackColor = System.Drawing.SystemColors.Control
        Me.Pan_Text.Controls.Add(Me.txt_Memo)
        Me.Pan_Text.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pan_Text.Location = New System.Drawing.Point(67, 0)
        Me.Pan_Text.Name = "Pan_Text"
        Me.Pan_Text.Padding = New System.Windows.Forms.Padding(5)
        Me.Pan_Text.Size = New System.Drawing.Size(679, 285)
        Me.Pan_Text.TabIndex = 0
        '
        'Pan_Boutons_Gauche
        '
        Me.Pan_Boutons_Gauche.Controls.Add(Me.btn_Contacts)
        Me.Pan_Boutons_Gauche.Controls.Add(Me.btn_Insert_Today)
        Me.Pan_Boutons_Gauche.Controls.Add(Me.btn_Insert_LienFichier)
        Me.Pan_Boutons_Gauche.Controls.Add(Me.btn_Insert_User)
        Me.Pan_Boutons_Gauche.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_Boutons_Gauche.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Boutons_Gauche.Name = "Pan_Boutons_Gauche"
        Me.Pan_Boutons_Gauche.Size = New System.Drawing.Size(67, 285)
        Me.Pan_Boutons_Gauche.TabIndex = 9
        '
        'btn_Insert_Today
        '
        Me.btn_Insert_Today.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_Insert_Today.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Insert_Today.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Insert_Today.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Insert_Today.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Insert_Today.Image = CType(resources.GetObject("btn_Insert_Today.Image"), System.Drawing.Image)
        Me.btn_Insert_Today.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Insert_Today.Location = New System.Drawing.Point(12, 123)
        Me.btn_Insert_Today.Name = "btn_Insert_Today"
        Me.btn_Insert_Today.Size = New System.Drawing.Size(40, 24)
        Me.btn_Insert_Today.TabIndex = 1
        Me.btn_Insert_Today.Text = ">"
        Me.btn_Insert_Today.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Insert_Today.UseVisualStyleBackColor = False
        '
        'btn_Insert_LienFichier
        '
        Me.btn_Insert_LienFichier.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_Insert_LienFichier.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Insert_LienFichier.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Insert_LienFichier.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Insert_LienFichier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Insert_LienFichier.Image = CType(resources.GetObject("btn_Insert_LienFichier.Image"), System.Drawing.Image)
        Me.btn_Insert_LienFichier.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Insert_LienFichier.Location = New System.Drawing.Point(12, 202)
        Me.btn_Insert_LienFichier.Name = "btn_Insert_LienFichier"
        Me.btn_Insert_LienFichier.Size = New System.Drawing.Size(40, 24)
        Me.btn_Insert_LienFichier.TabIndex = 3
        Me.btn_Insert_LienFichier.Text = ">"
        Me.btn_Insert_LienFichier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Insert_LienFichier.UseVisualStyleBackColor = False
        '
        'btn_Insert_User
        '
        Me.btn_Insert_User.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_Insert_User.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Insert_User.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Insert_User.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Insert_User.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Insert_User.Image = CType(resources.GetObject("btn_Insert_User.Image"), System.Drawing.Image)
        Me.btn_Insert_User.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Insert_User.Location = New System.Drawing.Point(12, 161)
        Me.btn_Insert_User.Name = "btn_Insert_User"
        Me.btn_Insert_User.Size = New System.Drawing.Size(40, 24)
        Me.btn_Insert_User.TabIndex = 2
        Me.btn_Insert_User.Text = ">"
        Me.btn_Insert_User.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Insert_User.UseVisualStyleBackColor = False
        '
        'gri_ListePJ
        '
        Me.gri_ListePJ.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListePJ.BackColor = System.Drawing.Color.White
        Me.gri_ListePJ.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListePJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListePJ.CaptionBackColor = System.Drawing.Color.LightSteelBlue
        Me.gri_ListePJ.CaptionFont = New System.Drawing.Font("Verdana", 11.25!)
        Me.gri_ListePJ.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListePJ.CaptionVisible = False
        Me.gri_ListePJ.DataMember = ""
        Me.gri_ListePJ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListePJ.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListePJ.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListePJ.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListePJ.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListePJ.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListePJ.Location = New System.Drawing.Point(5, 25)
        Me.gri_ListePJ.Name = "gri_ListePJ"
        Me.gri_ListePJ.PreferredColumnWidth = 50
        Me.gri_ListePJ.PreferredRowHeight = 20
        Me.gri_ListePJ.ReadOnly = True
        Me.gri_ListePJ.RowHeaderWidth = 30
        Me.gri_ListePJ.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListePJ.RowSelectionEnabled = False
        Me.gri_ListePJ.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListePJ.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListePJ.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListePJ.Size = New System.Drawing.Size(736, 132)
        Me.gri_ListePJ.TabIndex = 26
        '
        'ts_PJ
        '
        Me.ts_PJ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_PJ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_PJ_Titre, Me.btn_ts_PJ_Supprimer, Me.btn_ts_PJ_DragDrop, Me.btn_ts_PJ_Synchroniser, Me.btn_ts_PJ_Nouveau, Me.btn_ts_PJ_Consulter})
        Me.ts_PJ.Location = New System.Drawing.Point(5, 0)
        Me.ts_PJ.Name = "ts_PJ"
        Me.ts_PJ.Size = New System.Drawing.Size(736, 25)
        Me.ts_PJ.TabIndex = 25
        '
        'ts_PJ_Titre
        '
        Me.ts_PJ_Titre.Margin = New System.Windows.Forms.Padding(8, 1, 0, 2)
        Me.ts_PJ_Titre.Name = "ts_PJ_Titre"
        Me.ts_PJ_Titre.Size = New System.Drawing.Size(78, 22)
        Me.ts_PJ_Titre.Text = "Pieces jointes"
        Me.ts_PJ_Titre.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_ts_PJ_Supprimer
        '
        Me.btn_ts_PJ_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_PJ_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_PJ_Supprimer.Image = Global.ReflexClient.resImages.supprimer
        Me.btn_ts_PJ_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_PJ_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_PJ_Supprimer.Name = "btn_ts_PJ_Supprimer"
        Me.btn_ts_PJ_Supprimer.Size = New System.Drawing.Size(23, 22)
        Me.btn_ts_PJ_Supprimer.Text = "Supprimer"
        '
        'btn_ts_PJ_DragDrop
        '
        Me.btn_ts_PJ_DragDrop.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_PJ_DragDrop.Image = Global.ReflexClient.resImages.dragdropWindow
        Me.btn_ts_PJ_DragDrop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_PJ_DragDrop.Name = "btn_ts_PJ_DragDrop"
        Me.btn_ts_PJ_DragDrop.Size = New System.Drawing.Size(139, 22)
        Me.btn_ts_PJ_DragDrop.Text = "Zone Glisser-Déposer"
        '
        'btn_ts_PJ_Synchroniser
        '
        Me.btn_ts_PJ_Synchroniser.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_PJ_Synchroniser.Image = Global.ReflexClient.resImages.synchroniser
        Me.btn_ts_PJ_Synchroniser.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_PJ_Synchroniser.Name = "btn_ts_PJ_Synchroniser"
        Me.btn_ts_PJ_Synchroniser.Size = New System.Drawing.Size(95, 22)
        Me.btn_ts_PJ_Synchroniser.Text = "Synchroniser"
        '
        'btn_ts_PJ_Nouveau
        '
        Me.btn_ts_PJ_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_PJ_Nouveau.Image = Global.ReflexClient.resImages.creer
        Me.btn_ts_PJ_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_PJ_Nouveau.Name = "btn_ts_PJ_Nouveau"
        Me.btn_ts_PJ_Nouveau.Size = New System.Drawing.Size(75, 22)
        Me.btn_ts_PJ_Nouveau.Text = "Nouveau"
        '
        'btn_ts_PJ_Consulter
        '
        Me.btn_ts_PJ_Consulter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_PJ_Consulter.Image = Global.ReflexClient.resImages.modifier
        Me.btn_ts_PJ_Consulter.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_PJ_Consulter.Name = "btn_ts_PJ_Consulter"
        Me.btn_ts_PJ_Consulter.Size = New System.Drawing.Size(76, 22)
        Me.btn_ts_PJ_Consulter.Text = "Visualiser"
        '
        'Pan_Bas
        '
        Me.Pan_Bas.Controls.Add(Me.btn_Imprimer)
        Me.Pan_Bas.Controls.Add(Me.btn_OK)
        Me.Pan_Bas.Controls.Add(Me.btn_Annuler)
        Me.Pan_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pan_Bas.Location = New System.Drawing.Point(0, 515)
        Me.Pan_Bas.Name = "Pan_Bas"
        Me.Pan_Bas.Size = New System.Drawing.Size(746, 38)
        Me.Pan_Bas.TabIndex = 10
        '
        'Pan_Haut
        '
        Me.Pan_Haut.Controls.Add(Me.txt_User_Modif)
        Me.Pan_Haut.Controls.Add(Me.dat_Date_Modif)
        Me.Pan_Haut.Controls.Add(Me.txt_User_creation)
        Me.Pan_Haut.Controls.Add(Me.dat_Date_creation)
        Me.Pan_Haut.Controls.Add(Me.cbo_CategorieMemo)
        Me.Pan_Haut.Controls.Add(Me.btn_Couleur)
        Me.Pan_Haut.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pan_Haut.Location = New System.Drawing.Point(0, 0)
        Me.Pan_Haut.Name = "Pan_Haut"
        Me.Pan_Haut.Size = New System.Drawing.Size(746, 69)
        Me.Pan_Haut.TabIndex = 11
        '
        'txt_User_Modif
        '
        Me.txt_User_Modif.Autoscaling = True
        Me.txt_User_Modif.BoxWidth = 160
        Me.txt_User_Modif.CausesValidation = False
        Me.txt_User_Modif.LabelText = "Créé par"
        Me.txt_User_Modif.LbtnImage = CType(resources.GetObject("txt_User_Modif.LbtnImage"), System.Drawing.Image)
        Me.txt_User_Modif.LbtnVisible = True
        Me.txt_User_Modif.Location = New System.Drawing.Point(3, 38)
        Me.txt_User_Modif.MinValue = -2147483648
        Me.txt_User_Modif.Name = "txt_User_Modif"
        Me.txt_User_Modif.ReadOnly = True
        Me.txt_User_Modif.Size = New System.Drawing.Size(255, 20)
        Me.txt_User_Modif.TabIndex = 8
        '
        'dat_Date_Modif
        '
        Me.dat_Date_Modif.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_Modif.BoxDate = New Date(2004, 6, 1, 0, 0, 0, 0)
        Me.dat_Date_Modif.BoxWidth = 65
        Me.dat_Date_Modif.DayNameVisible = True
        Me.dat_Date_Modif.Location = New System.Drawing.Point(259, 38)
        Me.dat_Date_Modif.Name = "dat_Date_Modif"
        Me.dat_Date_Modif.ReadOnly = True
        Me.dat_Date_Modif.Size = New System.Drawing.Size(172, 20)
        Me.dat_Date_Modif.TabIndex = 7
        '
        'txt_User_creation
        '
        Me.txt_User_creation.Autoscaling = True
        Me.txt_User_creation.BoxWidth = 160
        Me.txt_User_creation.CausesValidation = False
        Me.txt_User_creation.LabelText = "Créé par"
        Me.txt_User_creation.LbtnImage = CType(resources.GetObject("txt_User_creation.LbtnImage"), System.Drawing.Image)
        Me.txt_User_creation.LbtnVisible = True
        Me.txt_User_creation.Location = New System.Drawing.Point(3, 12)
        Me.txt_User_creation.MinValue = -2147483648
        Me.txt_User_creation.Name = "txt_User_creation"
        Me.txt_User_creation.ReadOnly = True
        Me.txt_User_creation.Size = New System.Drawing.Size(255, 20)
        Me.txt_User_creation.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btn_Contacts
        '
        Me.btn_Contacts.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_Contacts.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Contacts.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Contacts.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Contacts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_Contacts.Image = Global.ReflexClient.resImages.crm_contact
        Me.btn_Contacts.Location = New System.Drawing.Point(12, 49)
        Me.btn_Contacts.Name = "btn_Contacts"
        Me.btn_Contacts.Size = New System.Drawing.Size(40, 24)
        Me.btn_Contacts.TabIndex = 0
        Me.btn_Contacts.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_Contacts.UseVisualStyleBackColor = False
        '
        'frmDialogMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(746, 553)
        Me.Controls.Add(Me.SplitContainer)
        Me.Controls.Add(Me.Pan_Haut)
        Me.Controls.Add(Me.Pan_Bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialogMemo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "frmDialogMemo"
        Me.popr_ts_Edition.ResumeLayout(False)
        Me.SplitContainer.Panel1.ResumeLayout(False)
        Me.SplitContainer.Panel2.ResumeLayout(False)
        Me.SplitContainer.Panel2.PerformLayout()
        Me.SplitContainer.ResumeLayout(False)
        Me.Pan_Text.ResumeLayout(False)
        Me.Pan_Boutons_Gauche.ResumeLayout(False)
        CType(Me.gri_ListePJ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_PJ.ResumeLayout(False)
        Me.ts_PJ.PerformLayout()
        Me.Pan_Bas.ResumeLayout(False)
        Me.Pan_Haut.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents btn_Insert_User As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents txt_User_creation As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Insert_Today As System.Windows.Forms.Button
    Friend WithEvents dat_Date_creation As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents btn_Couleur As System.Windows.Forms.Button
    Friend WithEvents cbo_CategorieMemo As CalreVo.Controls.VSComboBox
    Friend WithEvents btn_Insert_LienFichier As System.Windows.Forms.Button
    Friend WithEvents txt_Memo As CalreVo.Controls.VSRichTextBox
    Friend WithEvents btn_Imprimer As System.Windows.Forms.Button
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents popr_ts_Edition As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents pop_ts_EditionCopier As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EditionCouper As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EditionColler As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EditionSelectionnerTout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EditionSupprimer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pop_ts_EditionSep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SplitContainer As System.Windows.Forms.SplitContainer
    Friend WithEvents Pan_Bas As System.Windows.Forms.Panel
    Friend WithEvents Pan_Haut As System.Windows.Forms.Panel
    Friend WithEvents Pan_Boutons_Gauche As System.Windows.Forms.Panel
    Friend WithEvents Pan_Text As System.Windows.Forms.Panel
    Friend WithEvents ts_PJ As System.Windows.Forms.ToolStrip
    Friend WithEvents ts_PJ_Titre As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btn_ts_PJ_Supprimer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_PJ_Consulter As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_ts_PJ_Nouveau As System.Windows.Forms.ToolStripButton
    Friend WithEvents gri_ListePJ As CalreVo.Controls.VSDataGrid
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_ts_PJ_DragDrop As System.Windows.Forms.ToolStripButton
    Friend WithEvents txt_User_Modif As CalreVo.Controls.VSTextBox
    Friend WithEvents dat_Date_Modif As CalreVo.Controls.VSDateTimeBox
    Friend WithEvents btn_ts_PJ_Synchroniser As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Contacts As System.Windows.Forms.Button
End Class
