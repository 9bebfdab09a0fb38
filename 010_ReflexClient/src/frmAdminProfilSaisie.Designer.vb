Partial Class frmAdminProfilSaisie
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdminProfilSaisie))
        Me.ongr_DetailProfil = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.grp_Actions = New System.Windows.Forms.GroupBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.Panel59 = New System.Windows.Forms.Panel
        Me.Panel60 = New System.Windows.Forms.Panel
        Me.chk_Partenaire_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel61 = New System.Windows.Forms.Panel
        Me.chk_Partenaire_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel62 = New System.Windows.Forms.Panel
        Me.chk_Partenaire_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel63 = New System.Windows.Forms.Panel
        Me.chk_Partenaire_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel64 = New System.Windows.Forms.Panel
        Me.chk_Partenaire_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel65 = New System.Windows.Forms.Panel
        Me.chk_erp_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel66 = New System.Windows.Forms.Panel
        Me.chk_crea_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel51 = New System.Windows.Forms.Panel
        Me.chk_Concurrent_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel52 = New System.Windows.Forms.Panel
        Me.Panel53 = New System.Windows.Forms.Panel
        Me.chk_Concurrent_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel54 = New System.Windows.Forms.Panel
        Me.chk_Concurrent_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel55 = New System.Windows.Forms.Panel
        Me.chk_Concurrent_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel56 = New System.Windows.Forms.Panel
        Me.chk_Concurrent_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel57 = New System.Windows.Forms.Panel
        Me.chk_erp_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel58 = New System.Windows.Forms.Panel
        Me.chk_crea_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel43 = New System.Windows.Forms.Panel
        Me.chk_Fournisseur_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel44 = New System.Windows.Forms.Panel
        Me.chk_Fournisseur_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel45 = New System.Windows.Forms.Panel
        Me.Panel46 = New System.Windows.Forms.Panel
        Me.chk_Fournisseur_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel47 = New System.Windows.Forms.Panel
        Me.chk_Fournisseur_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel48 = New System.Windows.Forms.Panel
        Me.chk_Fournisseur_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel49 = New System.Windows.Forms.Panel
        Me.chk_erp_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel50 = New System.Windows.Forms.Panel
        Me.chk_crea_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel35 = New System.Windows.Forms.Panel
        Me.chk_Client_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel36 = New System.Windows.Forms.Panel
        Me.chk_Client_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel37 = New System.Windows.Forms.Panel
        Me.chk_Client_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel38 = New System.Windows.Forms.Panel
        Me.Panel39 = New System.Windows.Forms.Panel
        Me.chk_Client_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel40 = New System.Windows.Forms.Panel
        Me.chk_Client_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel41 = New System.Windows.Forms.Panel
        Me.chk_erp_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel42 = New System.Windows.Forms.Panel
        Me.chk_crea_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel27 = New System.Windows.Forms.Panel
        Me.chk_Prospect_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel28 = New System.Windows.Forms.Panel
        Me.chk_Prospect_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel29 = New System.Windows.Forms.Panel
        Me.chk_Prospect_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel30 = New System.Windows.Forms.Panel
        Me.chk_Prospect_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel31 = New System.Windows.Forms.Panel
        Me.Panel32 = New System.Windows.Forms.Panel
        Me.chk_Prospect_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel33 = New System.Windows.Forms.Panel
        Me.chk_erp_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel34 = New System.Windows.Forms.Panel
        Me.chk_crea_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel25 = New System.Windows.Forms.Panel
        Me.chk_Suspect_Partenaire = New CalreVo.Controls.VSCheckBox
        Me.Panel26 = New System.Windows.Forms.Panel
        Me.chk_Suspect_Concurrent = New CalreVo.Controls.VSCheckBox
        Me.Panel22 = New System.Windows.Forms.Panel
        Me.chk_Suspect_Fournisseur = New CalreVo.Controls.VSCheckBox
        Me.Panel23 = New System.Windows.Forms.Panel
        Me.chk_Suspect_Client = New CalreVo.Controls.VSCheckBox
        Me.Panel24 = New System.Windows.Forms.Panel
        Me.chk_Suspect_Prospect = New CalreVo.Controls.VSCheckBox
        Me.Panel21 = New System.Windows.Forms.Panel
        Me.Panel20 = New System.Windows.Forms.Panel
        Me.chk_erp_Suspect = New CalreVo.Controls.VSCheckBox
        Me.Panel19 = New System.Windows.Forms.Panel
        Me.chk_crea_Suspect = New CalreVo.Controls.VSCheckBox
        Me.pnl_H_Transformation = New System.Windows.Forms.Panel
        Me.pnl_V_Partenaire = New System.Windows.Forms.Panel
        Me.pnl_V_Concurrent = New System.Windows.Forms.Panel
        Me.pnl_V_Fournisseur = New System.Windows.Forms.Panel
        Me.pnl_V_Client = New System.Windows.Forms.Panel
        Me.pnl_V_Prospect = New System.Windows.Forms.Panel
        Me.pnl_V_Suspect = New System.Windows.Forms.Panel
        Me.pnl_V_SaisieERP = New System.Windows.Forms.Panel
        Me.pnl_H_Partenaire = New System.Windows.Forms.Panel
        Me.pnl_H_Concurrent = New System.Windows.Forms.Panel
        Me.pnl_H_Fournisseur = New System.Windows.Forms.Panel
        Me.pnl_H_Client = New System.Windows.Forms.Panel
        Me.pnl_H_Prospect = New System.Windows.Forms.Panel
        Me.pnl_H_Suspect = New System.Windows.Forms.Panel
        Me.Panel18 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.pnl_V_creation = New System.Windows.Forms.Panel
        Me.chk_actif = New CalreVo.Controls.VSCheckBox
        Me.txt_NomProfil = New CalreVo.Controls.VSTextBox
        Me.txt_IdProfil = New CalreVo.Controls.VSTextBox
        Me.ong_HabChamps = New System.Windows.Forms.TabPage
        Me.gri_ListeChampProfil = New CalreVo.Controls.VSDataGrid
        Me.ts_AdminChamp = New System.Windows.Forms.ToolStrip
        Me.btn_ts_AdminChamp_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AdminChamp_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AdminChamp_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_AdminChamp_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_Valider = New System.Windows.Forms.Button
        Me.btn_Annuler = New System.Windows.Forms.Button
        Me.ongr_DetailProfil.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.grp_Actions.SuspendLayout()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel60.SuspendLayout()
        Me.Panel61.SuspendLayout()
        Me.Panel62.SuspendLayout()
        Me.Panel63.SuspendLayout()
        Me.Panel64.SuspendLayout()
        Me.Panel65.SuspendLayout()
        Me.Panel66.SuspendLayout()
        Me.Panel51.SuspendLayout()
        Me.Panel53.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel55.SuspendLayout()
        Me.Panel56.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel58.SuspendLayout()
        Me.Panel43.SuspendLayout()
        Me.Panel44.SuspendLayout()
        Me.Panel46.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel48.SuspendLayout()
        Me.Panel49.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel41.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel27.SuspendLayout()
        Me.Panel28.SuspendLayout()
        Me.Panel29.SuspendLayout()
        Me.Panel30.SuspendLayout()
        Me.Panel32.SuspendLayout()
        Me.Panel33.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel23.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel19.SuspendLayout()
        Me.pnl_H_Suspect.SuspendLayout()
        Me.ong_HabChamps.SuspendLayout()
        CType(Me.gri_ListeChampProfil, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ts_AdminChamp.SuspendLayout()
        Me.SuspendLayout()
        '
        'ongr_DetailProfil
        '
        Me.ongr_DetailProfil.Controls.Add(Me.ong_General)
        Me.ongr_DetailProfil.Controls.Add(Me.ong_HabChamps)
        Me.ongr_DetailProfil.Location = New System.Drawing.Point(6, 4)
        Me.ongr_DetailProfil.Name = "ongr_DetailProfil"
        Me.ongr_DetailProfil.SelectedIndex = 0
        Me.ongr_DetailProfil.Size = New System.Drawing.Size(638, 530)
        Me.ongr_DetailProfil.TabIndex = 0
        '
        'ong_General
        '
        Me.ong_General.BackColor = System.Drawing.Color.Transparent
        Me.ong_General.Controls.Add(Me.grp_Actions)
        Me.ong_General.Controls.Add(Me.chk_actif)
        Me.ong_General.Controls.Add(Me.txt_NomProfil)
        Me.ong_General.Controls.Add(Me.txt_IdProfil)
        Me.ong_General.Location = New System.Drawing.Point(4, 22)
        Me.ong_General.Name = "ong_General"
        Me.ong_General.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_General.Size = New System.Drawing.Size(630, 504)
        Me.ong_General.TabIndex = 0
        Me.ong_General.Text = "Général"
        Me.ong_General.UseVisualStyleBackColor = True
        '
        'grp_Actions
        '
        Me.grp_Actions.Controls.Add(Me.PictureBox16)
        Me.grp_Actions.Controls.Add(Me.Panel59)
        Me.grp_Actions.Controls.Add(Me.Panel60)
        Me.grp_Actions.Controls.Add(Me.Panel61)
        Me.grp_Actions.Controls.Add(Me.Panel62)
        Me.grp_Actions.Controls.Add(Me.Panel63)
        Me.grp_Actions.Controls.Add(Me.Panel64)
        Me.grp_Actions.Controls.Add(Me.Panel65)
        Me.grp_Actions.Controls.Add(Me.Panel66)
        Me.grp_Actions.Controls.Add(Me.Panel51)
        Me.grp_Actions.Controls.Add(Me.Panel52)
        Me.grp_Actions.Controls.Add(Me.Panel53)
        Me.grp_Actions.Controls.Add(Me.Panel54)
        Me.grp_Actions.Controls.Add(Me.Panel55)
        Me.grp_Actions.Controls.Add(Me.Panel56)
        Me.grp_Actions.Controls.Add(Me.Panel57)
        Me.grp_Actions.Controls.Add(Me.Panel58)
        Me.grp_Actions.Controls.Add(Me.Panel43)
        Me.grp_Actions.Controls.Add(Me.Panel44)
        Me.grp_Actions.Controls.Add(Me.Panel45)
        Me.grp_Actions.Controls.Add(Me.Panel46)
        Me.grp_Actions.Controls.Add(Me.Panel47)
        Me.grp_Actions.Controls.Add(Me.Panel48)
        Me.grp_Actions.Controls.Add(Me.Panel49)
        Me.grp_Actions.Controls.Add(Me.Panel50)
        Me.grp_Actions.Controls.Add(Me.Panel35)
        Me.grp_Actions.Controls.Add(Me.Panel36)
        Me.grp_Actions.Controls.Add(Me.Panel37)
        Me.grp_Actions.Controls.Add(Me.Panel38)
        Me.grp_Actions.Controls.Add(Me.Panel39)
        Me.grp_Actions.Controls.Add(Me.Panel40)
        Me.grp_Actions.Controls.Add(Me.Panel41)
        Me.grp_Actions.Controls.Add(Me.Panel42)
        Me.grp_Actions.Controls.Add(Me.Panel27)
        Me.grp_Actions.Controls.Add(Me.Panel28)
        Me.grp_Actions.Controls.Add(Me.Panel29)
        Me.grp_Actions.Controls.Add(Me.Panel30)
        Me.grp_Actions.Controls.Add(Me.Panel31)
        Me.grp_Actions.Controls.Add(Me.Panel32)
        Me.grp_Actions.Controls.Add(Me.Panel33)
        Me.grp_Actions.Controls.Add(Me.Panel34)
        Me.grp_Actions.Controls.Add(Me.Panel25)
        Me.grp_Actions.Controls.Add(Me.Panel26)
        Me.grp_Actions.Controls.Add(Me.Panel22)
        Me.grp_Actions.Controls.Add(Me.Panel23)
        Me.grp_Actions.Controls.Add(Me.Panel24)
        Me.grp_Actions.Controls.Add(Me.Panel21)
        Me.grp_Actions.Controls.Add(Me.Panel20)
        Me.grp_Actions.Controls.Add(Me.Panel19)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Transformation)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Partenaire)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Concurrent)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Fournisseur)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Client)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Prospect)
        Me.grp_Actions.Controls.Add(Me.pnl_V_Suspect)
        Me.grp_Actions.Controls.Add(Me.pnl_V_SaisieERP)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Partenaire)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Concurrent)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Fournisseur)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Client)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Prospect)
        Me.grp_Actions.Controls.Add(Me.pnl_H_Suspect)
        Me.grp_Actions.Controls.Add(Me.pnl_V_creation)
        Me.grp_Actions.Location = New System.Drawing.Point(6, 97)
        Me.grp_Actions.Name = "grp_Actions"
        Me.grp_Actions.Size = New System.Drawing.Size(618, 401)
        Me.grp_Actions.TabIndex = 3
        Me.grp_Actions.TabStop = False
        Me.grp_Actions.Text = "Actions autorisées par type de société"
        '
        'PictureBox16
        '
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(75, 86)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(105, 100)
        Me.PictureBox16.TabIndex = 191
        Me.PictureBox16.TabStop = False
        '
        'Panel59
        '
        Me.Panel59.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel59.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel59.Location = New System.Drawing.Point(412, 337)
        Me.Panel59.Name = "Panel59"
        Me.Panel59.Size = New System.Drawing.Size(33, 30)
        Me.Panel59.TabIndex = 47
        '
        'Panel60
        '
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel60.Controls.Add(Me.chk_Partenaire_Concurrent)
        Me.Panel60.Location = New System.Drawing.Point(379, 337)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(33, 30)
        Me.Panel60.TabIndex = 46
        '
        'chk_Partenaire_Concurrent
        '
        Me.chk_Partenaire_Concurrent.ImageList = Nothing
        Me.chk_Partenaire_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_Partenaire_Concurrent.Name = "chk_Partenaire_Concurrent"
        Me.chk_Partenaire_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_Partenaire_Concurrent.TabIndex = 1
        '
        'Panel61
        '
        Me.Panel61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel61.Controls.Add(Me.chk_Partenaire_Fournisseur)
        Me.Panel61.Location = New System.Drawing.Point(346, 337)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(33, 30)
        Me.Panel61.TabIndex = 45
        '
        'chk_Partenaire_Fournisseur
        '
        Me.chk_Partenaire_Fournisseur.ImageList = Nothing
        Me.chk_Partenaire_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_Partenaire_Fournisseur.Name = "chk_Partenaire_Fournisseur"
        Me.chk_Partenaire_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_Partenaire_Fournisseur.TabIndex = 1
        '
        'Panel62
        '
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel62.Controls.Add(Me.chk_Partenaire_Client)
        Me.Panel62.Location = New System.Drawing.Point(313, 337)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(33, 30)
        Me.Panel62.TabIndex = 44
        '
        'chk_Partenaire_Client
        '
        Me.chk_Partenaire_Client.ImageList = Nothing
        Me.chk_Partenaire_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_Partenaire_Client.Name = "chk_Partenaire_Client"
        Me.chk_Partenaire_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_Partenaire_Client.TabIndex = 1
        '
        'Panel63
        '
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel63.Controls.Add(Me.chk_Partenaire_Prospect)
        Me.Panel63.Location = New System.Drawing.Point(280, 337)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(33, 30)
        Me.Panel63.TabIndex = 43
        '
        'chk_Partenaire_Prospect
        '
        Me.chk_Partenaire_Prospect.ImageList = Nothing
        Me.chk_Partenaire_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Partenaire_Prospect.Name = "chk_Partenaire_Prospect"
        Me.chk_Partenaire_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Partenaire_Prospect.TabIndex = 1
        '
        'Panel64
        '
        Me.Panel64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel64.Controls.Add(Me.chk_Partenaire_Suspect)
        Me.Panel64.Location = New System.Drawing.Point(247, 337)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(33, 30)
        Me.Panel64.TabIndex = 42
        '
        'chk_Partenaire_Suspect
        '
        Me.chk_Partenaire_Suspect.ImageList = Nothing
        Me.chk_Partenaire_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Partenaire_Suspect.Name = "chk_Partenaire_Suspect"
        Me.chk_Partenaire_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Partenaire_Suspect.TabIndex = 1
        '
        'Panel65
        '
        Me.Panel65.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel65.Controls.Add(Me.chk_erp_Partenaire)
        Me.Panel65.Location = New System.Drawing.Point(214, 337)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(33, 30)
        Me.Panel65.TabIndex = 41
        '
        'chk_erp_Partenaire
        '
        Me.chk_erp_Partenaire.ImageList = Nothing
        Me.chk_erp_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Partenaire.Name = "chk_erp_Partenaire"
        Me.chk_erp_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Partenaire.TabIndex = 1
        '
        'Panel66
        '
        Me.Panel66.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel66.Controls.Add(Me.chk_crea_Partenaire)
        Me.Panel66.Location = New System.Drawing.Point(181, 337)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(33, 30)
        Me.Panel66.TabIndex = 40
        '
        'chk_crea_Partenaire
        '
        Me.chk_crea_Partenaire.ImageList = Nothing
        Me.chk_crea_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Partenaire.Name = "chk_crea_Partenaire"
        Me.chk_crea_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Partenaire.TabIndex = 1
        '
        'Panel51
        '
        Me.Panel51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel51.Controls.Add(Me.chk_Concurrent_Partenaire)
        Me.Panel51.Location = New System.Drawing.Point(412, 307)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(33, 30)
        Me.Panel51.TabIndex = 39
        '
        'chk_Concurrent_Partenaire
        '
        Me.chk_Concurrent_Partenaire.ImageList = Nothing
        Me.chk_Concurrent_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_Concurrent_Partenaire.Name = "chk_Concurrent_Partenaire"
        Me.chk_Concurrent_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_Concurrent_Partenaire.TabIndex = 1
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel52.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel52.Location = New System.Drawing.Point(379, 307)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(33, 30)
        Me.Panel52.TabIndex = 38
        '
        'Panel53
        '
        Me.Panel53.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel53.Controls.Add(Me.chk_Concurrent_Fournisseur)
        Me.Panel53.Location = New System.Drawing.Point(346, 307)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(33, 30)
        Me.Panel53.TabIndex = 37
        '
        'chk_Concurrent_Fournisseur
        '
        Me.chk_Concurrent_Fournisseur.ImageList = Nothing
        Me.chk_Concurrent_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_Concurrent_Fournisseur.Name = "chk_Concurrent_Fournisseur"
        Me.chk_Concurrent_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_Concurrent_Fournisseur.TabIndex = 1
        '
        'Panel54
        '
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel54.Controls.Add(Me.chk_Concurrent_Client)
        Me.Panel54.Location = New System.Drawing.Point(313, 307)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(33, 30)
        Me.Panel54.TabIndex = 36
        '
        'chk_Concurrent_Client
        '
        Me.chk_Concurrent_Client.ImageList = Nothing
        Me.chk_Concurrent_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_Concurrent_Client.Name = "chk_Concurrent_Client"
        Me.chk_Concurrent_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_Concurrent_Client.TabIndex = 1
        '
        'Panel55
        '
        Me.Panel55.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel55.Controls.Add(Me.chk_Concurrent_Prospect)
        Me.Panel55.Location = New System.Drawing.Point(280, 307)
        Me.Panel55.Name = "Panel55"
        Me.Panel55.Size = New System.Drawing.Size(33, 30)
        Me.Panel55.TabIndex = 35
        '
        'chk_Concurrent_Prospect
        '
        Me.chk_Concurrent_Prospect.ImageList = Nothing
        Me.chk_Concurrent_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Concurrent_Prospect.Name = "chk_Concurrent_Prospect"
        Me.chk_Concurrent_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Concurrent_Prospect.TabIndex = 1
        '
        'Panel56
        '
        Me.Panel56.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel56.Controls.Add(Me.chk_Concurrent_Suspect)
        Me.Panel56.Location = New System.Drawing.Point(247, 307)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(33, 30)
        Me.Panel56.TabIndex = 34
        '
        'chk_Concurrent_Suspect
        '
        Me.chk_Concurrent_Suspect.ImageList = Nothing
        Me.chk_Concurrent_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Concurrent_Suspect.Name = "chk_Concurrent_Suspect"
        Me.chk_Concurrent_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Concurrent_Suspect.TabIndex = 1
        '
        'Panel57
        '
        Me.Panel57.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel57.Controls.Add(Me.chk_erp_Concurrent)
        Me.Panel57.Location = New System.Drawing.Point(214, 307)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(33, 30)
        Me.Panel57.TabIndex = 33
        '
        'chk_erp_Concurrent
        '
        Me.chk_erp_Concurrent.ImageList = Nothing
        Me.chk_erp_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Concurrent.Name = "chk_erp_Concurrent"
        Me.chk_erp_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Concurrent.TabIndex = 1
        '
        'Panel58
        '
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel58.Controls.Add(Me.chk_crea_Concurrent)
        Me.Panel58.Location = New System.Drawing.Point(181, 307)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(33, 30)
        Me.Panel58.TabIndex = 32
        '
        'chk_crea_Concurrent
        '
        Me.chk_crea_Concurrent.ImageList = Nothing
        Me.chk_crea_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Concurrent.Name = "chk_crea_Concurrent"
        Me.chk_crea_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Concurrent.TabIndex = 1
        '
        'Panel43
        '
        Me.Panel43.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel43.Controls.Add(Me.chk_Fournisseur_Partenaire)
        Me.Panel43.Location = New System.Drawing.Point(412, 276)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(33, 30)
        Me.Panel43.TabIndex = 31
        '
        'chk_Fournisseur_Partenaire
        '
        Me.chk_Fournisseur_Partenaire.ImageList = Nothing
        Me.chk_Fournisseur_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_Fournisseur_Partenaire.Name = "chk_Fournisseur_Partenaire"
        Me.chk_Fournisseur_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_Fournisseur_Partenaire.TabIndex = 1
        '
        'Panel44
        '
        Me.Panel44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel44.Controls.Add(Me.chk_Fournisseur_Concurrent)
        Me.Panel44.Location = New System.Drawing.Point(379, 276)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(33, 30)
        Me.Panel44.TabIndex = 30
        '
        'chk_Fournisseur_Concurrent
        '
        Me.chk_Fournisseur_Concurrent.ImageList = Nothing
        Me.chk_Fournisseur_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_Fournisseur_Concurrent.Name = "chk_Fournisseur_Concurrent"
        Me.chk_Fournisseur_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_Fournisseur_Concurrent.TabIndex = 1
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel45.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel45.Location = New System.Drawing.Point(346, 276)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(33, 30)
        Me.Panel45.TabIndex = 29
        '
        'Panel46
        '
        Me.Panel46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel46.Controls.Add(Me.chk_Fournisseur_Client)
        Me.Panel46.Location = New System.Drawing.Point(313, 276)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(33, 30)
        Me.Panel46.TabIndex = 28
        '
        'chk_Fournisseur_Client
        '
        Me.chk_Fournisseur_Client.ImageList = Nothing
        Me.chk_Fournisseur_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_Fournisseur_Client.Name = "chk_Fournisseur_Client"
        Me.chk_Fournisseur_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_Fournisseur_Client.TabIndex = 1
        '
        'Panel47
        '
        Me.Panel47.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel47.Controls.Add(Me.chk_Fournisseur_Prospect)
        Me.Panel47.Location = New System.Drawing.Point(280, 276)
        Me.Panel47.Name = "Panel47"
        Me.Panel47.Size = New System.Drawing.Size(33, 30)
        Me.Panel47.TabIndex = 27
        '
        'chk_Fournisseur_Prospect
        '
        Me.chk_Fournisseur_Prospect.ImageList = Nothing
        Me.chk_Fournisseur_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Fournisseur_Prospect.Name = "chk_Fournisseur_Prospect"
        Me.chk_Fournisseur_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Fournisseur_Prospect.TabIndex = 1
        '
        'Panel48
        '
        Me.Panel48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel48.Controls.Add(Me.chk_Fournisseur_Suspect)
        Me.Panel48.Location = New System.Drawing.Point(247, 276)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(33, 30)
        Me.Panel48.TabIndex = 26
        '
        'chk_Fournisseur_Suspect
        '
        Me.chk_Fournisseur_Suspect.ImageList = Nothing
        Me.chk_Fournisseur_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Fournisseur_Suspect.Name = "chk_Fournisseur_Suspect"
        Me.chk_Fournisseur_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Fournisseur_Suspect.TabIndex = 1
        '
        'Panel49
        '
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel49.Controls.Add(Me.chk_erp_Fournisseur)
        Me.Panel49.Location = New System.Drawing.Point(214, 276)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(33, 30)
        Me.Panel49.TabIndex = 25
        '
        'chk_erp_Fournisseur
        '
        Me.chk_erp_Fournisseur.ImageList = Nothing
        Me.chk_erp_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Fournisseur.Name = "chk_erp_Fournisseur"
        Me.chk_erp_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Fournisseur.TabIndex = 1
        '
        'Panel50
        '
        Me.Panel50.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel50.Controls.Add(Me.chk_crea_Fournisseur)
        Me.Panel50.Location = New System.Drawing.Point(181, 276)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(33, 30)
        Me.Panel50.TabIndex = 24
        '
        'chk_crea_Fournisseur
        '
        Me.chk_crea_Fournisseur.ImageList = Nothing
        Me.chk_crea_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Fournisseur.Name = "chk_crea_Fournisseur"
        Me.chk_crea_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Fournisseur.TabIndex = 1
        '
        'Panel35
        '
        Me.Panel35.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel35.Controls.Add(Me.chk_Client_Partenaire)
        Me.Panel35.Location = New System.Drawing.Point(412, 245)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(33, 30)
        Me.Panel35.TabIndex = 23
        '
        'chk_Client_Partenaire
        '
        Me.chk_Client_Partenaire.ImageList = Nothing
        Me.chk_Client_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_Client_Partenaire.Name = "chk_Client_Partenaire"
        Me.chk_Client_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_Client_Partenaire.TabIndex = 1
        '
        'Panel36
        '
        Me.Panel36.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel36.Controls.Add(Me.chk_Client_Concurrent)
        Me.Panel36.Location = New System.Drawing.Point(379, 246)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(33, 30)
        Me.Panel36.TabIndex = 22
        '
        'chk_Client_Concurrent
        '
        Me.chk_Client_Concurrent.ImageList = Nothing
        Me.chk_Client_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_Client_Concurrent.Name = "chk_Client_Concurrent"
        Me.chk_Client_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_Client_Concurrent.TabIndex = 1
        '
        'Panel37
        '
        Me.Panel37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel37.Controls.Add(Me.chk_Client_Fournisseur)
        Me.Panel37.Location = New System.Drawing.Point(346, 246)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(33, 30)
        Me.Panel37.TabIndex = 21
        '
        'chk_Client_Fournisseur
        '
        Me.chk_Client_Fournisseur.ImageList = Nothing
        Me.chk_Client_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_Client_Fournisseur.Name = "chk_Client_Fournisseur"
        Me.chk_Client_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_Client_Fournisseur.TabIndex = 1
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel38.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel38.Location = New System.Drawing.Point(313, 246)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(33, 30)
        Me.Panel38.TabIndex = 20
        '
        'Panel39
        '
        Me.Panel39.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel39.Controls.Add(Me.chk_Client_Prospect)
        Me.Panel39.Location = New System.Drawing.Point(280, 246)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(33, 30)
        Me.Panel39.TabIndex = 19
        '
        'chk_Client_Prospect
        '
        Me.chk_Client_Prospect.ImageList = Nothing
        Me.chk_Client_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Client_Prospect.Name = "chk_Client_Prospect"
        Me.chk_Client_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Client_Prospect.TabIndex = 1
        '
        'Panel40
        '
        Me.Panel40.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel40.Controls.Add(Me.chk_Client_Suspect)
        Me.Panel40.Location = New System.Drawing.Point(247, 246)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(33, 30)
        Me.Panel40.TabIndex = 18
        '
        'chk_Client_Suspect
        '
        Me.chk_Client_Suspect.ImageList = Nothing
        Me.chk_Client_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Client_Suspect.Name = "chk_Client_Suspect"
        Me.chk_Client_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Client_Suspect.TabIndex = 1
        '
        'Panel41
        '
        Me.Panel41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel41.Controls.Add(Me.chk_erp_Client)
        Me.Panel41.Location = New System.Drawing.Point(214, 246)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(33, 30)
        Me.Panel41.TabIndex = 17
        '
        'chk_erp_Client
        '
        Me.chk_erp_Client.ImageList = Nothing
        Me.chk_erp_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Client.Name = "chk_erp_Client"
        Me.chk_erp_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Client.TabIndex = 1
        '
        'Panel42
        '
        Me.Panel42.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel42.Controls.Add(Me.chk_crea_Client)
        Me.Panel42.Location = New System.Drawing.Point(181, 246)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(33, 30)
        Me.Panel42.TabIndex = 16
        '
        'chk_crea_Client
        '
        Me.chk_crea_Client.ImageList = Nothing
        Me.chk_crea_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Client.Name = "chk_crea_Client"
        Me.chk_crea_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Client.TabIndex = 1
        '
        'Panel27
        '
        Me.Panel27.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel27.Controls.Add(Me.chk_Prospect_Partenaire)
        Me.Panel27.Location = New System.Drawing.Point(412, 216)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(33, 30)
        Me.Panel27.TabIndex = 15
        '
        'chk_Prospect_Partenaire
        '
        Me.chk_Prospect_Partenaire.ImageList = Nothing
        Me.chk_Prospect_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_Prospect_Partenaire.Name = "chk_Prospect_Partenaire"
        Me.chk_Prospect_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_Prospect_Partenaire.TabIndex = 1
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel28.Controls.Add(Me.chk_Prospect_Concurrent)
        Me.Panel28.Location = New System.Drawing.Point(379, 216)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(33, 30)
        Me.Panel28.TabIndex = 14
        '
        'chk_Prospect_Concurrent
        '
        Me.chk_Prospect_Concurrent.ImageList = Nothing
        Me.chk_Prospect_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_Prospect_Concurrent.Name = "chk_Prospect_Concurrent"
        Me.chk_Prospect_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_Prospect_Concurrent.TabIndex = 1
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel29.Controls.Add(Me.chk_Prospect_Fournisseur)
        Me.Panel29.Location = New System.Drawing.Point(346, 216)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(33, 30)
        Me.Panel29.TabIndex = 13
        '
        'chk_Prospect_Fournisseur
        '
        Me.chk_Prospect_Fournisseur.ImageList = Nothing
        Me.chk_Prospect_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_Prospect_Fournisseur.Name = "chk_Prospect_Fournisseur"
        Me.chk_Prospect_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_Prospect_Fournisseur.TabIndex = 1
        '
        'Panel30
        '
        Me.Panel30.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel30.Controls.Add(Me.chk_Prospect_Client)
        Me.Panel30.Location = New System.Drawing.Point(313, 216)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(33, 30)
        Me.Panel30.TabIndex = 12
        '
        'chk_Prospect_Client
        '
        Me.chk_Prospect_Client.ImageList = Nothing
        Me.chk_Prospect_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_Prospect_Client.Name = "chk_Prospect_Client"
        Me.chk_Prospect_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_Prospect_Client.TabIndex = 1
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel31.Location = New System.Drawing.Point(280, 216)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(33, 30)
        Me.Panel31.TabIndex = 11
        '
        'Panel32
        '
        Me.Panel32.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel32.Controls.Add(Me.chk_Prospect_Suspect)
        Me.Panel32.Location = New System.Drawing.Point(247, 216)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(33, 30)
        Me.Panel32.TabIndex = 10
        '
        'chk_Prospect_Suspect
        '
        Me.chk_Prospect_Suspect.ImageList = Nothing
        Me.chk_Prospect_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Prospect_Suspect.Name = "chk_Prospect_Suspect"
        Me.chk_Prospect_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Prospect_Suspect.TabIndex = 1
        '
        'Panel33
        '
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel33.Controls.Add(Me.chk_erp_Prospect)
        Me.Panel33.Location = New System.Drawing.Point(214, 216)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(33, 30)
        Me.Panel33.TabIndex = 9
        '
        'chk_erp_Prospect
        '
        Me.chk_erp_Prospect.ImageList = Nothing
        Me.chk_erp_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Prospect.Name = "chk_erp_Prospect"
        Me.chk_erp_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Prospect.TabIndex = 1
        '
        'Panel34
        '
        Me.Panel34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel34.Controls.Add(Me.chk_crea_Prospect)
        Me.Panel34.Location = New System.Drawing.Point(181, 216)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(33, 30)
        Me.Panel34.TabIndex = 8
        '
        'chk_crea_Prospect
        '
        Me.chk_crea_Prospect.ImageList = Nothing
        Me.chk_crea_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Prospect.Name = "chk_crea_Prospect"
        Me.chk_crea_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Prospect.TabIndex = 1
        '
        'Panel25
        '
        Me.Panel25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel25.Controls.Add(Me.chk_Suspect_Partenaire)
        Me.Panel25.Location = New System.Drawing.Point(412, 187)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(33, 30)
        Me.Panel25.TabIndex = 7
        '
        'chk_Suspect_Partenaire
        '
        Me.chk_Suspect_Partenaire.ImageList = Nothing
        Me.chk_Suspect_Partenaire.Location = New System.Drawing.Point(6, 3)
        Me.chk_Suspect_Partenaire.Name = "chk_Suspect_Partenaire"
        Me.chk_Suspect_Partenaire.Size = New System.Drawing.Size(16, 19)
        Me.chk_Suspect_Partenaire.TabIndex = 0
        '
        'Panel26
        '
        Me.Panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel26.Controls.Add(Me.chk_Suspect_Concurrent)
        Me.Panel26.Location = New System.Drawing.Point(379, 187)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(33, 30)
        Me.Panel26.TabIndex = 6
        '
        'chk_Suspect_Concurrent
        '
        Me.chk_Suspect_Concurrent.ImageList = Nothing
        Me.chk_Suspect_Concurrent.Location = New System.Drawing.Point(6, 3)
        Me.chk_Suspect_Concurrent.Name = "chk_Suspect_Concurrent"
        Me.chk_Suspect_Concurrent.Size = New System.Drawing.Size(16, 19)
        Me.chk_Suspect_Concurrent.TabIndex = 0
        '
        'Panel22
        '
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel22.Controls.Add(Me.chk_Suspect_Fournisseur)
        Me.Panel22.Location = New System.Drawing.Point(346, 187)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(33, 30)
        Me.Panel22.TabIndex = 5
        '
        'chk_Suspect_Fournisseur
        '
        Me.chk_Suspect_Fournisseur.ImageList = Nothing
        Me.chk_Suspect_Fournisseur.Location = New System.Drawing.Point(6, 3)
        Me.chk_Suspect_Fournisseur.Name = "chk_Suspect_Fournisseur"
        Me.chk_Suspect_Fournisseur.Size = New System.Drawing.Size(16, 19)
        Me.chk_Suspect_Fournisseur.TabIndex = 0
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel23.Controls.Add(Me.chk_Suspect_Client)
        Me.Panel23.Location = New System.Drawing.Point(313, 187)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(33, 30)
        Me.Panel23.TabIndex = 4
        '
        'chk_Suspect_Client
        '
        Me.chk_Suspect_Client.ImageList = Nothing
        Me.chk_Suspect_Client.Location = New System.Drawing.Point(6, 3)
        Me.chk_Suspect_Client.Name = "chk_Suspect_Client"
        Me.chk_Suspect_Client.Size = New System.Drawing.Size(16, 19)
        Me.chk_Suspect_Client.TabIndex = 0
        '
        'Panel24
        '
        Me.Panel24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel24.Controls.Add(Me.chk_Suspect_Prospect)
        Me.Panel24.Location = New System.Drawing.Point(280, 187)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(33, 30)
        Me.Panel24.TabIndex = 3
        '
        'chk_Suspect_Prospect
        '
        Me.chk_Suspect_Prospect.ImageList = Nothing
        Me.chk_Suspect_Prospect.Location = New System.Drawing.Point(6, 3)
        Me.chk_Suspect_Prospect.Name = "chk_Suspect_Prospect"
        Me.chk_Suspect_Prospect.Size = New System.Drawing.Size(16, 19)
        Me.chk_Suspect_Prospect.TabIndex = 0
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel21.Location = New System.Drawing.Point(247, 187)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(33, 30)
        Me.Panel21.TabIndex = 2
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel20.Controls.Add(Me.chk_erp_Suspect)
        Me.Panel20.Location = New System.Drawing.Point(214, 187)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(33, 30)
        Me.Panel20.TabIndex = 1
        '
        'chk_erp_Suspect
        '
        Me.chk_erp_Suspect.Enabled = False
        Me.chk_erp_Suspect.ImageList = Nothing
        Me.chk_erp_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_erp_Suspect.Name = "chk_erp_Suspect"
        Me.chk_erp_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_erp_Suspect.TabIndex = 0
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel19.Controls.Add(Me.chk_crea_Suspect)
        Me.Panel19.Location = New System.Drawing.Point(181, 187)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(33, 30)
        Me.Panel19.TabIndex = 0
        '
        'chk_crea_Suspect
        '
        Me.chk_crea_Suspect.Checked = True
        Me.chk_crea_Suspect.Enabled = False
        Me.chk_crea_Suspect.ImageList = Nothing
        Me.chk_crea_Suspect.Location = New System.Drawing.Point(6, 3)
        Me.chk_crea_Suspect.Name = "chk_crea_Suspect"
        Me.chk_crea_Suspect.Size = New System.Drawing.Size(16, 19)
        Me.chk_crea_Suspect.TabIndex = 0
        '
        'pnl_H_Transformation
        '
        Me.pnl_H_Transformation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Transformation.Location = New System.Drawing.Point(247, 19)
        Me.pnl_H_Transformation.Name = "pnl_H_Transformation"
        Me.pnl_H_Transformation.Size = New System.Drawing.Size(199, 30)
        Me.pnl_H_Transformation.TabIndex = 142
        '
        'pnl_V_Partenaire
        '
        Me.pnl_V_Partenaire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Partenaire.Location = New System.Drawing.Point(412, 48)
        Me.pnl_V_Partenaire.Name = "pnl_V_Partenaire"
        Me.pnl_V_Partenaire.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Partenaire.TabIndex = 141
        '
        'pnl_V_Concurrent
        '
        Me.pnl_V_Concurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Concurrent.Location = New System.Drawing.Point(379, 48)
        Me.pnl_V_Concurrent.Name = "pnl_V_Concurrent"
        Me.pnl_V_Concurrent.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Concurrent.TabIndex = 140
        '
        'pnl_V_Fournisseur
        '
        Me.pnl_V_Fournisseur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Fournisseur.Location = New System.Drawing.Point(346, 48)
        Me.pnl_V_Fournisseur.Name = "pnl_V_Fournisseur"
        Me.pnl_V_Fournisseur.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Fournisseur.TabIndex = 139
        '
        'pnl_V_Client
        '
        Me.pnl_V_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Client.Location = New System.Drawing.Point(313, 48)
        Me.pnl_V_Client.Name = "pnl_V_Client"
        Me.pnl_V_Client.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Client.TabIndex = 138
        '
        'pnl_V_Prospect
        '
        Me.pnl_V_Prospect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Prospect.Location = New System.Drawing.Point(280, 48)
        Me.pnl_V_Prospect.Name = "pnl_V_Prospect"
        Me.pnl_V_Prospect.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Prospect.TabIndex = 137
        '
        'pnl_V_Suspect
        '
        Me.pnl_V_Suspect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_Suspect.Location = New System.Drawing.Point(247, 48)
        Me.pnl_V_Suspect.Name = "pnl_V_Suspect"
        Me.pnl_V_Suspect.Size = New System.Drawing.Size(34, 140)
        Me.pnl_V_Suspect.TabIndex = 136
        '
        'pnl_V_SaisieERP
        '
        Me.pnl_V_SaisieERP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_SaisieERP.Location = New System.Drawing.Point(214, 19)
        Me.pnl_V_SaisieERP.Name = "pnl_V_SaisieERP"
        Me.pnl_V_SaisieERP.Size = New System.Drawing.Size(34, 169)
        Me.pnl_V_SaisieERP.TabIndex = 135
        '
        'pnl_H_Partenaire
        '
        Me.pnl_H_Partenaire.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Partenaire.Location = New System.Drawing.Point(14, 337)
        Me.pnl_H_Partenaire.Name = "pnl_H_Partenaire"
        Me.pnl_H_Partenaire.Size = New System.Drawing.Size(167, 29)
        Me.pnl_H_Partenaire.TabIndex = 134
        '
        'pnl_H_Concurrent
        '
        Me.pnl_H_Concurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Concurrent.Location = New System.Drawing.Point(14, 307)
        Me.pnl_H_Concurrent.Name = "pnl_H_Concurrent"
        Me.pnl_H_Concurrent.Size = New System.Drawing.Size(167, 31)
        Me.pnl_H_Concurrent.TabIndex = 133
        '
        'pnl_H_Fournisseur
        '
        Me.pnl_H_Fournisseur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Fournisseur.Location = New System.Drawing.Point(14, 276)
        Me.pnl_H_Fournisseur.Name = "pnl_H_Fournisseur"
        Me.pnl_H_Fournisseur.Size = New System.Drawing.Size(167, 32)
        Me.pnl_H_Fournisseur.TabIndex = 132
        '
        'pnl_H_Client
        '
        Me.pnl_H_Client.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Client.Location = New System.Drawing.Point(14, 245)
        Me.pnl_H_Client.Name = "pnl_H_Client"
        Me.pnl_H_Client.Size = New System.Drawing.Size(167, 32)
        Me.pnl_H_Client.TabIndex = 131
        '
        'pnl_H_Prospect
        '
        Me.pnl_H_Prospect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Prospect.Location = New System.Drawing.Point(14, 217)
        Me.pnl_H_Prospect.Name = "pnl_H_Prospect"
        Me.pnl_H_Prospect.Size = New System.Drawing.Size(167, 29)
        Me.pnl_H_Prospect.TabIndex = 130
        '
        'pnl_H_Suspect
        '
        Me.pnl_H_Suspect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_H_Suspect.Controls.Add(Me.Panel18)
        Me.pnl_H_Suspect.Controls.Add(Me.Panel4)
        Me.pnl_H_Suspect.Location = New System.Drawing.Point(14, 188)
        Me.pnl_H_Suspect.Name = "pnl_H_Suspect"
        Me.pnl_H_Suspect.Size = New System.Drawing.Size(167, 30)
        Me.pnl_H_Suspect.TabIndex = 129
        '
        'Panel18
        '
        Me.Panel18.Location = New System.Drawing.Point(165, -2)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(34, 28)
        Me.Panel18.TabIndex = 4
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Location = New System.Drawing.Point(-1, 34)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(167, 29)
        Me.Panel4.TabIndex = 2
        '
        'pnl_V_creation
        '
        Me.pnl_V_creation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_V_creation.Location = New System.Drawing.Point(181, 19)
        Me.pnl_V_creation.Name = "pnl_V_creation"
        Me.pnl_V_creation.Size = New System.Drawing.Size(34, 169)
        Me.pnl_V_creation.TabIndex = 128
        '
        'chk_actif
        '
        Me.chk_actif.ImageList = Nothing
        Me.chk_actif.LabelText = "Profil actif"
        Me.chk_actif.Location = New System.Drawing.Point(6, 69)
        Me.chk_actif.Name = "chk_actif"
        Me.chk_actif.RbtnButtonEnabled = False
        Me.chk_actif.Size = New System.Drawing.Size(300, 20)
        Me.chk_actif.TabIndex = 2
        '
        'txt_NomProfil
        '
        Me.txt_NomProfil.BoxWidth = 160
        Me.txt_NomProfil.DecimalDigits = 0
        Me.txt_NomProfil.LabelText = "Nom Profil"
        Me.txt_NomProfil.Location = New System.Drawing.Point(6, 32)
        Me.txt_NomProfil.MinValue = -2147483648
        Me.txt_NomProfil.Name = "txt_NomProfil"
        Me.txt_NomProfil.Size = New System.Drawing.Size(304, 20)
        Me.txt_NomProfil.TabIndex = 1
        '
        'txt_IdProfil
        '
        Me.txt_IdProfil.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        Me.txt_IdProfil.BoxWidth = 80
        Me.txt_IdProfil.LabelText = "ID Profil"
        Me.txt_IdProfil.Location = New System.Drawing.Point(6, 6)
        Me.txt_IdProfil.MinValue = -2147483648
        Me.txt_IdProfil.Name = "txt_IdProfil"
        Me.txt_IdProfil.ReadOnly = True
        Me.txt_IdProfil.Size = New System.Drawing.Size(224, 20)
        Me.txt_IdProfil.TabIndex = 0
        '
        'ong_HabChamps
        '
        Me.ong_HabChamps.BackColor = System.Drawing.SystemColors.Control
        Me.ong_HabChamps.Controls.Add(Me.gri_ListeChampProfil)
        Me.ong_HabChamps.Controls.Add(Me.ts_AdminChamp)
        Me.ong_HabChamps.Location = New System.Drawing.Point(4, 22)
        Me.ong_HabChamps.Name = "ong_HabChamps"
        Me.ong_HabChamps.Padding = New System.Windows.Forms.Padding(3)
        Me.ong_HabChamps.Size = New System.Drawing.Size(630, 504)
        Me.ong_HabChamps.TabIndex = 1
        Me.ong_HabChamps.Text = "Habilitations par champ"
        '
        'gri_ListeChampProfil
        '
        Me.gri_ListeChampProfil.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeChampProfil.CaptionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeChampProfil.CaptionFont = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeChampProfil.CaptionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeChampProfil.CaptionText = "Liste des utilisateurs"
        Me.gri_ListeChampProfil.CaptionVisible = False
        Me.gri_ListeChampProfil.DataMember = ""
        Me.gri_ListeChampProfil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeChampProfil.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeChampProfil.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeChampProfil.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeChampProfil.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeChampProfil.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeChampProfil.Location = New System.Drawing.Point(3, 28)
        Me.gri_ListeChampProfil.Name = "gri_ListeChampProfil"
        Me.gri_ListeChampProfil.PreferredColumnWidth = 50
        Me.gri_ListeChampProfil.PreferredRowHeight = 15
        Me.gri_ListeChampProfil.ReadOnly = True
        Me.gri_ListeChampProfil.RowSelectionBackColor = System.Drawing.Color.Black
        Me.gri_ListeChampProfil.RowSelectionEnabled = False
        Me.gri_ListeChampProfil.SelectionBackColor = System.Drawing.Color.LightGreen
        Me.gri_ListeChampProfil.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeChampProfil.Size = New System.Drawing.Size(624, 473)
        Me.gri_ListeChampProfil.TabIndex = 38
        '
        'ts_AdminChamp
        '
        Me.ts_AdminChamp.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_AdminChamp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_AdminChamp_Supprimer, Me.btn_ts_AdminChamp_Modifier, Me.btn_ts_AdminChamp_Nouveau, Me.lbl_ts_AdminChamp_Titre})
        Me.ts_AdminChamp.Location = New System.Drawing.Point(3, 3)
        Me.ts_AdminChamp.Name = "ts_AdminChamp"
        Me.ts_AdminChamp.Size = New System.Drawing.Size(624, 25)
        Me.ts_AdminChamp.TabIndex = 39
        '
        'btn_ts_AdminChamp_Supprimer
        '
        Me.btn_ts_AdminChamp_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminChamp_Supprimer.Image = resImages.supprimer
        Me.btn_ts_AdminChamp_Supprimer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminChamp_Supprimer.Name = "btn_ts_AdminChamp_Supprimer"
        Me.btn_ts_AdminChamp_Supprimer.Size = New System.Drawing.Size(75, 22)
        Me.btn_ts_AdminChamp_Supprimer.Text = "Supprimer"
        Me.btn_ts_AdminChamp_Supprimer.ToolTipText = "Nouvel utilisateur"
        '
        'btn_ts_AdminChamp_Modifier
        '
        Me.btn_ts_AdminChamp_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminChamp_Modifier.Image = resImages.modifier
        Me.btn_ts_AdminChamp_Modifier.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminChamp_Modifier.Name = "btn_ts_AdminChamp_Modifier"
        Me.btn_ts_AdminChamp_Modifier.Size = New System.Drawing.Size(65, 22)
        Me.btn_ts_AdminChamp_Modifier.Text = "Modifier"
        Me.btn_ts_AdminChamp_Modifier.ToolTipText = "Modifier un utilisateur"
        '
        'btn_ts_AdminChamp_Nouveau
        '
        Me.btn_ts_AdminChamp_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_AdminChamp_Nouveau.Image = resImages.creer
        Me.btn_ts_AdminChamp_Nouveau.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_ts_AdminChamp_Nouveau.Name = "btn_ts_AdminChamp_Nouveau"
        Me.btn_ts_AdminChamp_Nouveau.Size = New System.Drawing.Size(70, 22)
        Me.btn_ts_AdminChamp_Nouveau.Text = "Nouveau"
        Me.btn_ts_AdminChamp_Nouveau.ToolTipText = "Nouvel utilisateur"
        '
        'lbl_ts_AdminChamp_Titre
        '
        Me.lbl_ts_AdminChamp_Titre.Name = "lbl_ts_AdminChamp_Titre"
        Me.lbl_ts_AdminChamp_Titre.Size = New System.Drawing.Size(25, 22)
        Me.lbl_ts_AdminChamp_Titre.Text = "xxx"
        '
        'btn_Valider
        '
        Me.btn_Valider.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Valider.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Valider.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Valider.Location = New System.Drawing.Point(474, 541)
        Me.btn_Valider.Name = "btn_Valider"
        Me.btn_Valider.Size = New System.Drawing.Size(75, 23)
        Me.btn_Valider.TabIndex = 2
        Me.btn_Valider.Text = "OK"
        '
        'btn_Annuler
        '
        Me.btn_Annuler.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Annuler.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btn_Annuler.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.btn_Annuler.Location = New System.Drawing.Point(565, 541)
        Me.btn_Annuler.Name = "btn_Annuler"
        Me.btn_Annuler.Size = New System.Drawing.Size(75, 23)
        Me.btn_Annuler.TabIndex = 3
        Me.btn_Annuler.Text = "Annuler"
        '
        'frmAdminProfilSaisie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.ClientSize = New System.Drawing.Size(656, 568)
        Me.Controls.Add(Me.btn_Valider)
        Me.Controls.Add(Me.btn_Annuler)
        Me.Controls.Add(Me.ongr_DetailProfil)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAdminProfilSaisie"
        Me.Text = "Détail d'un profil"
        Me.ongr_DetailProfil.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.grp_Actions.ResumeLayout(False)
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel60.ResumeLayout(False)
        Me.Panel61.ResumeLayout(False)
        Me.Panel62.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel64.ResumeLayout(False)
        Me.Panel65.ResumeLayout(False)
        Me.Panel66.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel55.ResumeLayout(False)
        Me.Panel56.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel58.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel44.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.Panel50.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.pnl_H_Suspect.ResumeLayout(False)
        Me.ong_HabChamps.ResumeLayout(False)
        Me.ong_HabChamps.PerformLayout()
        CType(Me.gri_ListeChampProfil, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ts_AdminChamp.ResumeLayout(False)
        Me.ts_AdminChamp.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
