<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdminUserSaisie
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
        Dim dataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminUserSaisie))
        Me.ongr_DetailUser = New System.Windows.Forms.TabControl
        Me.ong_User = New System.Windows.Forms.TabPage
        Me.grp_Cubes = New System.Windows.Forms.GroupBox
        Me.gri_Cubes = New CalreVo.Controls.VSDataGridView
        Me.grp_ModulesAutorises = New System.Windows.Forms.GroupBox
        Me.chk_AccederRelationClient = New System.Windows.Forms.CheckBox
        Me.grb_identification = New System.Windows.Forms.GroupBox
        Me.cbo_Environnement = New CalreVo.Controls.VSComboBox
        Me.txt_email = New CalreVo.Controls.VSEmailTextBox
        Me.txt_Prenom = New CalreVo.Controls.VSTextBox
        Me.chk_Env = New System.Windows.Forms.CheckBox
        Me.txt_id_user = New CalreVo.Controls.VSTextBox
        Me.txt_Nom = New CalreVo.Controls.VSTextBox
        Me.txt_Login = New CalreVo.Controls.VSTextBox
        Me.chk_actif = New CalreVo.Controls.VSCheckBox
        Me.grp_profil = New System.Windows.Forms.GroupBox
        Me.grp_equipecom = New System.Windows.Forms.GroupBox
        Me.cbo_equipecom = New CalreVo.Controls.VSComboBox
        Me.Grb_type_utilisateur = New System.Windows.Forms.GroupBox
        Me.cbo_Profil_Modif = New CalreVo.Controls.VSComboBox
        Me.rad_commercial = New System.Windows.Forms.RadioButton
        Me.rad_autre = New System.Windows.Forms.RadioButton
        Me.rad_suivi_affaire = New System.Windows.Forms.RadioButton
        Me.cbo_suivi_affaire = New CalreVo.Controls.VSComboBox
        Me.cbo_commercial = New CalreVo.Controls.VSComboBox
        Me.GrB_Mot_de_Passe = New System.Windows.Forms.GroupBox
        Me.dat_Date_Maj_Password = New CalreVo.Controls.VSDateTimeBox
        Me.txt_Confirmation_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.txt_Nouveau_Mot_de_Passe = New CalreVo.Controls.VSTextBox
        Me.ong_Privilege = New System.Windows.Forms.TabPage
        Me.grp_options_utilisation = New System.Windows.Forms.GroupBox
        Me.Chk_OptionVoirLienMappyCom = New System.Windows.Forms.CheckBox
        Me.Chk_OptionVoirLienSocieteCom = New System.Windows.Forms.CheckBox
        Me.Chk_OptionVoirLienViaMichelinCom = New System.Windows.Forms.CheckBox
        Me.grp_droits_utilisation = New System.Windows.Forms.GroupBox
        Me.chk_OptionModifierEnr = New System.Windows.Forms.CheckBox
        Me.Chk_OptionVoirEnrAnnules = New System.Windows.Forms.CheckBox
        Me.Chk_OptionReactiverEnrAnnules = New System.Windows.Forms.CheckBox
        Me.grb_administration = New System.Windows.Forms.GroupBox
        Me.chk_AdministrerCubes = New System.Windows.Forms.CheckBox
        Me.chk_SuperUser = New System.Windows.Forms.CheckBox
        Me.chk_ServeurParametresAdministrer = New System.Windows.Forms.CheckBox
        Me.chk_ServeurUsersAdministrer = New System.Windows.Forms.CheckBox
        Me.grp_visibilite_action = New System.Windows.Forms.GroupBox
        Me.rad_vis_action_mes = New System.Windows.Forms.RadioButton
        Me.rad_vis_action_equipe = New System.Windows.Forms.RadioButton
        Me.rad_vis_action_toutes = New System.Windows.Forms.RadioButton
        Me.grp_visibilite_opportunite = New System.Windows.Forms.GroupBox
        Me.rad_vis_opportunite_mes = New System.Windows.Forms.RadioButton
        Me.rad_vis_opportunite_equipe = New System.Windows.Forms.RadioButton
        Me.rad_vis_opportunite_toutes = New System.Windows.Forms.RadioButton
        Me.grp_visibilite_societe = New System.Windows.Forms.GroupBox
        Me.rad_vis_societe_mes = New System.Windows.Forms.RadioButton
        Me.rad_vis_societe_equipe = New System.Windows.Forms.RadioButton
        Me.rad_vis_societe_toutes = New System.Windows.Forms.RadioButton
        Me.txt_InfoPrivileges = New System.Windows.Forms.Label
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.btn_Valider = New System.Windows.Forms.Button
        Me.ongr_DetailUser.SuspendLayout()
        Me.ong_User.SuspendLayout()
        Me.grp_Cubes.SuspendLayout()
        CType(Me.gri_Cubes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_ModulesAutorises.SuspendLayout()
        Me.grb_identification.SuspendLayout()
        Me.grp_profil.SuspendLayout()
        Me.grp_equipecom.SuspendLayout()
        Me.Grb_type_utilisateur.SuspendLayout()
        Me.GrB_Mot_de_Passe.SuspendLayout()
        Me.ong_Privilege.SuspendLayout()
        Me.grp_options_utilisation.SuspendLayout()
        Me.grp_droits_utilisation.SuspendLayout()
        Me.grb_administration.SuspendLayout()
        Me.grp_visibilite_action.SuspendLayout()
        Me.grp_visibilite_opportunite.SuspendLayout()
        Me.grp_visibilite_societe.SuspendLayout()
        Me.SuspendLayout()
        '
        'ongr_DetailUser
        '
        Me.ongr_DetailUser.Controls.Add(Me.ong_User)
        Me.ongr_DetailUser.Controls.Add(Me.ong_Privilege)
        resources.ApplyResources(Me.ongr_DetailUser, "ongr_DetailUser")
        Me.ongr_DetailUser.Name = "ongr_DetailUser"
        Me.ongr_DetailUser.SelectedIndex = 0
        '
        'ong_User
        '
        Me.ong_User.Controls.Add(Me.grp_Cubes)
        Me.ong_User.Controls.Add(Me.grp_ModulesAutorises)
        Me.ong_User.Controls.Add(Me.grb_identification)
        Me.ong_User.Controls.Add(Me.grp_profil)
        Me.ong_User.Controls.Add(Me.GrB_Mot_de_Passe)
        resources.ApplyResources(Me.ong_User, "ong_User")
        Me.ong_User.Name = "ong_User"
        '
        'grp_Cubes
        '
        Me.grp_Cubes.Controls.Add(Me.gri_Cubes)
        Me.grp_Cubes.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_Cubes, "grp_Cubes")
        Me.grp_Cubes.Name = "grp_Cubes"
        Me.grp_Cubes.TabStop = False
        '
        'gri_Cubes
        '
        Me.gri_Cubes.AllowUserToAddRows = False
        Me.gri_Cubes.AllowUserToDeleteRows = False
        Me.gri_Cubes.AllowUserToOrderColumns = True
        Me.gri_Cubes.AllowUserToResizeRows = False
        Me.gri_Cubes.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.gri_Cubes.BackgroundColor = System.Drawing.Color.White
        Me.gri_Cubes.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Cubes.BreakSumPrinted = False
        Me.gri_Cubes.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        dataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        dataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        dataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        dataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gri_Cubes.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle5
        Me.gri_Cubes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.gri_Cubes, "gri_Cubes")
        Me.gri_Cubes.Name = "gri_Cubes"
        Me.gri_Cubes.ReadOnly = True
        Me.gri_Cubes.ReportSumPrinted = False
        Me.gri_Cubes.RowHeadersVisible = False
        Me.gri_Cubes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.gri_Cubes.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        '
        'grp_ModulesAutorises
        '
        Me.grp_ModulesAutorises.Controls.Add(Me.chk_AccederRelationClient)
        Me.grp_ModulesAutorises.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_ModulesAutorises, "Grb_ModulesAutorises")
        Me.grp_ModulesAutorises.Name = "Grb_ModulesAutorises"
        Me.grp_ModulesAutorises.TabStop = False
        '
        'chk_AccederRelationClient
        '
        resources.ApplyResources(Me.chk_AccederRelationClient, "chk_AccederRelationClient")
        Me.chk_AccederRelationClient.Name = "chk_AccederRelationClient"
        '
        'grb_identification
        '
        Me.grb_identification.Controls.Add(Me.cbo_Environnement)
        Me.grb_identification.Controls.Add(Me.txt_email)
        Me.grb_identification.Controls.Add(Me.txt_Prenom)
        Me.grb_identification.Controls.Add(Me.chk_Env)
        Me.grb_identification.Controls.Add(Me.txt_id_user)
        Me.grb_identification.Controls.Add(Me.txt_Nom)
        Me.grb_identification.Controls.Add(Me.txt_Login)
        Me.grb_identification.Controls.Add(Me.chk_actif)
        Me.grb_identification.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grb_identification, "grb_identification")
        Me.grb_identification.Name = "grb_identification"
        Me.grb_identification.TabStop = False
        '
        'cbo_Environnement
        '
        resources.ApplyResources(Me.cbo_Environnement, "cbo_Environnement")
        Me.cbo_Environnement.ImageList = Nothing
        Me.cbo_Environnement.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Environnement.LabelUnderLine = False
        Me.cbo_Environnement.Name = "cbo_Environnement"
        '
        'txt_email
        '
        Me.txt_email.Autoscaling = True
        resources.ApplyResources(Me.txt_email, "txt_email")
        Me.txt_email.LbtnImage = CType(resources.GetObject("txt_email.LbtnImage"), System.Drawing.Image)
        Me.txt_email.LbtnVisible = True
        Me.txt_email.MinValue = -2147483648
        Me.txt_email.Name = "txt_email"
        '
        'txt_Prenom
        '
        Me.txt_Prenom.Autoscaling = True
        resources.ApplyResources(Me.txt_Prenom, "txt_Prenom")
        Me.txt_Prenom.MinValue = -2147483648
        Me.txt_Prenom.Name = "txt_Prenom"
        '
        'chk_Env
        '
        Me.chk_Env.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.chk_Env, "chk_Env")
        Me.chk_Env.Name = "chk_Env"
        Me.chk_Env.UseVisualStyleBackColor = False
        '
        'txt_id_user
        '
        Me.txt_id_user.Autoscaling = True
        resources.ApplyResources(Me.txt_id_user, "txt_id_user")
        Me.txt_id_user.MinValue = -2147483648
        Me.txt_id_user.Name = "txt_id_user"
        Me.txt_id_user.ReadOnly = True
        '
        'txt_Nom
        '
        Me.txt_Nom.Autoscaling = True
        resources.ApplyResources(Me.txt_Nom, "txt_Nom")
        Me.txt_Nom.MinValue = -2147483648
        Me.txt_Nom.Name = "txt_Nom"
        '
        'txt_Login
        '
        Me.txt_Login.Autoscaling = True
        resources.ApplyResources(Me.txt_Login, "txt_Login")
        Me.txt_Login.MinValue = -2147483648
        Me.txt_Login.Name = "txt_Login"
        '
        'chk_actif
        '
        Me.chk_actif.ImageList = Nothing
        resources.ApplyResources(Me.chk_actif, "chk_actif")
        Me.chk_actif.Name = "chk_actif"
        Me.chk_actif.RbtnButtonEnabled = False
        '
        'grp_profil
        '
        Me.grp_profil.Controls.Add(Me.grp_equipecom)
        Me.grp_profil.Controls.Add(Me.Grb_type_utilisateur)
        resources.ApplyResources(Me.grp_profil, "grb_profil")
        Me.grp_profil.Name = "grb_profil"
        Me.grp_profil.TabStop = False
        '
        'grp_equipecom
        '
        Me.grp_equipecom.Controls.Add(Me.cbo_equipecom)
        Me.grp_equipecom.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_equipecom, "grp_equipecom")
        Me.grp_equipecom.Name = "grp_equipecom"
        Me.grp_equipecom.TabStop = False
        '
        'cbo_equipecom
        '
        resources.ApplyResources(Me.cbo_equipecom, "cbo_equipecom")
        Me.cbo_equipecom.ImageList = Nothing
        Me.cbo_equipecom.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_equipecom.Name = "cbo_equipecom"
        '
        'Grb_type_utilisateur
        '
        Me.Grb_type_utilisateur.Controls.Add(Me.cbo_Profil_Modif)
        Me.Grb_type_utilisateur.Controls.Add(Me.rad_commercial)
        Me.Grb_type_utilisateur.Controls.Add(Me.rad_autre)
        Me.Grb_type_utilisateur.Controls.Add(Me.rad_suivi_affaire)
        Me.Grb_type_utilisateur.Controls.Add(Me.cbo_suivi_affaire)
        Me.Grb_type_utilisateur.Controls.Add(Me.cbo_commercial)
        Me.Grb_type_utilisateur.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.Grb_type_utilisateur, "Grb_type_utilisateur")
        Me.Grb_type_utilisateur.Name = "Grb_type_utilisateur"
        Me.Grb_type_utilisateur.TabStop = False
        '
        'cbo_Profil_Modif
        '
        resources.ApplyResources(Me.cbo_Profil_Modif, "cbo_Profil_Modif")
        Me.cbo_Profil_Modif.ImageList = Nothing
        Me.cbo_Profil_Modif.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Profil_Modif.LabelUnderLine = False
        Me.cbo_Profil_Modif.Name = "cbo_Profil_Modif"
        '
        'rad_commercial
        '
        Me.rad_commercial.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.rad_commercial, "rad_commercial")
        Me.rad_commercial.Name = "rad_commercial"
        Me.rad_commercial.UseVisualStyleBackColor = False
        '
        'rad_autre
        '
        resources.ApplyResources(Me.rad_autre, "rad_autre")
        Me.rad_autre.Name = "rad_autre"
        '
        'rad_suivi_affaire
        '
        Me.rad_suivi_affaire.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.rad_suivi_affaire, "rad_suivi_affaire")
        Me.rad_suivi_affaire.Name = "rad_suivi_affaire"
        Me.rad_suivi_affaire.UseVisualStyleBackColor = False
        '
        'cbo_suivi_affaire
        '
        resources.ApplyResources(Me.cbo_suivi_affaire, "cbo_suivi_affaire")
        Me.cbo_suivi_affaire.ImageList = Nothing
        Me.cbo_suivi_affaire.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_suivi_affaire.LabelUnderLine = False
        Me.cbo_suivi_affaire.Name = "cbo_suivi_affaire"
        '
        'cbo_commercial
        '
        resources.ApplyResources(Me.cbo_commercial, "cbo_commercial")
        Me.cbo_commercial.ImageList = Nothing
        Me.cbo_commercial.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_commercial.LabelUnderLine = False
        Me.cbo_commercial.Name = "cbo_commercial"
        '
        'GrB_Mot_de_Passe
        '
        Me.GrB_Mot_de_Passe.Controls.Add(Me.dat_Date_Maj_Password)
        Me.GrB_Mot_de_Passe.Controls.Add(Me.txt_Confirmation_Mot_de_Passe)
        Me.GrB_Mot_de_Passe.Controls.Add(Me.txt_Nouveau_Mot_de_Passe)
        Me.GrB_Mot_de_Passe.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.GrB_Mot_de_Passe, "GrB_Mot_de_Passe")
        Me.GrB_Mot_de_Passe.Name = "GrB_Mot_de_Passe"
        Me.GrB_Mot_de_Passe.TabStop = False
        '
        'dat_Date_Maj_Password
        '
        Me.dat_Date_Maj_Password.BackColor = System.Drawing.Color.Transparent
        Me.dat_Date_Maj_Password.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_Maj_Password.BoxDate = New Date(2004, 6, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_Date_Maj_Password, "dat_Date_Maj_Password")
        Me.dat_Date_Maj_Password.Name = "dat_Date_Maj_Password"
        Me.dat_Date_Maj_Password.ReadOnly = True
        '
        'txt_Confirmation_Mot_de_Passe
        '
        Me.txt_Confirmation_Mot_de_Passe.Autoscaling = True
        resources.ApplyResources(Me.txt_Confirmation_Mot_de_Passe, "txt_Confirmation_Mot_de_Passe")
        Me.txt_Confirmation_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Confirmation_Mot_de_Passe.Name = "txt_Confirmation_Mot_de_Passe"
        Me.txt_Confirmation_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'txt_Nouveau_Mot_de_Passe
        '
        Me.txt_Nouveau_Mot_de_Passe.Autoscaling = True
        resources.ApplyResources(Me.txt_Nouveau_Mot_de_Passe, "txt_Nouveau_Mot_de_Passe")
        Me.txt_Nouveau_Mot_de_Passe.MinValue = -2147483648
        Me.txt_Nouveau_Mot_de_Passe.Name = "txt_Nouveau_Mot_de_Passe"
        Me.txt_Nouveau_Mot_de_Passe.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        '
        'ong_Privilege
        '
        Me.ong_Privilege.Controls.Add(Me.grp_options_utilisation)
        Me.ong_Privilege.Controls.Add(Me.grp_droits_utilisation)
        Me.ong_Privilege.Controls.Add(Me.grb_administration)
        Me.ong_Privilege.Controls.Add(Me.grp_visibilite_action)
        Me.ong_Privilege.Controls.Add(Me.grp_visibilite_opportunite)
        Me.ong_Privilege.Controls.Add(Me.grp_visibilite_societe)
        Me.ong_Privilege.Controls.Add(Me.txt_InfoPrivileges)
        resources.ApplyResources(Me.ong_Privilege, "ong_Privilege")
        Me.ong_Privilege.Name = "ong_Privilege"
        '
        'grp_options_utilisation
        '
        Me.grp_options_utilisation.Controls.Add(Me.Chk_OptionVoirLienMappyCom)
        Me.grp_options_utilisation.Controls.Add(Me.Chk_OptionVoirLienSocieteCom)
        Me.grp_options_utilisation.Controls.Add(Me.Chk_OptionVoirLienViaMichelinCom)
        Me.grp_options_utilisation.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_options_utilisation, "grb_options_utilisation")
        Me.grp_options_utilisation.Name = "grb_options_utilisation"
        Me.grp_options_utilisation.TabStop = False
        '
        'Chk_OptionVoirLienMappyCom
        '
        resources.ApplyResources(Me.Chk_OptionVoirLienMappyCom, "Chk_OptionVoirLienMappyCom")
        Me.Chk_OptionVoirLienMappyCom.Name = "Chk_OptionVoirLienMappyCom"
        '
        'Chk_OptionVoirLienSocieteCom
        '
        resources.ApplyResources(Me.Chk_OptionVoirLienSocieteCom, "Chk_OptionVoirLienSocieteCom")
        Me.Chk_OptionVoirLienSocieteCom.Name = "Chk_OptionVoirLienSocieteCom"
        '
        'Chk_OptionVoirLienViaMichelinCom
        '
        resources.ApplyResources(Me.Chk_OptionVoirLienViaMichelinCom, "Chk_OptionVoirLienViaMichelinCom")
        Me.Chk_OptionVoirLienViaMichelinCom.Name = "Chk_OptionVoirLienViaMichelinCom"
        '
        'grp_droits_utilisation
        '
        Me.grp_droits_utilisation.Controls.Add(Me.chk_OptionModifierEnr)
        Me.grp_droits_utilisation.Controls.Add(Me.Chk_OptionVoirEnrAnnules)
        Me.grp_droits_utilisation.Controls.Add(Me.Chk_OptionReactiverEnrAnnules)
        Me.grp_droits_utilisation.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_droits_utilisation, "grb_droits_utilisation")
        Me.grp_droits_utilisation.Name = "grb_droits_utilisation"
        Me.grp_droits_utilisation.TabStop = False
        '
        'chk_OptionModifierEnr
        '
        resources.ApplyResources(Me.chk_OptionModifierEnr, "chk_OptionModifierEnr")
        Me.chk_OptionModifierEnr.Name = "chk_OptionModifierEnr"
        '
        'Chk_OptionVoirEnrAnnules
        '
        resources.ApplyResources(Me.Chk_OptionVoirEnrAnnules, "Chk_OptionVoirEnrAnnules")
        Me.Chk_OptionVoirEnrAnnules.Name = "Chk_OptionVoirEnrAnnules"
        '
        'Chk_OptionReactiverEnrAnnules
        '
        resources.ApplyResources(Me.Chk_OptionReactiverEnrAnnules, "Chk_OptionReactiverEnrAnnules")
        Me.Chk_OptionReactiverEnrAnnules.Name = "Chk_OptionReactiverEnrAnnules"
        '
        'grb_administration
        '
        Me.grb_administration.Controls.Add(Me.chk_AdministrerCubes)
        Me.grb_administration.Controls.Add(Me.chk_SuperUser)
        Me.grb_administration.Controls.Add(Me.chk_ServeurParametresAdministrer)
        Me.grb_administration.Controls.Add(Me.chk_ServeurUsersAdministrer)
        Me.grb_administration.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grb_administration, "grb_administration")
        Me.grb_administration.Name = "grb_administration"
        Me.grb_administration.TabStop = False
        '
        'chk_AdministrerCubes
        '
        resources.ApplyResources(Me.chk_AdministrerCubes, "chk_AdministrerCubes")
        Me.chk_AdministrerCubes.Name = "chk_AdministrerCubes"
        '
        'chk_SuperUser
        '
        resources.ApplyResources(Me.chk_SuperUser, "chk_SuperUser")
        Me.chk_SuperUser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_SuperUser.Name = "chk_SuperUser"
        '
        'chk_ServeurParametresAdministrer
        '
        resources.ApplyResources(Me.chk_ServeurParametresAdministrer, "chk_ServeurParametresAdministrer")
        Me.chk_ServeurParametresAdministrer.Name = "chk_ServeurParametresAdministrer"
        '
        'chk_ServeurUsersAdministrer
        '
        resources.ApplyResources(Me.chk_ServeurUsersAdministrer, "chk_ServeurUsersAdministrer")
        Me.chk_ServeurUsersAdministrer.Name = "chk_ServeurUsersAdministrer"
        '
        'grp_visibilite_action
        '
        Me.grp_visibilite_action.Controls.Add(Me.rad_vis_action_mes)
        Me.grp_visibilite_action.Controls.Add(Me.rad_vis_action_equipe)
        Me.grp_visibilite_action.Controls.Add(Me.rad_vis_action_toutes)
        Me.grp_visibilite_action.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_visibilite_action, "grb_visibilite_action")
        Me.grp_visibilite_action.Name = "grb_visibilite_action"
        Me.grp_visibilite_action.TabStop = False
        '
        'rad_vis_action_mes
        '
        resources.ApplyResources(Me.rad_vis_action_mes, "rad_vis_action_mes")
        Me.rad_vis_action_mes.Name = "rad_vis_action_mes"
        '
        'rad_vis_action_equipe
        '
        resources.ApplyResources(Me.rad_vis_action_equipe, "rad_vis_action_equipe")
        Me.rad_vis_action_equipe.Name = "rad_vis_action_equipe"
        '
        'rad_vis_action_toutes
        '
        resources.ApplyResources(Me.rad_vis_action_toutes, "rad_vis_action_toutes")
        Me.rad_vis_action_toutes.Name = "rad_vis_action_toutes"
        '
        'grp_visibilite_opportunite
        '
        Me.grp_visibilite_opportunite.Controls.Add(Me.rad_vis_opportunite_mes)
        Me.grp_visibilite_opportunite.Controls.Add(Me.rad_vis_opportunite_equipe)
        Me.grp_visibilite_opportunite.Controls.Add(Me.rad_vis_opportunite_toutes)
        Me.grp_visibilite_opportunite.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_visibilite_opportunite, "grb_visibilite_opportunite")
        Me.grp_visibilite_opportunite.Name = "grb_visibilite_opportunite"
        Me.grp_visibilite_opportunite.TabStop = False
        '
        'rad_vis_opportunite_mes
        '
        resources.ApplyResources(Me.rad_vis_opportunite_mes, "rad_vis_opportunite_mes")
        Me.rad_vis_opportunite_mes.Name = "rad_vis_opportunite_mes"
        '
        'rad_vis_opportunite_equipe
        '
        resources.ApplyResources(Me.rad_vis_opportunite_equipe, "rad_vis_opportunite_equipe")
        Me.rad_vis_opportunite_equipe.Name = "rad_vis_opportunite_equipe"
        '
        'rad_vis_opportunite_toutes
        '
        resources.ApplyResources(Me.rad_vis_opportunite_toutes, "rad_vis_opportunite_toutes")
        Me.rad_vis_opportunite_toutes.Name = "rad_vis_opportunite_toutes"
        '
        'grp_visibilite_societe
        '
        Me.grp_visibilite_societe.Controls.Add(Me.rad_vis_societe_mes)
        Me.grp_visibilite_societe.Controls.Add(Me.rad_vis_societe_equipe)
        Me.grp_visibilite_societe.Controls.Add(Me.rad_vis_societe_toutes)
        Me.grp_visibilite_societe.FlatStyle = System.Windows.Forms.FlatStyle.System
        resources.ApplyResources(Me.grp_visibilite_societe, "grb_visibilite_societe")
        Me.grp_visibilite_societe.Name = "grb_visibilite_societe"
        Me.grp_visibilite_societe.TabStop = False
        '
        'rad_vis_societe_mes
        '
        resources.ApplyResources(Me.rad_vis_societe_mes, "rad_vis_societe_mes")
        Me.rad_vis_societe_mes.Name = "rad_vis_societe_mes"
        '
        'rad_vis_societe_equipe
        '
        resources.ApplyResources(Me.rad_vis_societe_equipe, "rad_vis_societe_equipe")
        Me.rad_vis_societe_equipe.Name = "rad_vis_societe_equipe"
        '
        'rad_vis_societe_toutes
        '
        resources.ApplyResources(Me.rad_vis_societe_toutes, "rad_vis_societe_toutes")
        Me.rad_vis_societe_toutes.Name = "rad_vis_societe_toutes"
        '
        'txt_InfoPrivileges
        '
        Me.txt_InfoPrivileges.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.txt_InfoPrivileges, "txt_InfoPrivileges")
        Me.txt_InfoPrivileges.Name = "txt_InfoPrivileges"
        '
        'btn_Annuler
        '
        resources.ApplyResources(Me.btn_Annuler, "btn_Annuler")
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.Name = "btn_Annuler"
        '
        'btn_Valider
        '
        resources.ApplyResources(Me.btn_Valider, "btn_Valider")
        Me.btn_Valider.Name = "btn_Valider"
        '
        'frmAdminUserSaisie
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.ongr_DetailUser)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminUserSaisie"
        Me.ongr_DetailUser.ResumeLayout(False)
        Me.ong_User.ResumeLayout(False)
        Me.grp_Cubes.ResumeLayout(False)
        CType(Me.gri_Cubes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_ModulesAutorises.ResumeLayout(False)
        Me.grb_identification.ResumeLayout(False)
        Me.grp_profil.ResumeLayout(False)
        Me.grp_equipecom.ResumeLayout(False)
        Me.Grb_type_utilisateur.ResumeLayout(False)
        Me.GrB_Mot_de_Passe.ResumeLayout(False)
        Me.ong_Privilege.ResumeLayout(False)
        Me.grp_options_utilisation.ResumeLayout(False)
        Me.grp_droits_utilisation.ResumeLayout(False)
        Me.grb_administration.ResumeLayout(False)
        Me.grp_visibilite_action.ResumeLayout(False)
        Me.grp_visibilite_opportunite.ResumeLayout(False)
        Me.grp_visibilite_societe.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ongr_DetailUser As System.Windows.Forms.TabControl
    Friend WithEvents ong_User As System.Windows.Forms.TabPage
    Friend WithEvents ong_Privilege As System.Windows.Forms.TabPage
    Friend WithEvents btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents btn_Valider As System.Windows.Forms.Button
    Friend WithEvents txt_id_user As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Login As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Prenom As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nom As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Nouveau_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents GrB_Mot_de_Passe As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Confirmation_Mot_de_Passe As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_Env As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_Environnement As CalreVo.Controls.VSComboBox
    Friend WithEvents cbo_commercial As CalreVo.Controls.VSComboBox
    Friend WithEvents txt_InfoPrivileges As System.Windows.Forms.Label
    Friend WithEvents chk_actif As CalreVo.Controls.VSCheckBox
    Friend WithEvents Chk_OptionVoirLienMappyCom As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OptionVoirLienSocieteCom As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OptionVoirLienViaMichelinCom As System.Windows.Forms.CheckBox
    Friend WithEvents txt_email As CalreVo.Controls.VSEmailTextBox
    Friend WithEvents Chk_OptionVoirEnrAnnules As System.Windows.Forms.CheckBox
    Friend WithEvents Chk_OptionReactiverEnrAnnules As System.Windows.Forms.CheckBox
    Friend WithEvents chk_OptionModifierEnr As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_suivi_affaire As CalreVo.Controls.VSComboBox
    Friend WithEvents rad_commercial As System.Windows.Forms.RadioButton
    Friend WithEvents rad_suivi_affaire As System.Windows.Forms.RadioButton
    Friend WithEvents rad_autre As System.Windows.Forms.RadioButton
    Friend WithEvents Grb_type_utilisateur As System.Windows.Forms.GroupBox
    Friend WithEvents grp_visibilite_societe As System.Windows.Forms.GroupBox
    Friend WithEvents rad_vis_societe_toutes As System.Windows.Forms.RadioButton
    Friend WithEvents rad_vis_societe_mes As System.Windows.Forms.RadioButton
    Friend WithEvents grp_visibilite_opportunite As System.Windows.Forms.GroupBox
    Friend WithEvents rad_vis_opportunite_mes As System.Windows.Forms.RadioButton
    Friend WithEvents rad_vis_opportunite_toutes As System.Windows.Forms.RadioButton
    Friend WithEvents grp_visibilite_action As System.Windows.Forms.GroupBox
    Friend WithEvents rad_vis_action_mes As System.Windows.Forms.RadioButton
    Friend WithEvents rad_vis_action_toutes As System.Windows.Forms.RadioButton
    Friend WithEvents chk_SuperUser As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ServeurParametresAdministrer As System.Windows.Forms.CheckBox
    Friend WithEvents chk_ServeurUsersAdministrer As System.Windows.Forms.CheckBox
    Friend WithEvents grb_administration As System.Windows.Forms.GroupBox
    Friend WithEvents grb_identification As System.Windows.Forms.GroupBox
    Friend WithEvents rad_vis_action_equipe As System.Windows.Forms.RadioButton
    Friend WithEvents rad_vis_opportunite_equipe As System.Windows.Forms.RadioButton
    Friend WithEvents rad_vis_societe_equipe As System.Windows.Forms.RadioButton
    Friend WithEvents grp_equipecom As System.Windows.Forms.GroupBox
    Friend WithEvents cbo_equipecom As CalreVo.Controls.VSComboBox
    Friend WithEvents grp_profil As System.Windows.Forms.GroupBox
    Friend WithEvents grp_options_utilisation As System.Windows.Forms.GroupBox
    Friend WithEvents grp_droits_utilisation As System.Windows.Forms.GroupBox
    Friend WithEvents chk_AdministrerCubes As System.Windows.Forms.CheckBox
    Friend WithEvents grp_ModulesAutorises As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Cubes As System.Windows.Forms.GroupBox
    Friend WithEvents chk_AccederRelationClient As System.Windows.Forms.CheckBox
    Friend WithEvents cbo_Profil_Modif As CalreVo.Controls.VSComboBox
    Friend WithEvents gri_Cubes As CalreVo.Controls.VSDataGridView
    Friend WithEvents dat_Date_Maj_Password As CalreVo.Controls.VSDateTimeBox
End Class
