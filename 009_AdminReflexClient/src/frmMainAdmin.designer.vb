<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainAdmin
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMainAdmin))
        Me.btn_Fermer = New System.Windows.Forms.Button
        Me.btn_CreerBase = New System.Windows.Forms.Button
        Me.Lbl_ListBases = New System.Windows.Forms.Label
        Me.lst_BasesLocales = New System.Windows.Forms.ListBox
        Me.Pan_InfoBase = New System.Windows.Forms.Panel
        Me.lbl_BaseClientSup = New System.Windows.Forms.Label
        Me.txt_Client_Modeles = New CalreVo.Controls.VSTextBox
        Me.btn_DeclarerBase = New System.Windows.Forms.Button
        Me.btn_AnnulerCreationBase = New System.Windows.Forms.Button
        Me.grp_InfoBase = New System.Windows.Forms.GroupBox
        Me.btn_CompacterClient = New System.Windows.Forms.Button
        Me.btn_AdminClient = New System.Windows.Forms.Button
        Me.chk_SyncERP = New System.Windows.Forms.CheckBox
        Me.chklis_Client_Cubes = New System.Windows.Forms.CheckedListBox
        Me.txt_CliHost = New CalreVo.Controls.VSTextBox
        Me.txt_CliBaseDescription = New CalreVo.Controls.VSTextBox
        Me.txt_VersionBaseCube = New CalreVo.Controls.VSTextBox
        Me.txt_VersionBase = New CalreVo.Controls.VSTextBox
        Me.chk_Client_OptionGRC = New System.Windows.Forms.CheckBox
        Me.txt_NomBase = New CalreVo.Controls.VSTextBox
        Me.txt_Owner = New CalreVo.Controls.VSTextBox
        Me.txt_IdBase = New CalreVo.Controls.VSTextBox
        Me.chk_OwnerOnly = New System.Windows.Forms.CheckBox
        Me.chk_BaseERP = New System.Windows.Forms.CheckBox
        Me.grp_InfoServeur = New System.Windows.Forms.GroupBox
        Me.txt_SrvBaseDescription = New CalreVo.Controls.VSTextBox
        Me.txt_SrvHost = New CalreVo.Controls.VSTextBox
        Me.btn_TesterConnexionServeur = New System.Windows.Forms.Button
        Me.txt_SrvBase = New CalreVo.Controls.VSTextBox
        Me.txt_SrvOrganisation = New CalreVo.Controls.VSTextBox
        Me.btn_AdminServeur = New System.Windows.Forms.Button
        Me.lbl_MajBaseClient = New System.Windows.Forms.Label
        Me.Lbl_InitialiserBaseClient = New System.Windows.Forms.Label
        Me.btn_InitialiserBaseClient = New System.Windows.Forms.Button
        Me.btn_MajBaseClient = New System.Windows.Forms.Button
        Me.lbl_DeclarerBase = New System.Windows.Forms.Label
        Me.lbl_BaseInstalleeAvecSucces = New System.Windows.Forms.Label
        Me.ongr_Admin = New System.Windows.Forms.TabControl
        Me.ong_AdminBaseClient = New System.Windows.Forms.TabPage
        Me.btn_SupprimerBase = New System.Windows.Forms.Button
        Me.pic_Logo_Provisoire = New System.Windows.Forms.PictureBox
        Me.btn_CreerBaseDemo = New System.Windows.Forms.Button
        Me.ong_AdminBaseServeur = New System.Windows.Forms.TabPage
        Me.btn_Serveur_SupprimerBase = New System.Windows.Forms.Button
        Me.btn_Serveur_RestauBase = New System.Windows.Forms.Button
        Me.btn_Serveur_CreerBase = New System.Windows.Forms.Button
        Me.Lbl_Serveur_ListBases = New System.Windows.Forms.Label
        Me.lst_Serveur_BasesLocales = New System.Windows.Forms.ListBox
        Me.Pan_Serveur_InfoBase = New System.Windows.Forms.Panel
        Me.lbl_Serveur_BaseSup = New System.Windows.Forms.Label
        Me.btn_Serveur_UserPrincipal = New System.Windows.Forms.Button
        Me.btn_Serveur_AnnulerCreationBase = New System.Windows.Forms.Button
        Me.cbo_Serveur_Modeles = New System.Windows.Forms.ComboBox
        Me.grp_Serveur_InfoServeur = New System.Windows.Forms.GroupBox
        Me.btn_CompacterServeur = New System.Windows.Forms.Button
        Me.chklis_Serveur_Cubes = New System.Windows.Forms.CheckedListBox
        Me.btn_Serveur_AdminServeur = New System.Windows.Forms.Button
        Me.chk_Serveur_OptionGRC = New System.Windows.Forms.CheckBox
        Me.txt_Serveur_Organisation = New CalreVo.Controls.VSTextBox
        Me.txt_Serveur_NomBase = New CalreVo.Controls.VSTextBox
        Me.txt_Serveur_VersionBase = New CalreVo.Controls.VSTextBox
        Me.txt_Serveur_BaseDescription = New CalreVo.Controls.VSTextBox
        Me.txt_Serveur_Host = New CalreVo.Controls.VSTextBox
        Me.btn_Serveur_MajBase = New System.Windows.Forms.Button
        Me.Lbl_Serveur_InitialiserBase = New System.Windows.Forms.Label
        Me.btn_Serveur_EnregistrerInfoBase = New System.Windows.Forms.Button
        Me.lbl_Serveur_EnregistrerInfoBase = New System.Windows.Forms.Label
        Me.lbl_Serveur_BaseInstalleeAvecSucces = New System.Windows.Forms.Label
        Me.lbl_Serveur_MajBase = New System.Windows.Forms.Label
        Me.btn_Serveur_InitialiserBase = New System.Windows.Forms.Button
        Me.btn_APropos = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.Pan_InfoBase.SuspendLayout()
        Me.grp_InfoBase.SuspendLayout()
        Me.grp_InfoServeur.SuspendLayout()
        Me.ongr_Admin.SuspendLayout()
        Me.ong_AdminBaseClient.SuspendLayout()
        CType(Me.pic_Logo_Provisoire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_AdminBaseServeur.SuspendLayout()
        Me.Pan_Serveur_InfoBase.SuspendLayout()
        Me.grp_Serveur_InfoServeur.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Fermer
        '
        resources.ApplyResources(Me.btn_Fermer, "btn_Fermer")
        Me.btn_Fermer.Name = "btn_Fermer"
        '
        'btn_CreerBase
        '
        resources.ApplyResources(Me.btn_CreerBase, "btn_CreerBase")
        Me.btn_CreerBase.Name = "btn_CreerBase"
        '
        'Lbl_ListBases
        '
        resources.ApplyResources(Me.Lbl_ListBases, "Lbl_ListBases")
        Me.Lbl_ListBases.Name = "Lbl_ListBases"
        '
        'lst_BasesLocales
        '
        resources.ApplyResources(Me.lst_BasesLocales, "lst_BasesLocales")
        Me.lst_BasesLocales.Name = "lst_BasesLocales"
        '
        'Pan_InfoBase
        '
        Me.Pan_InfoBase.Controls.Add(Me.lbl_BaseClientSup)
        Me.Pan_InfoBase.Controls.Add(Me.txt_Client_Modeles)
        Me.Pan_InfoBase.Controls.Add(Me.btn_DeclarerBase)
        Me.Pan_InfoBase.Controls.Add(Me.btn_AnnulerCreationBase)
        Me.Pan_InfoBase.Controls.Add(Me.grp_InfoBase)
        Me.Pan_InfoBase.Controls.Add(Me.grp_InfoServeur)
        Me.Pan_InfoBase.Controls.Add(Me.lbl_MajBaseClient)
        Me.Pan_InfoBase.Controls.Add(Me.Lbl_InitialiserBaseClient)
        Me.Pan_InfoBase.Controls.Add(Me.btn_InitialiserBaseClient)
        Me.Pan_InfoBase.Controls.Add(Me.btn_MajBaseClient)
        Me.Pan_InfoBase.Controls.Add(Me.lbl_DeclarerBase)
        Me.Pan_InfoBase.Controls.Add(Me.lbl_BaseInstalleeAvecSucces)
        resources.ApplyResources(Me.Pan_InfoBase, "Pan_InfoBase")
        Me.Pan_InfoBase.Name = "Pan_InfoBase"
        '
        'lbl_BaseClientSup
        '
        Me.lbl_BaseClientSup.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lbl_BaseClientSup, "lbl_BaseClientSup")
        Me.lbl_BaseClientSup.Name = "lbl_BaseClientSup"
        '
        'txt_Client_Modeles
        '
        Me.txt_Client_Modeles.Autoscaling = True
        resources.ApplyResources(Me.txt_Client_Modeles, "txt_Client_Modeles")
        Me.txt_Client_Modeles.LabelUnderLine = False
        Me.txt_Client_Modeles.MinValue = -2147483648
        Me.txt_Client_Modeles.Name = "txt_Client_Modeles"
        Me.txt_Client_Modeles.RbtnImage = CType(resources.GetObject("txt_Client_Modeles.RbtnImage"), System.Drawing.Image)
        Me.txt_Client_Modeles.RbtnVisible = True
        '
        'btn_DeclarerBase
        '
        resources.ApplyResources(Me.btn_DeclarerBase, "btn_DeclarerBase")
        Me.btn_DeclarerBase.Name = "btn_DeclarerBase"
        '
        'btn_AnnulerCreationBase
        '
        resources.ApplyResources(Me.btn_AnnulerCreationBase, "btn_AnnulerCreationBase")
        Me.btn_AnnulerCreationBase.Name = "btn_AnnulerCreationBase"
        '
        'grp_InfoBase
        '
        Me.grp_InfoBase.Controls.Add(Me.btn_CompacterClient)
        Me.grp_InfoBase.Controls.Add(Me.btn_AdminClient)
        Me.grp_InfoBase.Controls.Add(Me.chk_SyncERP)
        Me.grp_InfoBase.Controls.Add(Me.chklis_Client_Cubes)
        Me.grp_InfoBase.Controls.Add(Me.txt_CliHost)
        Me.grp_InfoBase.Controls.Add(Me.txt_CliBaseDescription)
        Me.grp_InfoBase.Controls.Add(Me.txt_VersionBaseCube)
        Me.grp_InfoBase.Controls.Add(Me.txt_VersionBase)
        Me.grp_InfoBase.Controls.Add(Me.chk_Client_OptionGRC)
        Me.grp_InfoBase.Controls.Add(Me.txt_NomBase)
        Me.grp_InfoBase.Controls.Add(Me.txt_Owner)
        Me.grp_InfoBase.Controls.Add(Me.txt_IdBase)
        Me.grp_InfoBase.Controls.Add(Me.chk_OwnerOnly)
        Me.grp_InfoBase.Controls.Add(Me.chk_BaseERP)
        resources.ApplyResources(Me.grp_InfoBase, "grp_InfoBase")
        Me.grp_InfoBase.Name = "grp_InfoBase"
        Me.grp_InfoBase.TabStop = False
        '
        'btn_CompacterClient
        '
        resources.ApplyResources(Me.btn_CompacterClient, "btn_CompacterClient")
        Me.btn_CompacterClient.Name = "btn_CompacterClient"
        '
        'btn_AdminClient
        '
        resources.ApplyResources(Me.btn_AdminClient, "btn_AdminClient")
        Me.btn_AdminClient.Name = "btn_AdminClient"
        '
        'chk_SyncERP
        '
        resources.ApplyResources(Me.chk_SyncERP, "chk_SyncERP")
        Me.chk_SyncERP.Name = "chk_SyncERP"
        '
        'chklis_Client_Cubes
        '
        Me.chklis_Client_Cubes.CheckOnClick = True
        Me.chklis_Client_Cubes.FormattingEnabled = True
        resources.ApplyResources(Me.chklis_Client_Cubes, "chklis_Client_Cubes")
        Me.chklis_Client_Cubes.MultiColumn = True
        Me.chklis_Client_Cubes.Name = "chklis_Client_Cubes"
        '
        'txt_CliHost
        '
        Me.txt_CliHost.Autoscaling = True
        Me.txt_CliHost.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_CliHost, "txt_CliHost")
        Me.txt_CliHost.MinValue = -2147483648
        Me.txt_CliHost.Name = "txt_CliHost"
        '
        'txt_CliBaseDescription
        '
        Me.txt_CliBaseDescription.Autoscaling = True
        resources.ApplyResources(Me.txt_CliBaseDescription, "txt_CliBaseDescription")
        Me.txt_CliBaseDescription.MinValue = -2147483648
        Me.txt_CliBaseDescription.Name = "txt_CliBaseDescription"
        '
        'txt_VersionBaseCube
        '
        Me.txt_VersionBaseCube.Autoscaling = True
        Me.txt_VersionBaseCube.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_VersionBaseCube, "txt_VersionBaseCube")
        Me.txt_VersionBaseCube.MinValue = -2147483648
        Me.txt_VersionBaseCube.Name = "txt_VersionBaseCube"
        '
        'txt_VersionBase
        '
        Me.txt_VersionBase.Autoscaling = True
        Me.txt_VersionBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_VersionBase, "txt_VersionBase")
        Me.txt_VersionBase.MinValue = -2147483648
        Me.txt_VersionBase.Name = "txt_VersionBase"
        '
        'chk_Client_OptionGRC
        '
        resources.ApplyResources(Me.chk_Client_OptionGRC, "chk_Client_OptionGRC")
        Me.chk_Client_OptionGRC.Name = "chk_Client_OptionGRC"
        '
        'txt_NomBase
        '
        Me.txt_NomBase.Autoscaling = True
        Me.txt_NomBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_NomBase, "txt_NomBase")
        Me.txt_NomBase.MinValue = -2147483648
        Me.txt_NomBase.Name = "txt_NomBase"
        '
        'txt_Owner
        '
        Me.txt_Owner.Autoscaling = True
        resources.ApplyResources(Me.txt_Owner, "txt_Owner")
        Me.txt_Owner.MinValue = -2147483648
        Me.txt_Owner.Name = "txt_Owner"
        '
        'txt_IdBase
        '
        Me.txt_IdBase.Autoscaling = True
        Me.txt_IdBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_IdBase, "txt_IdBase")
        Me.txt_IdBase.MinValue = -2147483648
        Me.txt_IdBase.Name = "txt_IdBase"
        '
        'chk_OwnerOnly
        '
        resources.ApplyResources(Me.chk_OwnerOnly, "chk_OwnerOnly")
        Me.chk_OwnerOnly.Name = "chk_OwnerOnly"
        '
        'chk_BaseERP
        '
        resources.ApplyResources(Me.chk_BaseERP, "chk_BaseERP")
        Me.chk_BaseERP.Name = "chk_BaseERP"
        '
        'grp_InfoServeur
        '
        Me.grp_InfoServeur.Controls.Add(Me.txt_SrvBaseDescription)
        Me.grp_InfoServeur.Controls.Add(Me.txt_SrvHost)
        Me.grp_InfoServeur.Controls.Add(Me.btn_TesterConnexionServeur)
        Me.grp_InfoServeur.Controls.Add(Me.txt_SrvBase)
        Me.grp_InfoServeur.Controls.Add(Me.txt_SrvOrganisation)
        Me.grp_InfoServeur.Controls.Add(Me.btn_AdminServeur)
        resources.ApplyResources(Me.grp_InfoServeur, "grp_InfoServeur")
        Me.grp_InfoServeur.Name = "grp_InfoServeur"
        Me.grp_InfoServeur.TabStop = False
        '
        'txt_SrvBaseDescription
        '
        Me.txt_SrvBaseDescription.Autoscaling = True
        Me.txt_SrvBaseDescription.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_SrvBaseDescription, "txt_SrvBaseDescription")
        Me.txt_SrvBaseDescription.MinValue = -2147483648
        Me.txt_SrvBaseDescription.Name = "txt_SrvBaseDescription"
        '
        'txt_SrvHost
        '
        Me.txt_SrvHost.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvHost, "txt_SrvHost")
        Me.txt_SrvHost.MinValue = -2147483648
        Me.txt_SrvHost.Name = "txt_SrvHost"
        '
        'btn_TesterConnexionServeur
        '
        resources.ApplyResources(Me.btn_TesterConnexionServeur, "btn_TesterConnexionServeur")
        Me.btn_TesterConnexionServeur.Name = "btn_TesterConnexionServeur"
        '
        'txt_SrvBase
        '
        Me.txt_SrvBase.Autoscaling = True
        resources.ApplyResources(Me.txt_SrvBase, "txt_SrvBase")
        Me.txt_SrvBase.MinValue = -2147483648
        Me.txt_SrvBase.Name = "txt_SrvBase"
        '
        'txt_SrvOrganisation
        '
        Me.txt_SrvOrganisation.Autoscaling = True
        Me.txt_SrvOrganisation.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_SrvOrganisation, "txt_SrvOrganisation")
        Me.txt_SrvOrganisation.MinValue = -2147483648
        Me.txt_SrvOrganisation.Name = "txt_SrvOrganisation"
        '
        'btn_AdminServeur
        '
        resources.ApplyResources(Me.btn_AdminServeur, "btn_AdminServeur")
        Me.btn_AdminServeur.Name = "btn_AdminServeur"
        '
        'lbl_MajBaseClient
        '
        Me.lbl_MajBaseClient.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_MajBaseClient, "lbl_MajBaseClient")
        Me.lbl_MajBaseClient.Name = "lbl_MajBaseClient"
        '
        'Lbl_InitialiserBaseClient
        '
        Me.Lbl_InitialiserBaseClient.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Lbl_InitialiserBaseClient, "Lbl_InitialiserBaseClient")
        Me.Lbl_InitialiserBaseClient.Name = "Lbl_InitialiserBaseClient"
        '
        'btn_InitialiserBaseClient
        '
        resources.ApplyResources(Me.btn_InitialiserBaseClient, "btn_InitialiserBaseClient")
        Me.btn_InitialiserBaseClient.Name = "btn_InitialiserBaseClient"
        '
        'btn_MajBaseClient
        '
        resources.ApplyResources(Me.btn_MajBaseClient, "btn_MajBaseClient")
        Me.btn_MajBaseClient.Name = "btn_MajBaseClient"
        '
        'lbl_DeclarerBase
        '
        Me.lbl_DeclarerBase.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_DeclarerBase, "lbl_DeclarerBase")
        Me.lbl_DeclarerBase.Name = "lbl_DeclarerBase"
        '
        'lbl_BaseInstalleeAvecSucces
        '
        Me.lbl_BaseInstalleeAvecSucces.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.lbl_BaseInstalleeAvecSucces, "lbl_BaseInstalleeAvecSucces")
        Me.lbl_BaseInstalleeAvecSucces.Name = "lbl_BaseInstalleeAvecSucces"
        '
        'ongr_Admin
        '
        Me.ongr_Admin.Controls.Add(Me.ong_AdminBaseClient)
        Me.ongr_Admin.Controls.Add(Me.ong_AdminBaseServeur)
        resources.ApplyResources(Me.ongr_Admin, "ongr_Admin")
        Me.ongr_Admin.Name = "ongr_Admin"
        Me.ongr_Admin.SelectedIndex = 0
        '
        'ong_AdminBaseClient
        '
        Me.ong_AdminBaseClient.Controls.Add(Me.btn_SupprimerBase)
        Me.ong_AdminBaseClient.Controls.Add(Me.pic_Logo_Provisoire)
        Me.ong_AdminBaseClient.Controls.Add(Me.btn_CreerBaseDemo)
        Me.ong_AdminBaseClient.Controls.Add(Me.btn_CreerBase)
        Me.ong_AdminBaseClient.Controls.Add(Me.Lbl_ListBases)
        Me.ong_AdminBaseClient.Controls.Add(Me.lst_BasesLocales)
        Me.ong_AdminBaseClient.Controls.Add(Me.Pan_InfoBase)
        resources.ApplyResources(Me.ong_AdminBaseClient, "ong_AdminBaseClient")
        Me.ong_AdminBaseClient.Name = "ong_AdminBaseClient"
        '
        'btn_SupprimerBase
        '
        resources.ApplyResources(Me.btn_SupprimerBase, "btn_SupprimerBase")
        Me.btn_SupprimerBase.Name = "btn_SupprimerBase"
        '
        'pic_Logo_Provisoire
        '
        resources.ApplyResources(Me.pic_Logo_Provisoire, "pic_Logo_Provisoire")
        Me.pic_Logo_Provisoire.Name = "pic_Logo_Provisoire"
        Me.pic_Logo_Provisoire.TabStop = False
        '
        'btn_CreerBaseDemo
        '
        resources.ApplyResources(Me.btn_CreerBaseDemo, "btn_CreerBaseDemo")
        Me.btn_CreerBaseDemo.Name = "btn_CreerBaseDemo"
        '
        'ong_AdminBaseServeur
        '
        Me.ong_AdminBaseServeur.Controls.Add(Me.btn_Serveur_SupprimerBase)
        Me.ong_AdminBaseServeur.Controls.Add(Me.btn_Serveur_RestauBase)
        Me.ong_AdminBaseServeur.Controls.Add(Me.btn_Serveur_CreerBase)
        Me.ong_AdminBaseServeur.Controls.Add(Me.Lbl_Serveur_ListBases)
        Me.ong_AdminBaseServeur.Controls.Add(Me.lst_Serveur_BasesLocales)
        Me.ong_AdminBaseServeur.Controls.Add(Me.Pan_Serveur_InfoBase)
        resources.ApplyResources(Me.ong_AdminBaseServeur, "ong_AdminBaseServeur")
        Me.ong_AdminBaseServeur.Name = "ong_AdminBaseServeur"
        '
        'btn_Serveur_SupprimerBase
        '
        resources.ApplyResources(Me.btn_Serveur_SupprimerBase, "btn_Serveur_SupprimerBase")
        Me.btn_Serveur_SupprimerBase.Name = "btn_Serveur_SupprimerBase"
        '
        'btn_Serveur_RestauBase
        '
        resources.ApplyResources(Me.btn_Serveur_RestauBase, "btn_Serveur_RestauBase")
        Me.btn_Serveur_RestauBase.Name = "btn_Serveur_RestauBase"
        '
        'btn_Serveur_CreerBase
        '
        resources.ApplyResources(Me.btn_Serveur_CreerBase, "btn_Serveur_CreerBase")
        Me.btn_Serveur_CreerBase.Name = "btn_Serveur_CreerBase"
        '
        'Lbl_Serveur_ListBases
        '
        resources.ApplyResources(Me.Lbl_Serveur_ListBases, "Lbl_Serveur_ListBases")
        Me.Lbl_Serveur_ListBases.Name = "Lbl_Serveur_ListBases"
        '
        'lst_Serveur_BasesLocales
        '
        Me.lst_Serveur_BasesLocales.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.lst_Serveur_BasesLocales, "lst_Serveur_BasesLocales")
        Me.lst_Serveur_BasesLocales.Name = "lst_Serveur_BasesLocales"
        '
        'Pan_Serveur_InfoBase
        '
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.lbl_Serveur_BaseSup)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.btn_Serveur_UserPrincipal)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.btn_Serveur_AnnulerCreationBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.cbo_Serveur_Modeles)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.grp_Serveur_InfoServeur)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.btn_Serveur_MajBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.Lbl_Serveur_InitialiserBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.btn_Serveur_EnregistrerInfoBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.lbl_Serveur_EnregistrerInfoBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.lbl_Serveur_BaseInstalleeAvecSucces)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.lbl_Serveur_MajBase)
        Me.Pan_Serveur_InfoBase.Controls.Add(Me.btn_Serveur_InitialiserBase)
        resources.ApplyResources(Me.Pan_Serveur_InfoBase, "Pan_Serveur_InfoBase")
        Me.Pan_Serveur_InfoBase.Name = "Pan_Serveur_InfoBase"
        '
        'lbl_Serveur_BaseSup
        '
        Me.lbl_Serveur_BaseSup.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.lbl_Serveur_BaseSup, "lbl_Serveur_BaseSup")
        Me.lbl_Serveur_BaseSup.Name = "lbl_Serveur_BaseSup"
        '
        'btn_Serveur_UserPrincipal
        '
        resources.ApplyResources(Me.btn_Serveur_UserPrincipal, "btn_Serveur_UserPrincipal")
        Me.btn_Serveur_UserPrincipal.Name = "btn_Serveur_UserPrincipal"
        '
        'btn_Serveur_AnnulerCreationBase
        '
        resources.ApplyResources(Me.btn_Serveur_AnnulerCreationBase, "btn_Serveur_AnnulerCreationBase")
        Me.btn_Serveur_AnnulerCreationBase.Name = "btn_Serveur_AnnulerCreationBase"
        '
        'cbo_Serveur_Modeles
        '
        Me.cbo_Serveur_Modeles.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_Serveur_Modeles, "cbo_Serveur_Modeles")
        Me.cbo_Serveur_Modeles.Name = "cbo_Serveur_Modeles"
        '
        'grp_Serveur_InfoServeur
        '
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.btn_CompacterServeur)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.chklis_Serveur_Cubes)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.btn_Serveur_AdminServeur)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.chk_Serveur_OptionGRC)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.txt_Serveur_Organisation)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.txt_Serveur_NomBase)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.txt_Serveur_VersionBase)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.txt_Serveur_BaseDescription)
        Me.grp_Serveur_InfoServeur.Controls.Add(Me.txt_Serveur_Host)
        resources.ApplyResources(Me.grp_Serveur_InfoServeur, "grp_Serveur_InfoServeur")
        Me.grp_Serveur_InfoServeur.Name = "grp_Serveur_InfoServeur"
        Me.grp_Serveur_InfoServeur.TabStop = False
        '
        'btn_CompacterServeur
        '
        resources.ApplyResources(Me.btn_CompacterServeur, "btn_CompacterServeur")
        Me.btn_CompacterServeur.Name = "btn_CompacterServeur"
        '
        'chklis_Serveur_Cubes
        '
        Me.chklis_Serveur_Cubes.CheckOnClick = True
        Me.chklis_Serveur_Cubes.FormattingEnabled = True
        resources.ApplyResources(Me.chklis_Serveur_Cubes, "chklis_Serveur_Cubes")
        Me.chklis_Serveur_Cubes.MultiColumn = True
        Me.chklis_Serveur_Cubes.Name = "chklis_Serveur_Cubes"
        '
        'btn_Serveur_AdminServeur
        '
        resources.ApplyResources(Me.btn_Serveur_AdminServeur, "btn_Serveur_AdminServeur")
        Me.btn_Serveur_AdminServeur.Name = "btn_Serveur_AdminServeur"
        '
        'chk_Serveur_OptionGRC
        '
        resources.ApplyResources(Me.chk_Serveur_OptionGRC, "chk_Serveur_OptionGRC")
        Me.chk_Serveur_OptionGRC.Name = "chk_Serveur_OptionGRC"
        '
        'txt_Serveur_Organisation
        '
        Me.txt_Serveur_Organisation.Autoscaling = True
        resources.ApplyResources(Me.txt_Serveur_Organisation, "txt_Serveur_Organisation")
        Me.txt_Serveur_Organisation.MinValue = -2147483648
        Me.txt_Serveur_Organisation.Name = "txt_Serveur_Organisation"
        '
        'txt_Serveur_NomBase
        '
        Me.txt_Serveur_NomBase.Autoscaling = True
        Me.txt_Serveur_NomBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_Serveur_NomBase, "txt_Serveur_NomBase")
        Me.txt_Serveur_NomBase.MinValue = -2147483648
        Me.txt_Serveur_NomBase.Name = "txt_Serveur_NomBase"
        '
        'txt_Serveur_VersionBase
        '
        Me.txt_Serveur_VersionBase.Autoscaling = True
        Me.txt_Serveur_VersionBase.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_Serveur_VersionBase, "txt_Serveur_VersionBase")
        Me.txt_Serveur_VersionBase.MinValue = -2147483648
        Me.txt_Serveur_VersionBase.Name = "txt_Serveur_VersionBase"
        '
        'txt_Serveur_BaseDescription
        '
        Me.txt_Serveur_BaseDescription.Autoscaling = True
        resources.ApplyResources(Me.txt_Serveur_BaseDescription, "txt_Serveur_BaseDescription")
        Me.txt_Serveur_BaseDescription.MinValue = -2147483648
        Me.txt_Serveur_BaseDescription.Name = "txt_Serveur_BaseDescription"
        '
        'txt_Serveur_Host
        '
        Me.txt_Serveur_Host.Autoscaling = True
        Me.txt_Serveur_Host.BoxBackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.txt_Serveur_Host, "txt_Serveur_Host")
        Me.txt_Serveur_Host.MinValue = -2147483648
        Me.txt_Serveur_Host.Name = "txt_Serveur_Host"
        '
        'btn_Serveur_MajBase
        '
        resources.ApplyResources(Me.btn_Serveur_MajBase, "btn_Serveur_MajBase")
        Me.btn_Serveur_MajBase.Name = "btn_Serveur_MajBase"
        '
        'Lbl_Serveur_InitialiserBase
        '
        Me.Lbl_Serveur_InitialiserBase.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Lbl_Serveur_InitialiserBase, "Lbl_Serveur_InitialiserBase")
        Me.Lbl_Serveur_InitialiserBase.Name = "Lbl_Serveur_InitialiserBase"
        '
        'btn_Serveur_EnregistrerInfoBase
        '
        resources.ApplyResources(Me.btn_Serveur_EnregistrerInfoBase, "btn_Serveur_EnregistrerInfoBase")
        Me.btn_Serveur_EnregistrerInfoBase.Name = "btn_Serveur_EnregistrerInfoBase"
        '
        'lbl_Serveur_EnregistrerInfoBase
        '
        Me.lbl_Serveur_EnregistrerInfoBase.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_Serveur_EnregistrerInfoBase, "lbl_Serveur_EnregistrerInfoBase")
        Me.lbl_Serveur_EnregistrerInfoBase.Name = "lbl_Serveur_EnregistrerInfoBase"
        '
        'lbl_Serveur_BaseInstalleeAvecSucces
        '
        Me.lbl_Serveur_BaseInstalleeAvecSucces.ForeColor = System.Drawing.Color.Green
        resources.ApplyResources(Me.lbl_Serveur_BaseInstalleeAvecSucces, "lbl_Serveur_BaseInstalleeAvecSucces")
        Me.lbl_Serveur_BaseInstalleeAvecSucces.Name = "lbl_Serveur_BaseInstalleeAvecSucces"
        '
        'lbl_Serveur_MajBase
        '
        Me.lbl_Serveur_MajBase.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_Serveur_MajBase, "lbl_Serveur_MajBase")
        Me.lbl_Serveur_MajBase.Name = "lbl_Serveur_MajBase"
        '
        'btn_Serveur_InitialiserBase
        '
        resources.ApplyResources(Me.btn_Serveur_InitialiserBase, "btn_Serveur_InitialiserBase")
        Me.btn_Serveur_InitialiserBase.Name = "btn_Serveur_InitialiserBase"
        '
        'btn_APropos
        '
        resources.ApplyResources(Me.btn_APropos, "btn_APropos")
        Me.btn_APropos.Name = "btn_APropos"
        '
        'frmMainAdmin
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btn_APropos)
        Me.Controls.Add(Me.ongr_Admin)
        Me.Controls.Add(Me.btn_Fermer)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMainAdmin"
        Me.Pan_InfoBase.ResumeLayout(False)
        Me.grp_InfoBase.ResumeLayout(False)
        Me.grp_InfoServeur.ResumeLayout(False)
        Me.ongr_Admin.ResumeLayout(False)
        Me.ong_AdminBaseClient.ResumeLayout(False)
        CType(Me.pic_Logo_Provisoire, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_AdminBaseServeur.ResumeLayout(False)
        Me.Pan_Serveur_InfoBase.ResumeLayout(False)
        Me.grp_Serveur_InfoServeur.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_Fermer As System.Windows.Forms.Button
    Friend WithEvents btn_CreerBase As System.Windows.Forms.Button
    Friend WithEvents lst_BasesLocales As System.Windows.Forms.ListBox
    Friend WithEvents btn_DeclarerBase As System.Windows.Forms.Button
    Friend WithEvents Pan_InfoBase As System.Windows.Forms.Panel
    Friend WithEvents grp_InfoServeur As System.Windows.Forms.GroupBox
    Friend WithEvents txt_IdBase As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_SrvBase As CalreVo.Controls.VSTextBox
    Friend WithEvents grp_InfoBase As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Owner As CalreVo.Controls.VSTextBox
    Friend WithEvents Lbl_ListBases As System.Windows.Forms.Label
    Friend WithEvents lbl_DeclarerBase As System.Windows.Forms.Label
    Friend WithEvents btn_InitialiserBaseClient As System.Windows.Forms.Button
    Friend WithEvents txt_SrvBaseDescription As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_TesterConnexionServeur As System.Windows.Forms.Button
    Friend WithEvents Lbl_InitialiserBaseClient As System.Windows.Forms.Label
    Friend WithEvents txt_VersionBase As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_MajBaseClient As System.Windows.Forms.Button
    Friend WithEvents lbl_MajBaseClient As System.Windows.Forms.Label
    Friend WithEvents btn_AdminServeur As System.Windows.Forms.Button
    Friend WithEvents txt_NomBase As CalreVo.Controls.VSTextBox
    Friend WithEvents ong_AdminBaseClient As System.Windows.Forms.TabPage
    Friend WithEvents ong_AdminBaseServeur As System.Windows.Forms.TabPage
    Friend WithEvents lbl_BaseInstalleeAvecSucces As System.Windows.Forms.Label
    Friend WithEvents txt_SrvHost As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Serveur_CreerBase As System.Windows.Forms.Button
    Friend WithEvents Lbl_Serveur_ListBases As System.Windows.Forms.Label
    Friend WithEvents lst_Serveur_BasesLocales As System.Windows.Forms.ListBox
    Friend WithEvents btn_Serveur_MajBase As System.Windows.Forms.Button
    Friend WithEvents grp_Serveur_InfoServeur As System.Windows.Forms.GroupBox
    Friend WithEvents txt_Serveur_NomBase As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Serveur_VersionBase As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Serveur_Host As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_Serveur_AdminServeur As System.Windows.Forms.Button
    Friend WithEvents lbl_Serveur_BaseInstalleeAvecSucces As System.Windows.Forms.Label
    Friend WithEvents lbl_Serveur_MajBase As System.Windows.Forms.Label
    Friend WithEvents Lbl_Serveur_InitialiserBase As System.Windows.Forms.Label
    Friend WithEvents btn_Serveur_InitialiserBase As System.Windows.Forms.Button
    Friend WithEvents txt_Serveur_BaseDescription As CalreVo.Controls.VSTextBox
    Friend WithEvents ongr_Admin As System.Windows.Forms.TabControl
    Friend WithEvents Pan_Serveur_InfoBase As System.Windows.Forms.Panel
    Friend WithEvents btn_Serveur_EnregistrerInfoBase As System.Windows.Forms.Button
    Friend WithEvents lbl_Serveur_EnregistrerInfoBase As System.Windows.Forms.Label
    Friend WithEvents btn_AdminClient As System.Windows.Forms.Button
    Friend WithEvents cbo_Serveur_Modeles As System.Windows.Forms.ComboBox
    Friend WithEvents txt_SrvOrganisation As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_Serveur_Organisation As CalreVo.Controls.VSTextBox
    Friend WithEvents pic_Logo_Provisoire As System.Windows.Forms.PictureBox
    Friend WithEvents chk_Serveur_OptionGRC As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Client_OptionGRC As System.Windows.Forms.CheckBox
    Friend WithEvents btn_APropos As System.Windows.Forms.Button
    Friend WithEvents txt_VersionBaseCube As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_AnnulerCreationBase As System.Windows.Forms.Button
    Friend WithEvents btn_Serveur_AnnulerCreationBase As System.Windows.Forms.Button
    Friend WithEvents btn_CreerBaseDemo As System.Windows.Forms.Button
    Friend WithEvents chk_OwnerOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btn_Serveur_UserPrincipal As System.Windows.Forms.Button
    Friend WithEvents txt_CliBaseDescription As CalreVo.Controls.VSTextBox
    Friend WithEvents txt_CliHost As CalreVo.Controls.VSTextBox
    Friend WithEvents chk_BaseERP As System.Windows.Forms.CheckBox
    Friend WithEvents chklis_Client_Cubes As System.Windows.Forms.CheckedListBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents chklis_Serveur_Cubes As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn_CompacterClient As System.Windows.Forms.Button
    Friend WithEvents btn_CompacterServeur As System.Windows.Forms.Button
    Friend WithEvents btn_Serveur_RestauBase As System.Windows.Forms.Button
    Friend WithEvents txt_Client_Modeles As CalreVo.Controls.VSTextBox
    Friend WithEvents btn_SupprimerBase As System.Windows.Forms.Button
    Friend WithEvents btn_Serveur_SupprimerBase As System.Windows.Forms.Button
    Friend WithEvents lbl_BaseClientSup As System.Windows.Forms.Label
    Friend WithEvents lbl_Serveur_BaseSup As System.Windows.Forms.Label
    Friend WithEvents chk_SyncERP As System.Windows.Forms.CheckBox
#End Region
End Class
