Partial Class frmCubeMaj
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCubeMaj))
        Me.ongr_PrilezaMajCube = New System.Windows.Forms.TabControl
        Me.ong_MAJCube = New System.Windows.Forms.TabPage
        Me.pan_Progression = New System.Windows.Forms.Panel
        Me.txt_TempsEcoule = New CalreVo.Controls.VSTextBox
        Me.lbl_Progression = New System.Windows.Forms.Label
        Me.bar_progress = New System.Windows.Forms.ProgressBar
        Me.lbl_ActionEnCours = New System.Windows.Forms.Label
        Me.grp_action_en_cours = New System.Windows.Forms.GroupBox
        Me.txt_NbEnrBlocCube = New CalreVo.Controls.VSTextBox
        Me.txt_NbEnrBlocERP = New CalreVo.Controls.VSTextBox
        Me.txt_IdBloc = New CalreVo.Controls.VSTextBox
        Me.txt_NbBlocsTotal = New CalreVo.Controls.VSTextBox
        Me.txt_NumBlocCourant = New CalreVo.Controls.VSTextBox
        Me.btn_DeleteCube = New System.Windows.Forms.Button
        Me.btn_MAJ = New System.Windows.Forms.Button
        Me.ong_ConfigCube = New System.Windows.Forms.TabPage
        Me.ongr_SourcesEtCubes = New System.Windows.Forms.TabControl
        Me.ong_SourceDonnees = New System.Windows.Forms.TabPage
        Me.btn_ImporterConfigPasserelle = New System.Windows.Forms.Button
        Me.lbl_AttenteImport = New System.Windows.Forms.Label
        Me.box_Connexion = New System.Windows.Forms.GroupBox
        Me.txt_ERP_Passerelle = New CalreVo.Controls.VSTextBox
        Me.cbo_ERP = New CalreVo.Controls.VSComboBox
        Me.txt_Datasourcename = New CalreVo.Controls.VSTextBox
        Me.txt_Databasename = New CalreVo.Controls.VSTextBox
        Me.txt_Login = New CalreVo.Controls.VSTextBox
        Me.btn_TesterConnexion = New System.Windows.Forms.Button
        Me.txt_Password = New CalreVo.Controls.VSTextBox
        Me.txt_HostName = New CalreVo.Controls.VSTextBox
        Me.txt_Servername = New CalreVo.Controls.VSTextBox
        Me.txt_Servicename = New CalreVo.Controls.VSTextBox
        Me.txt_ClientLocale = New CalreVo.Controls.VSTextBox
        Me.txt_DatabaseLocale = New CalreVo.Controls.VSTextBox
        Me.cbo_Moteur = New CalreVo.Controls.VSComboBox
        Me.txt_CodSocieteERP = New CalreVo.Controls.VSTextBox
        Me.ong_CubeParametre = New System.Windows.Forms.TabPage
        Me.box_Parametres = New System.Windows.Forms.GroupBox
        Me.flp_Parametres = New System.Windows.Forms.FlowLayoutPanel
        Me.pan_Devise = New System.Windows.Forms.Panel
        Me.txt_Devise = New CalreVo.Controls.VSTextBox
        Me.Pan_FamilleStatistique1 = New System.Windows.Forms.Panel
        Me.chk_FamilleStatistique1 = New System.Windows.Forms.CheckBox
        Me.txt_FamilleStatistique1 = New CalreVo.Controls.VSTextBox
        Me.Pan_FamilleStatistique2 = New System.Windows.Forms.Panel
        Me.txt_FamilleStatistique2 = New CalreVo.Controls.VSTextBox
        Me.chk_FamilleStatistique2 = New System.Windows.Forms.CheckBox
        Me.Pan_FamilleStatistique3 = New System.Windows.Forms.Panel
        Me.txt_FamilleStatistique3 = New CalreVo.Controls.VSTextBox
        Me.chk_FamilleStatistique3 = New System.Windows.Forms.CheckBox
        Me.Pan_FamilleStatistique4 = New System.Windows.Forms.Panel
        Me.txt_FamilleStatistique4 = New CalreVo.Controls.VSTextBox
        Me.chk_FamilleStatistique4 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamClient1 = New System.Windows.Forms.Panel
        Me.txt_ParamClient1 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamClient1 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamClient2 = New System.Windows.Forms.Panel
        Me.txt_ParamClient2 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamClient2 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamClient3 = New System.Windows.Forms.Panel
        Me.txt_ParamClient3 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamClient3 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamEnteteCommande = New System.Windows.Forms.Panel
        Me.txt_ParamEnteteCommande = New CalreVo.Controls.VSTextBox
        Me.chk_ParamEnteteCommande = New System.Windows.Forms.CheckBox
        Me.Pan_ParamEnteteCommandeAch = New System.Windows.Forms.Panel
        Me.txt_ParamEnteteCommandeAch = New CalreVo.Controls.VSTextBox
        Me.chk_ParamEnteteCommandeAch = New System.Windows.Forms.CheckBox
        Me.Pan_ParamDevis1 = New System.Windows.Forms.Panel
        Me.txt_ParamDevis1 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamDevis1 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamDevis2 = New System.Windows.Forms.Panel
        Me.txt_ParamDevis2 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamDevis2 = New System.Windows.Forms.CheckBox
        Me.Pan_ParamDevis3 = New System.Windows.Forms.Panel
        Me.txt_ParamDevis3 = New CalreVo.Controls.VSTextBox
        Me.chk_ParamDevis3 = New System.Windows.Forms.CheckBox
        Me.btn_MajAutoParametres = New System.Windows.Forms.Button
        Me.ong_Restrictions = New System.Windows.Forms.TabPage
        Me.box_RestrictionConstruction = New System.Windows.Forms.GroupBox
        Me.btn_AfficherRequete = New System.Windows.Forms.Button
        Me.btn_TesterSyntaxe = New System.Windows.Forms.Button
        Me.chk_Synchroniser = New System.Windows.Forms.CheckBox
        Me.txt_ComplementSelect = New CalreVo.Controls.VSTextBox
        Me.txt_AnneeMini = New CalreVo.Controls.VSTextBox
        Me.btn_ConfigAvance = New System.Windows.Forms.Button
        Me.cbo_TypeCube = New CalreVo.Controls.VSComboBox
        Me.lbl_Message_Onglet_Cube = New System.Windows.Forms.Label
        Me.box_RestrictionVisualisation = New System.Windows.Forms.GroupBox
        Me.chk_CacherColonnesNonRenseignees = New System.Windows.Forms.CheckBox
        Me.txt_RestrictionCodes = New CalreVo.Controls.VSTextBox
        Me.ong_ImportExport = New System.Windows.Forms.TabPage
        Me.grp_ImportExport_ConfigMesures = New System.Windows.Forms.GroupBox
        Me.btn_ImporterConfigMesures = New System.Windows.Forms.Button
        Me.btn_ExporterConfigMesures = New System.Windows.Forms.Button
        Me.grp_ImportExport_ConfigCube = New System.Windows.Forms.GroupBox
        Me.cbo_ImportExport_TypeCube = New CalreVo.Controls.VSComboBox
        Me.btn_ImporterConfigCube = New System.Windows.Forms.Button
        Me.btn_ExporterConfigCube = New System.Windows.Forms.Button
        Me.grp_ImportExport_ConfigComp = New System.Windows.Forms.GroupBox
        Me.btn_ImporterConfigXML = New System.Windows.Forms.Button
        Me.btn_ExporterConfigXML = New System.Windows.Forms.Button
        Me.grp_ImportExport_Donnees = New System.Windows.Forms.GroupBox
        Me.btn_ExporterCubeXML = New System.Windows.Forms.Button
        Me.btn_ImporterCubeXML = New System.Windows.Forms.Button
        Me.btn_SaveConfig = New System.Windows.Forms.Button
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.VsTextBox1 = New CalreVo.Controls.VSTextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.VsTextBox2 = New CalreVo.Controls.VSTextBox
        Me.VsTextBox3 = New CalreVo.Controls.VSTextBox
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ongr_PrilezaMajCube.SuspendLayout()
        Me.ong_MAJCube.SuspendLayout()
        Me.pan_Progression.SuspendLayout()
        Me.grp_action_en_cours.SuspendLayout()
        Me.ong_ConfigCube.SuspendLayout()
        Me.ongr_SourcesEtCubes.SuspendLayout()
        Me.ong_SourceDonnees.SuspendLayout()
        Me.box_Connexion.SuspendLayout()
        Me.ong_CubeParametre.SuspendLayout()
        Me.box_Parametres.SuspendLayout()
        Me.flp_Parametres.SuspendLayout()
        Me.pan_Devise.SuspendLayout()
        Me.Pan_FamilleStatistique1.SuspendLayout()
        Me.Pan_FamilleStatistique2.SuspendLayout()
        Me.Pan_FamilleStatistique3.SuspendLayout()
        Me.Pan_FamilleStatistique4.SuspendLayout()
        Me.Pan_ParamClient1.SuspendLayout()
        Me.Pan_ParamClient2.SuspendLayout()
        Me.Pan_ParamClient3.SuspendLayout()
        Me.Pan_ParamEnteteCommande.SuspendLayout()
        Me.Pan_ParamEnteteCommandeAch.SuspendLayout()
        Me.Pan_ParamDevis1.SuspendLayout()
        Me.Pan_ParamDevis2.SuspendLayout()
        Me.Pan_ParamDevis3.SuspendLayout()
        Me.ong_Restrictions.SuspendLayout()
        Me.box_RestrictionConstruction.SuspendLayout()
        Me.box_RestrictionVisualisation.SuspendLayout()
        Me.ong_ImportExport.SuspendLayout()
        Me.grp_ImportExport_ConfigMesures.SuspendLayout()
        Me.grp_ImportExport_ConfigCube.SuspendLayout()
        Me.grp_ImportExport_ConfigComp.SuspendLayout()
        Me.grp_ImportExport_Donnees.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'ongr_PrilezaMajCube
        '
        Me.ongr_PrilezaMajCube.Controls.Add(Me.ong_MAJCube)
        Me.ongr_PrilezaMajCube.Controls.Add(Me.ong_ConfigCube)
        Me.ongr_PrilezaMajCube.HotTrack = True
        resources.ApplyResources(Me.ongr_PrilezaMajCube, "ongr_PrilezaMajCube")
        Me.ongr_PrilezaMajCube.Name = "ongr_PrilezaMajCube"
        Me.ongr_PrilezaMajCube.SelectedIndex = 0
        '
        'ong_MAJCube
        '
        Me.ong_MAJCube.Controls.Add(Me.pan_Progression)
        Me.ong_MAJCube.Controls.Add(Me.btn_DeleteCube)
        Me.ong_MAJCube.Controls.Add(Me.btn_MAJ)
        resources.ApplyResources(Me.ong_MAJCube, "ong_MAJCube")
        Me.ong_MAJCube.Name = "ong_MAJCube"
        Me.ong_MAJCube.UseVisualStyleBackColor = True
        '
        'pan_Progression
        '
        Me.pan_Progression.Controls.Add(Me.txt_TempsEcoule)
        Me.pan_Progression.Controls.Add(Me.lbl_Progression)
        Me.pan_Progression.Controls.Add(Me.bar_progress)
        Me.pan_Progression.Controls.Add(Me.lbl_ActionEnCours)
        Me.pan_Progression.Controls.Add(Me.grp_action_en_cours)
        resources.ApplyResources(Me.pan_Progression, "pan_Progression")
        Me.pan_Progression.Name = "pan_Progression"
        '
        'txt_TempsEcoule
        '
        Me.txt_TempsEcoule.Autoscaling = True
        Me.txt_TempsEcoule.BoxBackColor = System.Drawing.Color.LemonChiffon
        Me.txt_TempsEcoule.BoxText = "00:00:00  "
        resources.ApplyResources(Me.txt_TempsEcoule, "txt_TempsEcoule")
        Me.txt_TempsEcoule.MinValue = -2147483648
        Me.txt_TempsEcoule.Name = "txt_TempsEcoule"
        Me.txt_TempsEcoule.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_Progression
        '
        resources.ApplyResources(Me.lbl_Progression, "lbl_Progression")
        Me.lbl_Progression.Name = "lbl_Progression"
        '
        'bar_progress
        '
        resources.ApplyResources(Me.bar_progress, "bar_progress")
        Me.bar_progress.Name = "bar_progress"
        '
        'lbl_ActionEnCours
        '
        resources.ApplyResources(Me.lbl_ActionEnCours, "lbl_ActionEnCours")
        Me.lbl_ActionEnCours.Name = "lbl_ActionEnCours"
        '
        'grp_action_en_cours
        '
        Me.grp_action_en_cours.Controls.Add(Me.txt_NbEnrBlocCube)
        Me.grp_action_en_cours.Controls.Add(Me.txt_NbEnrBlocERP)
        Me.grp_action_en_cours.Controls.Add(Me.txt_IdBloc)
        Me.grp_action_en_cours.Controls.Add(Me.txt_NbBlocsTotal)
        Me.grp_action_en_cours.Controls.Add(Me.txt_NumBlocCourant)
        Me.grp_action_en_cours.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_action_en_cours, "grp_action_en_cours")
        Me.grp_action_en_cours.Name = "grp_action_en_cours"
        Me.grp_action_en_cours.TabStop = False
        '
        'txt_NbEnrBlocCube
        '
        Me.txt_NbEnrBlocCube.Autoscaling = True
        Me.txt_NbEnrBlocCube.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_NbEnrBlocCube, "txt_NbEnrBlocCube")
        Me.txt_NbEnrBlocCube.MinValue = -2147483648
        Me.txt_NbEnrBlocCube.Name = "txt_NbEnrBlocCube"
        Me.txt_NbEnrBlocCube.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_NbEnrBlocERP
        '
        Me.txt_NbEnrBlocERP.Autoscaling = True
        Me.txt_NbEnrBlocERP.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_NbEnrBlocERP, "txt_NbEnrBlocERP")
        Me.txt_NbEnrBlocERP.MinValue = -2147483648
        Me.txt_NbEnrBlocERP.Name = "txt_NbEnrBlocERP"
        Me.txt_NbEnrBlocERP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_IdBloc
        '
        Me.txt_IdBloc.Autoscaling = True
        Me.txt_IdBloc.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_IdBloc, "txt_IdBloc")
        Me.txt_IdBloc.MinValue = -2147483648
        Me.txt_IdBloc.Name = "txt_IdBloc"
        Me.txt_IdBloc.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_NbBlocsTotal
        '
        Me.txt_NbBlocsTotal.Autoscaling = True
        Me.txt_NbBlocsTotal.BoxBackColor = System.Drawing.Color.LemonChiffon
        Me.txt_NbBlocsTotal.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_NbBlocsTotal.BoxText = "0"
        resources.ApplyResources(Me.txt_NbBlocsTotal, "txt_NbBlocsTotal")
        Me.txt_NbBlocsTotal.MinValue = -2147483648
        Me.txt_NbBlocsTotal.Name = "txt_NbBlocsTotal"
        Me.txt_NbBlocsTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_NumBlocCourant
        '
        Me.txt_NumBlocCourant.Autoscaling = True
        Me.txt_NumBlocCourant.BoxBackColor = System.Drawing.Color.LemonChiffon
        Me.txt_NumBlocCourant.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        Me.txt_NumBlocCourant.BoxText = "0"
        resources.ApplyResources(Me.txt_NumBlocCourant, "txt_NumBlocCourant")
        Me.txt_NumBlocCourant.MinValue = -2147483648
        Me.txt_NumBlocCourant.Name = "txt_NumBlocCourant"
        Me.txt_NumBlocCourant.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_DeleteCube
        '
        resources.ApplyResources(Me.btn_DeleteCube, "btn_DeleteCube")
        Me.btn_DeleteCube.Name = "btn_DeleteCube"
        '
        'btn_MAJ
        '
        resources.ApplyResources(Me.btn_MAJ, "btn_MAJ")
        Me.btn_MAJ.Name = "btn_MAJ"
        '
        'ong_ConfigCube
        '
        Me.ong_ConfigCube.Controls.Add(Me.ongr_SourcesEtCubes)
        Me.ong_ConfigCube.Controls.Add(Me.btn_SaveConfig)
        resources.ApplyResources(Me.ong_ConfigCube, "ong_ConfigCube")
        Me.ong_ConfigCube.Name = "ong_ConfigCube"
        Me.ong_ConfigCube.UseVisualStyleBackColor = True
        '
        'ongr_SourcesEtCubes
        '
        Me.ongr_SourcesEtCubes.Controls.Add(Me.ong_SourceDonnees)
        Me.ongr_SourcesEtCubes.Controls.Add(Me.ong_CubeParametre)
        Me.ongr_SourcesEtCubes.Controls.Add(Me.ong_Restrictions)
        Me.ongr_SourcesEtCubes.Controls.Add(Me.ong_ImportExport)
        Me.ongr_SourcesEtCubes.HotTrack = True
        resources.ApplyResources(Me.ongr_SourcesEtCubes, "ongr_SourcesEtCubes")
        Me.ongr_SourcesEtCubes.Multiline = True
        Me.ongr_SourcesEtCubes.Name = "ongr_SourcesEtCubes"
        Me.ongr_SourcesEtCubes.SelectedIndex = 0
        '
        'ong_SourceDonnees
        '
        Me.ong_SourceDonnees.Controls.Add(Me.btn_ImporterConfigPasserelle)
        Me.ong_SourceDonnees.Controls.Add(Me.lbl_AttenteImport)
        Me.ong_SourceDonnees.Controls.Add(Me.box_Connexion)
        resources.ApplyResources(Me.ong_SourceDonnees, "ong_SourceDonnees")
        Me.ong_SourceDonnees.Name = "ong_SourceDonnees"
        Me.ong_SourceDonnees.UseVisualStyleBackColor = True
        '
        'btn_ImporterConfigPasserelle
        '
        resources.ApplyResources(Me.btn_ImporterConfigPasserelle, "btn_ImporterConfigPasserelle")
        Me.btn_ImporterConfigPasserelle.Name = "btn_ImporterConfigPasserelle"
        '
        'lbl_AttenteImport
        '
        resources.ApplyResources(Me.lbl_AttenteImport, "lbl_AttenteImport")
        Me.lbl_AttenteImport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lbl_AttenteImport.ForeColor = System.Drawing.Color.Red
        Me.lbl_AttenteImport.Name = "lbl_AttenteImport"
        '
        'box_Connexion
        '
        Me.box_Connexion.Controls.Add(Me.txt_ERP_Passerelle)
        Me.box_Connexion.Controls.Add(Me.cbo_ERP)
        Me.box_Connexion.Controls.Add(Me.txt_Datasourcename)
        Me.box_Connexion.Controls.Add(Me.txt_Databasename)
        Me.box_Connexion.Controls.Add(Me.txt_Login)
        Me.box_Connexion.Controls.Add(Me.btn_TesterConnexion)
        Me.box_Connexion.Controls.Add(Me.txt_Password)
        Me.box_Connexion.Controls.Add(Me.txt_HostName)
        Me.box_Connexion.Controls.Add(Me.txt_Servername)
        Me.box_Connexion.Controls.Add(Me.txt_Servicename)
        Me.box_Connexion.Controls.Add(Me.txt_ClientLocale)
        Me.box_Connexion.Controls.Add(Me.txt_DatabaseLocale)
        Me.box_Connexion.Controls.Add(Me.cbo_Moteur)
        Me.box_Connexion.Controls.Add(Me.txt_CodSocieteERP)
        resources.ApplyResources(Me.box_Connexion, "box_Connexion")
        Me.box_Connexion.Name = "box_Connexion"
        Me.box_Connexion.TabStop = False
        '
        'txt_ERP_Passerelle
        '
        Me.txt_ERP_Passerelle.Autoscaling = True
        resources.ApplyResources(Me.txt_ERP_Passerelle, "txt_ERP_Passerelle")
        Me.txt_ERP_Passerelle.MinValue = -2147483648
        Me.txt_ERP_Passerelle.Name = "txt_ERP_Passerelle"
        '
        'cbo_ERP
        '
        resources.ApplyResources(Me.cbo_ERP, "cbo_ERP")
        Me.cbo_ERP.ImageList = Nothing
        Me.cbo_ERP.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_ERP.LbtnButtonEnabled = False
        Me.cbo_ERP.Name = "cbo_ERP"
        Me.cbo_ERP.RbtnButtonEnabled = False
        '
        'txt_Datasourcename
        '
        Me.txt_Datasourcename.Autoscaling = True
        resources.ApplyResources(Me.txt_Datasourcename, "txt_Datasourcename")
        Me.txt_Datasourcename.MinValue = -2147483648
        Me.txt_Datasourcename.Name = "txt_Datasourcename"
        '
        'txt_Databasename
        '
        Me.txt_Databasename.Autoscaling = True
        resources.ApplyResources(Me.txt_Databasename, "txt_Databasename")
        Me.txt_Databasename.MinValue = -2147483648
        Me.txt_Databasename.Name = "txt_Databasename"
        '
        'txt_Login
        '
        Me.txt_Login.Autoscaling = True
        resources.ApplyResources(Me.txt_Login, "txt_Login")
        Me.txt_Login.MinValue = -2147483648
        Me.txt_Login.Name = "txt_Login"
        '
        'btn_TesterConnexion
        '
        resources.ApplyResources(Me.btn_TesterConnexion, "btn_TesterConnexion")
        Me.btn_TesterConnexion.Name = "btn_TesterConnexion"
        '
        'txt_Password
        '
        Me.txt_Password.Autoscaling = True
        resources.ApplyResources(Me.txt_Password, "txt_Password")
        Me.txt_Password.MinValue = -2147483648
        Me.txt_Password.Name = "txt_Password"
        Me.txt_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'txt_HostName
        '
        Me.txt_HostName.Autoscaling = True
        resources.ApplyResources(Me.txt_HostName, "txt_HostName")
        Me.txt_HostName.MinValue = -2147483648
        Me.txt_HostName.Name = "txt_HostName"
        '
        'txt_Servername
        '
        Me.txt_Servername.Autoscaling = True
        resources.ApplyResources(Me.txt_Servername, "txt_Servername")
        Me.txt_Servername.MinValue = -2147483648
        Me.txt_Servername.Name = "txt_Servername"
        '
        'txt_Servicename
        '
        Me.txt_Servicename.Autoscaling = True
        resources.ApplyResources(Me.txt_Servicename, "txt_Servicename")
        Me.txt_Servicename.MinValue = -2147483648
        Me.txt_Servicename.Name = "txt_Servicename"
        '
        'txt_ClientLocale
        '
        Me.txt_ClientLocale.Autoscaling = True
        resources.ApplyResources(Me.txt_ClientLocale, "txt_ClientLocale")
        Me.txt_ClientLocale.MinValue = -2147483648
        Me.txt_ClientLocale.Name = "txt_ClientLocale"
        '
        'txt_DatabaseLocale
        '
        Me.txt_DatabaseLocale.Autoscaling = True
        resources.ApplyResources(Me.txt_DatabaseLocale, "txt_DatabaseLocale")
        Me.txt_DatabaseLocale.MinValue = -2147483648
        Me.txt_DatabaseLocale.Name = "txt_DatabaseLocale"
        '
        'cbo_Moteur
        '
        resources.ApplyResources(Me.cbo_Moteur, "cbo_Moteur")
        Me.cbo_Moteur.ImageList = Nothing
        Me.cbo_Moteur.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Moteur.LbtnButtonEnabled = False
        Me.cbo_Moteur.Name = "cbo_Moteur"
        Me.cbo_Moteur.RbtnButtonEnabled = False
        '
        'txt_CodSocieteERP
        '
        Me.txt_CodSocieteERP.Autoscaling = True
        resources.ApplyResources(Me.txt_CodSocieteERP, "txt_CodSocieteERP")
        Me.txt_CodSocieteERP.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_CodSocieteERP.MinValue = -2147483648
        Me.txt_CodSocieteERP.Name = "txt_CodSocieteERP"
        '
        'ong_CubeParametre
        '
        Me.ong_CubeParametre.Controls.Add(Me.box_Parametres)
        resources.ApplyResources(Me.ong_CubeParametre, "ong_CubeParametre")
        Me.ong_CubeParametre.Name = "ong_CubeParametre"
        Me.ong_CubeParametre.UseVisualStyleBackColor = True
        '
        'box_Parametres
        '
        Me.box_Parametres.Controls.Add(Me.flp_Parametres)
        Me.box_Parametres.Controls.Add(Me.btn_MajAutoParametres)
        resources.ApplyResources(Me.box_Parametres, "box_Parametres")
        Me.box_Parametres.Name = "box_Parametres"
        Me.box_Parametres.TabStop = False
        '
        'flp_Parametres
        '
        resources.ApplyResources(Me.flp_Parametres, "flp_Parametres")
        Me.flp_Parametres.Controls.Add(Me.pan_Devise)
        Me.flp_Parametres.Controls.Add(Me.Pan_FamilleStatistique1)
        Me.flp_Parametres.Controls.Add(Me.Pan_FamilleStatistique2)
        Me.flp_Parametres.Controls.Add(Me.Pan_FamilleStatistique3)
        Me.flp_Parametres.Controls.Add(Me.Pan_FamilleStatistique4)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamClient1)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamClient2)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamClient3)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamEnteteCommande)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamEnteteCommandeAch)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamDevis1)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamDevis2)
        Me.flp_Parametres.Controls.Add(Me.Pan_ParamDevis3)
        Me.flp_Parametres.Name = "flp_Parametres"
        '
        'pan_Devise
        '
        Me.pan_Devise.Controls.Add(Me.txt_Devise)
        resources.ApplyResources(Me.pan_Devise, "pan_Devise")
        Me.pan_Devise.Name = "pan_Devise"
        '
        'txt_Devise
        '
        Me.txt_Devise.Autoscaling = True
        resources.ApplyResources(Me.txt_Devise, "txt_Devise")
        Me.txt_Devise.MaxValue = 2079
        Me.txt_Devise.MinValue = 1980
        Me.txt_Devise.Name = "txt_Devise"
        '
        'Pan_FamilleStatistique1
        '
        Me.Pan_FamilleStatistique1.Controls.Add(Me.chk_FamilleStatistique1)
        Me.Pan_FamilleStatistique1.Controls.Add(Me.txt_FamilleStatistique1)
        resources.ApplyResources(Me.Pan_FamilleStatistique1, "Pan_FamilleStatistique1")
        Me.Pan_FamilleStatistique1.Name = "Pan_FamilleStatistique1"
        '
        'chk_FamilleStatistique1
        '
        resources.ApplyResources(Me.chk_FamilleStatistique1, "chk_FamilleStatistique1")
        Me.chk_FamilleStatistique1.Name = "chk_FamilleStatistique1"
        '
        'txt_FamilleStatistique1
        '
        Me.txt_FamilleStatistique1.Autoscaling = True
        resources.ApplyResources(Me.txt_FamilleStatistique1, "txt_FamilleStatistique1")
        Me.txt_FamilleStatistique1.MaxValue = 2079
        Me.txt_FamilleStatistique1.MinValue = 1980
        Me.txt_FamilleStatistique1.Name = "txt_FamilleStatistique1"
        '
        'Pan_FamilleStatistique2
        '
        Me.Pan_FamilleStatistique2.Controls.Add(Me.txt_FamilleStatistique2)
        Me.Pan_FamilleStatistique2.Controls.Add(Me.chk_FamilleStatistique2)
        resources.ApplyResources(Me.Pan_FamilleStatistique2, "Pan_FamilleStatistique2")
        Me.Pan_FamilleStatistique2.Name = "Pan_FamilleStatistique2"
        '
        'txt_FamilleStatistique2
        '
        Me.txt_FamilleStatistique2.Autoscaling = True
        resources.ApplyResources(Me.txt_FamilleStatistique2, "txt_FamilleStatistique2")
        Me.txt_FamilleStatistique2.MaxValue = 2079
        Me.txt_FamilleStatistique2.MinValue = 1980
        Me.txt_FamilleStatistique2.Name = "txt_FamilleStatistique2"
        '
        'chk_FamilleStatistique2
        '
        resources.ApplyResources(Me.chk_FamilleStatistique2, "chk_FamilleStatistique2")
        Me.chk_FamilleStatistique2.Name = "chk_FamilleStatistique2"
        '
        'Pan_FamilleStatistique3
        '
        Me.Pan_FamilleStatistique3.Controls.Add(Me.txt_FamilleStatistique3)
        Me.Pan_FamilleStatistique3.Controls.Add(Me.chk_FamilleStatistique3)
        resources.ApplyResources(Me.Pan_FamilleStatistique3, "Pan_FamilleStatistique3")
        Me.Pan_FamilleStatistique3.Name = "Pan_FamilleStatistique3"
        '
        'txt_FamilleStatistique3
        '
        Me.txt_FamilleStatistique3.Autoscaling = True
        resources.ApplyResources(Me.txt_FamilleStatistique3, "txt_FamilleStatistique3")
        Me.txt_FamilleStatistique3.MaxValue = 2079
        Me.txt_FamilleStatistique3.MinValue = 1980
        Me.txt_FamilleStatistique3.Name = "txt_FamilleStatistique3"
        '
        'chk_FamilleStatistique3
        '
        resources.ApplyResources(Me.chk_FamilleStatistique3, "chk_FamilleStatistique3")
        Me.chk_FamilleStatistique3.Name = "chk_FamilleStatistique3"
        '
        'Pan_FamilleStatistique4
        '
        Me.Pan_FamilleStatistique4.Controls.Add(Me.txt_FamilleStatistique4)
        Me.Pan_FamilleStatistique4.Controls.Add(Me.chk_FamilleStatistique4)
        resources.ApplyResources(Me.Pan_FamilleStatistique4, "Pan_FamilleStatistique4")
        Me.Pan_FamilleStatistique4.Name = "Pan_FamilleStatistique4"
        '
        'txt_FamilleStatistique4
        '
        Me.txt_FamilleStatistique4.Autoscaling = True
        resources.ApplyResources(Me.txt_FamilleStatistique4, "txt_FamilleStatistique4")
        Me.txt_FamilleStatistique4.MaxValue = 2079
        Me.txt_FamilleStatistique4.MinValue = 1980
        Me.txt_FamilleStatistique4.Name = "txt_FamilleStatistique4"
        '
        'chk_FamilleStatistique4
        '
        resources.ApplyResources(Me.chk_FamilleStatistique4, "chk_FamilleStatistique4")
        Me.chk_FamilleStatistique4.Name = "chk_FamilleStatistique4"
        '
        'Pan_ParamClient1
        '
        Me.Pan_ParamClient1.Controls.Add(Me.txt_ParamClient1)
        Me.Pan_ParamClient1.Controls.Add(Me.chk_ParamClient1)
        resources.ApplyResources(Me.Pan_ParamClient1, "Pan_ParamClient1")
        Me.Pan_ParamClient1.Name = "Pan_ParamClient1"
        '
        'txt_ParamClient1
        '
        Me.txt_ParamClient1.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamClient1, "txt_ParamClient1")
        Me.txt_ParamClient1.MaxValue = 2079
        Me.txt_ParamClient1.MinValue = 1980
        Me.txt_ParamClient1.Name = "txt_ParamClient1"
        '
        'chk_ParamClient1
        '
        resources.ApplyResources(Me.chk_ParamClient1, "chk_ParamClient1")
        Me.chk_ParamClient1.Name = "chk_ParamClient1"
        '
        'Pan_ParamClient2
        '
        Me.Pan_ParamClient2.Controls.Add(Me.txt_ParamClient2)
        Me.Pan_ParamClient2.Controls.Add(Me.chk_ParamClient2)
        resources.ApplyResources(Me.Pan_ParamClient2, "Pan_ParamClient2")
        Me.Pan_ParamClient2.Name = "Pan_ParamClient2"
        '
        'txt_ParamClient2
        '
        Me.txt_ParamClient2.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamClient2, "txt_ParamClient2")
        Me.txt_ParamClient2.MaxValue = 2079
        Me.txt_ParamClient2.MinValue = 1980
        Me.txt_ParamClient2.Name = "txt_ParamClient2"
        '
        'chk_ParamClient2
        '
        resources.ApplyResources(Me.chk_ParamClient2, "chk_ParamClient2")
        Me.chk_ParamClient2.Name = "chk_ParamClient2"
        '
        'Pan_ParamClient3
        '
        Me.Pan_ParamClient3.Controls.Add(Me.txt_ParamClient3)
        Me.Pan_ParamClient3.Controls.Add(Me.chk_ParamClient3)
        resources.ApplyResources(Me.Pan_ParamClient3, "Pan_ParamClient3")
        Me.Pan_ParamClient3.Name = "Pan_ParamClient3"
        '
        'txt_ParamClient3
        '
        Me.txt_ParamClient3.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamClient3, "txt_ParamClient3")
        Me.txt_ParamClient3.MaxValue = 2079
        Me.txt_ParamClient3.MinValue = 1980
        Me.txt_ParamClient3.Name = "txt_ParamClient3"
        '
        'chk_ParamClient3
        '
        resources.ApplyResources(Me.chk_ParamClient3, "chk_ParamClient3")
        Me.chk_ParamClient3.Name = "chk_ParamClient3"
        '
        'Pan_ParamEnteteCommande
        '
        Me.Pan_ParamEnteteCommande.Controls.Add(Me.txt_ParamEnteteCommande)
        Me.Pan_ParamEnteteCommande.Controls.Add(Me.chk_ParamEnteteCommande)
        resources.ApplyResources(Me.Pan_ParamEnteteCommande, "Pan_ParamEnteteCommande")
        Me.Pan_ParamEnteteCommande.Name = "Pan_ParamEnteteCommande"
        '
        'txt_ParamEnteteCommande
        '
        Me.txt_ParamEnteteCommande.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamEnteteCommande, "txt_ParamEnteteCommande")
        Me.txt_ParamEnteteCommande.MaxValue = 2079
        Me.txt_ParamEnteteCommande.MinValue = 1980
        Me.txt_ParamEnteteCommande.Name = "txt_ParamEnteteCommande"
        '
        'chk_ParamEnteteCommande
        '
        resources.ApplyResources(Me.chk_ParamEnteteCommande, "chk_ParamEnteteCommande")
        Me.chk_ParamEnteteCommande.Name = "chk_ParamEnteteCommande"
        '
        'Pan_ParamEnteteCommandeAch
        '
        Me.Pan_ParamEnteteCommandeAch.Controls.Add(Me.txt_ParamEnteteCommandeAch)
        Me.Pan_ParamEnteteCommandeAch.Controls.Add(Me.chk_ParamEnteteCommandeAch)
        resources.ApplyResources(Me.Pan_ParamEnteteCommandeAch, "Pan_ParamEnteteCommandeAch")
        Me.Pan_ParamEnteteCommandeAch.Name = "Pan_ParamEnteteCommandeAch"
        '
        'txt_ParamEnteteCommandeAch
        '
        Me.txt_ParamEnteteCommandeAch.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamEnteteCommandeAch, "txt_ParamEnteteCommandeAch")
        Me.txt_ParamEnteteCommandeAch.MaxValue = 2079
        Me.txt_ParamEnteteCommandeAch.MinValue = 1980
        Me.txt_ParamEnteteCommandeAch.Name = "txt_ParamEnteteCommandeAch"
        '
        'chk_ParamEnteteCommandeAch
        '
        resources.ApplyResources(Me.chk_ParamEnteteCommandeAch, "chk_ParamEnteteCommandeAch")
        Me.chk_ParamEnteteCommandeAch.Name = "chk_ParamEnteteCommandeAch"
        '
        'Pan_ParamDevis1
        '
        Me.Pan_ParamDevis1.Controls.Add(Me.txt_ParamDevis1)
        Me.Pan_ParamDevis1.Controls.Add(Me.chk_ParamDevis1)
        resources.ApplyResources(Me.Pan_ParamDevis1, "Pan_ParamDevis1")
        Me.Pan_ParamDevis1.Name = "Pan_ParamDevis1"
        '
        'txt_ParamDevis1
        '
        Me.txt_ParamDevis1.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamDevis1, "txt_ParamDevis1")
        Me.txt_ParamDevis1.MaxValue = 2079
        Me.txt_ParamDevis1.MinValue = 1980
        Me.txt_ParamDevis1.Name = "txt_ParamDevis1"
        '
        'chk_ParamDevis1
        '
        resources.ApplyResources(Me.chk_ParamDevis1, "chk_ParamDevis1")
        Me.chk_ParamDevis1.Name = "chk_ParamDevis1"
        '
        'Pan_ParamDevis2
        '
        Me.Pan_ParamDevis2.Controls.Add(Me.txt_ParamDevis2)
        Me.Pan_ParamDevis2.Controls.Add(Me.chk_ParamDevis2)
        resources.ApplyResources(Me.Pan_ParamDevis2, "Pan_ParamDevis2")
        Me.Pan_ParamDevis2.Name = "Pan_ParamDevis2"
        '
        'txt_ParamDevis2
        '
        Me.txt_ParamDevis2.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamDevis2, "txt_ParamDevis2")
        Me.txt_ParamDevis2.MaxValue = 2079
        Me.txt_ParamDevis2.MinValue = 1980
        Me.txt_ParamDevis2.Name = "txt_ParamDevis2"
        '
        'chk_ParamDevis2
        '
        resources.ApplyResources(Me.chk_ParamDevis2, "chk_ParamDevis2")
        Me.chk_ParamDevis2.Name = "chk_ParamDevis2"
        '
        'Pan_ParamDevis3
        '
        Me.Pan_ParamDevis3.Controls.Add(Me.txt_ParamDevis3)
        Me.Pan_ParamDevis3.Controls.Add(Me.chk_ParamDevis3)
        resources.ApplyResources(Me.Pan_ParamDevis3, "Pan_ParamDevis3")
        Me.Pan_ParamDevis3.Name = "Pan_ParamDevis3"
        '
        'txt_ParamDevis3
        '
        Me.txt_ParamDevis3.Autoscaling = True
        resources.ApplyResources(Me.txt_ParamDevis3, "txt_ParamDevis3")
        Me.txt_ParamDevis3.MaxValue = 2079
        Me.txt_ParamDevis3.MinValue = 1980
        Me.txt_ParamDevis3.Name = "txt_ParamDevis3"
        '
        'chk_ParamDevis3
        '
        resources.ApplyResources(Me.chk_ParamDevis3, "chk_ParamDevis3")
        Me.chk_ParamDevis3.Name = "chk_ParamDevis3"
        '
        'btn_MajAutoParametres
        '
        resources.ApplyResources(Me.btn_MajAutoParametres, "btn_MajAutoParametres")
        Me.btn_MajAutoParametres.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.btn_MajAutoParametres.Name = "btn_MajAutoParametres"
        Me.btn_MajAutoParametres.UseVisualStyleBackColor = True
        '
        'ong_Restrictions
        '
        Me.ong_Restrictions.Controls.Add(Me.box_RestrictionConstruction)
        Me.ong_Restrictions.Controls.Add(Me.btn_ConfigAvance)
        Me.ong_Restrictions.Controls.Add(Me.cbo_TypeCube)
        Me.ong_Restrictions.Controls.Add(Me.lbl_Message_Onglet_Cube)
        Me.ong_Restrictions.Controls.Add(Me.box_RestrictionVisualisation)
        resources.ApplyResources(Me.ong_Restrictions, "ong_Restrictions")
        Me.ong_Restrictions.Name = "ong_Restrictions"
        Me.ong_Restrictions.UseVisualStyleBackColor = True
        '
        'box_RestrictionConstruction
        '
        Me.box_RestrictionConstruction.Controls.Add(Me.btn_AfficherRequete)
        Me.box_RestrictionConstruction.Controls.Add(Me.btn_TesterSyntaxe)
        Me.box_RestrictionConstruction.Controls.Add(Me.chk_Synchroniser)
        Me.box_RestrictionConstruction.Controls.Add(Me.txt_ComplementSelect)
        Me.box_RestrictionConstruction.Controls.Add(Me.txt_AnneeMini)
        resources.ApplyResources(Me.box_RestrictionConstruction, "box_RestrictionConstruction")
        Me.box_RestrictionConstruction.Name = "box_RestrictionConstruction"
        Me.box_RestrictionConstruction.TabStop = False
        '
        'btn_AfficherRequete
        '
        Me.btn_AfficherRequete.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.btn_AfficherRequete, "btn_AfficherRequete")
        Me.btn_AfficherRequete.Name = "btn_AfficherRequete"
        Me.btn_AfficherRequete.UseVisualStyleBackColor = True
        '
        'btn_TesterSyntaxe
        '
        Me.btn_TesterSyntaxe.Cursor = System.Windows.Forms.Cursors.Arrow
        resources.ApplyResources(Me.btn_TesterSyntaxe, "btn_TesterSyntaxe")
        Me.btn_TesterSyntaxe.Name = "btn_TesterSyntaxe"
        Me.btn_TesterSyntaxe.UseVisualStyleBackColor = True
        '
        'chk_Synchroniser
        '
        resources.ApplyResources(Me.chk_Synchroniser, "chk_Synchroniser")
        Me.chk_Synchroniser.Name = "chk_Synchroniser"
        '
        'txt_ComplementSelect
        '
        Me.txt_ComplementSelect.Autoscaling = True
        resources.ApplyResources(Me.txt_ComplementSelect, "txt_ComplementSelect")
        Me.txt_ComplementSelect.MaxValue = 2079
        Me.txt_ComplementSelect.MinValue = 1980
        Me.txt_ComplementSelect.Multiline = True
        Me.txt_ComplementSelect.Name = "txt_ComplementSelect"
        '
        'txt_AnneeMini
        '
        Me.txt_AnneeMini.Autoscaling = True
        Me.txt_AnneeMini.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_AnneeMini, "txt_AnneeMini")
        Me.txt_AnneeMini.MaxValue = 2079
        Me.txt_AnneeMini.MinValue = 1980
        Me.txt_AnneeMini.Name = "txt_AnneeMini"
        '
        'btn_ConfigAvance
        '
        resources.ApplyResources(Me.btn_ConfigAvance, "btn_ConfigAvance")
        Me.btn_ConfigAvance.Name = "btn_ConfigAvance"
        '
        'cbo_TypeCube
        '
        resources.ApplyResources(Me.cbo_TypeCube, "cbo_TypeCube")
        Me.cbo_TypeCube.ImageList = Nothing
        Me.cbo_TypeCube.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_TypeCube.LbtnButtonEnabled = False
        Me.cbo_TypeCube.Name = "cbo_TypeCube"
        Me.cbo_TypeCube.RbtnButtonEnabled = False
        '
        'lbl_Message_Onglet_Cube
        '
        resources.ApplyResources(Me.lbl_Message_Onglet_Cube, "lbl_Message_Onglet_Cube")
        Me.lbl_Message_Onglet_Cube.ForeColor = System.Drawing.Color.Blue
        Me.lbl_Message_Onglet_Cube.Name = "lbl_Message_Onglet_Cube"
        '
        'box_RestrictionVisualisation
        '
        Me.box_RestrictionVisualisation.Controls.Add(Me.chk_CacherColonnesNonRenseignees)
        Me.box_RestrictionVisualisation.Controls.Add(Me.txt_RestrictionCodes)
        resources.ApplyResources(Me.box_RestrictionVisualisation, "box_RestrictionVisualisation")
        Me.box_RestrictionVisualisation.Name = "box_RestrictionVisualisation"
        Me.box_RestrictionVisualisation.TabStop = False
        '
        'chk_CacherColonnesNonRenseignees
        '
        resources.ApplyResources(Me.chk_CacherColonnesNonRenseignees, "chk_CacherColonnesNonRenseignees")
        Me.chk_CacherColonnesNonRenseignees.Name = "chk_CacherColonnesNonRenseignees"
        '
        'txt_RestrictionCodes
        '
        Me.txt_RestrictionCodes.Autoscaling = True
        resources.ApplyResources(Me.txt_RestrictionCodes, "txt_RestrictionCodes")
        Me.txt_RestrictionCodes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txt_RestrictionCodes.MinValue = -2147483648
        Me.txt_RestrictionCodes.Name = "txt_RestrictionCodes"
        Me.txt_RestrictionCodes.RbtnImage = CType(resources.GetObject("txt_RestrictionCodes.RbtnImage"), System.Drawing.Image)
        Me.txt_RestrictionCodes.RbtnVisible = True
        '
        'ong_ImportExport
        '
        Me.ong_ImportExport.Controls.Add(Me.grp_ImportExport_ConfigMesures)
        Me.ong_ImportExport.Controls.Add(Me.grp_ImportExport_ConfigCube)
        Me.ong_ImportExport.Controls.Add(Me.grp_ImportExport_ConfigComp)
        Me.ong_ImportExport.Controls.Add(Me.grp_ImportExport_Donnees)
        resources.ApplyResources(Me.ong_ImportExport, "ong_ImportExport")
        Me.ong_ImportExport.Name = "ong_ImportExport"
        Me.ong_ImportExport.UseVisualStyleBackColor = True
        '
        'grp_ImportExport_ConfigMesures
        '
        Me.grp_ImportExport_ConfigMesures.Controls.Add(Me.btn_ImporterConfigMesures)
        Me.grp_ImportExport_ConfigMesures.Controls.Add(Me.btn_ExporterConfigMesures)
        resources.ApplyResources(Me.grp_ImportExport_ConfigMesures, "grp_ImportExport_ConfigMesures")
        Me.grp_ImportExport_ConfigMesures.Name = "grp_ImportExport_ConfigMesures"
        Me.grp_ImportExport_ConfigMesures.TabStop = False
        '
        'btn_ImporterConfigMesures
        '
        resources.ApplyResources(Me.btn_ImporterConfigMesures, "btn_ImporterConfigMesures")
        Me.btn_ImporterConfigMesures.Name = "btn_ImporterConfigMesures"
        '
        'btn_ExporterConfigMesures
        '
        resources.ApplyResources(Me.btn_ExporterConfigMesures, "btn_ExporterConfigMesures")
        Me.btn_ExporterConfigMesures.Name = "btn_ExporterConfigMesures"
        '
        'grp_ImportExport_ConfigCube
        '
        Me.grp_ImportExport_ConfigCube.Controls.Add(Me.cbo_ImportExport_TypeCube)
        Me.grp_ImportExport_ConfigCube.Controls.Add(Me.btn_ImporterConfigCube)
        Me.grp_ImportExport_ConfigCube.Controls.Add(Me.btn_ExporterConfigCube)
        resources.ApplyResources(Me.grp_ImportExport_ConfigCube, "grp_ImportExport_ConfigCube")
        Me.grp_ImportExport_ConfigCube.Name = "grp_ImportExport_ConfigCube"
        Me.grp_ImportExport_ConfigCube.TabStop = False
        '
        'cbo_ImportExport_TypeCube
        '
        resources.ApplyResources(Me.cbo_ImportExport_TypeCube, "cbo_ImportExport_TypeCube")
        Me.cbo_ImportExport_TypeCube.ImageList = Nothing
        Me.cbo_ImportExport_TypeCube.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_ImportExport_TypeCube.LbtnButtonEnabled = False
        Me.cbo_ImportExport_TypeCube.Name = "cbo_ImportExport_TypeCube"
        Me.cbo_ImportExport_TypeCube.RbtnButtonEnabled = False
        '
        'btn_ImporterConfigCube
        '
        resources.ApplyResources(Me.btn_ImporterConfigCube, "btn_ImporterConfigCube")
        Me.btn_ImporterConfigCube.Name = "btn_ImporterConfigCube"
        '
        'btn_ExporterConfigCube
        '
        resources.ApplyResources(Me.btn_ExporterConfigCube, "btn_ExporterConfigCube")
        Me.btn_ExporterConfigCube.Name = "btn_ExporterConfigCube"
        '
        'grp_ImportExport_ConfigComp
        '
        Me.grp_ImportExport_ConfigComp.Controls.Add(Me.btn_ImporterConfigXML)
        Me.grp_ImportExport_ConfigComp.Controls.Add(Me.btn_ExporterConfigXML)
        resources.ApplyResources(Me.grp_ImportExport_ConfigComp, "grp_ImportExport_ConfigComp")
        Me.grp_ImportExport_ConfigComp.Name = "grp_ImportExport_ConfigComp"
        Me.grp_ImportExport_ConfigComp.TabStop = False
        '
        'btn_ImporterConfigXML
        '
        resources.ApplyResources(Me.btn_ImporterConfigXML, "btn_ImporterConfigXML")
        Me.btn_ImporterConfigXML.Name = "btn_ImporterConfigXML"
        '
        'btn_ExporterConfigXML
        '
        resources.ApplyResources(Me.btn_ExporterConfigXML, "btn_ExporterConfigXML")
        Me.btn_ExporterConfigXML.Name = "btn_ExporterConfigXML"
        '
        'grp_ImportExport_Donnees
        '
        Me.grp_ImportExport_Donnees.Controls.Add(Me.btn_ExporterCubeXML)
        Me.grp_ImportExport_Donnees.Controls.Add(Me.btn_ImporterCubeXML)
        resources.ApplyResources(Me.grp_ImportExport_Donnees, "grp_ImportExport_Donnees")
        Me.grp_ImportExport_Donnees.Name = "grp_ImportExport_Donnees"
        Me.grp_ImportExport_Donnees.TabStop = False
        '
        'btn_ExporterCubeXML
        '
        resources.ApplyResources(Me.btn_ExporterCubeXML, "btn_ExporterCubeXML")
        Me.btn_ExporterCubeXML.Name = "btn_ExporterCubeXML"
        '
        'btn_ImporterCubeXML
        '
        resources.ApplyResources(Me.btn_ImporterCubeXML, "btn_ImporterCubeXML")
        Me.btn_ImporterCubeXML.Name = "btn_ImporterCubeXML"
        '
        'btn_SaveConfig
        '
        resources.ApplyResources(Me.btn_SaveConfig, "btn_SaveConfig")
        Me.btn_SaveConfig.Name = "btn_SaveConfig"
        '
        'btn_Fermer
        '
        resources.ApplyResources(Me.btn_Fermer, "btn_Fermer")
        Me.btn_Fermer.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.VsTextBox1)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'VsTextBox1
        '
        Me.VsTextBox1.Autoscaling = True
        Me.VsTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        resources.ApplyResources(Me.VsTextBox1, "VsTextBox1")
        Me.VsTextBox1.MinValue = -2147483648
        Me.VsTextBox1.Name = "VsTextBox1"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.VsTextBox2)
        Me.GroupBox4.Controls.Add(Me.VsTextBox3)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'VsTextBox2
        '
        Me.VsTextBox2.Autoscaling = True
        resources.ApplyResources(Me.VsTextBox2, "VsTextBox2")
        Me.VsTextBox2.MaxValue = 2079
        Me.VsTextBox2.MinValue = 1980
        Me.VsTextBox2.Multiline = True
        Me.VsTextBox2.Name = "VsTextBox2"
        '
        'VsTextBox3
        '
        Me.VsTextBox3.Autoscaling = True
        Me.VsTextBox3.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.VsTextBox3, "VsTextBox3")
        Me.VsTextBox3.MaxValue = 2079
        Me.VsTextBox3.MinValue = 1980
        Me.VsTextBox3.Name = "VsTextBox3"
        '
        'frmCubeMaj
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_Fermer)
        Me.Controls.Add(Me.ongr_PrilezaMajCube)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCubeMaj"
        Me.ShowInTaskbar = False
        Me.ongr_PrilezaMajCube.ResumeLayout(False)
        Me.ong_MAJCube.ResumeLayout(False)
        Me.pan_Progression.ResumeLayout(False)
        Me.grp_action_en_cours.ResumeLayout(False)
        Me.ong_ConfigCube.ResumeLayout(False)
        Me.ongr_SourcesEtCubes.ResumeLayout(False)
        Me.ong_SourceDonnees.ResumeLayout(False)
        Me.ong_SourceDonnees.PerformLayout()
        Me.box_Connexion.ResumeLayout(False)
        Me.ong_CubeParametre.ResumeLayout(False)
        Me.box_Parametres.ResumeLayout(False)
        Me.flp_Parametres.ResumeLayout(False)
        Me.pan_Devise.ResumeLayout(False)
        Me.Pan_FamilleStatistique1.ResumeLayout(False)
        Me.Pan_FamilleStatistique2.ResumeLayout(False)
        Me.Pan_FamilleStatistique3.ResumeLayout(False)
        Me.Pan_FamilleStatistique4.ResumeLayout(False)
        Me.Pan_ParamClient1.ResumeLayout(False)
        Me.Pan_ParamClient2.ResumeLayout(False)
        Me.Pan_ParamClient3.ResumeLayout(False)
        Me.Pan_ParamEnteteCommande.ResumeLayout(False)
        Me.Pan_ParamEnteteCommandeAch.ResumeLayout(False)
        Me.Pan_ParamDevis1.ResumeLayout(False)
        Me.Pan_ParamDevis2.ResumeLayout(False)
        Me.Pan_ParamDevis3.ResumeLayout(False)
        Me.ong_Restrictions.ResumeLayout(False)
        Me.box_RestrictionConstruction.ResumeLayout(False)
        Me.box_RestrictionVisualisation.ResumeLayout(False)
        Me.ong_ImportExport.ResumeLayout(False)
        Me.grp_ImportExport_ConfigMesures.ResumeLayout(False)
        Me.grp_ImportExport_ConfigCube.ResumeLayout(False)
        Me.grp_ImportExport_ConfigComp.ResumeLayout(False)
        Me.grp_ImportExport_Donnees.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
