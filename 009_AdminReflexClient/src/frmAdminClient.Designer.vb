<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminClient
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminClient))
        Me.Ongr_AdminClient = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.Grp_Informations = New System.Windows.Forms.GroupBox
        Me.chk_SyncERP = New System.Windows.Forms.CheckBox
        Me.txt_BaseDescription = New CalreVo.Controls.VSTextBox
        Me.chk_OwnerOnly = New System.Windows.Forms.CheckBox
        Me.txt_VersionBaseCube = New CalreVo.Controls.VSTextBox
        Me.txt_VersionBase = New CalreVo.Controls.VSTextBox
        Me.txt_IdBase = New CalreVo.Controls.VSTextBox
        Me.btn_Sauvegarder = New System.Windows.Forms.Button
        Me.txt_BaseName = New CalreVo.Controls.VSTextBox
        Me.txt_Owner = New CalreVo.Controls.VSTextBox
        Me.Grb_Options = New System.Windows.Forms.GroupBox
        Me.chklis_Client_Cubes = New System.Windows.Forms.CheckedListBox
        Me.chk_OptionGRC = New System.Windows.Forms.CheckBox
        Me.ong_Stats = New System.Windows.Forms.TabPage
        Me.gri_ListeFichiers = New CalreVo.Controls.VSDataGrid
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.btn_StatsImprimer = New System.Windows.Forms.Button
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.txt_InfoSize = New CalreVo.Controls.VSTextBox
        Me.lbl_Fichiers = New System.Windows.Forms.Label
        Me.VsLine5 = New CalreVo.Controls.VSLine
        Me.VsLine6 = New CalreVo.Controls.VSLine
        Me.VsLine2 = New CalreVo.Controls.VSLine
        Me.VsLine4 = New CalreVo.Controls.VSLine
        Me.VsLine1 = New CalreVo.Controls.VSLine
        Me.txt_InfoUnused = New CalreVo.Controls.VSTextBox
        Me.txt_InfoUnallocated = New CalreVo.Controls.VSTextBox
        Me.txt_InfoSize_Index = New CalreVo.Controls.VSTextBox
        Me.txt_InfoSize_Data = New CalreVo.Controls.VSTextBox
        Me.txt_InfoReserved = New CalreVo.Controls.VSTextBox
        Me.txt_InfoFileData = New CalreVo.Controls.VSTextBox
        Me.txt_InfoFileLog = New CalreVo.Controls.VSTextBox
        Me.VsLine3 = New CalreVo.Controls.VSLine
        Me.ong_Tables = New System.Windows.Forms.TabPage
        Me.gri_ListeTables = New CalreVo.Controls.VSDataGrid
        Me.Panel9 = New System.Windows.Forms.Panel
        Me.btn_TablesImprimer = New System.Windows.Forms.Button
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.chk_FiltreTableSys = New System.Windows.Forms.CheckBox
        Me.chk_FiltreTableTech = New System.Windows.Forms.CheckBox
        Me.Chk_FiltreTableCube = New System.Windows.Forms.CheckBox
        Me.chk_FiltreTableParam = New System.Windows.Forms.CheckBox
        Me.chk_FiltreTableData = New System.Windows.Forms.CheckBox
        Me.ong_Modif = New System.Windows.Forms.TabPage
        Me.gri_ListeModif = New CalreVo.Controls.VSDataGrid
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.btn_RechercherModifCle = New System.Windows.Forms.Button
        Me.btn_InitRechercherModifCle = New System.Windows.Forms.Button
        Me.txt_FiltreModifCleTable = New CalreVo.Controls.VSTextBox
        Me.cbo_FiltreModifTable = New CalreVo.Controls.VSComboBox
        Me.cbo_FiltreModifColonne = New CalreVo.Controls.VSComboBox
        Me.ong_ReferenceERP = New System.Windows.Forms.TabPage
        Me.gri_ListeReferenceERP = New CalreVo.Controls.VSDataGrid
        Me.ong_Maintenance = New System.Windows.Forms.TabPage
        Me.btn_CompacterBase = New System.Windows.Forms.Button
        Me.lbl_CompacterBase = New System.Windows.Forms.Label
        Me.btn_DropBase = New System.Windows.Forms.Button
        Me.chk_DropBase = New System.Windows.Forms.CheckBox
        Me.lbl_DropBase = New System.Windows.Forms.Label
        Me.lbl_ComInitBaseClient = New System.Windows.Forms.Label
        Me.chk_InitBaseClient = New System.Windows.Forms.CheckBox
        Me.btn_InitBaseClient = New System.Windows.Forms.Button
        Me.lbl_ModeEmploi = New System.Windows.Forms.Label
        Me.lbl_Warning = New System.Windows.Forms.Label
        Me.ListImage_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.bar_Statut = New System.Windows.Forms.StatusBar
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.Panel_bas = New System.Windows.Forms.Panel
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.Ongr_AdminClient.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.Grp_Informations.SuspendLayout()
        Me.Grb_Options.SuspendLayout()
        Me.ong_Stats.SuspendLayout()
        CType(Me.gri_ListeFichiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ong_Tables.SuspendLayout()
        CType(Me.gri_ListeTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ong_Modif.SuspendLayout()
        CType(Me.gri_ListeModif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ong_ReferenceERP.SuspendLayout()
        CType(Me.gri_ListeReferenceERP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Maintenance.SuspendLayout()
        Me.Panel_bas.SuspendLayout()
        Me.SuspendLayout()
        '
        'Ongr_AdminClient
        '
        Me.Ongr_AdminClient.Controls.Add(Me.ong_General)
        Me.Ongr_AdminClient.Controls.Add(Me.ong_Stats)
        Me.Ongr_AdminClient.Controls.Add(Me.ong_Tables)
        Me.Ongr_AdminClient.Controls.Add(Me.ong_Modif)
        Me.Ongr_AdminClient.Controls.Add(Me.ong_ReferenceERP)
        Me.Ongr_AdminClient.Controls.Add(Me.ong_Maintenance)
        resources.ApplyResources(Me.Ongr_AdminClient, "Ongr_AdminClient")
        Me.Ongr_AdminClient.Name = "Ongr_AdminClient"
        Me.Ongr_AdminClient.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.Controls.Add(Me.Grp_Informations)
        Me.ong_General.Controls.Add(Me.Grb_Options)
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.Name = "ong_General"
        '
        'Grp_Informations
        '
        Me.Grp_Informations.Controls.Add(Me.chk_SyncERP)
        Me.Grp_Informations.Controls.Add(Me.txt_BaseDescription)
        Me.Grp_Informations.Controls.Add(Me.chk_OwnerOnly)
        Me.Grp_Informations.Controls.Add(Me.txt_VersionBaseCube)
        Me.Grp_Informations.Controls.Add(Me.txt_VersionBase)
        Me.Grp_Informations.Controls.Add(Me.txt_IdBase)
        Me.Grp_Informations.Controls.Add(Me.btn_Sauvegarder)
        Me.Grp_Informations.Controls.Add(Me.txt_BaseName)
        Me.Grp_Informations.Controls.Add(Me.txt_Owner)
        resources.ApplyResources(Me.Grp_Informations, "Grp_Informations")
        Me.Grp_Informations.Name = "Grp_Informations"
        Me.Grp_Informations.TabStop = False
        '
        'chk_SyncERP
        '
        resources.ApplyResources(Me.chk_SyncERP, "chk_SyncERP")
        Me.chk_SyncERP.Name = "chk_SyncERP"
        '
        'txt_BaseDescription
        '
        resources.ApplyResources(Me.txt_BaseDescription, "txt_BaseDescription")
        Me.txt_BaseDescription.MinValue = -2147483648
        Me.txt_BaseDescription.Name = "txt_BaseDescription"
        '
        'chk_OwnerOnly
        '
        resources.ApplyResources(Me.chk_OwnerOnly, "chk_OwnerOnly")
        Me.chk_OwnerOnly.Name = "chk_OwnerOnly"
        '
        'txt_VersionBaseCube
        '
        Me.txt_VersionBaseCube.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_VersionBaseCube, "txt_VersionBaseCube")
        Me.txt_VersionBaseCube.MinValue = -2147483648
        Me.txt_VersionBaseCube.Name = "txt_VersionBaseCube"
        '
        'txt_VersionBase
        '
        Me.txt_VersionBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_VersionBase, "txt_VersionBase")
        Me.txt_VersionBase.MinValue = -2147483648
        Me.txt_VersionBase.Name = "txt_VersionBase"
        '
        'txt_IdBase
        '
        Me.txt_IdBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_IdBase, "txt_IdBase")
        Me.txt_IdBase.MinValue = -2147483648
        Me.txt_IdBase.Name = "txt_IdBase"
        '
        'btn_Sauvegarder
        '
        resources.ApplyResources(Me.btn_Sauvegarder, "btn_Sauvegarder")
        Me.btn_Sauvegarder.Name = "btn_Sauvegarder"
        '
        'txt_BaseName
        '
        resources.ApplyResources(Me.txt_BaseName, "txt_BaseName")
        Me.txt_BaseName.MinValue = -2147483648
        Me.txt_BaseName.Name = "txt_BaseName"
        Me.txt_BaseName.ReadOnly = True
        '
        'txt_Owner
        '
        resources.ApplyResources(Me.txt_Owner, "txt_Owner")
        Me.txt_Owner.MinValue = -2147483648
        Me.txt_Owner.Name = "txt_Owner"
        '
        'Grb_Options
        '
        Me.Grb_Options.Controls.Add(Me.chklis_Client_Cubes)
        Me.Grb_Options.Controls.Add(Me.chk_OptionGRC)
        resources.ApplyResources(Me.Grb_Options, "Grb_Options")
        Me.Grb_Options.Name = "Grb_Options"
        Me.Grb_Options.TabStop = False
        '
        'chklis_Client_Cubes
        '
        Me.chklis_Client_Cubes.CheckOnClick = True
        Me.chklis_Client_Cubes.FormattingEnabled = True
        resources.ApplyResources(Me.chklis_Client_Cubes, "chklis_Client_Cubes")
        Me.chklis_Client_Cubes.MultiColumn = True
        Me.chklis_Client_Cubes.Name = "chklis_Client_Cubes"
        '
        'chk_OptionGRC
        '
        resources.ApplyResources(Me.chk_OptionGRC, "chk_OptionGRC")
        Me.chk_OptionGRC.Name = "chk_OptionGRC"
        '
        'ong_Stats
        '
        Me.ong_Stats.Controls.Add(Me.gri_ListeFichiers)
        Me.ong_Stats.Controls.Add(Me.Panel8)
        Me.ong_Stats.Controls.Add(Me.Splitter1)
        Me.ong_Stats.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.ong_Stats, "ong_Stats")
        Me.ong_Stats.Name = "ong_Stats"
        '
        'gri_ListeFichiers
        '
        Me.gri_ListeFichiers.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeFichiers.BackColor = System.Drawing.Color.White
        Me.gri_ListeFichiers.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeFichiers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeFichiers.CaptionBackColor = System.Drawing.Color.LightYellow
        resources.ApplyResources(Me.gri_ListeFichiers, "gri_ListeFichiers")
        Me.gri_ListeFichiers.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeFichiers.DataMember = ""
        Me.gri_ListeFichiers.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeFichiers.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeFichiers.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeFichiers.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeFichiers.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeFichiers.Name = "gri_ListeFichiers"
        Me.gri_ListeFichiers.PreferredColumnWidth = 50
        Me.gri_ListeFichiers.PreferredRowHeight = 15
        Me.gri_ListeFichiers.ReadOnly = True
        Me.gri_ListeFichiers.RowHeaderWidth = 30
        Me.gri_ListeFichiers.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeFichiers.RowSelectionEnabled = False
        Me.gri_ListeFichiers.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeFichiers.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeFichiers.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeFichiers.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.btn_StatsImprimer)
        resources.ApplyResources(Me.Panel8, "Panel8")
        Me.Panel8.Name = "Panel8"
        '
        'btn_StatsImprimer
        '
        resources.ApplyResources(Me.btn_StatsImprimer, "btn_StatsImprimer")
        Me.btn_StatsImprimer.Name = "btn_StatsImprimer"
        '
        'Splitter1
        '
        Me.Splitter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txt_InfoSize)
        Me.Panel1.Controls.Add(Me.lbl_Fichiers)
        Me.Panel1.Controls.Add(Me.VsLine5)
        Me.Panel1.Controls.Add(Me.VsLine6)
        Me.Panel1.Controls.Add(Me.VsLine2)
        Me.Panel1.Controls.Add(Me.VsLine4)
        Me.Panel1.Controls.Add(Me.VsLine1)
        Me.Panel1.Controls.Add(Me.txt_InfoUnused)
        Me.Panel1.Controls.Add(Me.txt_InfoUnallocated)
        Me.Panel1.Controls.Add(Me.txt_InfoSize_Index)
        Me.Panel1.Controls.Add(Me.txt_InfoSize_Data)
        Me.Panel1.Controls.Add(Me.txt_InfoReserved)
        Me.Panel1.Controls.Add(Me.txt_InfoFileData)
        Me.Panel1.Controls.Add(Me.txt_InfoFileLog)
        Me.Panel1.Controls.Add(Me.VsLine3)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'txt_InfoSize
        '
        Me.txt_InfoSize.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoSize.DecimalDigits = 3
        resources.ApplyResources(Me.txt_InfoSize, "txt_InfoSize")
        Me.txt_InfoSize.MinValue = -2147483648
        Me.txt_InfoSize.Name = "txt_InfoSize"
        Me.txt_InfoSize.ReadOnly = True
        Me.txt_InfoSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoSize.ThousandsVisible = True
        Me.txt_InfoSize.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'lbl_Fichiers
        '
        resources.ApplyResources(Me.lbl_Fichiers, "lbl_Fichiers")
        Me.lbl_Fichiers.Name = "lbl_Fichiers"
        '
        'VsLine5
        '
        resources.ApplyResources(Me.VsLine5, "VsLine5")
        Me.VsLine5.Name = "VsLine5"
        Me.VsLine5.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine5.TabStop = False
        '
        'VsLine6
        '
        resources.ApplyResources(Me.VsLine6, "VsLine6")
        Me.VsLine6.Name = "VsLine6"
        Me.VsLine6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VsLine6.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine6.TabStop = False
        '
        'VsLine2
        '
        resources.ApplyResources(Me.VsLine2, "VsLine2")
        Me.VsLine2.Name = "VsLine2"
        Me.VsLine2.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine2.TabStop = False
        '
        'VsLine4
        '
        resources.ApplyResources(Me.VsLine4, "VsLine4")
        Me.VsLine4.Name = "VsLine4"
        Me.VsLine4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VsLine4.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine4.TabStop = False
        '
        'VsLine1
        '
        resources.ApplyResources(Me.VsLine1, "VsLine1")
        Me.VsLine1.Name = "VsLine1"
        Me.VsLine1.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine1.TabStop = False
        '
        'txt_InfoUnused
        '
        Me.txt_InfoUnused.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoUnused, "txt_InfoUnused")
        Me.txt_InfoUnused.MinValue = -2147483648
        Me.txt_InfoUnused.Name = "txt_InfoUnused"
        Me.txt_InfoUnused.ReadOnly = True
        Me.txt_InfoUnused.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoUnused.ThousandsVisible = True
        '
        'txt_InfoUnallocated
        '
        Me.txt_InfoUnallocated.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoUnallocated.DecimalDigits = 3
        resources.ApplyResources(Me.txt_InfoUnallocated, "txt_InfoUnallocated")
        Me.txt_InfoUnallocated.MinValue = -2147483648
        Me.txt_InfoUnallocated.Name = "txt_InfoUnallocated"
        Me.txt_InfoUnallocated.ReadOnly = True
        Me.txt_InfoUnallocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoUnallocated.ThousandsVisible = True
        '
        'txt_InfoSize_Index
        '
        Me.txt_InfoSize_Index.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoSize_Index, "txt_InfoSize_Index")
        Me.txt_InfoSize_Index.MinValue = -2147483648
        Me.txt_InfoSize_Index.Name = "txt_InfoSize_Index"
        Me.txt_InfoSize_Index.ReadOnly = True
        Me.txt_InfoSize_Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoSize_Index.ThousandsVisible = True
        Me.txt_InfoSize_Index.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoSize_Data
        '
        Me.txt_InfoSize_Data.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoSize_Data, "txt_InfoSize_Data")
        Me.txt_InfoSize_Data.MinValue = -2147483648
        Me.txt_InfoSize_Data.Name = "txt_InfoSize_Data"
        Me.txt_InfoSize_Data.ReadOnly = True
        Me.txt_InfoSize_Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoSize_Data.ThousandsVisible = True
        Me.txt_InfoSize_Data.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoReserved
        '
        Me.txt_InfoReserved.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoReserved.BoxText = "0"
        resources.ApplyResources(Me.txt_InfoReserved, "txt_InfoReserved")
        Me.txt_InfoReserved.MinValue = -2147483648
        Me.txt_InfoReserved.Name = "txt_InfoReserved"
        Me.txt_InfoReserved.ReadOnly = True
        Me.txt_InfoReserved.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoReserved.ThousandsVisible = True
        Me.txt_InfoReserved.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoFileData
        '
        Me.txt_InfoFileData.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoFileData, "txt_InfoFileData")
        Me.txt_InfoFileData.MinValue = -2147483648
        Me.txt_InfoFileData.Name = "txt_InfoFileData"
        Me.txt_InfoFileData.ReadOnly = True
        Me.txt_InfoFileData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoFileData.ThousandsVisible = True
        '
        'txt_InfoFileLog
        '
        Me.txt_InfoFileLog.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoFileLog, "txt_InfoFileLog")
        Me.txt_InfoFileLog.MinValue = -2147483648
        Me.txt_InfoFileLog.Name = "txt_InfoFileLog"
        Me.txt_InfoFileLog.ReadOnly = True
        Me.txt_InfoFileLog.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoFileLog.ThousandsVisible = True
        '
        'VsLine3
        '
        resources.ApplyResources(Me.VsLine3, "VsLine3")
        Me.VsLine3.Name = "VsLine3"
        Me.VsLine3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.VsLine3.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Sunken
        Me.VsLine3.TabStop = False
        '
        'ong_Tables
        '
        Me.ong_Tables.Controls.Add(Me.gri_ListeTables)
        Me.ong_Tables.Controls.Add(Me.Panel9)
        Me.ong_Tables.Controls.Add(Me.Panel7)
        resources.ApplyResources(Me.ong_Tables, "ong_Tables")
        Me.ong_Tables.Name = "ong_Tables"
        '
        'gri_ListeTables
        '
        Me.gri_ListeTables.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeTables.BackColor = System.Drawing.Color.White
        Me.gri_ListeTables.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeTables.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeTables.CaptionBackColor = System.Drawing.Color.LightYellow
        resources.ApplyResources(Me.gri_ListeTables, "gri_ListeTables")
        Me.gri_ListeTables.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeTables.DataMember = ""
        Me.gri_ListeTables.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeTables.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeTables.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeTables.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeTables.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeTables.Name = "gri_ListeTables"
        Me.gri_ListeTables.PreferredColumnWidth = 50
        Me.gri_ListeTables.PreferredRowHeight = 15
        Me.gri_ListeTables.ReadOnly = True
        Me.gri_ListeTables.RowHeaderWidth = 30
        Me.gri_ListeTables.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeTables.RowSelectionEnabled = False
        Me.gri_ListeTables.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeTables.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeTables.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeTables.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.btn_TablesImprimer)
        resources.ApplyResources(Me.Panel9, "Panel9")
        Me.Panel9.Name = "Panel9"
        '
        'btn_TablesImprimer
        '
        resources.ApplyResources(Me.btn_TablesImprimer, "btn_TablesImprimer")
        Me.btn_TablesImprimer.Name = "btn_TablesImprimer"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.chk_FiltreTableSys)
        Me.Panel7.Controls.Add(Me.chk_FiltreTableTech)
        Me.Panel7.Controls.Add(Me.Chk_FiltreTableCube)
        Me.Panel7.Controls.Add(Me.chk_FiltreTableParam)
        Me.Panel7.Controls.Add(Me.chk_FiltreTableData)
        resources.ApplyResources(Me.Panel7, "Panel7")
        Me.Panel7.Name = "Panel7"
        '
        'chk_FiltreTableSys
        '
        resources.ApplyResources(Me.chk_FiltreTableSys, "chk_FiltreTableSys")
        Me.chk_FiltreTableSys.Name = "chk_FiltreTableSys"
        '
        'chk_FiltreTableTech
        '
        resources.ApplyResources(Me.chk_FiltreTableTech, "chk_FiltreTableTech")
        Me.chk_FiltreTableTech.Name = "chk_FiltreTableTech"
        '
        'Chk_FiltreTableCube
        '
        resources.ApplyResources(Me.Chk_FiltreTableCube, "Chk_FiltreTableCube")
        Me.Chk_FiltreTableCube.Name = "Chk_FiltreTableCube"
        '
        'chk_FiltreTableParam
        '
        resources.ApplyResources(Me.chk_FiltreTableParam, "chk_FiltreTableParam")
        Me.chk_FiltreTableParam.Name = "chk_FiltreTableParam"
        '
        'chk_FiltreTableData
        '
        resources.ApplyResources(Me.chk_FiltreTableData, "chk_FiltreTableData")
        Me.chk_FiltreTableData.Name = "chk_FiltreTableData"
        '
        'ong_Modif
        '
        Me.ong_Modif.Controls.Add(Me.gri_ListeModif)
        Me.ong_Modif.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.ong_Modif, "ong_Modif")
        Me.ong_Modif.Name = "ong_Modif"
        '
        'gri_ListeModif
        '
        Me.gri_ListeModif.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeModif.BackColor = System.Drawing.Color.White
        Me.gri_ListeModif.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeModif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeModif.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeModif, "gri_ListeModif")
        Me.gri_ListeModif.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeModif.DataMember = ""
        Me.gri_ListeModif.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeModif.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeModif.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeModif.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeModif.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeModif.Name = "gri_ListeModif"
        Me.gri_ListeModif.PreferredColumnWidth = 50
        Me.gri_ListeModif.PreferredRowHeight = 15
        Me.gri_ListeModif.ReadOnly = True
        Me.gri_ListeModif.RowHeaderWidth = 30
        Me.gri_ListeModif.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeModif.RowSelectionEnabled = False
        Me.gri_ListeModif.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeModif.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeModif.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeModif.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btn_RechercherModifCle)
        Me.Panel4.Controls.Add(Me.btn_InitRechercherModifCle)
        Me.Panel4.Controls.Add(Me.txt_FiltreModifCleTable)
        Me.Panel4.Controls.Add(Me.cbo_FiltreModifTable)
        Me.Panel4.Controls.Add(Me.cbo_FiltreModifColonne)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'btn_RechercherModifCle
        '
        resources.ApplyResources(Me.btn_RechercherModifCle, "btn_RechercherModifCle")
        Me.btn_RechercherModifCle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherModifCle.Name = "btn_RechercherModifCle"
        '
        'btn_InitRechercherModifCle
        '
        resources.ApplyResources(Me.btn_InitRechercherModifCle, "btn_InitRechercherModifCle")
        Me.btn_InitRechercherModifCle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherModifCle.Name = "btn_InitRechercherModifCle"
        '
        'txt_FiltreModifCleTable
        '
        Me.txt_FiltreModifCleTable.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_FiltreModifCleTable, "txt_FiltreModifCleTable")
        Me.txt_FiltreModifCleTable.LabelUnderLine = False
        Me.txt_FiltreModifCleTable.MaxLength = 99
        Me.txt_FiltreModifCleTable.MaxValue = CType(1000000000, Long)
        Me.txt_FiltreModifCleTable.Name = "txt_FiltreModifCleTable"
        Me.txt_FiltreModifCleTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo_FiltreModifTable
        '
        Me.cbo_FiltreModifTable.ImageList = Nothing
        Me.cbo_FiltreModifTable.Item0ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.cbo_FiltreModifTable, "cbo_FiltreModifTable")
        Me.cbo_FiltreModifTable.LabelUnderLine = False
        Me.cbo_FiltreModifTable.LbtnButtonEnabled = False
        Me.cbo_FiltreModifTable.Name = "cbo_FiltreModifTable"
        Me.cbo_FiltreModifTable.RbtnButtonEnabled = False
        '
        'cbo_FiltreModifColonne
        '
        Me.cbo_FiltreModifColonne.ImageList = Nothing
        Me.cbo_FiltreModifColonne.Item0ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.cbo_FiltreModifColonne, "cbo_FiltreModifColonne")
        Me.cbo_FiltreModifColonne.LabelUnderLine = False
        Me.cbo_FiltreModifColonne.LbtnButtonEnabled = False
        Me.cbo_FiltreModifColonne.Name = "cbo_FiltreModifColonne"
        Me.cbo_FiltreModifColonne.RbtnButtonEnabled = False
        '
        'ong_ReferenceERP
        '
        Me.ong_ReferenceERP.Controls.Add(Me.gri_ListeReferenceERP)
        resources.ApplyResources(Me.ong_ReferenceERP, "ong_ReferenceERP")
        Me.ong_ReferenceERP.Name = "ong_ReferenceERP"
        '
        'gri_ListeReferenceERP
        '
        Me.gri_ListeReferenceERP.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeReferenceERP.BackColor = System.Drawing.Color.White
        Me.gri_ListeReferenceERP.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeReferenceERP.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeReferenceERP.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeReferenceERP, "gri_ListeReferenceERP")
        Me.gri_ListeReferenceERP.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeReferenceERP.DataMember = ""
        Me.gri_ListeReferenceERP.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeReferenceERP.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeReferenceERP.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeReferenceERP.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeReferenceERP.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeReferenceERP.Name = "gri_ListeReferenceERP"
        Me.gri_ListeReferenceERP.PreferredColumnWidth = 50
        Me.gri_ListeReferenceERP.PreferredRowHeight = 15
        Me.gri_ListeReferenceERP.ReadOnly = True
        Me.gri_ListeReferenceERP.RowHeaderWidth = 30
        Me.gri_ListeReferenceERP.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeReferenceERP.RowSelectionEnabled = False
        Me.gri_ListeReferenceERP.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeReferenceERP.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeReferenceERP.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeReferenceERP.TabStop = False
        '
        'ong_Maintenance
        '
        Me.ong_Maintenance.Controls.Add(Me.btn_CompacterBase)
        Me.ong_Maintenance.Controls.Add(Me.lbl_CompacterBase)
        Me.ong_Maintenance.Controls.Add(Me.btn_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.chk_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.lbl_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.lbl_ComInitBaseClient)
        Me.ong_Maintenance.Controls.Add(Me.chk_InitBaseClient)
        Me.ong_Maintenance.Controls.Add(Me.btn_InitBaseClient)
        Me.ong_Maintenance.Controls.Add(Me.lbl_ModeEmploi)
        Me.ong_Maintenance.Controls.Add(Me.lbl_Warning)
        resources.ApplyResources(Me.ong_Maintenance, "ong_Maintenance")
        Me.ong_Maintenance.Name = "ong_Maintenance"
        '
        'btn_CompacterBase
        '
        resources.ApplyResources(Me.btn_CompacterBase, "btn_CompacterBase")
        Me.btn_CompacterBase.Name = "btn_CompacterBase"
        '
        'lbl_CompacterBase
        '
        resources.ApplyResources(Me.lbl_CompacterBase, "lbl_CompacterBase")
        Me.lbl_CompacterBase.Name = "lbl_CompacterBase"
        '
        'btn_DropBase
        '
        resources.ApplyResources(Me.btn_DropBase, "btn_DropBase")
        Me.btn_DropBase.Name = "btn_DropBase"
        '
        'chk_DropBase
        '
        resources.ApplyResources(Me.chk_DropBase, "chk_DropBase")
        Me.chk_DropBase.Name = "chk_DropBase"
        '
        'lbl_DropBase
        '
        resources.ApplyResources(Me.lbl_DropBase, "lbl_DropBase")
        Me.lbl_DropBase.Name = "lbl_DropBase"
        '
        'lbl_ComInitBaseClient
        '
        resources.ApplyResources(Me.lbl_ComInitBaseClient, "lbl_ComInitBaseClient")
        Me.lbl_ComInitBaseClient.Name = "lbl_ComInitBaseClient"
        '
        'chk_InitBaseClient
        '
        resources.ApplyResources(Me.chk_InitBaseClient, "chk_InitBaseClient")
        Me.chk_InitBaseClient.Name = "chk_InitBaseClient"
        '
        'btn_InitBaseClient
        '
        resources.ApplyResources(Me.btn_InitBaseClient, "btn_InitBaseClient")
        Me.btn_InitBaseClient.Name = "btn_InitBaseClient"
        '
        'lbl_ModeEmploi
        '
        resources.ApplyResources(Me.lbl_ModeEmploi, "lbl_ModeEmploi")
        Me.lbl_ModeEmploi.Name = "lbl_ModeEmploi"
        '
        'lbl_Warning
        '
        Me.lbl_Warning.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lbl_Warning, "lbl_Warning")
        Me.lbl_Warning.Name = "lbl_Warning"
        '
        'ListImage_boutons
        '
        Me.ListImage_boutons.ImageStream = CType(resources.GetObject("ListImage_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListImage_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.ListImage_boutons.Images.SetKeyName(0, "")
        Me.ListImage_boutons.Images.SetKeyName(1, "")
        Me.ListImage_boutons.Images.SetKeyName(2, "")
        '
        'Panel2
        '
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'bar_Statut
        '
        resources.ApplyResources(Me.bar_Statut, "bar_Statut")
        Me.bar_Statut.Name = "bar_Statut"
        Me.bar_Statut.SizingGrip = False
        '
        'Panel_bas
        '
        Me.Panel_bas.Controls.Add(Me.btn_Fermer)
        resources.ApplyResources(Me.Panel_bas, "Panel_bas")
        Me.Panel_bas.Name = "Panel_bas"
        '
        'btn_Fermer
        '
        resources.ApplyResources(Me.btn_Fermer, "btn_Fermer")
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'frmAdminClient
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ongr_AdminClient)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_bas)
        Me.Name = "frmAdminClient"
        Me.Ongr_AdminClient.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.Grp_Informations.ResumeLayout(False)
        Me.Grb_Options.ResumeLayout(False)
        Me.ong_Stats.ResumeLayout(False)
        CType(Me.gri_ListeFichiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ong_Tables.ResumeLayout(False)
        CType(Me.gri_ListeTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ong_Modif.ResumeLayout(False)
        CType(Me.gri_ListeModif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ong_ReferenceERP.ResumeLayout(False)
        CType(Me.gri_ListeReferenceERP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Maintenance.ResumeLayout(False)
        Me.Panel_bas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ong_Maintenance As System.Windows.Forms.TabPage
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents gri_ListeModif As CalreVo.Controls.VSDataGrid
    Friend WithEvents cbo_FiltreModifTable As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_FiltreModifColonne As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_FiltreModifCleTable As CalreVo.Controls.VSTextBox
    Friend WithEvents ListImage_boutons As System.Windows.Forms.ImageList
    Friend WithEvents bar_Statut As System.Windows.Forms.StatusBar
    Friend WithEvents ong_General As System.Windows.Forms.TabPage
    Friend WithEvents lbl_ModeEmploi As System.Windows.Forms.Label
    Friend WithEvents lbl_Warning As System.Windows.Forms.Label
    Friend WithEvents ong_Stats As System.Windows.Forms.TabPage
    Friend WithEvents Ongr_AdminClient As System.Windows.Forms.TabControl
    Friend WithEvents ong_Modif As System.Windows.Forms.TabPage
    Friend WithEvents chk_InitBaseClient As System.Windows.Forms.CheckBox
    Friend WithEvents btn_InitBaseClient As System.Windows.Forms.Button
    Friend WithEvents txt_Owner As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Sauvegarder As System.Windows.Forms.Button
    Friend WithEvents txt_IdBase As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_VersionBase As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_BaseName As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_RechercherModifCle As System.Windows.Forms.Button
    Friend WithEvents btn_InitRechercherModifCle As System.Windows.Forms.Button
    Friend WithEvents lbl_ComInitBaseClient As System.Windows.Forms.Label
    Friend WithEvents ong_Tables As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListeTables As CalreVo.Controls.VSDataGrid
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents chk_FiltreTableData As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreTableParam As System.Windows.Forms.CheckBox
    Friend WithEvents chk_FiltreTableSys As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents txt_InfoSize As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine5 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine6 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine2 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine4 As CalreVo.Controls.VSLine
    Friend WithEvents VsLine1 As CalreVo.Controls.VSLine
    Friend WithEvents txt_InfoUnused As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoUnallocated As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoSize_Index As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoSize_Data As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoReserved As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoFileData As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_InfoFileLog As CalreVo.Controls.VSTextBox
    Friend WithEvents VsLine3 As CalreVo.Controls.VSLine
    Friend WithEvents gri_ListeFichiers As CalreVo.Controls.VSDataGrid
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents chk_FiltreTableTech As System.Windows.Forms.CheckBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btn_StatsImprimer As System.Windows.Forms.Button
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents btn_TablesImprimer As System.Windows.Forms.Button
    Friend WithEvents btn_DropBase As System.Windows.Forms.Button
    Friend WithEvents chk_DropBase As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_DropBase As System.Windows.Forms.Label
    Friend WithEvents ong_ReferenceERP As System.Windows.Forms.TabPage
    Friend WithEvents gri_ListeReferenceERP As CalreVo.Controls.VSDataGrid
    Friend WithEvents Panel_bas As System.Windows.Forms.Panel
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents lbl_Fichiers As System.Windows.Forms.Label
    Friend WithEvents btn_CompacterBase As System.Windows.Forms.Button
    Friend WithEvents Grb_Options As System.Windows.Forms.GroupBox
    Friend WithEvents chk_OptionGRC As System.Windows.Forms.CheckBox
    Friend WithEvents Grp_Informations As System.Windows.Forms.GroupBox
    Friend WithEvents txt_VersionBaseCube As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_OwnerOnly As System.Windows.Forms.CheckBox
    Friend WithEvents txt_BaseDescription As CalreVo.Controls.VSTextBox
    Friend WithEvents chklis_Client_Cubes As System.Windows.Forms.CheckedListBox
    Friend WithEvents Chk_FiltreTableCube As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_CompacterBase As System.Windows.Forms.Label
    Friend WithEvents chk_SyncERP As System.Windows.Forms.CheckBox

End Class
