Imports ReflexClient_sa.LogManager
Imports ReflexClient_sa.NetManager
Imports ReflexClient_sa.SystemManager
Imports CalreVo.Controls

Imports ReflexClient_sa.DataBaseManager
Imports ReflexClient_sa.Objet
Imports ReflexClient_sa.FrameManager

Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminServeur))
        Me.ListImage_boutons = New System.Windows.Forms.ImageList(Me.components)
        Me.Ongr_AdminServeur = New System.Windows.Forms.TabControl()
        Me.ong_General = New System.Windows.Forms.TabPage()
        Me.grb_Caracteristiques = New System.Windows.Forms.GroupBox()
        Me.txt_VersionBase = New CalreVo.Controls.VSTextBox()
        Me.btn_ModifierSrvBaseDescription = New System.Windows.Forms.Button()
        Me.btn_ModifierSrvOrganisation = New System.Windows.Forms.Button()
        Me.txt_SrvHost = New CalreVo.Controls.VSTextBox()
        Me.txt_SrvBaseDescription = New CalreVo.Controls.VSTextBox()
        Me.txt_SrvBase = New CalreVo.Controls.VSTextBox()
        Me.txt_SrvOrganisation = New CalreVo.Controls.VSTextBox()
        Me.grp_EtatServeur = New System.Windows.Forms.GroupBox()
        Me.lbl_Maintenance = New System.Windows.Forms.Label()
        Me.lbl_Lock = New System.Windows.Forms.Label()
        Me.lbl_ComMaintenance = New System.Windows.Forms.Label()
        Me.btn_BasculerMaintenance = New System.Windows.Forms.Button()
        Me.grb_Options = New System.Windows.Forms.GroupBox()
        Me.chklis_Serveur_Cubes = New System.Windows.Forms.CheckedListBox()
        Me.btn_ModifierOptions = New System.Windows.Forms.Button()
        Me.chk_OptionGRC = New System.Windows.Forms.CheckBox()
        Me.ong_Preferences = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_NbJours_Password = New CalreVo.Controls.VSTextBox()
        Me.VsLine_Pref5 = New CalreVo.Controls.VSLine()
        Me.cbo_pref_opport_indic_unite = New CalreVo.Controls.VSComboBox()
        Me.txt_pref_opport_indic_calcule_lib = New CalreVo.Controls.VSTextBox()
        Me.txt_pref_opport_indic_lib = New CalreVo.Controls.VSTextBox()
        Me.VsLine_Pref4 = New CalreVo.Controls.VSLine()
        Me.btn_Envoi_Mail_Test = New System.Windows.Forms.Button()
        Me.btn_Sauvegarder_Preferences = New System.Windows.Forms.Button()
        Me.VsLine_Pref1 = New CalreVo.Controls.VSLine()
        Me.txt_NbJours_Alerte = New CalreVo.Controls.VSTextBox()
        Me.txt_Symb_Devise = New CalreVo.Controls.VSTextBox()
        Me.VsLine_Pref2 = New CalreVo.Controls.VSLine()
        Me.VsLine_Pref3 = New CalreVo.Controls.VSLine()
        Me.txt_SmtpServer = New CalreVo.Controls.VSTextBox()
        Me.txt_AdminEmail = New CalreVo.Controls.VSTextBox()
        Me.txt_AdminName = New CalreVo.Controls.VSTextBox()
        Me.ong_Bases = New System.Windows.Forms.TabPage()
        Me.bar_bases = New System.Windows.Forms.ToolBar()
        Me.btn_bar_Base_Ajouter = New System.Windows.Forms.ToolBarButton()
        Me.btn_bar_Base_Modifier = New System.Windows.Forms.ToolBarButton()
        Me.btn_bar_Base_Zoomer = New System.Windows.Forms.ToolBarButton()
        Me.gri_ListeBases = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeBase = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ZoomBase = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.btn_Administrer = New System.Windows.Forms.Button()
        Me.btn_BasesImprimer = New System.Windows.Forms.Button()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_InitRechercherMachine = New System.Windows.Forms.Button()
        Me.btn_RechercherMachine = New System.Windows.Forms.Button()
        Me.txt_FiltreBaseMachine = New CalreVo.Controls.VSTextBox()
        Me.chk_FiltreBaseInactive = New System.Windows.Forms.CheckBox()
        Me.ong_Stats = New System.Windows.Forms.TabPage()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.gri_ListeFichiers = New CalreVo.Controls.VSDataGrid()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_StatsImprimer = New System.Windows.Forms.Button()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txt_InfoSize = New CalreVo.Controls.VSTextBox()
        Me.lbl_Fichiers = New System.Windows.Forms.Label()
        Me.VsLine5 = New CalreVo.Controls.VSLine()
        Me.VsLine6 = New CalreVo.Controls.VSLine()
        Me.VsLine2 = New CalreVo.Controls.VSLine()
        Me.VsLine4 = New CalreVo.Controls.VSLine()
        Me.VsLine1 = New CalreVo.Controls.VSLine()
        Me.txt_InfoUnused = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoUnallocated = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoSize_Index = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoSize_Data = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoReserved = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoFileData = New CalreVo.Controls.VSTextBox()
        Me.txt_InfoFileLog = New CalreVo.Controls.VSTextBox()
        Me.VsLine3 = New CalreVo.Controls.VSLine()
        Me.ong_Tables = New System.Windows.Forms.TabPage()
        Me.gri_ListeTables = New CalreVo.Controls.VSDataGrid()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btn_TablesImprimer = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.chk_FiltreTableSys = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreTableTech = New System.Windows.Forms.CheckBox()
        Me.Chk_FiltreTableCube = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreTableParam = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreTableData = New System.Windows.Forms.CheckBox()
        Me.ong_Sessions = New System.Windows.Forms.TabPage()
        Me.bar_Session = New System.Windows.Forms.ToolBar()
        Me.btn_bar_Session_Modifier = New System.Windows.Forms.ToolBarButton()
        Me.btn_bar_Session_zoomer = New System.Windows.Forms.ToolBarButton()
        Me.gri_ListeSession = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeSession = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_ModifierSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ZoomSession = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chk_FiltreSessionDoc = New System.Windows.Forms.CheckBox()
        Me.dat_FiltreSessionDebut = New CalreVo.Controls.VSDateTimeBox()
        Me.btn_InitRechercherSession = New System.Windows.Forms.Button()
        Me.btn_RechercherSession = New System.Windows.Forms.Button()
        Me.chk_FiltreSessionErreur = New System.Windows.Forms.CheckBox()
        Me.txt_FiltreSessionId = New CalreVo.Controls.VSTextBox()
        Me.dat_FiltreSessionFin = New CalreVo.Controls.VSDateTimeBox()
        Me.txt_FiltreSessionBase = New CalreVo.Controls.VSTextBox()
        Me.ong_Histo = New System.Windows.Forms.TabPage()
        Me.gri_ListeModifHisto = New CalreVo.Controls.VSDataGrid()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn_RechercherModifHistoCle = New System.Windows.Forms.Button()
        Me.btn_InitRechercherModifHistoCle = New System.Windows.Forms.Button()
        Me.txt_FiltreModifHistoBase = New CalreVo.Controls.VSTextBox()
        Me.txt_FiltreModifHistoCleTable = New CalreVo.Controls.VSTextBox()
        Me.txt_FiltreModifHistoSession = New CalreVo.Controls.VSTextBox()
        Me.cbo_FiltreModifHistoTable = New CalreVo.Controls.VSComboBox()
        Me.cbo_FiltreModifHistoColonne = New CalreVo.Controls.VSComboBox()
        Me.btn_RechercherModifHisto = New System.Windows.Forms.Button()
        Me.btn_InitRechercherModifHisto = New System.Windows.Forms.Button()
        Me.ong_Traitement = New System.Windows.Forms.TabPage()
        Me.gri_ListeTraitement = New CalreVo.Controls.VSDataGrid()
        Me.ong_Maintenance = New System.Windows.Forms.TabPage()
        Me.btn_Export_XML = New System.Windows.Forms.Button()
        Me.lbl_Export_XML = New System.Windows.Forms.Label()
        Me.btn_CompacterBase = New System.Windows.Forms.Button()
        Me.lbl_CompacterBase = New System.Windows.Forms.Label()
        Me.pic_DropBase = New System.Windows.Forms.PictureBox()
        Me.pic_InitBaseServeur = New System.Windows.Forms.PictureBox()
        Me.chk_InitBaseServeur = New System.Windows.Forms.CheckBox()
        Me.chk_SupprLock = New System.Windows.Forms.CheckBox()
        Me.lbl_ModeEmploi = New System.Windows.Forms.Label()
        Me.lbl_Warning = New System.Windows.Forms.Label()
        Me.btn_InitBaseServeur = New System.Windows.Forms.Button()
        Me.btn_SupprLock = New System.Windows.Forms.Button()
        Me.lbl_SupprLock = New System.Windows.Forms.Label()
        Me.lbl_InitBaseServeur = New System.Windows.Forms.Label()
        Me.btn_DropBase = New System.Windows.Forms.Button()
        Me.chk_DropBase = New System.Windows.Forms.CheckBox()
        Me.lbl_DropBase = New System.Windows.Forms.Label()
        Me.btn_PurgeHisto = New System.Windows.Forms.Button()
        Me.chk_PurgeHisto = New System.Windows.Forms.CheckBox()
        Me.lbl_PurgeHisto = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.bar_Statut = New System.Windows.Forms.StatusBar()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.btn_Fermer = New System.Windows.Forms.Button()
        Me.Panel_bas = New System.Windows.Forms.Panel()
        Me.Ongr_AdminServeur.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.grb_Caracteristiques.SuspendLayout()
        Me.grp_EtatServeur.SuspendLayout()
        Me.grb_Options.SuspendLayout()
        Me.ong_Preferences.SuspendLayout()
        Me.ong_Bases.SuspendLayout()
        CType(Me.gri_ListeBases, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeBase.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.ong_Stats.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.gri_ListeFichiers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ong_Tables.SuspendLayout()
        CType(Me.gri_ListeTables, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.ong_Sessions.SuspendLayout()
        CType(Me.gri_ListeSession, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeSession.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.ong_Histo.SuspendLayout()
        CType(Me.gri_ListeModifHisto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.ong_Traitement.SuspendLayout()
        CType(Me.gri_ListeTraitement, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Maintenance.SuspendLayout()
        CType(Me.pic_DropBase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_InitBaseServeur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_bas.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListImage_boutons
        '
        Me.ListImage_boutons.ImageStream = CType(resources.GetObject("ListImage_boutons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ListImage_boutons.TransparentColor = System.Drawing.Color.Transparent
        Me.ListImage_boutons.Images.SetKeyName(0, "")
        Me.ListImage_boutons.Images.SetKeyName(1, "")
        Me.ListImage_boutons.Images.SetKeyName(2, "")
        '
        'Ongr_AdminServeur
        '
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_General)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Preferences)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Bases)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Stats)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Tables)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Sessions)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Histo)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Traitement)
        Me.Ongr_AdminServeur.Controls.Add(Me.ong_Maintenance)
        resources.ApplyResources(Me.Ongr_AdminServeur, "Ongr_AdminServeur")
        Me.Ongr_AdminServeur.Name = "Ongr_AdminServeur"
        Me.Ongr_AdminServeur.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.Controls.Add(Me.grb_Caracteristiques)
        Me.ong_General.Controls.Add(Me.grp_EtatServeur)
        Me.ong_General.Controls.Add(Me.grb_Options)
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.Name = "ong_General"
        Me.ong_General.UseVisualStyleBackColor = True
        '
        'grb_Caracteristiques
        '
        Me.grb_Caracteristiques.Controls.Add(Me.txt_VersionBase)
        Me.grb_Caracteristiques.Controls.Add(Me.btn_ModifierSrvBaseDescription)
        Me.grb_Caracteristiques.Controls.Add(Me.btn_ModifierSrvOrganisation)
        Me.grb_Caracteristiques.Controls.Add(Me.txt_SrvHost)
        Me.grb_Caracteristiques.Controls.Add(Me.txt_SrvBaseDescription)
        Me.grb_Caracteristiques.Controls.Add(Me.txt_SrvBase)
        Me.grb_Caracteristiques.Controls.Add(Me.txt_SrvOrganisation)
        resources.ApplyResources(Me.grb_Caracteristiques, "grb_Caracteristiques")
        Me.grb_Caracteristiques.Name = "grb_Caracteristiques"
        Me.grb_Caracteristiques.TabStop = False
        '
        'txt_VersionBase
        '
        Me.txt_VersionBase.Autoscaling = True
        Me.txt_VersionBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_VersionBase, "txt_VersionBase")
        Me.txt_VersionBase.MinValue = Integer.MinValue
        Me.txt_VersionBase.Name = "txt_VersionBase"
        '
        'btn_ModifierSrvBaseDescription
        '
        resources.ApplyResources(Me.btn_ModifierSrvBaseDescription, "btn_ModifierSrvBaseDescription")
        Me.btn_ModifierSrvBaseDescription.Name = "btn_ModifierSrvBaseDescription"
        '
        'btn_ModifierSrvOrganisation
        '
        resources.ApplyResources(Me.btn_ModifierSrvOrganisation, "btn_ModifierSrvOrganisation")
        Me.btn_ModifierSrvOrganisation.Name = "btn_ModifierSrvOrganisation"
        '
        'txt_SrvHost
        '
        Me.txt_SrvHost.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvHost, "txt_SrvHost")
        Me.txt_SrvHost.MinValue = Integer.MinValue
        Me.txt_SrvHost.Name = "txt_SrvHost"
        Me.txt_SrvHost.ReadOnly = True
        '
        'txt_SrvBaseDescription
        '
        Me.txt_SrvBaseDescription.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvBaseDescription, "txt_SrvBaseDescription")
        Me.txt_SrvBaseDescription.MinValue = Integer.MinValue
        Me.txt_SrvBaseDescription.Name = "txt_SrvBaseDescription"
        '
        'txt_SrvBase
        '
        Me.txt_SrvBase.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvBase, "txt_SrvBase")
        Me.txt_SrvBase.MinValue = Integer.MinValue
        Me.txt_SrvBase.Name = "txt_SrvBase"
        Me.txt_SrvBase.ReadOnly = True
        '
        'txt_SrvOrganisation
        '
        Me.txt_SrvOrganisation.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvOrganisation, "txt_SrvOrganisation")
        Me.txt_SrvOrganisation.MinValue = Integer.MinValue
        Me.txt_SrvOrganisation.Name = "txt_SrvOrganisation"
        '
        'grp_EtatServeur
        '
        Me.grp_EtatServeur.Controls.Add(Me.lbl_Maintenance)
        Me.grp_EtatServeur.Controls.Add(Me.lbl_Lock)
        Me.grp_EtatServeur.Controls.Add(Me.lbl_ComMaintenance)
        Me.grp_EtatServeur.Controls.Add(Me.btn_BasculerMaintenance)
        resources.ApplyResources(Me.grp_EtatServeur, "grp_EtatServeur")
        Me.grp_EtatServeur.Name = "grp_EtatServeur"
        Me.grp_EtatServeur.TabStop = False
        '
        'lbl_Maintenance
        '
        Me.lbl_Maintenance.BackColor = System.Drawing.Color.PaleGreen
        Me.lbl_Maintenance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lbl_Maintenance, "lbl_Maintenance")
        Me.lbl_Maintenance.ForeColor = System.Drawing.Color.Black
        Me.lbl_Maintenance.Name = "lbl_Maintenance"
        '
        'lbl_Lock
        '
        Me.lbl_Lock.BackColor = System.Drawing.Color.PaleGreen
        Me.lbl_Lock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lbl_Lock, "lbl_Lock")
        Me.lbl_Lock.ForeColor = System.Drawing.Color.Black
        Me.lbl_Lock.Name = "lbl_Lock"
        '
        'lbl_ComMaintenance
        '
        Me.lbl_ComMaintenance.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lbl_ComMaintenance, "lbl_ComMaintenance")
        Me.lbl_ComMaintenance.Name = "lbl_ComMaintenance"
        '
        'btn_BasculerMaintenance
        '
        resources.ApplyResources(Me.btn_BasculerMaintenance, "btn_BasculerMaintenance")
        Me.btn_BasculerMaintenance.Name = "btn_BasculerMaintenance"
        '
        'grb_Options
        '
        Me.grb_Options.Controls.Add(Me.chklis_Serveur_Cubes)
        Me.grb_Options.Controls.Add(Me.btn_ModifierOptions)
        Me.grb_Options.Controls.Add(Me.chk_OptionGRC)
        resources.ApplyResources(Me.grb_Options, "grb_Options")
        Me.grb_Options.Name = "grb_Options"
        Me.grb_Options.TabStop = False
        '
        'chklis_Serveur_Cubes
        '
        Me.chklis_Serveur_Cubes.CheckOnClick = True
        Me.chklis_Serveur_Cubes.FormattingEnabled = True
        resources.ApplyResources(Me.chklis_Serveur_Cubes, "chklis_Serveur_Cubes")
        Me.chklis_Serveur_Cubes.MultiColumn = True
        Me.chklis_Serveur_Cubes.Name = "chklis_Serveur_Cubes"
        '
        'btn_ModifierOptions
        '
        resources.ApplyResources(Me.btn_ModifierOptions, "btn_ModifierOptions")
        Me.btn_ModifierOptions.Name = "btn_ModifierOptions"
        '
        'chk_OptionGRC
        '
        resources.ApplyResources(Me.chk_OptionGRC, "chk_OptionGRC")
        Me.chk_OptionGRC.Name = "chk_OptionGRC"
        '
        'ong_Preferences
        '
        Me.ong_Preferences.Controls.Add(Me.Label1)
        Me.ong_Preferences.Controls.Add(Me.txt_NbJours_Password)
        Me.ong_Preferences.Controls.Add(Me.VsLine_Pref5)
        Me.ong_Preferences.Controls.Add(Me.cbo_pref_opport_indic_unite)
        Me.ong_Preferences.Controls.Add(Me.txt_pref_opport_indic_calcule_lib)
        Me.ong_Preferences.Controls.Add(Me.txt_pref_opport_indic_lib)
        Me.ong_Preferences.Controls.Add(Me.VsLine_Pref4)
        Me.ong_Preferences.Controls.Add(Me.btn_Envoi_Mail_Test)
        Me.ong_Preferences.Controls.Add(Me.btn_Sauvegarder_Preferences)
        Me.ong_Preferences.Controls.Add(Me.VsLine_Pref1)
        Me.ong_Preferences.Controls.Add(Me.txt_NbJours_Alerte)
        Me.ong_Preferences.Controls.Add(Me.txt_Symb_Devise)
        Me.ong_Preferences.Controls.Add(Me.VsLine_Pref2)
        Me.ong_Preferences.Controls.Add(Me.VsLine_Pref3)
        Me.ong_Preferences.Controls.Add(Me.txt_SmtpServer)
        Me.ong_Preferences.Controls.Add(Me.txt_AdminEmail)
        Me.ong_Preferences.Controls.Add(Me.txt_AdminName)
        resources.ApplyResources(Me.ong_Preferences, "ong_Preferences")
        Me.ong_Preferences.Name = "ong_Preferences"
        Me.ong_Preferences.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txt_NbJours_Password
        '
        Me.txt_NbJours_Password.Autoscaling = True
        Me.txt_NbJours_Password.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_NbJours_Password.BoxText = "0"
        resources.ApplyResources(Me.txt_NbJours_Password, "txt_NbJours_Password")
        Me.txt_NbJours_Password.MaxValue = 365
        Me.txt_NbJours_Password.Name = "txt_NbJours_Password"
        Me.txt_NbJours_Password.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_NbJours_Password.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'VsLine_Pref5
        '
        resources.ApplyResources(Me.VsLine_Pref5, "VsLine_Pref5")
        Me.VsLine_Pref5.Name = "VsLine_Pref5"
        Me.VsLine_Pref5.TabStop = False
        '
        'cbo_pref_opport_indic_unite
        '
        resources.ApplyResources(Me.cbo_pref_opport_indic_unite, "cbo_pref_opport_indic_unite")
        Me.cbo_pref_opport_indic_unite.ImageList = Nothing
        Me.cbo_pref_opport_indic_unite.Item0ForeColor = System.Drawing.SystemColors.ControlText
        Me.cbo_pref_opport_indic_unite.LabelUnderLine = False
        Me.cbo_pref_opport_indic_unite.Name = "cbo_pref_opport_indic_unite"
        '
        'txt_pref_opport_indic_calcule_lib
        '
        Me.txt_pref_opport_indic_calcule_lib.Autoscaling = True
        resources.ApplyResources(Me.txt_pref_opport_indic_calcule_lib, "txt_pref_opport_indic_calcule_lib")
        Me.txt_pref_opport_indic_calcule_lib.MaxLength = 50
        Me.txt_pref_opport_indic_calcule_lib.MinValue = Integer.MinValue
        Me.txt_pref_opport_indic_calcule_lib.Name = "txt_pref_opport_indic_calcule_lib"
        '
        'txt_pref_opport_indic_lib
        '
        Me.txt_pref_opport_indic_lib.Autoscaling = True
        resources.ApplyResources(Me.txt_pref_opport_indic_lib, "txt_pref_opport_indic_lib")
        Me.txt_pref_opport_indic_lib.MaxLength = 50
        Me.txt_pref_opport_indic_lib.MinValue = Integer.MinValue
        Me.txt_pref_opport_indic_lib.Name = "txt_pref_opport_indic_lib"
        '
        'VsLine_Pref4
        '
        resources.ApplyResources(Me.VsLine_Pref4, "VsLine_Pref4")
        Me.VsLine_Pref4.Name = "VsLine_Pref4"
        Me.VsLine_Pref4.TabStop = False
        '
        'btn_Envoi_Mail_Test
        '
        resources.ApplyResources(Me.btn_Envoi_Mail_Test, "btn_Envoi_Mail_Test")
        Me.btn_Envoi_Mail_Test.Name = "btn_Envoi_Mail_Test"
        '
        'btn_Sauvegarder_Preferences
        '
        resources.ApplyResources(Me.btn_Sauvegarder_Preferences, "btn_Sauvegarder_Preferences")
        Me.btn_Sauvegarder_Preferences.Name = "btn_Sauvegarder_Preferences"
        '
        'VsLine_Pref1
        '
        resources.ApplyResources(Me.VsLine_Pref1, "VsLine_Pref1")
        Me.VsLine_Pref1.Name = "VsLine_Pref1"
        Me.VsLine_Pref1.TabStop = False
        '
        'txt_NbJours_Alerte
        '
        Me.txt_NbJours_Alerte.Autoscaling = True
        Me.txt_NbJours_Alerte.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_NbJours_Alerte.BoxText = "0"
        resources.ApplyResources(Me.txt_NbJours_Alerte, "txt_NbJours_Alerte")
        Me.txt_NbJours_Alerte.MaxValue = 365
        Me.txt_NbJours_Alerte.Name = "txt_NbJours_Alerte"
        Me.txt_NbJours_Alerte.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_NbJours_Alerte.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_Symb_Devise
        '
        Me.txt_Symb_Devise.Autoscaling = True
        resources.ApplyResources(Me.txt_Symb_Devise, "txt_Symb_Devise")
        Me.txt_Symb_Devise.MaxLength = 3
        Me.txt_Symb_Devise.MinValue = Integer.MinValue
        Me.txt_Symb_Devise.Name = "txt_Symb_Devise"
        '
        'VsLine_Pref2
        '
        resources.ApplyResources(Me.VsLine_Pref2, "VsLine_Pref2")
        Me.VsLine_Pref2.Name = "VsLine_Pref2"
        Me.VsLine_Pref2.TabStop = False
        '
        'VsLine_Pref3
        '
        resources.ApplyResources(Me.VsLine_Pref3, "VsLine_Pref3")
        Me.VsLine_Pref3.Name = "VsLine_Pref3"
        Me.VsLine_Pref3.TabStop = False
        '
        'txt_SmtpServer
        '
        Me.txt_SmtpServer.Autoscaling = True
        resources.ApplyResources(Me.txt_SmtpServer, "txt_SmtpServer")
        Me.txt_SmtpServer.MinValue = Integer.MinValue
        Me.txt_SmtpServer.Name = "txt_SmtpServer"
        '
        'txt_AdminEmail
        '
        Me.txt_AdminEmail.Autoscaling = True
        resources.ApplyResources(Me.txt_AdminEmail, "txt_AdminEmail")
        Me.txt_AdminEmail.MinValue = Integer.MinValue
        Me.txt_AdminEmail.Name = "txt_AdminEmail"
        '
        'txt_AdminName
        '
        Me.txt_AdminName.Autoscaling = True
        resources.ApplyResources(Me.txt_AdminName, "txt_AdminName")
        Me.txt_AdminName.MinValue = Integer.MinValue
        Me.txt_AdminName.Name = "txt_AdminName"
        '
        'ong_Bases
        '
        Me.ong_Bases.Controls.Add(Me.bar_bases)
        Me.ong_Bases.Controls.Add(Me.gri_ListeBases)
        Me.ong_Bases.Controls.Add(Me.Panel10)
        Me.ong_Bases.Controls.Add(Me.Panel5)
        resources.ApplyResources(Me.ong_Bases, "ong_Bases")
        Me.ong_Bases.Name = "ong_Bases"
        Me.ong_Bases.UseVisualStyleBackColor = True
        '
        'bar_bases
        '
        resources.ApplyResources(Me.bar_bases, "bar_bases")
        Me.bar_bases.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.bar_bases.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btn_bar_Base_Ajouter, Me.btn_bar_Base_Modifier, Me.btn_bar_Base_Zoomer})
        Me.bar_bases.Divider = False
        Me.bar_bases.ImageList = Me.ListImage_boutons
        Me.bar_bases.Name = "bar_bases"
        '
        'btn_bar_Base_Ajouter
        '
        resources.ApplyResources(Me.btn_bar_Base_Ajouter, "btn_bar_Base_Ajouter")
        Me.btn_bar_Base_Ajouter.Name = "btn_bar_Base_Ajouter"
        '
        'btn_bar_Base_Modifier
        '
        resources.ApplyResources(Me.btn_bar_Base_Modifier, "btn_bar_Base_Modifier")
        Me.btn_bar_Base_Modifier.Name = "btn_bar_Base_Modifier"
        '
        'btn_bar_Base_Zoomer
        '
        resources.ApplyResources(Me.btn_bar_Base_Zoomer, "btn_bar_Base_Zoomer")
        Me.btn_bar_Base_Zoomer.Name = "btn_bar_Base_Zoomer"
        '
        'gri_ListeBases
        '
        Me.gri_ListeBases.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeBases.BackColor = System.Drawing.Color.White
        Me.gri_ListeBases.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeBases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeBases.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeBases, "gri_ListeBases")
        Me.gri_ListeBases.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeBases.ContextMenuStrip = Me.popr_ts_ListeBase
        Me.gri_ListeBases.DataMember = ""
        Me.gri_ListeBases.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeBases.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeBases.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeBases.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeBases.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeBases.Name = "gri_ListeBases"
        Me.gri_ListeBases.PreferredColumnWidth = 50
        Me.gri_ListeBases.PreferredRowHeight = 15
        Me.gri_ListeBases.ReadOnly = True
        Me.gri_ListeBases.RowHeaderWidth = 30
        Me.gri_ListeBases.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeBases.RowSelectionEnabled = False
        Me.gri_ListeBases.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeBases.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeBases.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeBases.TabStop = False
        '
        'popr_ts_ListeBase
        '
        Me.popr_ts_ListeBase.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauBase, Me.pop_ts_ModifierBase, Me.pop_ts_ZoomBase})
        Me.popr_ts_ListeBase.Name = "popr_ts_ListeBase"
        resources.ApplyResources(Me.popr_ts_ListeBase, "popr_ts_ListeBase")
        '
        'pop_ts_NouveauBase
        '
        Me.pop_ts_NouveauBase.MergeIndex = 0
        Me.pop_ts_NouveauBase.Name = "pop_ts_NouveauBase"
        resources.ApplyResources(Me.pop_ts_NouveauBase, "pop_ts_NouveauBase")
        '
        'pop_ts_ModifierBase
        '
        Me.pop_ts_ModifierBase.MergeIndex = 1
        Me.pop_ts_ModifierBase.Name = "pop_ts_ModifierBase"
        resources.ApplyResources(Me.pop_ts_ModifierBase, "pop_ts_ModifierBase")
        '
        'pop_ts_ZoomBase
        '
        Me.pop_ts_ZoomBase.MergeIndex = 2
        Me.pop_ts_ZoomBase.Name = "pop_ts_ZoomBase"
        resources.ApplyResources(Me.pop_ts_ZoomBase, "pop_ts_ZoomBase")
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.btn_Administrer)
        Me.Panel10.Controls.Add(Me.btn_BasesImprimer)
        resources.ApplyResources(Me.Panel10, "Panel10")
        Me.Panel10.Name = "Panel10"
        '
        'btn_Administrer
        '
        resources.ApplyResources(Me.btn_Administrer, "btn_Administrer")
        Me.btn_Administrer.Name = "btn_Administrer"
        '
        'btn_BasesImprimer
        '
        resources.ApplyResources(Me.btn_BasesImprimer, "btn_BasesImprimer")
        Me.btn_BasesImprimer.Name = "btn_BasesImprimer"
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.btn_InitRechercherMachine)
        Me.Panel5.Controls.Add(Me.btn_RechercherMachine)
        Me.Panel5.Controls.Add(Me.txt_FiltreBaseMachine)
        Me.Panel5.Controls.Add(Me.chk_FiltreBaseInactive)
        resources.ApplyResources(Me.Panel5, "Panel5")
        Me.Panel5.Name = "Panel5"
        '
        'btn_InitRechercherMachine
        '
        resources.ApplyResources(Me.btn_InitRechercherMachine, "btn_InitRechercherMachine")
        Me.btn_InitRechercherMachine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherMachine.Name = "btn_InitRechercherMachine"
        '
        'btn_RechercherMachine
        '
        resources.ApplyResources(Me.btn_RechercherMachine, "btn_RechercherMachine")
        Me.btn_RechercherMachine.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherMachine.Name = "btn_RechercherMachine"
        '
        'txt_FiltreBaseMachine
        '
        Me.txt_FiltreBaseMachine.Autoscaling = True
        resources.ApplyResources(Me.txt_FiltreBaseMachine, "txt_FiltreBaseMachine")
        Me.txt_FiltreBaseMachine.LabelUnderLine = False
        Me.txt_FiltreBaseMachine.MaxLength = 99
        Me.txt_FiltreBaseMachine.MaxValue = 1000000000
        Me.txt_FiltreBaseMachine.Name = "txt_FiltreBaseMachine"
        '
        'chk_FiltreBaseInactive
        '
        resources.ApplyResources(Me.chk_FiltreBaseInactive, "chk_FiltreBaseInactive")
        Me.chk_FiltreBaseInactive.Name = "chk_FiltreBaseInactive"
        '
        'ong_Stats
        '
        Me.ong_Stats.Controls.Add(Me.Panel6)
        Me.ong_Stats.Controls.Add(Me.Splitter1)
        Me.ong_Stats.Controls.Add(Me.Panel1)
        resources.ApplyResources(Me.ong_Stats, "ong_Stats")
        Me.ong_Stats.Name = "ong_Stats"
        Me.ong_Stats.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.gri_ListeFichiers)
        Me.Panel6.Controls.Add(Me.Panel8)
        resources.ApplyResources(Me.Panel6, "Panel6")
        Me.Panel6.Name = "Panel6"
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
        Me.txt_InfoSize.Autoscaling = True
        Me.txt_InfoSize.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoSize.DecimalDigits = 3
        resources.ApplyResources(Me.txt_InfoSize, "txt_InfoSize")
        Me.txt_InfoSize.MinValue = Integer.MinValue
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
        Me.txt_InfoUnused.Autoscaling = True
        Me.txt_InfoUnused.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoUnused, "txt_InfoUnused")
        Me.txt_InfoUnused.MinValue = Integer.MinValue
        Me.txt_InfoUnused.Name = "txt_InfoUnused"
        Me.txt_InfoUnused.ReadOnly = True
        Me.txt_InfoUnused.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoUnused.ThousandsVisible = True
        '
        'txt_InfoUnallocated
        '
        Me.txt_InfoUnallocated.Autoscaling = True
        Me.txt_InfoUnallocated.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoUnallocated.DecimalDigits = 3
        resources.ApplyResources(Me.txt_InfoUnallocated, "txt_InfoUnallocated")
        Me.txt_InfoUnallocated.MinValue = Integer.MinValue
        Me.txt_InfoUnallocated.Name = "txt_InfoUnallocated"
        Me.txt_InfoUnallocated.ReadOnly = True
        Me.txt_InfoUnallocated.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoUnallocated.ThousandsVisible = True
        '
        'txt_InfoSize_Index
        '
        Me.txt_InfoSize_Index.Autoscaling = True
        Me.txt_InfoSize_Index.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoSize_Index, "txt_InfoSize_Index")
        Me.txt_InfoSize_Index.MinValue = Integer.MinValue
        Me.txt_InfoSize_Index.Name = "txt_InfoSize_Index"
        Me.txt_InfoSize_Index.ReadOnly = True
        Me.txt_InfoSize_Index.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoSize_Index.ThousandsVisible = True
        Me.txt_InfoSize_Index.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoSize_Data
        '
        Me.txt_InfoSize_Data.Autoscaling = True
        Me.txt_InfoSize_Data.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoSize_Data, "txt_InfoSize_Data")
        Me.txt_InfoSize_Data.MinValue = Integer.MinValue
        Me.txt_InfoSize_Data.Name = "txt_InfoSize_Data"
        Me.txt_InfoSize_Data.ReadOnly = True
        Me.txt_InfoSize_Data.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoSize_Data.ThousandsVisible = True
        Me.txt_InfoSize_Data.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoReserved
        '
        Me.txt_InfoReserved.Autoscaling = True
        Me.txt_InfoReserved.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_InfoReserved.BoxText = "0"
        resources.ApplyResources(Me.txt_InfoReserved, "txt_InfoReserved")
        Me.txt_InfoReserved.MinValue = Integer.MinValue
        Me.txt_InfoReserved.Name = "txt_InfoReserved"
        Me.txt_InfoReserved.ReadOnly = True
        Me.txt_InfoReserved.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoReserved.ThousandsVisible = True
        Me.txt_InfoReserved.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_InfoFileData
        '
        Me.txt_InfoFileData.Autoscaling = True
        Me.txt_InfoFileData.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoFileData, "txt_InfoFileData")
        Me.txt_InfoFileData.MinValue = Integer.MinValue
        Me.txt_InfoFileData.Name = "txt_InfoFileData"
        Me.txt_InfoFileData.ReadOnly = True
        Me.txt_InfoFileData.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_InfoFileData.ThousandsVisible = True
        '
        'txt_InfoFileLog
        '
        Me.txt_InfoFileLog.Autoscaling = True
        Me.txt_InfoFileLog.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_InfoFileLog, "txt_InfoFileLog")
        Me.txt_InfoFileLog.MinValue = Integer.MinValue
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
        Me.ong_Tables.UseVisualStyleBackColor = True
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
        'ong_Sessions
        '
        Me.ong_Sessions.Controls.Add(Me.bar_Session)
        Me.ong_Sessions.Controls.Add(Me.gri_ListeSession)
        Me.ong_Sessions.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.ong_Sessions, "ong_Sessions")
        Me.ong_Sessions.Name = "ong_Sessions"
        Me.ong_Sessions.UseVisualStyleBackColor = True
        '
        'bar_Session
        '
        resources.ApplyResources(Me.bar_Session, "bar_Session")
        Me.bar_Session.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.bar_Session.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.btn_bar_Session_Modifier, Me.btn_bar_Session_zoomer})
        Me.bar_Session.Divider = False
        Me.bar_Session.ImageList = Me.ListImage_boutons
        Me.bar_Session.Name = "bar_Session"
        '
        'btn_bar_Session_Modifier
        '
        resources.ApplyResources(Me.btn_bar_Session_Modifier, "btn_bar_Session_Modifier")
        Me.btn_bar_Session_Modifier.Name = "btn_bar_Session_Modifier"
        '
        'btn_bar_Session_zoomer
        '
        resources.ApplyResources(Me.btn_bar_Session_zoomer, "btn_bar_Session_zoomer")
        Me.btn_bar_Session_zoomer.Name = "btn_bar_Session_zoomer"
        '
        'gri_ListeSession
        '
        Me.gri_ListeSession.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeSession.BackColor = System.Drawing.Color.White
        Me.gri_ListeSession.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeSession.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeSession.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeSession, "gri_ListeSession")
        Me.gri_ListeSession.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeSession.ContextMenuStrip = Me.popr_ts_ListeSession
        Me.gri_ListeSession.DataMember = ""
        Me.gri_ListeSession.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeSession.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeSession.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeSession.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeSession.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeSession.Name = "gri_ListeSession"
        Me.gri_ListeSession.PreferredColumnWidth = 50
        Me.gri_ListeSession.PreferredRowHeight = 15
        Me.gri_ListeSession.ReadOnly = True
        Me.gri_ListeSession.RowHeaderWidth = 30
        Me.gri_ListeSession.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeSession.RowSelectionEnabled = False
        Me.gri_ListeSession.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeSession.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeSession.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeSession.TabStop = False
        '
        'popr_ts_ListeSession
        '
        Me.popr_ts_ListeSession.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_ModifierSession, Me.pop_ts_ZoomSession})
        Me.popr_ts_ListeSession.Name = "popr_ts_ListeSession"
        resources.ApplyResources(Me.popr_ts_ListeSession, "popr_ts_ListeSession")
        '
        'pop_ts_ModifierSession
        '
        Me.pop_ts_ModifierSession.MergeIndex = 0
        Me.pop_ts_ModifierSession.Name = "pop_ts_ModifierSession"
        resources.ApplyResources(Me.pop_ts_ModifierSession, "pop_ts_ModifierSession")
        '
        'pop_ts_ZoomSession
        '
        Me.pop_ts_ZoomSession.MergeIndex = 1
        Me.pop_ts_ZoomSession.Name = "pop_ts_ZoomSession"
        resources.ApplyResources(Me.pop_ts_ZoomSession, "pop_ts_ZoomSession")
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chk_FiltreSessionDoc)
        Me.Panel3.Controls.Add(Me.dat_FiltreSessionDebut)
        Me.Panel3.Controls.Add(Me.btn_InitRechercherSession)
        Me.Panel3.Controls.Add(Me.btn_RechercherSession)
        Me.Panel3.Controls.Add(Me.chk_FiltreSessionErreur)
        Me.Panel3.Controls.Add(Me.txt_FiltreSessionId)
        Me.Panel3.Controls.Add(Me.dat_FiltreSessionFin)
        Me.Panel3.Controls.Add(Me.txt_FiltreSessionBase)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'chk_FiltreSessionDoc
        '
        resources.ApplyResources(Me.chk_FiltreSessionDoc, "chk_FiltreSessionDoc")
        Me.chk_FiltreSessionDoc.Name = "chk_FiltreSessionDoc"
        '
        'dat_FiltreSessionDebut
        '
        resources.ApplyResources(Me.dat_FiltreSessionDebut, "dat_FiltreSessionDebut")
        Me.dat_FiltreSessionDebut.LabelUnderLine = False
        Me.dat_FiltreSessionDebut.Name = "dat_FiltreSessionDebut"
        '
        'btn_InitRechercherSession
        '
        resources.ApplyResources(Me.btn_InitRechercherSession, "btn_InitRechercherSession")
        Me.btn_InitRechercherSession.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherSession.Name = "btn_InitRechercherSession"
        '
        'btn_RechercherSession
        '
        resources.ApplyResources(Me.btn_RechercherSession, "btn_RechercherSession")
        Me.btn_RechercherSession.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherSession.Name = "btn_RechercherSession"
        '
        'chk_FiltreSessionErreur
        '
        resources.ApplyResources(Me.chk_FiltreSessionErreur, "chk_FiltreSessionErreur")
        Me.chk_FiltreSessionErreur.Name = "chk_FiltreSessionErreur"
        '
        'txt_FiltreSessionId
        '
        Me.txt_FiltreSessionId.Autoscaling = True
        Me.txt_FiltreSessionId.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_FiltreSessionId, "txt_FiltreSessionId")
        Me.txt_FiltreSessionId.LabelUnderLine = False
        Me.txt_FiltreSessionId.MaxLength = 99
        Me.txt_FiltreSessionId.MaxValue = 1000000000
        Me.txt_FiltreSessionId.Name = "txt_FiltreSessionId"
        Me.txt_FiltreSessionId.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'dat_FiltreSessionFin
        '
        resources.ApplyResources(Me.dat_FiltreSessionFin, "dat_FiltreSessionFin")
        Me.dat_FiltreSessionFin.LabelUnderLine = False
        Me.dat_FiltreSessionFin.Name = "dat_FiltreSessionFin"
        '
        'txt_FiltreSessionBase
        '
        Me.txt_FiltreSessionBase.Autoscaling = True
        Me.txt_FiltreSessionBase.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_FiltreSessionBase, "txt_FiltreSessionBase")
        Me.txt_FiltreSessionBase.LabelUnderLine = False
        Me.txt_FiltreSessionBase.MaxLength = 99
        Me.txt_FiltreSessionBase.MaxValue = 1000000000
        Me.txt_FiltreSessionBase.Name = "txt_FiltreSessionBase"
        Me.txt_FiltreSessionBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ong_Histo
        '
        Me.ong_Histo.Controls.Add(Me.gri_ListeModifHisto)
        Me.ong_Histo.Controls.Add(Me.Panel4)
        resources.ApplyResources(Me.ong_Histo, "ong_Histo")
        Me.ong_Histo.Name = "ong_Histo"
        Me.ong_Histo.UseVisualStyleBackColor = True
        '
        'gri_ListeModifHisto
        '
        Me.gri_ListeModifHisto.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeModifHisto.BackColor = System.Drawing.Color.White
        Me.gri_ListeModifHisto.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeModifHisto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeModifHisto.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeModifHisto, "gri_ListeModifHisto")
        Me.gri_ListeModifHisto.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeModifHisto.DataMember = ""
        Me.gri_ListeModifHisto.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeModifHisto.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeModifHisto.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeModifHisto.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeModifHisto.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeModifHisto.Name = "gri_ListeModifHisto"
        Me.gri_ListeModifHisto.PreferredColumnWidth = 50
        Me.gri_ListeModifHisto.PreferredRowHeight = 15
        Me.gri_ListeModifHisto.ReadOnly = True
        Me.gri_ListeModifHisto.RowHeaderWidth = 30
        Me.gri_ListeModifHisto.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeModifHisto.RowSelectionEnabled = False
        Me.gri_ListeModifHisto.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeModifHisto.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeModifHisto.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeModifHisto.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btn_RechercherModifHistoCle)
        Me.Panel4.Controls.Add(Me.btn_InitRechercherModifHistoCle)
        Me.Panel4.Controls.Add(Me.txt_FiltreModifHistoBase)
        Me.Panel4.Controls.Add(Me.txt_FiltreModifHistoCleTable)
        Me.Panel4.Controls.Add(Me.txt_FiltreModifHistoSession)
        Me.Panel4.Controls.Add(Me.cbo_FiltreModifHistoTable)
        Me.Panel4.Controls.Add(Me.cbo_FiltreModifHistoColonne)
        Me.Panel4.Controls.Add(Me.btn_RechercherModifHisto)
        Me.Panel4.Controls.Add(Me.btn_InitRechercherModifHisto)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'btn_RechercherModifHistoCle
        '
        resources.ApplyResources(Me.btn_RechercherModifHistoCle, "btn_RechercherModifHistoCle")
        Me.btn_RechercherModifHistoCle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherModifHistoCle.Name = "btn_RechercherModifHistoCle"
        '
        'btn_InitRechercherModifHistoCle
        '
        resources.ApplyResources(Me.btn_InitRechercherModifHistoCle, "btn_InitRechercherModifHistoCle")
        Me.btn_InitRechercherModifHistoCle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherModifHistoCle.Name = "btn_InitRechercherModifHistoCle"
        '
        'txt_FiltreModifHistoBase
        '
        Me.txt_FiltreModifHistoBase.Autoscaling = True
        Me.txt_FiltreModifHistoBase.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_FiltreModifHistoBase.BoxText = "0"
        resources.ApplyResources(Me.txt_FiltreModifHistoBase, "txt_FiltreModifHistoBase")
        Me.txt_FiltreModifHistoBase.LabelUnderLine = False
        Me.txt_FiltreModifHistoBase.MaxLength = 99
        Me.txt_FiltreModifHistoBase.MaxValue = 1000000000
        Me.txt_FiltreModifHistoBase.Name = "txt_FiltreModifHistoBase"
        Me.txt_FiltreModifHistoBase.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_FiltreModifHistoCleTable
        '
        Me.txt_FiltreModifHistoCleTable.Autoscaling = True
        Me.txt_FiltreModifHistoCleTable.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_FiltreModifHistoCleTable.BoxText = "0"
        resources.ApplyResources(Me.txt_FiltreModifHistoCleTable, "txt_FiltreModifHistoCleTable")
        Me.txt_FiltreModifHistoCleTable.LabelUnderLine = False
        Me.txt_FiltreModifHistoCleTable.MaxLength = 99
        Me.txt_FiltreModifHistoCleTable.MaxValue = 1000000000
        Me.txt_FiltreModifHistoCleTable.Name = "txt_FiltreModifHistoCleTable"
        Me.txt_FiltreModifHistoCleTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_FiltreModifHistoSession
        '
        Me.txt_FiltreModifHistoSession.Autoscaling = True
        Me.txt_FiltreModifHistoSession.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_FiltreModifHistoSession.BoxText = "0"
        resources.ApplyResources(Me.txt_FiltreModifHistoSession, "txt_FiltreModifHistoSession")
        Me.txt_FiltreModifHistoSession.LabelUnderLine = False
        Me.txt_FiltreModifHistoSession.MaxLength = 99
        Me.txt_FiltreModifHistoSession.MaxValue = 1000000000
        Me.txt_FiltreModifHistoSession.Name = "txt_FiltreModifHistoSession"
        Me.txt_FiltreModifHistoSession.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cbo_FiltreModifHistoTable
        '
        Me.cbo_FiltreModifHistoTable.ImageList = Nothing
        Me.cbo_FiltreModifHistoTable.Item0ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.cbo_FiltreModifHistoTable, "cbo_FiltreModifHistoTable")
        Me.cbo_FiltreModifHistoTable.LabelUnderLine = False
        Me.cbo_FiltreModifHistoTable.LbtnButtonEnabled = False
        Me.cbo_FiltreModifHistoTable.Name = "cbo_FiltreModifHistoTable"
        Me.cbo_FiltreModifHistoTable.RbtnButtonEnabled = False
        '
        'cbo_FiltreModifHistoColonne
        '
        Me.cbo_FiltreModifHistoColonne.ImageList = Nothing
        Me.cbo_FiltreModifHistoColonne.Item0ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.cbo_FiltreModifHistoColonne, "cbo_FiltreModifHistoColonne")
        Me.cbo_FiltreModifHistoColonne.LabelUnderLine = False
        Me.cbo_FiltreModifHistoColonne.LbtnButtonEnabled = False
        Me.cbo_FiltreModifHistoColonne.Name = "cbo_FiltreModifHistoColonne"
        Me.cbo_FiltreModifHistoColonne.RbtnButtonEnabled = False
        '
        'btn_RechercherModifHisto
        '
        resources.ApplyResources(Me.btn_RechercherModifHisto, "btn_RechercherModifHisto")
        Me.btn_RechercherModifHisto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherModifHisto.Name = "btn_RechercherModifHisto"
        '
        'btn_InitRechercherModifHisto
        '
        resources.ApplyResources(Me.btn_InitRechercherModifHisto, "btn_InitRechercherModifHisto")
        Me.btn_InitRechercherModifHisto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherModifHisto.Name = "btn_InitRechercherModifHisto"
        '
        'ong_Traitement
        '
        Me.ong_Traitement.Controls.Add(Me.gri_ListeTraitement)
        resources.ApplyResources(Me.ong_Traitement, "ong_Traitement")
        Me.ong_Traitement.Name = "ong_Traitement"
        Me.ong_Traitement.UseVisualStyleBackColor = True
        '
        'gri_ListeTraitement
        '
        Me.gri_ListeTraitement.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeTraitement.BackColor = System.Drawing.Color.White
        Me.gri_ListeTraitement.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeTraitement.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeTraitement.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeTraitement, "gri_ListeTraitement")
        Me.gri_ListeTraitement.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeTraitement.DataMember = ""
        Me.gri_ListeTraitement.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeTraitement.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeTraitement.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeTraitement.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeTraitement.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeTraitement.Name = "gri_ListeTraitement"
        Me.gri_ListeTraitement.PreferredColumnWidth = 50
        Me.gri_ListeTraitement.PreferredRowHeight = 15
        Me.gri_ListeTraitement.ReadOnly = True
        Me.gri_ListeTraitement.RowHeaderWidth = 30
        Me.gri_ListeTraitement.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeTraitement.RowSelectionEnabled = False
        Me.gri_ListeTraitement.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeTraitement.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeTraitement.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeTraitement.TabStop = False
        '
        'ong_Maintenance
        '
        Me.ong_Maintenance.Controls.Add(Me.btn_Export_XML)
        Me.ong_Maintenance.Controls.Add(Me.lbl_Export_XML)
        Me.ong_Maintenance.Controls.Add(Me.btn_CompacterBase)
        Me.ong_Maintenance.Controls.Add(Me.lbl_CompacterBase)
        Me.ong_Maintenance.Controls.Add(Me.pic_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.pic_InitBaseServeur)
        Me.ong_Maintenance.Controls.Add(Me.chk_InitBaseServeur)
        Me.ong_Maintenance.Controls.Add(Me.chk_SupprLock)
        Me.ong_Maintenance.Controls.Add(Me.lbl_ModeEmploi)
        Me.ong_Maintenance.Controls.Add(Me.lbl_Warning)
        Me.ong_Maintenance.Controls.Add(Me.btn_InitBaseServeur)
        Me.ong_Maintenance.Controls.Add(Me.btn_SupprLock)
        Me.ong_Maintenance.Controls.Add(Me.lbl_SupprLock)
        Me.ong_Maintenance.Controls.Add(Me.lbl_InitBaseServeur)
        Me.ong_Maintenance.Controls.Add(Me.btn_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.chk_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.lbl_DropBase)
        Me.ong_Maintenance.Controls.Add(Me.btn_PurgeHisto)
        Me.ong_Maintenance.Controls.Add(Me.chk_PurgeHisto)
        Me.ong_Maintenance.Controls.Add(Me.lbl_PurgeHisto)
        resources.ApplyResources(Me.ong_Maintenance, "ong_Maintenance")
        Me.ong_Maintenance.Name = "ong_Maintenance"
        Me.ong_Maintenance.UseVisualStyleBackColor = True
        '
        'btn_Export_XML
        '
        resources.ApplyResources(Me.btn_Export_XML, "btn_Export_XML")
        Me.btn_Export_XML.Name = "btn_Export_XML"
        '
        'lbl_Export_XML
        '
        resources.ApplyResources(Me.lbl_Export_XML, "lbl_Export_XML")
        Me.lbl_Export_XML.Name = "lbl_Export_XML"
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
        'pic_DropBase
        '
        resources.ApplyResources(Me.pic_DropBase, "pic_DropBase")
        Me.pic_DropBase.Name = "pic_DropBase"
        Me.pic_DropBase.TabStop = False
        '
        'pic_InitBaseServeur
        '
        resources.ApplyResources(Me.pic_InitBaseServeur, "pic_InitBaseServeur")
        Me.pic_InitBaseServeur.Name = "pic_InitBaseServeur"
        Me.pic_InitBaseServeur.TabStop = False
        '
        'chk_InitBaseServeur
        '
        resources.ApplyResources(Me.chk_InitBaseServeur, "chk_InitBaseServeur")
        Me.chk_InitBaseServeur.Name = "chk_InitBaseServeur"
        '
        'chk_SupprLock
        '
        resources.ApplyResources(Me.chk_SupprLock, "chk_SupprLock")
        Me.chk_SupprLock.Name = "chk_SupprLock"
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
        'btn_InitBaseServeur
        '
        resources.ApplyResources(Me.btn_InitBaseServeur, "btn_InitBaseServeur")
        Me.btn_InitBaseServeur.Name = "btn_InitBaseServeur"
        '
        'btn_SupprLock
        '
        resources.ApplyResources(Me.btn_SupprLock, "btn_SupprLock")
        Me.btn_SupprLock.Name = "btn_SupprLock"
        '
        'lbl_SupprLock
        '
        resources.ApplyResources(Me.lbl_SupprLock, "lbl_SupprLock")
        Me.lbl_SupprLock.Name = "lbl_SupprLock"
        '
        'lbl_InitBaseServeur
        '
        resources.ApplyResources(Me.lbl_InitBaseServeur, "lbl_InitBaseServeur")
        Me.lbl_InitBaseServeur.Name = "lbl_InitBaseServeur"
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
        'btn_PurgeHisto
        '
        resources.ApplyResources(Me.btn_PurgeHisto, "btn_PurgeHisto")
        Me.btn_PurgeHisto.Name = "btn_PurgeHisto"
        '
        'chk_PurgeHisto
        '
        resources.ApplyResources(Me.chk_PurgeHisto, "chk_PurgeHisto")
        Me.chk_PurgeHisto.Name = "chk_PurgeHisto"
        '
        'lbl_PurgeHisto
        '
        resources.ApplyResources(Me.lbl_PurgeHisto, "lbl_PurgeHisto")
        Me.lbl_PurgeHisto.Name = "lbl_PurgeHisto"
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
        'ToolBarButton1
        '
        resources.ApplyResources(Me.ToolBarButton1, "ToolBarButton1")
        Me.ToolBarButton1.Name = "ToolBarButton1"
        '
        'ToolBarButton2
        '
        resources.ApplyResources(Me.ToolBarButton2, "ToolBarButton2")
        Me.ToolBarButton2.Name = "ToolBarButton2"
        '
        'ToolBarButton3
        '
        resources.ApplyResources(Me.ToolBarButton3, "ToolBarButton3")
        Me.ToolBarButton3.Name = "ToolBarButton3"
        '
        'ToolBarButton4
        '
        resources.ApplyResources(Me.ToolBarButton4, "ToolBarButton4")
        Me.ToolBarButton4.Name = "ToolBarButton4"
        '
        'ToolBarButton5
        '
        resources.ApplyResources(Me.ToolBarButton5, "ToolBarButton5")
        Me.ToolBarButton5.Name = "ToolBarButton5"
        '
        'btn_Fermer
        '
        resources.ApplyResources(Me.btn_Fermer, "btn_Fermer")
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'Panel_bas
        '
        Me.Panel_bas.Controls.Add(Me.btn_Fermer)
        resources.ApplyResources(Me.Panel_bas, "Panel_bas")
        Me.Panel_bas.Name = "Panel_bas"
        '
        'frmAdminServeur
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Ongr_AdminServeur)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_bas)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAdminServeur"
        Me.Ongr_AdminServeur.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.grb_Caracteristiques.ResumeLayout(False)
        Me.grp_EtatServeur.ResumeLayout(False)
        Me.grb_Options.ResumeLayout(False)
        Me.ong_Preferences.ResumeLayout(False)
        Me.ong_Preferences.PerformLayout()
        Me.ong_Bases.ResumeLayout(False)
        CType(Me.gri_ListeBases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeBase.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.ong_Stats.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.gri_ListeFichiers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ong_Tables.ResumeLayout(False)
        CType(Me.gri_ListeTables, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.ong_Sessions.ResumeLayout(False)
        CType(Me.gri_ListeSession, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeSession.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ong_Histo.ResumeLayout(False)
        CType(Me.gri_ListeModifHisto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ong_Traitement.ResumeLayout(False)
        CType(Me.gri_ListeTraitement, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Maintenance.ResumeLayout(False)
        CType(Me.pic_DropBase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_InitBaseServeur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_bas.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
