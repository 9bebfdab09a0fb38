Partial Class frmDetailContact
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetailContact))
        Me.bar_Statut = New System.Windows.Forms.StatusBar
        Me.bar_statut_PanelUser = New System.Windows.Forms.StatusBarPanel
        Me.bar_statut_PanelListe = New System.Windows.Forms.StatusBarPanel
        Me.bar_Statut_PanelMsg = New System.Windows.Forms.StatusBarPanel
        Me.ongr_Contact = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.txt_Memo_Titre = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Etablis = New CalreVo.Controls.VSTextBox
        Me.chk_Principal_Etablis = New CalreVo.Controls.VSCheckBox
        Me.txt_Lib_Societe = New CalreVo.Controls.VSTextBox
        Me.chk_Principal = New CalreVo.Controls.VSCheckBox
        Me.chk_Signataire = New CalreVo.Controls.VSCheckBox
        Me.chk_Decideur = New CalreVo.Controls.VSCheckBox
        Me.lin_Contact_3 = New CalreVo.Controls.VSLine
        Me.dat_date_naissance = New CalreVo.Controls.VSDateTimeBox
        Me.lin_Contact_2 = New CalreVo.Controls.VSLine
        Me.lin_Contact_1 = New CalreVo.Controls.VSLine
        Me.txt_email_perso = New CalreVo.Controls.VSEmailTextBox
        Me.txt_Portable_perso = New CalreVo.Controls.VSPhoneTextBox
        Me.txt_Telephone_perso = New CalreVo.Controls.VSPhoneTextBox
        Me.cbo_Nationalite = New CalreVo.Controls.VSComboBox
        Me.txt_Prenom_assistant = New CalreVo.Controls.VSTextBox
        Me.txt_Nom_assistant = New CalreVo.Controls.VSTextBox
        Me.txt_Pager = New CalreVo.Controls.VSPhoneTextBox
        Me.txt_Portable_pro = New CalreVo.Controls.VSPhoneTextBox
        Me.cbo_Service = New CalreVo.Controls.VSComboBox
        Me.cbo_Titre = New CalreVo.Controls.VSComboBox
        Me.cbo_Civilite = New CalreVo.Controls.VSComboBox
        Me.txt_Prenom = New CalreVo.Controls.VSTextBox
        Me.txt_Telephone_1 = New CalreVo.Controls.VSPhoneTextBox
        Me.txt_Telephone_2 = New CalreVo.Controls.VSPhoneTextBox
        Me.txt_Fax = New CalreVo.Controls.VSPhoneTextBox
        Me.txt_email_pro = New CalreVo.Controls.VSEmailTextBox
        Me.txt_Nom = New CalreVo.Controls.VSTextBox
        Me.ong_Notes = New System.Windows.Forms.TabPage
        Me.pan_ListeMemo_Bas = New System.Windows.Forms.Panel
        Me.txt_VisuMemo = New System.Windows.Forms.RichTextBox
        Me.popr_ts_ListeMemo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_nouveauMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.lvw_PJ = New System.Windows.Forms.ListView
        Me.Split_Memo = New System.Windows.Forms.Splitter
        Me.pan_ListeMemo_Haut = New System.Windows.Forms.Panel
        Me.gri_ListeMemo = New CalreVo.Controls.VSDataGrid
        Me.pan_ListeMemo_Entete = New System.Windows.Forms.Panel
        Me.cbo_UserCreationMemo = New CalreVo.Controls.VSComboBox
        Me.cbo_CategorieMemo = New CalreVo.Controls.VSComboBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Memo_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ong_Meta = New System.Windows.Forms.TabPage
        Me.ong_ListeActions = New System.Windows.Forms.TabPage
        Me.gri_ListeAction = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_EtatAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ActionAfaire = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_sep_action_2 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Action = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Action_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Action_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Action_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Action_Titre = New System.Windows.Forms.ToolStripLabel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Etat3 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat2 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat1 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat0 = New System.Windows.Forms.CheckBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille4 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille5 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chk_FiltreAction_Famille6 = New System.Windows.Forms.CheckBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille3 = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk_FiltreAction_Famille2 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Retard = New System.Windows.Forms.CheckBox
        Me.btn_InitRechercherAction = New System.Windows.Forms.Button
        Me.btn_RechercherAction = New System.Windows.Forms.Button
        Me.txt_RechercherAction = New CalreVo.Controls.VSTextBox
        Me.dat_DateAction = New CalreVo.Controls.VSDateTimeBox
        Me.cbo_VoirAction = New CalreVo.Controls.VSComboBox
        Me.dat_DateEcheanceAction = New CalreVo.Controls.VSDateTimeBox
        Me.chk_FiltreAction_Famille1 = New System.Windows.Forms.CheckBox
        Me.ong_ListeOpportunites = New System.Windows.Forms.TabPage
        Me.gri_ListeOpport = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeOpport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Opport = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Opport_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Opport_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Opport_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Opport_Titre = New System.Windows.Forms.ToolStripLabel
        Me.pan_ListeOpport_1 = New System.Windows.Forms.Panel
        Me.cbo_VoirOpport = New CalreVo.Controls.VSComboBox
        Me.chk_FiltreOpport_Societe = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.chk_FiltreOpport_Conc = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Part = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Cloture = New System.Windows.Forms.CheckBox
        Me.mnur_Principal = New System.Windows.Forms.MenuStrip
        Me.mnut_Fichier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Enregistrer_Fermer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Enregistrer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Enregistrer_Nouveau = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Fichier_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Supprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Reactiver = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Fichier_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Configurer_Impression = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Apercu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Imprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Fichier_3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Quitter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Edition = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Couper = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Copier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Coller = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Edition_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_SelectionnerTout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Affichage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerGeneral = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerOpportunites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerActions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Affichage_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Precedent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Element_Precedent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Element_Premier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Suivant = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Element_Suivant = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Element_Dernier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Affichage_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_BarreOutlook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BarreOutils = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BarreStatut = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Actions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Opportunites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierOpportunite = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerOpportunite = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Memo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ts_Outils = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Outils_Enregistrer_Fermer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Enregistrer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Enregistrer_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Apercu = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Imprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Couper = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Copier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Coller = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep5 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_LivreBord_Precedent = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_LivreBord_Suivant = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep6 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Element_Premier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Element_Precedent = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Element_Suivant = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Element_Dernier = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Action_Nouveau_Rapide = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Annule = New System.Windows.Forms.ToolStripLabel
        Me.Pan_bar_Outlook = New System.Windows.Forms.Panel
        Me.ts_bar_Outlook = New Calrevo.Controls.VSTabControl
        Me.ts_cat_Donnees = New System.Windows.Forms.TabPage
        Me.ts_Donnees = New System.Windows.Forms.ToolStrip
        Me.ts_btn_General = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeOpportunites = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeActions = New System.Windows.Forms.ToolStripButton
        CType(Me.bar_statut_PanelUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_statut_PanelListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Contact.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.ong_Notes.SuspendLayout()
        Me.pan_ListeMemo_Bas.SuspendLayout()
        Me.popr_ts_ListeMemo.SuspendLayout()
        Me.pan_ListeMemo_Haut.SuspendLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ListeMemo_Entete.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ong_ListeActions.SuspendLayout()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeAction.SuspendLayout()
        Me.ts_Action.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_ListeOpportunites.SuspendLayout()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeOpport.SuspendLayout()
        Me.ts_Opport.SuspendLayout()
        Me.pan_ListeOpport_1.SuspendLayout()
        Me.mnur_Principal.SuspendLayout()
        Me.ts_Outils.SuspendLayout()
        Me.Pan_bar_Outlook.SuspendLayout()
        CType(Me.ts_bar_Outlook, System.Windows.Forms.Control).SuspendLayout()
        Me.ts_cat_Donnees.SuspendLayout()
        Me.ts_Donnees.SuspendLayout()
        Me.SuspendLayout()
        '
        'bar_Statut
        '
        Me.bar_Statut.AccessibleDescription = Nothing
        Me.bar_Statut.AccessibleName = Nothing
        resources.ApplyResources(Me.bar_Statut, "bar_Statut")
        Me.bar_Statut.BackgroundImage = Nothing
        Me.bar_Statut.Font = Nothing
        Me.bar_Statut.Name = "bar_Statut"
        Me.bar_Statut.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.bar_statut_PanelUser, Me.bar_statut_PanelListe, Me.bar_Statut_PanelMsg})
        Me.bar_Statut.ShowPanels = True
        Me.bar_Statut.SizingGrip = False
        '
        'bar_statut_PanelUser
        '
        resources.ApplyResources(Me.bar_statut_PanelUser, "bar_statut_PanelUser")
        Me.bar_statut_PanelUser.Icon = Nothing
        '
        'bar_statut_PanelListe
        '
        resources.ApplyResources(Me.bar_statut_PanelListe, "bar_statut_PanelListe")
        Me.bar_statut_PanelListe.Icon = Nothing
        '
        'bar_Statut_PanelMsg
        '
        resources.ApplyResources(Me.bar_Statut_PanelMsg, "bar_Statut_PanelMsg")
        Me.bar_Statut_PanelMsg.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.bar_Statut_PanelMsg.Icon = Nothing
        '
        'ongr_Contact
        '
        Me.ongr_Contact.AccessibleDescription = Nothing
        Me.ongr_Contact.AccessibleName = Nothing
        resources.ApplyResources(Me.ongr_Contact, "ongr_Contact")
        Me.ongr_Contact.BackgroundImage = Nothing
        Me.ongr_Contact.Controls.Add(Me.ong_General)
        Me.ongr_Contact.Controls.Add(Me.ong_Notes)
        Me.ongr_Contact.Controls.Add(Me.ong_Meta)
        Me.ongr_Contact.Controls.Add(Me.ong_ListeActions)
        Me.ongr_Contact.Controls.Add(Me.ong_ListeOpportunites)
        Me.ongr_Contact.Font = Nothing
        Me.ongr_Contact.Name = "ongr_Contact"
        Me.ongr_Contact.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.AccessibleDescription = Nothing
        Me.ong_General.AccessibleName = Nothing
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.BackgroundImage = Nothing
        Me.ong_General.Controls.Add(Me.txt_Memo_Titre)
        Me.ong_General.Controls.Add(Me.txt_Lib_Etablis)
        Me.ong_General.Controls.Add(Me.chk_Principal_Etablis)
        Me.ong_General.Controls.Add(Me.txt_Lib_Societe)
        Me.ong_General.Controls.Add(Me.chk_Principal)
        Me.ong_General.Controls.Add(Me.chk_Signataire)
        Me.ong_General.Controls.Add(Me.chk_Decideur)
        Me.ong_General.Controls.Add(Me.lin_Contact_3)
        Me.ong_General.Controls.Add(Me.dat_date_naissance)
        Me.ong_General.Controls.Add(Me.lin_Contact_2)
        Me.ong_General.Controls.Add(Me.lin_Contact_1)
        Me.ong_General.Controls.Add(Me.txt_email_perso)
        Me.ong_General.Controls.Add(Me.txt_Portable_perso)
        Me.ong_General.Controls.Add(Me.txt_Telephone_perso)
        Me.ong_General.Controls.Add(Me.cbo_Nationalite)
        Me.ong_General.Controls.Add(Me.txt_Prenom_assistant)
        Me.ong_General.Controls.Add(Me.txt_Nom_assistant)
        Me.ong_General.Controls.Add(Me.txt_Pager)
        Me.ong_General.Controls.Add(Me.txt_Portable_pro)
        Me.ong_General.Controls.Add(Me.cbo_Service)
        Me.ong_General.Controls.Add(Me.cbo_Titre)
        Me.ong_General.Controls.Add(Me.cbo_Civilite)
        Me.ong_General.Controls.Add(Me.txt_Prenom)
        Me.ong_General.Controls.Add(Me.txt_Telephone_1)
        Me.ong_General.Controls.Add(Me.txt_Telephone_2)
        Me.ong_General.Controls.Add(Me.txt_Fax)
        Me.ong_General.Controls.Add(Me.txt_email_pro)
        Me.ong_General.Controls.Add(Me.txt_Nom)
        Me.ong_General.Font = Nothing
        Me.ong_General.Name = "ong_General"
        '
        'txt_Memo_Titre
        '
        Me.txt_Memo_Titre.AccessibleDescription = Nothing
        Me.txt_Memo_Titre.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Memo_Titre, "txt_Memo_Titre")
        Me.txt_Memo_Titre.BackColor = System.Drawing.Color.Transparent
        Me.txt_Memo_Titre.BackgroundImage = Nothing
        Me.txt_Memo_Titre.Font = Nothing
        Me.txt_Memo_Titre.MinValue = -2147483648
        Me.txt_Memo_Titre.Multiline = True
        Me.txt_Memo_Titre.Name = "txt_Memo_Titre"
        '
        'txt_Lib_Etablis
        '
        Me.txt_Lib_Etablis.AccessibleDescription = Nothing
        Me.txt_Lib_Etablis.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Lib_Etablis, "txt_Lib_Etablis")
        Me.txt_Lib_Etablis.BackColor = System.Drawing.Color.Transparent
        Me.txt_Lib_Etablis.BackgroundImage = Nothing
        Me.txt_Lib_Etablis.Font = Nothing
        Me.txt_Lib_Etablis.LbtnImage = CType(resources.GetObject("txt_Lib_Etablis.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Etablis.LbtnVisible = True
        Me.txt_Lib_Etablis.MinValue = -2147483648
        Me.txt_Lib_Etablis.Name = "txt_Lib_Etablis"
        Me.txt_Lib_Etablis.RbtnImage = CType(resources.GetObject("txt_Lib_Etablis.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Etablis.RbtnVisible = True
        Me.txt_Lib_Etablis.ReadOnly = True
        '
        'chk_Principal_Etablis
        '
        Me.chk_Principal_Etablis.AccessibleDescription = Nothing
        Me.chk_Principal_Etablis.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_Principal_Etablis, "chk_Principal_Etablis")
        Me.chk_Principal_Etablis.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Principal_Etablis.BackgroundImage = Nothing
        Me.chk_Principal_Etablis.Font = Nothing
        Me.chk_Principal_Etablis.ImageList = Nothing
        Me.chk_Principal_Etablis.Name = "chk_Principal_Etablis"
        Me.chk_Principal_Etablis.RbtnButtonEnabled = False
        '
        'txt_Lib_Societe
        '
        Me.txt_Lib_Societe.AccessibleDescription = Nothing
        Me.txt_Lib_Societe.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Lib_Societe, "txt_Lib_Societe")
        Me.txt_Lib_Societe.BackColor = System.Drawing.Color.Transparent
        Me.txt_Lib_Societe.BackgroundImage = Nothing
        Me.txt_Lib_Societe.Font = Nothing
        Me.txt_Lib_Societe.LbtnImage = CType(resources.GetObject("txt_Lib_Societe.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Societe.LbtnVisible = True
        Me.txt_Lib_Societe.MinValue = -2147483648
        Me.txt_Lib_Societe.Name = "txt_Lib_Societe"
        Me.txt_Lib_Societe.RbtnImage = CType(resources.GetObject("txt_Lib_Societe.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Societe.RbtnVisible = True
        Me.txt_Lib_Societe.ReadOnly = True
        '
        'chk_Principal
        '
        Me.chk_Principal.AccessibleDescription = Nothing
        Me.chk_Principal.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_Principal, "chk_Principal")
        Me.chk_Principal.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Principal.BackgroundImage = Nothing
        Me.chk_Principal.Font = Nothing
        Me.chk_Principal.ImageList = Nothing
        Me.chk_Principal.Name = "chk_Principal"
        Me.chk_Principal.RbtnButtonEnabled = False
        '
        'chk_Signataire
        '
        Me.chk_Signataire.AccessibleDescription = Nothing
        Me.chk_Signataire.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_Signataire, "chk_Signataire")
        Me.chk_Signataire.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Signataire.BackgroundImage = Nothing
        Me.chk_Signataire.Font = Nothing
        Me.chk_Signataire.ImageList = Nothing
        Me.chk_Signataire.Name = "chk_Signataire"
        Me.chk_Signataire.RbtnButtonEnabled = False
        '
        'chk_Decideur
        '
        Me.chk_Decideur.AccessibleDescription = Nothing
        Me.chk_Decideur.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_Decideur, "chk_Decideur")
        Me.chk_Decideur.BackColor = System.Drawing.SystemColors.Control
        Me.chk_Decideur.BackgroundImage = Nothing
        Me.chk_Decideur.Font = Nothing
        Me.chk_Decideur.ImageList = Nothing
        Me.chk_Decideur.Name = "chk_Decideur"
        Me.chk_Decideur.RbtnButtonEnabled = False
        '
        'lin_Contact_3
        '
        Me.lin_Contact_3.AccessibleDescription = Nothing
        Me.lin_Contact_3.AccessibleName = Nothing
        resources.ApplyResources(Me.lin_Contact_3, "lin_Contact_3")
        Me.lin_Contact_3.BackColor = System.Drawing.Color.Transparent
        Me.lin_Contact_3.BackgroundImage = Nothing
        Me.lin_Contact_3.Epaisseur = 3
        Me.lin_Contact_3.Font = Nothing
        Me.lin_Contact_3.ForeColor = System.Drawing.SystemColors.Window
        Me.lin_Contact_3.Name = "lin_Contact_3"
        Me.lin_Contact_3.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.lin_Contact_3.TabStop = False
        '
        'dat_date_naissance
        '
        Me.dat_date_naissance.AccessibleDescription = Nothing
        Me.dat_date_naissance.AccessibleName = Nothing
        resources.ApplyResources(Me.dat_date_naissance, "dat_date_naissance")
        Me.dat_date_naissance.BackColor = System.Drawing.Color.Transparent
        Me.dat_date_naissance.BackgroundImage = Nothing
        Me.dat_date_naissance.Font = Nothing
        Me.dat_date_naissance.Name = "dat_date_naissance"
        '
        'lin_Contact_2
        '
        Me.lin_Contact_2.AccessibleDescription = Nothing
        Me.lin_Contact_2.AccessibleName = Nothing
        resources.ApplyResources(Me.lin_Contact_2, "lin_Contact_2")
        Me.lin_Contact_2.BackColor = System.Drawing.Color.Transparent
        Me.lin_Contact_2.BackgroundImage = Nothing
        Me.lin_Contact_2.Epaisseur = 3
        Me.lin_Contact_2.Font = Nothing
        Me.lin_Contact_2.ForeColor = System.Drawing.SystemColors.Window
        Me.lin_Contact_2.Name = "lin_Contact_2"
        Me.lin_Contact_2.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.lin_Contact_2.TabStop = False
        '
        'lin_Contact_1
        '
        Me.lin_Contact_1.AccessibleDescription = Nothing
        Me.lin_Contact_1.AccessibleName = Nothing
        resources.ApplyResources(Me.lin_Contact_1, "lin_Contact_1")
        Me.lin_Contact_1.BackColor = System.Drawing.Color.Transparent
        Me.lin_Contact_1.BackgroundImage = Nothing
        Me.lin_Contact_1.Epaisseur = 3
        Me.lin_Contact_1.Font = Nothing
        Me.lin_Contact_1.ForeColor = System.Drawing.SystemColors.Window
        Me.lin_Contact_1.Name = "lin_Contact_1"
        Me.lin_Contact_1.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.lin_Contact_1.TabStop = False
        '
        'txt_email_perso
        '
        Me.txt_email_perso.AccessibleDescription = Nothing
        Me.txt_email_perso.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_email_perso, "txt_email_perso")
        Me.txt_email_perso.BackColor = System.Drawing.Color.Transparent
        Me.txt_email_perso.BackgroundImage = Nothing
        Me.txt_email_perso.Font = Nothing
        CType(Me.txt_email_perso, CalreVo.Controls.VSTextBox).LbtnImage = CType(resources.GetObject("txt_email_perso.LbtnImage"), System.Drawing.Image)
        CType(Me.txt_email_perso, CalreVo.Controls.VSTextBox).LbtnVisible = True
        CType(Me.txt_email_perso, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_email_perso.Name = "txt_email_perso"
        '
        'txt_Portable_perso
        '
        Me.txt_Portable_perso.AccessibleDescription = Nothing
        Me.txt_Portable_perso.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Portable_perso, "txt_Portable_perso")
        Me.txt_Portable_perso.BackColor = System.Drawing.Color.Transparent
        Me.txt_Portable_perso.BackgroundImage = Nothing
        Me.txt_Portable_perso.Font = Nothing
        CType(Me.txt_Portable_perso, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Portable_perso, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Portable_perso.Name = "txt_Portable_perso"
        CType(Me.txt_Portable_perso, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Portable_perso, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Portable_perso.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Portable_perso, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'txt_Telephone_perso
        '
        Me.txt_Telephone_perso.AccessibleDescription = Nothing
        Me.txt_Telephone_perso.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Telephone_perso, "txt_Telephone_perso")
        Me.txt_Telephone_perso.BackColor = System.Drawing.Color.Transparent
        Me.txt_Telephone_perso.BackgroundImage = Nothing
        Me.txt_Telephone_perso.Font = Nothing
        CType(Me.txt_Telephone_perso, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Telephone_perso, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Telephone_perso.Name = "txt_Telephone_perso"
        CType(Me.txt_Telephone_perso, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Telephone_perso, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Telephone_perso.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Telephone_perso, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'cbo_Nationalite
        '
        Me.cbo_Nationalite.AccessibleDescription = Nothing
        Me.cbo_Nationalite.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_Nationalite, "cbo_Nationalite")
        Me.cbo_Nationalite.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Nationalite.BackgroundImage = Nothing
        Me.cbo_Nationalite.Font = Nothing
        Me.cbo_Nationalite.ImageList = Nothing
        Me.cbo_Nationalite.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Nationalite.LbtnButtonEnabled = False
        Me.cbo_Nationalite.Name = "cbo_Nationalite"
        Me.cbo_Nationalite.RbtnButtonEnabled = False
        '
        'txt_Prenom_assistant
        '
        Me.txt_Prenom_assistant.AccessibleDescription = Nothing
        Me.txt_Prenom_assistant.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Prenom_assistant, "txt_Prenom_assistant")
        Me.txt_Prenom_assistant.BackColor = System.Drawing.Color.Transparent
        Me.txt_Prenom_assistant.BackgroundImage = Nothing
        Me.txt_Prenom_assistant.Font = Nothing
        Me.txt_Prenom_assistant.MinValue = -2147483648
        Me.txt_Prenom_assistant.Name = "txt_Prenom_assistant"
        '
        'txt_Nom_assistant
        '
        Me.txt_Nom_assistant.AccessibleDescription = Nothing
        Me.txt_Nom_assistant.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Nom_assistant, "txt_Nom_assistant")
        Me.txt_Nom_assistant.BackColor = System.Drawing.Color.Transparent
        Me.txt_Nom_assistant.BackgroundImage = Nothing
        Me.txt_Nom_assistant.Font = Nothing
        Me.txt_Nom_assistant.MinValue = -2147483648
        Me.txt_Nom_assistant.Name = "txt_Nom_assistant"
        '
        'txt_Pager
        '
        Me.txt_Pager.AccessibleDescription = Nothing
        Me.txt_Pager.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Pager, "txt_Pager")
        Me.txt_Pager.BackColor = System.Drawing.Color.Transparent
        Me.txt_Pager.BackgroundImage = Nothing
        Me.txt_Pager.Font = Nothing
        CType(Me.txt_Pager, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Pager, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Pager.Name = "txt_Pager"
        CType(Me.txt_Pager, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Pager, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Pager.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Pager, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'txt_Portable_pro
        '
        Me.txt_Portable_pro.AccessibleDescription = Nothing
        Me.txt_Portable_pro.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Portable_pro, "txt_Portable_pro")
        Me.txt_Portable_pro.BackColor = System.Drawing.Color.Transparent
        Me.txt_Portable_pro.BackgroundImage = Nothing
        Me.txt_Portable_pro.Font = Nothing
        CType(Me.txt_Portable_pro, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Portable_pro, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Portable_pro.Name = "txt_Portable_pro"
        CType(Me.txt_Portable_pro, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Portable_pro, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Portable_pro.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Portable_pro, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'cbo_Service
        '
        Me.cbo_Service.AccessibleDescription = Nothing
        Me.cbo_Service.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_Service, "cbo_Service")
        Me.cbo_Service.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Service.BackgroundImage = Nothing
        Me.cbo_Service.Font = Nothing
        Me.cbo_Service.ImageList = Nothing
        Me.cbo_Service.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Service.LbtnButtonEnabled = False
        Me.cbo_Service.Name = "cbo_Service"
        Me.cbo_Service.RbtnButtonEnabled = False
        '
        'cbo_Titre
        '
        Me.cbo_Titre.AccessibleDescription = Nothing
        Me.cbo_Titre.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_Titre, "cbo_Titre")
        Me.cbo_Titre.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Titre.BackgroundImage = Nothing
        Me.cbo_Titre.Font = Nothing
        Me.cbo_Titre.ImageList = Nothing
        Me.cbo_Titre.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Titre.LbtnButtonEnabled = False
        Me.cbo_Titre.Name = "cbo_Titre"
        Me.cbo_Titre.RbtnButtonEnabled = False
        '
        'cbo_Civilite
        '
        Me.cbo_Civilite.AccessibleDescription = Nothing
        Me.cbo_Civilite.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_Civilite, "cbo_Civilite")
        Me.cbo_Civilite.BackColor = System.Drawing.Color.Transparent
        Me.cbo_Civilite.BackgroundImage = Nothing
        Me.cbo_Civilite.Font = Nothing
        Me.cbo_Civilite.ImageList = Nothing
        Me.cbo_Civilite.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Civilite.LbtnButtonEnabled = False
        Me.cbo_Civilite.Name = "cbo_Civilite"
        Me.cbo_Civilite.RbtnButtonEnabled = False
        '
        'txt_Prenom
        '
        Me.txt_Prenom.AccessibleDescription = Nothing
        Me.txt_Prenom.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Prenom, "txt_Prenom")
        Me.txt_Prenom.BackColor = System.Drawing.Color.Transparent
        Me.txt_Prenom.BackgroundImage = Nothing
        Me.txt_Prenom.Font = Nothing
        Me.txt_Prenom.MinValue = -2147483648
        Me.txt_Prenom.Name = "txt_Prenom"
        '
        'txt_Telephone_1
        '
        Me.txt_Telephone_1.AccessibleDescription = Nothing
        Me.txt_Telephone_1.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Telephone_1, "txt_Telephone_1")
        Me.txt_Telephone_1.BackColor = System.Drawing.Color.Transparent
        Me.txt_Telephone_1.BackgroundImage = Nothing
        Me.txt_Telephone_1.Font = Nothing
        CType(Me.txt_Telephone_1, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Telephone_1, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Telephone_1.Name = "txt_Telephone_1"
        CType(Me.txt_Telephone_1, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Telephone_1, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Telephone_1.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Telephone_1, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'txt_Telephone_2
        '
        Me.txt_Telephone_2.AccessibleDescription = Nothing
        Me.txt_Telephone_2.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Telephone_2, "txt_Telephone_2")
        Me.txt_Telephone_2.BackColor = System.Drawing.Color.Transparent
        Me.txt_Telephone_2.BackgroundImage = Nothing
        Me.txt_Telephone_2.Font = Nothing
        CType(Me.txt_Telephone_2, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Telephone_2, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Telephone_2.Name = "txt_Telephone_2"
        CType(Me.txt_Telephone_2, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Telephone_2, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Telephone_2.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Telephone_2, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'txt_Fax
        '
        Me.txt_Fax.AccessibleDescription = Nothing
        Me.txt_Fax.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Fax, "txt_Fax")
        Me.txt_Fax.BackColor = System.Drawing.Color.Transparent
        Me.txt_Fax.BackgroundImage = Nothing
        Me.txt_Fax.Font = Nothing
        CType(Me.txt_Fax, CalreVo.Controls.VSTextBox).MaxLength = 25
        CType(Me.txt_Fax, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_Fax.Name = "txt_Fax"
        CType(Me.txt_Fax, CalreVo.Controls.VSTextBox).RbtnEnabled = False
        CType(Me.txt_Fax, CalreVo.Controls.VSTextBox).RbtnImage = CType(resources.GetObject("txt_Fax.RbtnImage"), System.Drawing.Image)
        CType(Me.txt_Fax, CalreVo.Controls.VSTextBox).RbtnVisible = True
        '
        'txt_email_pro
        '
        Me.txt_email_pro.AccessibleDescription = Nothing
        Me.txt_email_pro.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_email_pro, "txt_email_pro")
        Me.txt_email_pro.BackColor = System.Drawing.Color.Transparent
        Me.txt_email_pro.BackgroundImage = Nothing
        Me.txt_email_pro.Font = Nothing
        CType(Me.txt_email_pro, CalreVo.Controls.VSTextBox).LbtnImage = CType(resources.GetObject("txt_email_pro.LbtnImage"), System.Drawing.Image)
        CType(Me.txt_email_pro, CalreVo.Controls.VSTextBox).LbtnVisible = True
        CType(Me.txt_email_pro, CalreVo.Controls.VSTextBox).MinValue = -2147483648
        Me.txt_email_pro.Name = "txt_email_pro"
        '
        'txt_Nom
        '
        Me.txt_Nom.AccessibleDescription = Nothing
        Me.txt_Nom.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_Nom, "txt_Nom")
        Me.txt_Nom.BackColor = System.Drawing.Color.Transparent
        Me.txt_Nom.BackgroundImage = Nothing
        Me.txt_Nom.Font = Nothing
        Me.txt_Nom.MinValue = -2147483648
        Me.txt_Nom.Name = "txt_Nom"
        '
        'ong_Notes
        '
        Me.ong_Notes.AccessibleDescription = Nothing
        Me.ong_Notes.AccessibleName = Nothing
        resources.ApplyResources(Me.ong_Notes, "ong_Notes")
        Me.ong_Notes.BackgroundImage = Nothing
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Bas)
        Me.ong_Notes.Controls.Add(Me.Split_Memo)
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Haut)
        Me.ong_Notes.Font = Nothing
        Me.ong_Notes.Name = "ong_Notes"
        '
        'pan_ListeMemo_Bas
        '
        Me.pan_ListeMemo_Bas.AccessibleDescription = Nothing
        Me.pan_ListeMemo_Bas.AccessibleName = Nothing
        resources.ApplyResources(Me.pan_ListeMemo_Bas, "pan_ListeMemo_Bas")
        Me.pan_ListeMemo_Bas.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeMemo_Bas.BackgroundImage = Nothing
        Me.pan_ListeMemo_Bas.Controls.Add(Me.txt_VisuMemo)
        Me.pan_ListeMemo_Bas.Controls.Add(Me.lvw_PJ)
        Me.pan_ListeMemo_Bas.Font = Nothing
        Me.pan_ListeMemo_Bas.Name = "pan_ListeMemo_Bas"
        '
        'txt_VisuMemo
        '
        Me.txt_VisuMemo.AccessibleDescription = Nothing
        Me.txt_VisuMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_VisuMemo, "txt_VisuMemo")
        Me.txt_VisuMemo.BackgroundImage = Nothing
        Me.txt_VisuMemo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_VisuMemo.ContextMenuStrip = Me.popr_ts_ListeMemo
        Me.txt_VisuMemo.Font = Nothing
        Me.txt_VisuMemo.Name = "txt_VisuMemo"
        Me.txt_VisuMemo.ReadOnly = True
        '
        'popr_ts_ListeMemo
        '
        Me.popr_ts_ListeMemo.AccessibleDescription = Nothing
        Me.popr_ts_ListeMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.popr_ts_ListeMemo, "popr_ts_ListeMemo")
        Me.popr_ts_ListeMemo.BackgroundImage = Nothing
        Me.popr_ts_ListeMemo.Font = Nothing
        Me.popr_ts_ListeMemo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_nouveauMemo, Me.pop_ts_ModifierMemo, Me.pop_ts_SupprimerMemo})
        Me.popr_ts_ListeMemo.Name = "popr_ts_ListeMemo"
        '
        'pop_ts_nouveauMemo
        '
        Me.pop_ts_nouveauMemo.AccessibleDescription = Nothing
        Me.pop_ts_nouveauMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_nouveauMemo, "pop_ts_nouveauMemo")
        Me.pop_ts_nouveauMemo.BackgroundImage = Nothing
        Me.pop_ts_nouveauMemo.MergeIndex = 0
        Me.pop_ts_nouveauMemo.Name = "pop_ts_nouveauMemo"
        Me.pop_ts_nouveauMemo.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_ModifierMemo
        '
        Me.pop_ts_ModifierMemo.AccessibleDescription = Nothing
        Me.pop_ts_ModifierMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_ModifierMemo, "pop_ts_ModifierMemo")
        Me.pop_ts_ModifierMemo.BackgroundImage = Nothing
        Me.pop_ts_ModifierMemo.MergeIndex = 1
        Me.pop_ts_ModifierMemo.Name = "pop_ts_ModifierMemo"
        Me.pop_ts_ModifierMemo.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_SupprimerMemo
        '
        Me.pop_ts_SupprimerMemo.AccessibleDescription = Nothing
        Me.pop_ts_SupprimerMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_SupprimerMemo, "pop_ts_SupprimerMemo")
        Me.pop_ts_SupprimerMemo.BackgroundImage = Nothing
        Me.pop_ts_SupprimerMemo.MergeIndex = 2
        Me.pop_ts_SupprimerMemo.Name = "pop_ts_SupprimerMemo"
        Me.pop_ts_SupprimerMemo.ShortcutKeyDisplayString = Nothing
        '
        'lvw_PJ
        '
        Me.lvw_PJ.AccessibleDescription = Nothing
        Me.lvw_PJ.AccessibleName = Nothing
        resources.ApplyResources(Me.lvw_PJ, "lvw_PJ")
        Me.lvw_PJ.BackgroundImage = Nothing
        Me.lvw_PJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvw_PJ.MultiSelect = False
        Me.lvw_PJ.Name = "lvw_PJ"
        Me.lvw_PJ.ShowGroups = False
        Me.lvw_PJ.UseCompatibleStateImageBehavior = False
        '
        'Split_Memo
        '
        Me.Split_Memo.AccessibleDescription = Nothing
        Me.Split_Memo.AccessibleName = Nothing
        resources.ApplyResources(Me.Split_Memo, "Split_Memo")
        Me.Split_Memo.BackgroundImage = Nothing
        Me.Split_Memo.Font = Nothing
        Me.Split_Memo.Name = "Split_Memo"
        Me.Split_Memo.TabStop = False
        '
        'pan_ListeMemo_Haut
        '
        Me.pan_ListeMemo_Haut.AccessibleDescription = Nothing
        Me.pan_ListeMemo_Haut.AccessibleName = Nothing
        resources.ApplyResources(Me.pan_ListeMemo_Haut, "pan_ListeMemo_Haut")
        Me.pan_ListeMemo_Haut.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeMemo_Haut.BackgroundImage = Nothing
        Me.pan_ListeMemo_Haut.Controls.Add(Me.gri_ListeMemo)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.pan_ListeMemo_Entete)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.ToolStrip1)
        Me.pan_ListeMemo_Haut.Font = Nothing
        Me.pan_ListeMemo_Haut.Name = "pan_ListeMemo_Haut"
        '
        'gri_ListeMemo
        '
        Me.gri_ListeMemo.AccessibleDescription = Nothing
        Me.gri_ListeMemo.AccessibleName = Nothing
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).AlternatingBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.gri_ListeMemo, "gri_ListeMemo")
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).BackColor = System.Drawing.Color.White
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).BackgroundColor = System.Drawing.Color.White
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).BackgroundImage = Nothing
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).BorderStyle = System.Windows.Forms.BorderStyle.None
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).CaptionBackColor = System.Drawing.Color.Gold
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).CaptionForeColor = System.Drawing.SystemColors.WindowText
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).CaptionVisible = False
        Me.gri_ListeMemo.ContextMenuStrip = Me.popr_ts_ListeMemo
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).DataMember = ""
        Me.gri_ListeMemo.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeMemo.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeMemo.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeMemo.Font = Nothing
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeMemo.Name = "gri_ListeMemo"
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).PreferredColumnWidth = 50
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).PreferredRowHeight = 15
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).ReadOnly = True
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).RowHeaderWidth = 30
        Me.gri_ListeMemo.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeMemo.RowSelectionEnabled = False
        Me.gri_ListeMemo.RowSelectionForeColor = System.Drawing.Color.Black
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).SelectionBackColor = System.Drawing.Color.SteelBlue
        CType(Me.gri_ListeMemo, System.Windows.Forms.DataGrid).SelectionForeColor = System.Drawing.Color.White
        '
        'pan_ListeMemo_Entete
        '
        Me.pan_ListeMemo_Entete.AccessibleDescription = Nothing
        Me.pan_ListeMemo_Entete.AccessibleName = Nothing
        resources.ApplyResources(Me.pan_ListeMemo_Entete, "pan_ListeMemo_Entete")
        Me.pan_ListeMemo_Entete.BackgroundImage = Nothing
        Me.pan_ListeMemo_Entete.Controls.Add(Me.cbo_UserCreationMemo)
        Me.pan_ListeMemo_Entete.Controls.Add(Me.cbo_CategorieMemo)
        Me.pan_ListeMemo_Entete.Font = Nothing
        Me.pan_ListeMemo_Entete.Name = "pan_ListeMemo_Entete"
        '
        'cbo_UserCreationMemo
        '
        Me.cbo_UserCreationMemo.AccessibleDescription = Nothing
        Me.cbo_UserCreationMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_UserCreationMemo, "cbo_UserCreationMemo")
        Me.cbo_UserCreationMemo.BackgroundImage = Nothing
        Me.cbo_UserCreationMemo.Font = Nothing
        Me.cbo_UserCreationMemo.ImageList = Nothing
        Me.cbo_UserCreationMemo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_UserCreationMemo.LabelUnderLine = False
        Me.cbo_UserCreationMemo.LbtnButtonEnabled = False
        Me.cbo_UserCreationMemo.Name = "cbo_UserCreationMemo"
        Me.cbo_UserCreationMemo.RbtnButtonEnabled = False
        '
        'cbo_CategorieMemo
        '
        Me.cbo_CategorieMemo.AccessibleDescription = Nothing
        Me.cbo_CategorieMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_CategorieMemo, "cbo_CategorieMemo")
        Me.cbo_CategorieMemo.BackgroundImage = Nothing
        Me.cbo_CategorieMemo.Font = Nothing
        Me.cbo_CategorieMemo.ImageList = Nothing
        Me.cbo_CategorieMemo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_CategorieMemo.LabelUnderLine = False
        Me.cbo_CategorieMemo.LbtnButtonEnabled = False
        Me.cbo_CategorieMemo.Name = "cbo_CategorieMemo"
        Me.cbo_CategorieMemo.RbtnButtonEnabled = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ToolStrip1.Font = Nothing
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Memo_Supprimer, Me.btn_ts_Memo_Modifier, Me.btn_ts_Memo_Nouveau})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'btn_ts_Memo_Supprimer
        '
        Me.btn_ts_Memo_Supprimer.AccessibleDescription = Nothing
        Me.btn_ts_Memo_Supprimer.AccessibleName = Nothing
        Me.btn_ts_Memo_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Memo_Supprimer, "btn_ts_Memo_Supprimer")
        Me.btn_ts_Memo_Supprimer.BackgroundImage = Nothing
        Me.btn_ts_Memo_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Memo_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Memo_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Memo_Supprimer.Name = "btn_ts_Memo_Supprimer"
        '
        'btn_ts_Memo_Modifier
        '
        Me.btn_ts_Memo_Modifier.AccessibleDescription = Nothing
        Me.btn_ts_Memo_Modifier.AccessibleName = Nothing
        Me.btn_ts_Memo_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Memo_Modifier, "btn_ts_Memo_Modifier")
        Me.btn_ts_Memo_Modifier.BackgroundImage = Nothing
        Me.btn_ts_Memo_Modifier.Image = resImages.modifier
        Me.btn_ts_Memo_Modifier.Name = "btn_ts_Memo_Modifier"
        '
        'btn_ts_Memo_Nouveau
        '
        Me.btn_ts_Memo_Nouveau.AccessibleDescription = Nothing
        Me.btn_ts_Memo_Nouveau.AccessibleName = Nothing
        Me.btn_ts_Memo_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Memo_Nouveau, "btn_ts_Memo_Nouveau")
        Me.btn_ts_Memo_Nouveau.BackgroundImage = Nothing
        Me.btn_ts_Memo_Nouveau.Image = resImages.creer
        Me.btn_ts_Memo_Nouveau.Name = "btn_ts_Memo_Nouveau"
        '
        'ong_Meta
        '
        Me.ong_Meta.AccessibleDescription = Nothing
        Me.ong_Meta.AccessibleName = Nothing
        resources.ApplyResources(Me.ong_Meta, "ong_Meta")
        Me.ong_Meta.BackgroundImage = Nothing
        Me.ong_Meta.Font = Nothing
        Me.ong_Meta.Name = "ong_Meta"
        '
        'ong_ListeActions
        '
        Me.ong_ListeActions.AccessibleDescription = Nothing
        Me.ong_ListeActions.AccessibleName = Nothing
        resources.ApplyResources(Me.ong_ListeActions, "ong_ListeActions")
        Me.ong_ListeActions.BackgroundImage = Nothing
        Me.ong_ListeActions.Controls.Add(Me.gri_ListeAction)
        Me.ong_ListeActions.Controls.Add(Me.ts_Action)
        Me.ong_ListeActions.Controls.Add(Me.Panel3)
        Me.ong_ListeActions.Font = Nothing
        Me.ong_ListeActions.Name = "ong_ListeActions"
        '
        'gri_ListeAction
        '
        Me.gri_ListeAction.AccessibleDescription = Nothing
        Me.gri_ListeAction.AccessibleName = Nothing
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).AlternatingBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.gri_ListeAction, "gri_ListeAction")
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).BackColor = System.Drawing.Color.White
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).BackgroundColor = System.Drawing.Color.White
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).BackgroundImage = Nothing
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).BorderStyle = System.Windows.Forms.BorderStyle.None
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).CaptionBackColor = System.Drawing.Color.Khaki
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).CaptionForeColor = System.Drawing.SystemColors.WindowText
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).CaptionVisible = False
        Me.gri_ListeAction.ContextMenuStrip = Me.popr_ts_ListeAction
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).DataMember = ""
        Me.gri_ListeAction.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeAction.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeAction.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeAction.Font = Nothing
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeAction.Name = "gri_ListeAction"
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).PreferredColumnWidth = 50
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).PreferredRowHeight = 15
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).ReadOnly = True
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).RowHeaderWidth = 30
        Me.gri_ListeAction.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeAction.RowSelectionForeColor = System.Drawing.Color.Black
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).SelectionBackColor = System.Drawing.Color.SteelBlue
        CType(Me.gri_ListeAction, System.Windows.Forms.DataGrid).SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeAction
        '
        Me.popr_ts_ListeAction.AccessibleDescription = Nothing
        Me.popr_ts_ListeAction.AccessibleName = Nothing
        resources.ApplyResources(Me.popr_ts_ListeAction, "popr_ts_ListeAction")
        Me.popr_ts_ListeAction.BackgroundImage = Nothing
        Me.popr_ts_ListeAction.Font = Nothing
        Me.popr_ts_ListeAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction, Me.pop_ts_ActionAfaire, Me.pop_ts_PrioriteAction, Me.pop_ts_sep_action_2, Me.pop_ts_NouveauAction, Me.pop_ts_ModifierAction, Me.pop_ts_SupprimerAction})
        Me.popr_ts_ListeAction.Name = "popr_ts_ListeAction"
        '
        'pop_ts_EtatAction
        '
        Me.pop_ts_EtatAction.AccessibleDescription = Nothing
        Me.pop_ts_EtatAction.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_EtatAction, "pop_ts_EtatAction")
        Me.pop_ts_EtatAction.BackgroundImage = Nothing
        Me.pop_ts_EtatAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction_0, Me.pop_ts_EtatAction_1, Me.pop_ts_EtatAction_2, Me.pop_ts_EtatAction_3})
        Me.pop_ts_EtatAction.MergeIndex = 0
        Me.pop_ts_EtatAction.Name = "pop_ts_EtatAction"
        Me.pop_ts_EtatAction.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_EtatAction_0
        '
        Me.pop_ts_EtatAction_0.AccessibleDescription = Nothing
        Me.pop_ts_EtatAction_0.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_EtatAction_0, "pop_ts_EtatAction_0")
        Me.pop_ts_EtatAction_0.BackgroundImage = Nothing
        Me.pop_ts_EtatAction_0.MergeIndex = 0
        Me.pop_ts_EtatAction_0.Name = "pop_ts_EtatAction_0"
        Me.pop_ts_EtatAction_0.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_EtatAction_1
        '
        Me.pop_ts_EtatAction_1.AccessibleDescription = Nothing
        Me.pop_ts_EtatAction_1.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_EtatAction_1, "pop_ts_EtatAction_1")
        Me.pop_ts_EtatAction_1.BackgroundImage = Nothing
        Me.pop_ts_EtatAction_1.MergeIndex = 1
        Me.pop_ts_EtatAction_1.Name = "pop_ts_EtatAction_1"
        Me.pop_ts_EtatAction_1.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_EtatAction_2
        '
        Me.pop_ts_EtatAction_2.AccessibleDescription = Nothing
        Me.pop_ts_EtatAction_2.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_EtatAction_2, "pop_ts_EtatAction_2")
        Me.pop_ts_EtatAction_2.BackgroundImage = Nothing
        Me.pop_ts_EtatAction_2.MergeIndex = 2
        Me.pop_ts_EtatAction_2.Name = "pop_ts_EtatAction_2"
        Me.pop_ts_EtatAction_2.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_EtatAction_3
        '
        Me.pop_ts_EtatAction_3.AccessibleDescription = Nothing
        Me.pop_ts_EtatAction_3.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_EtatAction_3, "pop_ts_EtatAction_3")
        Me.pop_ts_EtatAction_3.BackgroundImage = Nothing
        Me.pop_ts_EtatAction_3.MergeIndex = 3
        Me.pop_ts_EtatAction_3.Name = "pop_ts_EtatAction_3"
        Me.pop_ts_EtatAction_3.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_ActionAfaire
        '
        Me.pop_ts_ActionAfaire.AccessibleDescription = Nothing
        Me.pop_ts_ActionAfaire.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_ActionAfaire, "pop_ts_ActionAfaire")
        Me.pop_ts_ActionAfaire.BackgroundImage = Nothing
        Me.pop_ts_ActionAfaire.MergeIndex = 1
        Me.pop_ts_ActionAfaire.Name = "pop_ts_ActionAfaire"
        Me.pop_ts_ActionAfaire.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_PrioriteAction
        '
        Me.pop_ts_PrioriteAction.AccessibleDescription = Nothing
        Me.pop_ts_PrioriteAction.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_PrioriteAction, "pop_ts_PrioriteAction")
        Me.pop_ts_PrioriteAction.BackgroundImage = Nothing
        Me.pop_ts_PrioriteAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_PrioriteAction_0, Me.pop_ts_PrioriteAction_1, Me.pop_ts_PrioriteAction_2})
        Me.pop_ts_PrioriteAction.MergeIndex = 2
        Me.pop_ts_PrioriteAction.Name = "pop_ts_PrioriteAction"
        Me.pop_ts_PrioriteAction.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_PrioriteAction_0
        '
        Me.pop_ts_PrioriteAction_0.AccessibleDescription = Nothing
        Me.pop_ts_PrioriteAction_0.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_PrioriteAction_0, "pop_ts_PrioriteAction_0")
        Me.pop_ts_PrioriteAction_0.BackgroundImage = Nothing
        Me.pop_ts_PrioriteAction_0.MergeIndex = 0
        Me.pop_ts_PrioriteAction_0.Name = "pop_ts_PrioriteAction_0"
        Me.pop_ts_PrioriteAction_0.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_PrioriteAction_1
        '
        Me.pop_ts_PrioriteAction_1.AccessibleDescription = Nothing
        Me.pop_ts_PrioriteAction_1.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_PrioriteAction_1, "pop_ts_PrioriteAction_1")
        Me.pop_ts_PrioriteAction_1.BackgroundImage = Nothing
        Me.pop_ts_PrioriteAction_1.MergeIndex = 1
        Me.pop_ts_PrioriteAction_1.Name = "pop_ts_PrioriteAction_1"
        Me.pop_ts_PrioriteAction_1.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_PrioriteAction_2
        '
        Me.pop_ts_PrioriteAction_2.AccessibleDescription = Nothing
        Me.pop_ts_PrioriteAction_2.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_PrioriteAction_2, "pop_ts_PrioriteAction_2")
        Me.pop_ts_PrioriteAction_2.BackgroundImage = Nothing
        Me.pop_ts_PrioriteAction_2.MergeIndex = 2
        Me.pop_ts_PrioriteAction_2.Name = "pop_ts_PrioriteAction_2"
        Me.pop_ts_PrioriteAction_2.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_sep_action_2
        '
        Me.pop_ts_sep_action_2.AccessibleDescription = Nothing
        Me.pop_ts_sep_action_2.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_sep_action_2, "pop_ts_sep_action_2")
        Me.pop_ts_sep_action_2.MergeIndex = 3
        Me.pop_ts_sep_action_2.Name = "pop_ts_sep_action_2"
        '
        'pop_ts_NouveauAction
        '
        Me.pop_ts_NouveauAction.AccessibleDescription = Nothing
        Me.pop_ts_NouveauAction.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_NouveauAction, "pop_ts_NouveauAction")
        Me.pop_ts_NouveauAction.BackgroundImage = Nothing
        Me.pop_ts_NouveauAction.MergeIndex = 4
        Me.pop_ts_NouveauAction.Name = "pop_ts_NouveauAction"
        Me.pop_ts_NouveauAction.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_ModifierAction
        '
        Me.pop_ts_ModifierAction.AccessibleDescription = Nothing
        Me.pop_ts_ModifierAction.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_ModifierAction, "pop_ts_ModifierAction")
        Me.pop_ts_ModifierAction.BackgroundImage = Nothing
        Me.pop_ts_ModifierAction.MergeIndex = 5
        Me.pop_ts_ModifierAction.Name = "pop_ts_ModifierAction"
        Me.pop_ts_ModifierAction.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_SupprimerAction
        '
        Me.pop_ts_SupprimerAction.AccessibleDescription = Nothing
        Me.pop_ts_SupprimerAction.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_SupprimerAction, "pop_ts_SupprimerAction")
        Me.pop_ts_SupprimerAction.BackgroundImage = Nothing
        Me.pop_ts_SupprimerAction.MergeIndex = 6
        Me.pop_ts_SupprimerAction.Name = "pop_ts_SupprimerAction"
        Me.pop_ts_SupprimerAction.ShortcutKeyDisplayString = Nothing
        '
        'ts_Action
        '
        Me.ts_Action.AccessibleDescription = Nothing
        Me.ts_Action.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Action, "ts_Action")
        Me.ts_Action.BackgroundImage = Nothing
        Me.ts_Action.Font = Nothing
        Me.ts_Action.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Action.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Action_Supprimer, Me.btn_ts_Action_Modifier, Me.btn_ts_Action_Nouveau, Me.lbl_ts_Action_Titre})
        Me.ts_Action.Name = "ts_Action"
        '
        'btn_ts_Action_Supprimer
        '
        Me.btn_ts_Action_Supprimer.AccessibleDescription = Nothing
        Me.btn_ts_Action_Supprimer.AccessibleName = Nothing
        Me.btn_ts_Action_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Action_Supprimer, "btn_ts_Action_Supprimer")
        Me.btn_ts_Action_Supprimer.BackgroundImage = Nothing
        Me.btn_ts_Action_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Action_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Action_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Action_Supprimer.Name = "btn_ts_Action_Supprimer"
        '
        'btn_ts_Action_Modifier
        '
        Me.btn_ts_Action_Modifier.AccessibleDescription = Nothing
        Me.btn_ts_Action_Modifier.AccessibleName = Nothing
        Me.btn_ts_Action_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Action_Modifier, "btn_ts_Action_Modifier")
        Me.btn_ts_Action_Modifier.BackgroundImage = Nothing
        Me.btn_ts_Action_Modifier.Image = resImages.modifier
        Me.btn_ts_Action_Modifier.Name = "btn_ts_Action_Modifier"
        '
        'btn_ts_Action_Nouveau
        '
        Me.btn_ts_Action_Nouveau.AccessibleDescription = Nothing
        Me.btn_ts_Action_Nouveau.AccessibleName = Nothing
        Me.btn_ts_Action_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Action_Nouveau, "btn_ts_Action_Nouveau")
        Me.btn_ts_Action_Nouveau.BackgroundImage = Nothing
        Me.btn_ts_Action_Nouveau.Image = resImages.creer
        Me.btn_ts_Action_Nouveau.Name = "btn_ts_Action_Nouveau"
        '
        'lbl_ts_Action_Titre
        '
        Me.lbl_ts_Action_Titre.AccessibleDescription = Nothing
        Me.lbl_ts_Action_Titre.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_ts_Action_Titre, "lbl_ts_Action_Titre")
        Me.lbl_ts_Action_Titre.BackgroundImage = Nothing
        Me.lbl_ts_Action_Titre.Name = "lbl_ts_Action_Titre"
        '
        'Panel3
        '
        Me.Panel3.AccessibleDescription = Nothing
        Me.Panel3.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BackgroundImage = Nothing
        Me.Panel3.Controls.Add(Me.PictureBox10)
        Me.Panel3.Controls.Add(Me.PictureBox9)
        Me.Panel3.Controls.Add(Me.PictureBox8)
        Me.Panel3.Controls.Add(Me.PictureBox7)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat3)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat2)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat1)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat0)
        Me.Panel3.Controls.Add(Me.PictureBox6)
        Me.Panel3.Controls.Add(Me.PictureBox5)
        Me.Panel3.Controls.Add(Me.PictureBox4)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille4)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille5)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille6)
        Me.Panel3.Controls.Add(Me.PictureBox2)
        Me.Panel3.Controls.Add(Me.PictureBox3)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille3)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille2)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Retard)
        Me.Panel3.Controls.Add(Me.btn_InitRechercherAction)
        Me.Panel3.Controls.Add(Me.btn_RechercherAction)
        Me.Panel3.Controls.Add(Me.txt_RechercherAction)
        Me.Panel3.Controls.Add(Me.dat_DateAction)
        Me.Panel3.Controls.Add(Me.cbo_VoirAction)
        Me.Panel3.Controls.Add(Me.dat_DateEcheanceAction)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille1)
        Me.Panel3.Font = Nothing
        Me.Panel3.Name = "Panel3"
        '
        'PictureBox10
        '
        Me.PictureBox10.AccessibleDescription = Nothing
        Me.PictureBox10.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.BackgroundImage = Nothing
        Me.PictureBox10.Font = Nothing
        Me.PictureBox10.ImageLocation = Nothing
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.AccessibleDescription = Nothing
        Me.PictureBox9.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.BackgroundImage = Nothing
        Me.PictureBox9.Font = Nothing
        Me.PictureBox9.ImageLocation = Nothing
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.AccessibleDescription = Nothing
        Me.PictureBox8.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.BackgroundImage = Nothing
        Me.PictureBox8.Font = Nothing
        Me.PictureBox8.ImageLocation = Nothing
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.AccessibleDescription = Nothing
        Me.PictureBox7.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.BackgroundImage = Nothing
        Me.PictureBox7.Font = Nothing
        Me.PictureBox7.ImageLocation = Nothing
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = Nothing
        Me.PictureBox1.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.BackgroundImage = Nothing
        Me.PictureBox1.Font = Nothing
        Me.PictureBox1.ImageLocation = Nothing
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chk_FiltreAction_Etat3
        '
        Me.chk_FiltreAction_Etat3.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Etat3.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Etat3, "chk_FiltreAction_Etat3")
        Me.chk_FiltreAction_Etat3.BackgroundImage = Nothing
        Me.chk_FiltreAction_Etat3.Font = Nothing
        Me.chk_FiltreAction_Etat3.Name = "chk_FiltreAction_Etat3"
        '
        'chk_FiltreAction_Etat2
        '
        Me.chk_FiltreAction_Etat2.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Etat2.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Etat2, "chk_FiltreAction_Etat2")
        Me.chk_FiltreAction_Etat2.BackgroundImage = Nothing
        Me.chk_FiltreAction_Etat2.Font = Nothing
        Me.chk_FiltreAction_Etat2.Name = "chk_FiltreAction_Etat2"
        '
        'chk_FiltreAction_Etat1
        '
        Me.chk_FiltreAction_Etat1.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Etat1.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Etat1, "chk_FiltreAction_Etat1")
        Me.chk_FiltreAction_Etat1.BackgroundImage = Nothing
        Me.chk_FiltreAction_Etat1.Font = Nothing
        Me.chk_FiltreAction_Etat1.Name = "chk_FiltreAction_Etat1"
        '
        'chk_FiltreAction_Etat0
        '
        Me.chk_FiltreAction_Etat0.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Etat0.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Etat0, "chk_FiltreAction_Etat0")
        Me.chk_FiltreAction_Etat0.BackgroundImage = Nothing
        Me.chk_FiltreAction_Etat0.Font = Nothing
        Me.chk_FiltreAction_Etat0.Name = "chk_FiltreAction_Etat0"
        '
        'PictureBox6
        '
        Me.PictureBox6.AccessibleDescription = Nothing
        Me.PictureBox6.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.BackgroundImage = Nothing
        Me.PictureBox6.Font = Nothing
        Me.PictureBox6.ImageLocation = Nothing
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.AccessibleDescription = Nothing
        Me.PictureBox5.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.BackgroundImage = Nothing
        Me.PictureBox5.Font = Nothing
        Me.PictureBox5.ImageLocation = Nothing
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.AccessibleDescription = Nothing
        Me.PictureBox4.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.BackgroundImage = Nothing
        Me.PictureBox4.Font = Nothing
        Me.PictureBox4.ImageLocation = Nothing
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'chk_FiltreAction_Famille4
        '
        Me.chk_FiltreAction_Famille4.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille4.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille4, "chk_FiltreAction_Famille4")
        Me.chk_FiltreAction_Famille4.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille4.Font = Nothing
        Me.chk_FiltreAction_Famille4.Name = "chk_FiltreAction_Famille4"
        '
        'chk_FiltreAction_Famille5
        '
        Me.chk_FiltreAction_Famille5.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille5.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille5, "chk_FiltreAction_Famille5")
        Me.chk_FiltreAction_Famille5.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille5.Font = Nothing
        Me.chk_FiltreAction_Famille5.Name = "chk_FiltreAction_Famille5"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'chk_FiltreAction_Famille6
        '
        Me.chk_FiltreAction_Famille6.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille6.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille6, "chk_FiltreAction_Famille6")
        Me.chk_FiltreAction_Famille6.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille6.Font = Nothing
        Me.chk_FiltreAction_Famille6.Name = "chk_FiltreAction_Famille6"
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = Nothing
        Me.PictureBox2.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.BackgroundImage = Nothing
        Me.PictureBox2.Font = Nothing
        Me.PictureBox2.ImageLocation = Nothing
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = Nothing
        Me.PictureBox3.AccessibleName = Nothing
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.BackgroundImage = Nothing
        Me.PictureBox3.Font = Nothing
        Me.PictureBox3.ImageLocation = Nothing
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'chk_FiltreAction_Famille3
        '
        Me.chk_FiltreAction_Famille3.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille3.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille3, "chk_FiltreAction_Famille3")
        Me.chk_FiltreAction_Famille3.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille3.Font = Nothing
        Me.chk_FiltreAction_Famille3.Name = "chk_FiltreAction_Famille3"
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = Nothing
        Me.Label4.AccessibleName = Nothing
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Font = Nothing
        Me.Label4.Name = "Label4"
        '
        'chk_FiltreAction_Famille2
        '
        Me.chk_FiltreAction_Famille2.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille2.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille2, "chk_FiltreAction_Famille2")
        Me.chk_FiltreAction_Famille2.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille2.Font = Nothing
        Me.chk_FiltreAction_Famille2.Name = "chk_FiltreAction_Famille2"
        '
        'chk_FiltreAction_Retard
        '
        Me.chk_FiltreAction_Retard.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Retard.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Retard, "chk_FiltreAction_Retard")
        Me.chk_FiltreAction_Retard.BackgroundImage = Nothing
        Me.chk_FiltreAction_Retard.Font = Nothing
        Me.chk_FiltreAction_Retard.Name = "chk_FiltreAction_Retard"
        '
        'btn_InitRechercherAction
        '
        Me.btn_InitRechercherAction.AccessibleDescription = Nothing
        Me.btn_InitRechercherAction.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_InitRechercherAction, "btn_InitRechercherAction")
        Me.btn_InitRechercherAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherAction.Name = "btn_InitRechercherAction"
        '
        'btn_RechercherAction
        '
        Me.btn_RechercherAction.AccessibleDescription = Nothing
        Me.btn_RechercherAction.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_RechercherAction, "btn_RechercherAction")
        Me.btn_RechercherAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherAction.Name = "btn_RechercherAction"
        '
        'txt_RechercherAction
        '
        Me.txt_RechercherAction.AccessibleDescription = Nothing
        Me.txt_RechercherAction.AccessibleName = Nothing
        resources.ApplyResources(Me.txt_RechercherAction, "txt_RechercherAction")
        Me.txt_RechercherAction.BackgroundImage = Nothing
        Me.txt_RechercherAction.Font = Nothing
        Me.txt_RechercherAction.MinValue = -2147483648
        Me.txt_RechercherAction.Name = "txt_RechercherAction"
        '
        'dat_DateAction
        '
        Me.dat_DateAction.AccessibleDescription = Nothing
        Me.dat_DateAction.AccessibleName = Nothing
        resources.ApplyResources(Me.dat_DateAction, "dat_DateAction")
        Me.dat_DateAction.BackgroundImage = Nothing
        Me.dat_DateAction.Font = Nothing
        Me.dat_DateAction.Name = "dat_DateAction"
        '
        'cbo_VoirAction
        '
        Me.cbo_VoirAction.AccessibleDescription = Nothing
        Me.cbo_VoirAction.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_VoirAction, "cbo_VoirAction")
        Me.cbo_VoirAction.BackgroundImage = Nothing
        Me.cbo_VoirAction.Font = Nothing
        Me.cbo_VoirAction.ImageList = Nothing
        Me.cbo_VoirAction.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_VoirAction.LbtnButtonEnabled = False
        Me.cbo_VoirAction.Name = "cbo_VoirAction"
        Me.cbo_VoirAction.RbtnButtonEnabled = False
        '
        'dat_DateEcheanceAction
        '
        Me.dat_DateEcheanceAction.AccessibleDescription = Nothing
        Me.dat_DateEcheanceAction.AccessibleName = Nothing
        resources.ApplyResources(Me.dat_DateEcheanceAction, "dat_DateEcheanceAction")
        Me.dat_DateEcheanceAction.BackgroundImage = Nothing
        Me.dat_DateEcheanceAction.Font = Nothing
        Me.dat_DateEcheanceAction.Name = "dat_DateEcheanceAction"
        '
        'chk_FiltreAction_Famille1
        '
        Me.chk_FiltreAction_Famille1.AccessibleDescription = Nothing
        Me.chk_FiltreAction_Famille1.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreAction_Famille1, "chk_FiltreAction_Famille1")
        Me.chk_FiltreAction_Famille1.BackgroundImage = Nothing
        Me.chk_FiltreAction_Famille1.Font = Nothing
        Me.chk_FiltreAction_Famille1.Name = "chk_FiltreAction_Famille1"
        '
        'ong_ListeOpportunites
        '
        Me.ong_ListeOpportunites.AccessibleDescription = Nothing
        Me.ong_ListeOpportunites.AccessibleName = Nothing
        resources.ApplyResources(Me.ong_ListeOpportunites, "ong_ListeOpportunites")
        Me.ong_ListeOpportunites.BackgroundImage = Nothing
        Me.ong_ListeOpportunites.Controls.Add(Me.gri_ListeOpport)
        Me.ong_ListeOpportunites.Controls.Add(Me.ts_Opport)
        Me.ong_ListeOpportunites.Controls.Add(Me.pan_ListeOpport_1)
        Me.ong_ListeOpportunites.Font = Nothing
        Me.ong_ListeOpportunites.Name = "ong_ListeOpportunites"
        '
        'gri_ListeOpport
        '
        Me.gri_ListeOpport.AccessibleDescription = Nothing
        Me.gri_ListeOpport.AccessibleName = Nothing
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).AlternatingBackColor = System.Drawing.Color.Lavender
        resources.ApplyResources(Me.gri_ListeOpport, "gri_ListeOpport")
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).BackColor = System.Drawing.Color.White
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).BackgroundColor = System.Drawing.Color.White
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).BackgroundImage = Nothing
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).BorderStyle = System.Windows.Forms.BorderStyle.None
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).CaptionBackColor = System.Drawing.Color.LightGreen
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).CaptionForeColor = System.Drawing.SystemColors.WindowText
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).CaptionVisible = False
        Me.gri_ListeOpport.ContextMenuStrip = Me.popr_ts_ListeOpport
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).DataMember = ""
        Me.gri_ListeOpport.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpport.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpport.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpport.Font = Nothing
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpport.Name = "gri_ListeOpport"
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).PreferredColumnWidth = 50
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).PreferredRowHeight = 15
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).ReadOnly = True
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).RowHeaderWidth = 30
        Me.gri_ListeOpport.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpport.RowSelectionForeColor = System.Drawing.Color.Black
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).SelectionBackColor = System.Drawing.Color.SteelBlue
        CType(Me.gri_ListeOpport, System.Windows.Forms.DataGrid).SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeOpport
        '
        Me.popr_ts_ListeOpport.AccessibleDescription = Nothing
        Me.popr_ts_ListeOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.popr_ts_ListeOpport, "popr_ts_ListeOpport")
        Me.popr_ts_ListeOpport.BackgroundImage = Nothing
        Me.popr_ts_ListeOpport.Font = Nothing
        Me.popr_ts_ListeOpport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauOpport, Me.pop_ts_ModifierOpport, Me.pop_ts_SupprimerOpport})
        Me.popr_ts_ListeOpport.Name = "popr_ts_ListeOpport"
        '
        'pop_ts_NouveauOpport
        '
        Me.pop_ts_NouveauOpport.AccessibleDescription = Nothing
        Me.pop_ts_NouveauOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_NouveauOpport, "pop_ts_NouveauOpport")
        Me.pop_ts_NouveauOpport.BackgroundImage = Nothing
        Me.pop_ts_NouveauOpport.MergeIndex = 0
        Me.pop_ts_NouveauOpport.Name = "pop_ts_NouveauOpport"
        Me.pop_ts_NouveauOpport.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_ModifierOpport
        '
        Me.pop_ts_ModifierOpport.AccessibleDescription = Nothing
        Me.pop_ts_ModifierOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_ModifierOpport, "pop_ts_ModifierOpport")
        Me.pop_ts_ModifierOpport.BackgroundImage = Nothing
        Me.pop_ts_ModifierOpport.MergeIndex = 1
        Me.pop_ts_ModifierOpport.Name = "pop_ts_ModifierOpport"
        Me.pop_ts_ModifierOpport.ShortcutKeyDisplayString = Nothing
        '
        'pop_ts_SupprimerOpport
        '
        Me.pop_ts_SupprimerOpport.AccessibleDescription = Nothing
        Me.pop_ts_SupprimerOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.pop_ts_SupprimerOpport, "pop_ts_SupprimerOpport")
        Me.pop_ts_SupprimerOpport.BackgroundImage = Nothing
        Me.pop_ts_SupprimerOpport.MergeIndex = 2
        Me.pop_ts_SupprimerOpport.Name = "pop_ts_SupprimerOpport"
        Me.pop_ts_SupprimerOpport.ShortcutKeyDisplayString = Nothing
        '
        'ts_Opport
        '
        Me.ts_Opport.AccessibleDescription = Nothing
        Me.ts_Opport.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Opport, "ts_Opport")
        Me.ts_Opport.BackgroundImage = Nothing
        Me.ts_Opport.Font = Nothing
        Me.ts_Opport.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Opport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Opport_Supprimer, Me.btn_ts_Opport_Modifier, Me.btn_ts_Opport_Nouveau, Me.lbl_ts_Opport_Titre})
        Me.ts_Opport.Name = "ts_Opport"
        '
        'btn_ts_Opport_Supprimer
        '
        Me.btn_ts_Opport_Supprimer.AccessibleDescription = Nothing
        Me.btn_ts_Opport_Supprimer.AccessibleName = Nothing
        Me.btn_ts_Opport_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Opport_Supprimer, "btn_ts_Opport_Supprimer")
        Me.btn_ts_Opport_Supprimer.BackgroundImage = Nothing
        Me.btn_ts_Opport_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Opport_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Opport_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Opport_Supprimer.Name = "btn_ts_Opport_Supprimer"
        '
        'btn_ts_Opport_Modifier
        '
        Me.btn_ts_Opport_Modifier.AccessibleDescription = Nothing
        Me.btn_ts_Opport_Modifier.AccessibleName = Nothing
        Me.btn_ts_Opport_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Opport_Modifier, "btn_ts_Opport_Modifier")
        Me.btn_ts_Opport_Modifier.BackgroundImage = Nothing
        Me.btn_ts_Opport_Modifier.Image = resImages.modifier
        Me.btn_ts_Opport_Modifier.Name = "btn_ts_Opport_Modifier"
        '
        'btn_ts_Opport_Nouveau
        '
        Me.btn_ts_Opport_Nouveau.AccessibleDescription = Nothing
        Me.btn_ts_Opport_Nouveau.AccessibleName = Nothing
        Me.btn_ts_Opport_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Opport_Nouveau, "btn_ts_Opport_Nouveau")
        Me.btn_ts_Opport_Nouveau.BackgroundImage = Nothing
        Me.btn_ts_Opport_Nouveau.Image = resImages.creer
        Me.btn_ts_Opport_Nouveau.Name = "btn_ts_Opport_Nouveau"
        '
        'lbl_ts_Opport_Titre
        '
        Me.lbl_ts_Opport_Titre.AccessibleDescription = Nothing
        Me.lbl_ts_Opport_Titre.AccessibleName = Nothing
        resources.ApplyResources(Me.lbl_ts_Opport_Titre, "lbl_ts_Opport_Titre")
        Me.lbl_ts_Opport_Titre.BackgroundImage = Nothing
        Me.lbl_ts_Opport_Titre.Name = "lbl_ts_Opport_Titre"
        '
        'pan_ListeOpport_1
        '
        Me.pan_ListeOpport_1.AccessibleDescription = Nothing
        Me.pan_ListeOpport_1.AccessibleName = Nothing
        resources.ApplyResources(Me.pan_ListeOpport_1, "pan_ListeOpport_1")
        Me.pan_ListeOpport_1.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeOpport_1.BackgroundImage = Nothing
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_VoirOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Societe)
        Me.pan_ListeOpport_1.Controls.Add(Me.Label1)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Conc)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Part)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Cloture)
        Me.pan_ListeOpport_1.Font = Nothing
        Me.pan_ListeOpport_1.Name = "pan_ListeOpport_1"
        '
        'cbo_VoirOpport
        '
        Me.cbo_VoirOpport.AccessibleDescription = Nothing
        Me.cbo_VoirOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.cbo_VoirOpport, "cbo_VoirOpport")
        Me.cbo_VoirOpport.BackgroundImage = Nothing
        Me.cbo_VoirOpport.Font = Nothing
        Me.cbo_VoirOpport.ImageList = Nothing
        Me.cbo_VoirOpport.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_VoirOpport.LbtnButtonEnabled = False
        Me.cbo_VoirOpport.Name = "cbo_VoirOpport"
        Me.cbo_VoirOpport.RbtnButtonEnabled = False
        '
        'chk_FiltreOpport_Societe
        '
        Me.chk_FiltreOpport_Societe.AccessibleDescription = Nothing
        Me.chk_FiltreOpport_Societe.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreOpport_Societe, "chk_FiltreOpport_Societe")
        Me.chk_FiltreOpport_Societe.BackgroundImage = Nothing
        Me.chk_FiltreOpport_Societe.Font = Nothing
        Me.chk_FiltreOpport_Societe.Name = "chk_FiltreOpport_Societe"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Font = Nothing
        Me.Label1.Name = "Label1"
        '
        'chk_FiltreOpport_Conc
        '
        Me.chk_FiltreOpport_Conc.AccessibleDescription = Nothing
        Me.chk_FiltreOpport_Conc.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreOpport_Conc, "chk_FiltreOpport_Conc")
        Me.chk_FiltreOpport_Conc.BackgroundImage = Nothing
        Me.chk_FiltreOpport_Conc.Font = Nothing
        Me.chk_FiltreOpport_Conc.Name = "chk_FiltreOpport_Conc"
        '
        'chk_FiltreOpport_Part
        '
        Me.chk_FiltreOpport_Part.AccessibleDescription = Nothing
        Me.chk_FiltreOpport_Part.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreOpport_Part, "chk_FiltreOpport_Part")
        Me.chk_FiltreOpport_Part.BackgroundImage = Nothing
        Me.chk_FiltreOpport_Part.Font = Nothing
        Me.chk_FiltreOpport_Part.Name = "chk_FiltreOpport_Part"
        '
        'chk_FiltreOpport_Cloture
        '
        Me.chk_FiltreOpport_Cloture.AccessibleDescription = Nothing
        Me.chk_FiltreOpport_Cloture.AccessibleName = Nothing
        resources.ApplyResources(Me.chk_FiltreOpport_Cloture, "chk_FiltreOpport_Cloture")
        Me.chk_FiltreOpport_Cloture.BackgroundImage = Nothing
        Me.chk_FiltreOpport_Cloture.Font = Nothing
        Me.chk_FiltreOpport_Cloture.Name = "chk_FiltreOpport_Cloture"
        '
        'mnur_Principal
        '
        Me.mnur_Principal.AccessibleDescription = Nothing
        Me.mnur_Principal.AccessibleName = Nothing
        resources.ApplyResources(Me.mnur_Principal, "mnur_Principal")
        Me.mnur_Principal.BackgroundImage = Nothing
        Me.mnur_Principal.Font = Nothing
        Me.mnur_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Edition, Me.mnut_Affichage, Me.mnut_Actions, Me.mnut_Opportunites, Me.mnut_Memo})
        Me.mnur_Principal.Name = "mnur_Principal"
        '
        'mnut_Fichier
        '
        Me.mnut_Fichier.AccessibleDescription = Nothing
        Me.mnut_Fichier.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Fichier, "mnut_Fichier")
        Me.mnut_Fichier.BackgroundImage = Nothing
        Me.mnut_Fichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Enregistrer_Fermer, Me.mnu_Enregistrer, Me.mnu_Enregistrer_Nouveau, Me.mnu_sep_Fichier_1, Me.mnu_Supprimer, Me.mnu_Reactiver, Me.mnu_sep_Fichier_2, Me.mnu_Configurer_Impression, Me.mnu_Apercu, Me.mnu_Imprimer, Me.mnu_sep_Fichier_3, Me.mnu_Quitter})
        Me.mnut_Fichier.MergeIndex = 0
        Me.mnut_Fichier.Name = "mnut_Fichier"
        Me.mnut_Fichier.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Enregistrer_Fermer
        '
        Me.mnu_Enregistrer_Fermer.AccessibleDescription = Nothing
        Me.mnu_Enregistrer_Fermer.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Enregistrer_Fermer, "mnu_Enregistrer_Fermer")
        Me.mnu_Enregistrer_Fermer.BackgroundImage = Nothing
        Me.mnu_Enregistrer_Fermer.MergeIndex = 0
        Me.mnu_Enregistrer_Fermer.Name = "mnu_Enregistrer_Fermer"
        Me.mnu_Enregistrer_Fermer.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Enregistrer
        '
        Me.mnu_Enregistrer.AccessibleDescription = Nothing
        Me.mnu_Enregistrer.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Enregistrer, "mnu_Enregistrer")
        Me.mnu_Enregistrer.BackgroundImage = Nothing
        Me.mnu_Enregistrer.MergeIndex = 1
        Me.mnu_Enregistrer.Name = "mnu_Enregistrer"
        Me.mnu_Enregistrer.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Enregistrer_Nouveau
        '
        Me.mnu_Enregistrer_Nouveau.AccessibleDescription = Nothing
        Me.mnu_Enregistrer_Nouveau.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Enregistrer_Nouveau, "mnu_Enregistrer_Nouveau")
        Me.mnu_Enregistrer_Nouveau.BackgroundImage = Nothing
        Me.mnu_Enregistrer_Nouveau.MergeIndex = 2
        Me.mnu_Enregistrer_Nouveau.Name = "mnu_Enregistrer_Nouveau"
        Me.mnu_Enregistrer_Nouveau.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Fichier_1
        '
        Me.mnu_sep_Fichier_1.AccessibleDescription = Nothing
        Me.mnu_sep_Fichier_1.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Fichier_1, "mnu_sep_Fichier_1")
        Me.mnu_sep_Fichier_1.MergeIndex = 3
        Me.mnu_sep_Fichier_1.Name = "mnu_sep_Fichier_1"
        '
        'mnu_Supprimer
        '
        Me.mnu_Supprimer.AccessibleDescription = Nothing
        Me.mnu_Supprimer.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Supprimer, "mnu_Supprimer")
        Me.mnu_Supprimer.BackgroundImage = Nothing
        Me.mnu_Supprimer.MergeIndex = 4
        Me.mnu_Supprimer.Name = "mnu_Supprimer"
        Me.mnu_Supprimer.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Reactiver
        '
        Me.mnu_Reactiver.AccessibleDescription = Nothing
        Me.mnu_Reactiver.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Reactiver, "mnu_Reactiver")
        Me.mnu_Reactiver.BackgroundImage = Nothing
        Me.mnu_Reactiver.MergeIndex = 5
        Me.mnu_Reactiver.Name = "mnu_Reactiver"
        Me.mnu_Reactiver.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Fichier_2
        '
        Me.mnu_sep_Fichier_2.AccessibleDescription = Nothing
        Me.mnu_sep_Fichier_2.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Fichier_2, "mnu_sep_Fichier_2")
        Me.mnu_sep_Fichier_2.MergeIndex = 6
        Me.mnu_sep_Fichier_2.Name = "mnu_sep_Fichier_2"
        '
        'mnu_Configurer_Impression
        '
        Me.mnu_Configurer_Impression.AccessibleDescription = Nothing
        Me.mnu_Configurer_Impression.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Configurer_Impression, "mnu_Configurer_Impression")
        Me.mnu_Configurer_Impression.BackgroundImage = Nothing
        Me.mnu_Configurer_Impression.MergeIndex = 7
        Me.mnu_Configurer_Impression.Name = "mnu_Configurer_Impression"
        Me.mnu_Configurer_Impression.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Apercu
        '
        Me.mnu_Apercu.AccessibleDescription = Nothing
        Me.mnu_Apercu.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Apercu, "mnu_Apercu")
        Me.mnu_Apercu.BackgroundImage = Nothing
        Me.mnu_Apercu.MergeIndex = 8
        Me.mnu_Apercu.Name = "mnu_Apercu"
        Me.mnu_Apercu.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Imprimer
        '
        Me.mnu_Imprimer.AccessibleDescription = Nothing
        Me.mnu_Imprimer.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Imprimer, "mnu_Imprimer")
        Me.mnu_Imprimer.BackgroundImage = Nothing
        Me.mnu_Imprimer.MergeIndex = 9
        Me.mnu_Imprimer.Name = "mnu_Imprimer"
        Me.mnu_Imprimer.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Fichier_3
        '
        Me.mnu_sep_Fichier_3.AccessibleDescription = Nothing
        Me.mnu_sep_Fichier_3.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Fichier_3, "mnu_sep_Fichier_3")
        Me.mnu_sep_Fichier_3.MergeIndex = 10
        Me.mnu_sep_Fichier_3.Name = "mnu_sep_Fichier_3"
        '
        'mnu_Quitter
        '
        Me.mnu_Quitter.AccessibleDescription = Nothing
        Me.mnu_Quitter.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Quitter, "mnu_Quitter")
        Me.mnu_Quitter.BackgroundImage = Nothing
        Me.mnu_Quitter.MergeIndex = 11
        Me.mnu_Quitter.Name = "mnu_Quitter"
        Me.mnu_Quitter.ShortcutKeyDisplayString = Nothing
        '
        'mnut_Edition
        '
        Me.mnut_Edition.AccessibleDescription = Nothing
        Me.mnut_Edition.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Edition, "mnut_Edition")
        Me.mnut_Edition.BackgroundImage = Nothing
        Me.mnut_Edition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Couper, Me.mnu_Copier, Me.mnu_Coller, Me.mnu_sep_Edition_1, Me.mnu_SelectionnerTout})
        Me.mnut_Edition.MergeIndex = 1
        Me.mnut_Edition.Name = "mnut_Edition"
        Me.mnut_Edition.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Couper
        '
        Me.mnu_Couper.AccessibleDescription = Nothing
        Me.mnu_Couper.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Couper, "mnu_Couper")
        Me.mnu_Couper.BackgroundImage = Nothing
        Me.mnu_Couper.MergeIndex = 0
        Me.mnu_Couper.Name = "mnu_Couper"
        Me.mnu_Couper.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Copier
        '
        Me.mnu_Copier.AccessibleDescription = Nothing
        Me.mnu_Copier.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Copier, "mnu_Copier")
        Me.mnu_Copier.BackgroundImage = Nothing
        Me.mnu_Copier.MergeIndex = 1
        Me.mnu_Copier.Name = "mnu_Copier"
        Me.mnu_Copier.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Coller
        '
        Me.mnu_Coller.AccessibleDescription = Nothing
        Me.mnu_Coller.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Coller, "mnu_Coller")
        Me.mnu_Coller.BackgroundImage = Nothing
        Me.mnu_Coller.MergeIndex = 2
        Me.mnu_Coller.Name = "mnu_Coller"
        Me.mnu_Coller.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Edition_1
        '
        Me.mnu_sep_Edition_1.AccessibleDescription = Nothing
        Me.mnu_sep_Edition_1.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Edition_1, "mnu_sep_Edition_1")
        Me.mnu_sep_Edition_1.MergeIndex = 3
        Me.mnu_sep_Edition_1.Name = "mnu_sep_Edition_1"
        '
        'mnu_SelectionnerTout
        '
        Me.mnu_SelectionnerTout.AccessibleDescription = Nothing
        Me.mnu_SelectionnerTout.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_SelectionnerTout, "mnu_SelectionnerTout")
        Me.mnu_SelectionnerTout.BackgroundImage = Nothing
        Me.mnu_SelectionnerTout.MergeIndex = 4
        Me.mnu_SelectionnerTout.Name = "mnu_SelectionnerTout"
        Me.mnu_SelectionnerTout.ShortcutKeyDisplayString = Nothing
        '
        'mnut_Affichage
        '
        Me.mnut_Affichage.AccessibleDescription = Nothing
        Me.mnut_Affichage.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Affichage, "mnut_Affichage")
        Me.mnut_Affichage.BackgroundImage = Nothing
        Me.mnut_Affichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerA, Me.mnu_sep_Affichage_1, Me.mnu_Precedent, Me.mnu_Suivant, Me.mnu_sep_Affichage_2, Me.mnu_BarreOutlook, Me.mnu_BarreOutils, Me.mnu_BarreStatut})
        Me.mnut_Affichage.MergeIndex = 2
        Me.mnut_Affichage.Name = "mnut_Affichage"
        Me.mnut_Affichage.ShortcutKeyDisplayString = Nothing
        '
        'mnu_AllerA
        '
        Me.mnu_AllerA.AccessibleDescription = Nothing
        Me.mnu_AllerA.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_AllerA, "mnu_AllerA")
        Me.mnu_AllerA.BackgroundImage = Nothing
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerGeneral, Me.mnu_AllerOpportunites, Me.mnu_AllerActions})
        Me.mnu_AllerA.MergeIndex = 0
        Me.mnu_AllerA.Name = "mnu_AllerA"
        Me.mnu_AllerA.ShortcutKeyDisplayString = Nothing
        '
        'mnu_AllerGeneral
        '
        Me.mnu_AllerGeneral.AccessibleDescription = Nothing
        Me.mnu_AllerGeneral.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_AllerGeneral, "mnu_AllerGeneral")
        Me.mnu_AllerGeneral.BackgroundImage = Nothing
        Me.mnu_AllerGeneral.MergeIndex = 0
        Me.mnu_AllerGeneral.Name = "mnu_AllerGeneral"
        Me.mnu_AllerGeneral.ShortcutKeyDisplayString = Nothing
        '
        'mnu_AllerOpportunites
        '
        Me.mnu_AllerOpportunites.AccessibleDescription = Nothing
        Me.mnu_AllerOpportunites.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_AllerOpportunites, "mnu_AllerOpportunites")
        Me.mnu_AllerOpportunites.BackgroundImage = Nothing
        Me.mnu_AllerOpportunites.MergeIndex = 1
        Me.mnu_AllerOpportunites.Name = "mnu_AllerOpportunites"
        Me.mnu_AllerOpportunites.ShortcutKeyDisplayString = Nothing
        '
        'mnu_AllerActions
        '
        Me.mnu_AllerActions.AccessibleDescription = Nothing
        Me.mnu_AllerActions.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_AllerActions, "mnu_AllerActions")
        Me.mnu_AllerActions.BackgroundImage = Nothing
        Me.mnu_AllerActions.MergeIndex = 2
        Me.mnu_AllerActions.Name = "mnu_AllerActions"
        Me.mnu_AllerActions.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Affichage_1
        '
        Me.mnu_sep_Affichage_1.AccessibleDescription = Nothing
        Me.mnu_sep_Affichage_1.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Affichage_1, "mnu_sep_Affichage_1")
        Me.mnu_sep_Affichage_1.MergeIndex = 1
        Me.mnu_sep_Affichage_1.Name = "mnu_sep_Affichage_1"
        '
        'mnu_Precedent
        '
        Me.mnu_Precedent.AccessibleDescription = Nothing
        Me.mnu_Precedent.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Precedent, "mnu_Precedent")
        Me.mnu_Precedent.BackgroundImage = Nothing
        Me.mnu_Precedent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Element_Precedent, Me.mnu_Element_Premier})
        Me.mnu_Precedent.MergeIndex = 2
        Me.mnu_Precedent.Name = "mnu_Precedent"
        Me.mnu_Precedent.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Element_Precedent
        '
        Me.mnu_Element_Precedent.AccessibleDescription = Nothing
        Me.mnu_Element_Precedent.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Element_Precedent, "mnu_Element_Precedent")
        Me.mnu_Element_Precedent.BackgroundImage = Nothing
        Me.mnu_Element_Precedent.MergeIndex = 0
        Me.mnu_Element_Precedent.Name = "mnu_Element_Precedent"
        Me.mnu_Element_Precedent.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Element_Premier
        '
        Me.mnu_Element_Premier.AccessibleDescription = Nothing
        Me.mnu_Element_Premier.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Element_Premier, "mnu_Element_Premier")
        Me.mnu_Element_Premier.BackgroundImage = Nothing
        Me.mnu_Element_Premier.MergeIndex = 1
        Me.mnu_Element_Premier.Name = "mnu_Element_Premier"
        Me.mnu_Element_Premier.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Suivant
        '
        Me.mnu_Suivant.AccessibleDescription = Nothing
        Me.mnu_Suivant.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Suivant, "mnu_Suivant")
        Me.mnu_Suivant.BackgroundImage = Nothing
        Me.mnu_Suivant.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Element_Suivant, Me.mnu_Element_Dernier})
        Me.mnu_Suivant.MergeIndex = 3
        Me.mnu_Suivant.Name = "mnu_Suivant"
        Me.mnu_Suivant.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Element_Suivant
        '
        Me.mnu_Element_Suivant.AccessibleDescription = Nothing
        Me.mnu_Element_Suivant.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Element_Suivant, "mnu_Element_Suivant")
        Me.mnu_Element_Suivant.BackgroundImage = Nothing
        Me.mnu_Element_Suivant.MergeIndex = 0
        Me.mnu_Element_Suivant.Name = "mnu_Element_Suivant"
        Me.mnu_Element_Suivant.ShortcutKeyDisplayString = Nothing
        '
        'mnu_Element_Dernier
        '
        Me.mnu_Element_Dernier.AccessibleDescription = Nothing
        Me.mnu_Element_Dernier.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_Element_Dernier, "mnu_Element_Dernier")
        Me.mnu_Element_Dernier.BackgroundImage = Nothing
        Me.mnu_Element_Dernier.MergeIndex = 1
        Me.mnu_Element_Dernier.Name = "mnu_Element_Dernier"
        Me.mnu_Element_Dernier.ShortcutKeyDisplayString = Nothing
        '
        'mnu_sep_Affichage_2
        '
        Me.mnu_sep_Affichage_2.AccessibleDescription = Nothing
        Me.mnu_sep_Affichage_2.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_sep_Affichage_2, "mnu_sep_Affichage_2")
        Me.mnu_sep_Affichage_2.MergeIndex = 4
        Me.mnu_sep_Affichage_2.Name = "mnu_sep_Affichage_2"
        '
        'mnu_BarreOutlook
        '
        Me.mnu_BarreOutlook.AccessibleDescription = Nothing
        Me.mnu_BarreOutlook.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_BarreOutlook, "mnu_BarreOutlook")
        Me.mnu_BarreOutlook.BackgroundImage = Nothing
        Me.mnu_BarreOutlook.MergeIndex = 5
        Me.mnu_BarreOutlook.Name = "mnu_BarreOutlook"
        Me.mnu_BarreOutlook.ShortcutKeyDisplayString = Nothing
        '
        'mnu_BarreOutils
        '
        Me.mnu_BarreOutils.AccessibleDescription = Nothing
        Me.mnu_BarreOutils.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_BarreOutils, "mnu_BarreOutils")
        Me.mnu_BarreOutils.BackgroundImage = Nothing
        Me.mnu_BarreOutils.MergeIndex = 6
        Me.mnu_BarreOutils.Name = "mnu_BarreOutils"
        Me.mnu_BarreOutils.ShortcutKeyDisplayString = Nothing
        '
        'mnu_BarreStatut
        '
        Me.mnu_BarreStatut.AccessibleDescription = Nothing
        Me.mnu_BarreStatut.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_BarreStatut, "mnu_BarreStatut")
        Me.mnu_BarreStatut.BackgroundImage = Nothing
        Me.mnu_BarreStatut.MergeIndex = 7
        Me.mnu_BarreStatut.Name = "mnu_BarreStatut"
        Me.mnu_BarreStatut.ShortcutKeyDisplayString = Nothing
        '
        'mnut_Actions
        '
        Me.mnut_Actions.AccessibleDescription = Nothing
        Me.mnut_Actions.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Actions, "mnut_Actions")
        Me.mnut_Actions.BackgroundImage = Nothing
        Me.mnut_Actions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauAction, Me.mnu_ModifierAction, Me.mnu_SupprimerAction})
        Me.mnut_Actions.MergeIndex = 3
        Me.mnut_Actions.Name = "mnut_Actions"
        Me.mnut_Actions.ShortcutKeyDisplayString = Nothing
        '
        'mnu_NouveauAction
        '
        Me.mnu_NouveauAction.AccessibleDescription = Nothing
        Me.mnu_NouveauAction.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_NouveauAction, "mnu_NouveauAction")
        Me.mnu_NouveauAction.BackgroundImage = Nothing
        Me.mnu_NouveauAction.MergeIndex = 0
        Me.mnu_NouveauAction.Name = "mnu_NouveauAction"
        Me.mnu_NouveauAction.ShortcutKeyDisplayString = Nothing
        '
        'mnu_ModifierAction
        '
        Me.mnu_ModifierAction.AccessibleDescription = Nothing
        Me.mnu_ModifierAction.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_ModifierAction, "mnu_ModifierAction")
        Me.mnu_ModifierAction.BackgroundImage = Nothing
        Me.mnu_ModifierAction.MergeIndex = 1
        Me.mnu_ModifierAction.Name = "mnu_ModifierAction"
        Me.mnu_ModifierAction.ShortcutKeyDisplayString = Nothing
        '
        'mnu_SupprimerAction
        '
        Me.mnu_SupprimerAction.AccessibleDescription = Nothing
        Me.mnu_SupprimerAction.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_SupprimerAction, "mnu_SupprimerAction")
        Me.mnu_SupprimerAction.BackgroundImage = Nothing
        Me.mnu_SupprimerAction.MergeIndex = 2
        Me.mnu_SupprimerAction.Name = "mnu_SupprimerAction"
        Me.mnu_SupprimerAction.ShortcutKeyDisplayString = Nothing
        '
        'mnut_Opportunites
        '
        Me.mnut_Opportunites.AccessibleDescription = Nothing
        Me.mnut_Opportunites.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Opportunites, "mnut_Opportunites")
        Me.mnut_Opportunites.BackgroundImage = Nothing
        Me.mnut_Opportunites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauOpport, Me.mnu_ModifierOpportunite, Me.mnu_SupprimerOpportunite})
        Me.mnut_Opportunites.MergeIndex = 4
        Me.mnut_Opportunites.Name = "mnut_Opportunites"
        Me.mnut_Opportunites.ShortcutKeyDisplayString = Nothing
        '
        'mnu_NouveauOpport
        '
        Me.mnu_NouveauOpport.AccessibleDescription = Nothing
        Me.mnu_NouveauOpport.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_NouveauOpport, "mnu_NouveauOpport")
        Me.mnu_NouveauOpport.BackgroundImage = Nothing
        Me.mnu_NouveauOpport.MergeIndex = 0
        Me.mnu_NouveauOpport.Name = "mnu_NouveauOpport"
        Me.mnu_NouveauOpport.ShortcutKeyDisplayString = Nothing
        '
        'mnu_ModifierOpportunite
        '
        Me.mnu_ModifierOpportunite.AccessibleDescription = Nothing
        Me.mnu_ModifierOpportunite.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_ModifierOpportunite, "mnu_ModifierOpportunite")
        Me.mnu_ModifierOpportunite.BackgroundImage = Nothing
        Me.mnu_ModifierOpportunite.MergeIndex = 1
        Me.mnu_ModifierOpportunite.Name = "mnu_ModifierOpportunite"
        Me.mnu_ModifierOpportunite.ShortcutKeyDisplayString = Nothing
        '
        'mnu_SupprimerOpportunite
        '
        Me.mnu_SupprimerOpportunite.AccessibleDescription = Nothing
        Me.mnu_SupprimerOpportunite.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_SupprimerOpportunite, "mnu_SupprimerOpportunite")
        Me.mnu_SupprimerOpportunite.BackgroundImage = Nothing
        Me.mnu_SupprimerOpportunite.MergeIndex = 2
        Me.mnu_SupprimerOpportunite.Name = "mnu_SupprimerOpportunite"
        Me.mnu_SupprimerOpportunite.ShortcutKeyDisplayString = Nothing
        '
        'mnut_Memo
        '
        Me.mnut_Memo.AccessibleDescription = Nothing
        Me.mnut_Memo.AccessibleName = Nothing
        resources.ApplyResources(Me.mnut_Memo, "mnut_Memo")
        Me.mnut_Memo.BackgroundImage = Nothing
        Me.mnut_Memo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauMemo, Me.mnu_ModifierMemo, Me.mnu_SupprimerMemo})
        Me.mnut_Memo.MergeIndex = 5
        Me.mnut_Memo.Name = "mnut_Memo"
        Me.mnut_Memo.ShortcutKeyDisplayString = Nothing
        '
        'mnu_NouveauMemo
        '
        Me.mnu_NouveauMemo.AccessibleDescription = Nothing
        Me.mnu_NouveauMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_NouveauMemo, "mnu_NouveauMemo")
        Me.mnu_NouveauMemo.BackgroundImage = Nothing
        Me.mnu_NouveauMemo.MergeIndex = 0
        Me.mnu_NouveauMemo.Name = "mnu_NouveauMemo"
        Me.mnu_NouveauMemo.ShortcutKeyDisplayString = Nothing
        '
        'mnu_ModifierMemo
        '
        Me.mnu_ModifierMemo.AccessibleDescription = Nothing
        Me.mnu_ModifierMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_ModifierMemo, "mnu_ModifierMemo")
        Me.mnu_ModifierMemo.BackgroundImage = Nothing
        Me.mnu_ModifierMemo.MergeIndex = 1
        Me.mnu_ModifierMemo.Name = "mnu_ModifierMemo"
        Me.mnu_ModifierMemo.ShortcutKeyDisplayString = Nothing
        '
        'mnu_SupprimerMemo
        '
        Me.mnu_SupprimerMemo.AccessibleDescription = Nothing
        Me.mnu_SupprimerMemo.AccessibleName = Nothing
        resources.ApplyResources(Me.mnu_SupprimerMemo, "mnu_SupprimerMemo")
        Me.mnu_SupprimerMemo.BackgroundImage = Nothing
        Me.mnu_SupprimerMemo.MergeIndex = 2
        Me.mnu_SupprimerMemo.Name = "mnu_SupprimerMemo"
        Me.mnu_SupprimerMemo.ShortcutKeyDisplayString = Nothing
        '
        'ts_Outils
        '
        Me.ts_Outils.AccessibleDescription = Nothing
        Me.ts_Outils.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils, "ts_Outils")
        Me.ts_Outils.BackgroundImage = Nothing
        Me.ts_Outils.Font = Nothing
        Me.ts_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Outils_Enregistrer_Fermer, Me.btn_ts_Outils_Enregistrer, Me.btn_ts_Outils_Enregistrer_Nouveau, Me.ts_Outils_Sep2, Me.btn_ts_Outils_Supprimer, Me.ts_Outils_Sep3, Me.btn_ts_Outils_Apercu, Me.btn_ts_Outils_Imprimer, Me.ts_Outils_Sep1, Me.btn_ts_Outils_Couper, Me.btn_ts_Outils_Copier, Me.btn_ts_Outils_Coller, Me.ts_Outils_Sep5, Me.btn_ts_Outils_LivreBord_Precedent, Me.btn_ts_Outils_LivreBord_Suivant, Me.ts_Outils_Sep6, Me.btn_ts_Outils_Element_Premier, Me.btn_ts_Outils_Element_Precedent, Me.btn_ts_Outils_Element_Suivant, Me.btn_ts_Outils_Element_Dernier, Me.ts_Outils_Sep4, Me.btn_ts_Outils_Action_Nouveau_Rapide, Me.lbl_ts_Annule})
        Me.ts_Outils.Name = "ts_Outils"
        '
        'btn_ts_Outils_Enregistrer_Fermer
        '
        Me.btn_ts_Outils_Enregistrer_Fermer.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Enregistrer_Fermer.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer_Fermer, "btn_ts_Outils_Enregistrer_Fermer")
        Me.btn_ts_Outils_Enregistrer_Fermer.BackgroundImage = Nothing
        Me.btn_ts_Outils_Enregistrer_Fermer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        Me.btn_ts_Outils_Enregistrer_Fermer.Name = "btn_ts_Outils_Enregistrer_Fermer"
        '
        'btn_ts_Outils_Enregistrer
        '
        Me.btn_ts_Outils_Enregistrer.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Enregistrer.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer, "btn_ts_Outils_Enregistrer")
        Me.btn_ts_Outils_Enregistrer.BackgroundImage = Nothing
        Me.btn_ts_Outils_Enregistrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer.Image = resImages.enregistrer
        Me.btn_ts_Outils_Enregistrer.Name = "btn_ts_Outils_Enregistrer"
        '
        'btn_ts_Outils_Enregistrer_Nouveau
        '
        Me.btn_ts_Outils_Enregistrer_Nouveau.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Enregistrer_Nouveau.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer_Nouveau, "btn_ts_Outils_Enregistrer_Nouveau")
        Me.btn_ts_Outils_Enregistrer_Nouveau.BackgroundImage = Nothing
        Me.btn_ts_Outils_Enregistrer_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        Me.btn_ts_Outils_Enregistrer_Nouveau.Name = "btn_ts_Outils_Enregistrer_Nouveau"
        '
        'ts_Outils_Sep2
        '
        Me.ts_Outils_Sep2.AccessibleDescription = Nothing
        Me.ts_Outils_Sep2.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep2, "ts_Outils_Sep2")
        Me.ts_Outils_Sep2.Name = "ts_Outils_Sep2"
        '
        'btn_ts_Outils_Supprimer
        '
        Me.btn_ts_Outils_Supprimer.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Supprimer.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Supprimer, "btn_ts_Outils_Supprimer")
        Me.btn_ts_Outils_Supprimer.BackgroundImage = Nothing
        Me.btn_ts_Outils_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Outils_Supprimer.Name = "btn_ts_Outils_Supprimer"
        '
        'ts_Outils_Sep3
        '
        Me.ts_Outils_Sep3.AccessibleDescription = Nothing
        Me.ts_Outils_Sep3.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep3, "ts_Outils_Sep3")
        Me.ts_Outils_Sep3.Name = "ts_Outils_Sep3"
        '
        'btn_ts_Outils_Apercu
        '
        Me.btn_ts_Outils_Apercu.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Apercu.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Apercu, "btn_ts_Outils_Apercu")
        Me.btn_ts_Outils_Apercu.BackgroundImage = Nothing
        Me.btn_ts_Outils_Apercu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Apercu.Image = resImages.apercu
        Me.btn_ts_Outils_Apercu.Name = "btn_ts_Outils_Apercu"
        '
        'btn_ts_Outils_Imprimer
        '
        Me.btn_ts_Outils_Imprimer.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Imprimer.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Imprimer, "btn_ts_Outils_Imprimer")
        Me.btn_ts_Outils_Imprimer.BackgroundImage = Nothing
        Me.btn_ts_Outils_Imprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Imprimer.Image = resImages.imprimer
        Me.btn_ts_Outils_Imprimer.Name = "btn_ts_Outils_Imprimer"
        '
        'ts_Outils_Sep1
        '
        Me.ts_Outils_Sep1.AccessibleDescription = Nothing
        Me.ts_Outils_Sep1.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep1, "ts_Outils_Sep1")
        Me.ts_Outils_Sep1.Name = "ts_Outils_Sep1"
        '
        'btn_ts_Outils_Couper
        '
        Me.btn_ts_Outils_Couper.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Couper.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Couper, "btn_ts_Outils_Couper")
        Me.btn_ts_Outils_Couper.BackgroundImage = Nothing
        Me.btn_ts_Outils_Couper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Couper.Image = resImages.couper
        Me.btn_ts_Outils_Couper.Name = "btn_ts_Outils_Couper"
        '
        'btn_ts_Outils_Copier
        '
        Me.btn_ts_Outils_Copier.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Copier.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Copier, "btn_ts_Outils_Copier")
        Me.btn_ts_Outils_Copier.BackgroundImage = Nothing
        Me.btn_ts_Outils_Copier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Copier.Image = resImages.copier
        Me.btn_ts_Outils_Copier.Name = "btn_ts_Outils_Copier"
        '
        'btn_ts_Outils_Coller
        '
        Me.btn_ts_Outils_Coller.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Coller.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Coller, "btn_ts_Outils_Coller")
        Me.btn_ts_Outils_Coller.BackgroundImage = Nothing
        Me.btn_ts_Outils_Coller.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Coller.Image = resImages.coller
        Me.btn_ts_Outils_Coller.Name = "btn_ts_Outils_Coller"
        '
        'ts_Outils_Sep5
        '
        Me.ts_Outils_Sep5.AccessibleDescription = Nothing
        Me.ts_Outils_Sep5.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep5, "ts_Outils_Sep5")
        Me.ts_Outils_Sep5.Name = "ts_Outils_Sep5"
        '
        'btn_ts_Outils_LivreBord_Precedent
        '
        Me.btn_ts_Outils_LivreBord_Precedent.AccessibleDescription = Nothing
        Me.btn_ts_Outils_LivreBord_Precedent.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_LivreBord_Precedent, "btn_ts_Outils_LivreBord_Precedent")
        Me.btn_ts_Outils_LivreBord_Precedent.BackgroundImage = Nothing
        Me.btn_ts_Outils_LivreBord_Precedent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_LivreBord_Precedent.Image = resImages.flecheGauche
        Me.btn_ts_Outils_LivreBord_Precedent.Name = "btn_ts_Outils_LivreBord_Precedent"
        '
        'btn_ts_Outils_LivreBord_Suivant
        '
        Me.btn_ts_Outils_LivreBord_Suivant.AccessibleDescription = Nothing
        Me.btn_ts_Outils_LivreBord_Suivant.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_LivreBord_Suivant, "btn_ts_Outils_LivreBord_Suivant")
        Me.btn_ts_Outils_LivreBord_Suivant.BackgroundImage = Nothing
        Me.btn_ts_Outils_LivreBord_Suivant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_LivreBord_Suivant.Image = resImages.flecheDroite
        Me.btn_ts_Outils_LivreBord_Suivant.Name = "btn_ts_Outils_LivreBord_Suivant"
        '
        'ts_Outils_Sep6
        '
        Me.ts_Outils_Sep6.AccessibleDescription = Nothing
        Me.ts_Outils_Sep6.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep6, "ts_Outils_Sep6")
        Me.ts_Outils_Sep6.Name = "ts_Outils_Sep6"
        '
        'btn_ts_Outils_Element_Premier
        '
        Me.btn_ts_Outils_Element_Premier.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Element_Premier.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Element_Premier, "btn_ts_Outils_Element_Premier")
        Me.btn_ts_Outils_Element_Premier.BackgroundImage = Nothing
        Me.btn_ts_Outils_Element_Premier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Premier.Image = resImages.flechePremier
        Me.btn_ts_Outils_Element_Premier.Name = "btn_ts_Outils_Element_Premier"
        '
        'btn_ts_Outils_Element_Precedent
        '
        Me.btn_ts_Outils_Element_Precedent.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Element_Precedent.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Element_Precedent, "btn_ts_Outils_Element_Precedent")
        Me.btn_ts_Outils_Element_Precedent.BackgroundImage = Nothing
        Me.btn_ts_Outils_Element_Precedent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Precedent.Image = resImages.flechePrec
        Me.btn_ts_Outils_Element_Precedent.Name = "btn_ts_Outils_Element_Precedent"
        '
        'btn_ts_Outils_Element_Suivant
        '
        Me.btn_ts_Outils_Element_Suivant.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Element_Suivant.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Element_Suivant, "btn_ts_Outils_Element_Suivant")
        Me.btn_ts_Outils_Element_Suivant.BackgroundImage = Nothing
        Me.btn_ts_Outils_Element_Suivant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Suivant.Image = resImages.flecheSuiv
        Me.btn_ts_Outils_Element_Suivant.Name = "btn_ts_Outils_Element_Suivant"
        '
        'btn_ts_Outils_Element_Dernier
        '
        Me.btn_ts_Outils_Element_Dernier.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Element_Dernier.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Element_Dernier, "btn_ts_Outils_Element_Dernier")
        Me.btn_ts_Outils_Element_Dernier.BackgroundImage = Nothing
        Me.btn_ts_Outils_Element_Dernier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Dernier.Image = resImages.flecheDernier
        Me.btn_ts_Outils_Element_Dernier.Name = "btn_ts_Outils_Element_Dernier"
        '
        'ts_Outils_Sep4
        '
        Me.ts_Outils_Sep4.AccessibleDescription = Nothing
        Me.ts_Outils_Sep4.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Outils_Sep4, "ts_Outils_Sep4")
        Me.ts_Outils_Sep4.Name = "ts_Outils_Sep4"
        '
        'btn_ts_Outils_Action_Nouveau_Rapide
        '
        Me.btn_ts_Outils_Action_Nouveau_Rapide.AccessibleDescription = Nothing
        Me.btn_ts_Outils_Action_Nouveau_Rapide.AccessibleName = Nothing
        resources.ApplyResources(Me.btn_ts_Outils_Action_Nouveau_Rapide, "btn_ts_Outils_Action_Nouveau_Rapide")
        Me.btn_ts_Outils_Action_Nouveau_Rapide.BackgroundImage = Nothing
        Me.btn_ts_Outils_Action_Nouveau_Rapide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Action_Nouveau_Rapide.Image = resImages.action6
        Me.btn_ts_Outils_Action_Nouveau_Rapide.Name = "btn_ts_Outils_Action_Nouveau_Rapide"
        '
        'lbl_ts_Annule
        '
        Me.lbl_ts_Annule.AccessibleDescription = Nothing
        Me.lbl_ts_Annule.AccessibleName = Nothing
        Me.lbl_ts_Annule.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lbl_ts_Annule, "lbl_ts_Annule")
        Me.lbl_ts_Annule.BackgroundImage = Nothing
        Me.lbl_ts_Annule.ForeColor = System.Drawing.Color.Red
        Me.lbl_ts_Annule.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_ts_Annule.Name = "lbl_ts_Annule"
        '
        'Pan_bar_Outlook
        '
        Me.Pan_bar_Outlook.AccessibleDescription = Nothing
        Me.Pan_bar_Outlook.AccessibleName = Nothing
        resources.ApplyResources(Me.Pan_bar_Outlook, "Pan_bar_Outlook")
        Me.Pan_bar_Outlook.BackgroundImage = Nothing
        Me.Pan_bar_Outlook.Controls.Add(Me.ts_bar_Outlook)
        Me.Pan_bar_Outlook.Font = Nothing
        Me.Pan_bar_Outlook.Name = "Pan_bar_Outlook"
        '
        'ts_bar_Outlook
        '
        Me.ts_bar_Outlook.AccessibleDescription = Nothing
        Me.ts_bar_Outlook.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_bar_Outlook, "ts_bar_Outlook")
        CType(Me.ts_bar_Outlook, System.Windows.Forms.TabControl).BackgroundImage = Nothing
        Me.ts_bar_Outlook.Controls.Add(Me.ts_cat_Donnees)
        Me.ts_bar_Outlook.Font = Nothing
        CType(Me.ts_bar_Outlook, System.Windows.Forms.TabControl).HotTrack = True
        CType(Me.ts_bar_Outlook, System.Windows.Forms.TabControl).Multiline = True
        Me.ts_bar_Outlook.Name = "ts_bar_Outlook"
        CType(Me.ts_bar_Outlook, System.Windows.Forms.TabControl).SelectedIndex = 0
        Me.ts_bar_Outlook.Style = Calrevo.Controls.VSTabControlStyle.Outlook
        '
        'ts_cat_Donnees
        '
        Me.ts_cat_Donnees.AccessibleDescription = Nothing
        Me.ts_cat_Donnees.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_cat_Donnees, "ts_cat_Donnees")
        Me.ts_cat_Donnees.BackColor = System.Drawing.SystemColors.Control
        Me.ts_cat_Donnees.BackgroundImage = resImages.fond_vert
        Me.ts_cat_Donnees.Controls.Add(Me.ts_Donnees)
        Me.ts_cat_Donnees.Font = Nothing
        Me.ts_cat_Donnees.Name = "ts_cat_Donnees"
        '
        'ts_Donnees
        '
        Me.ts_Donnees.AccessibleDescription = Nothing
        Me.ts_Donnees.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_Donnees, "ts_Donnees")
        Me.ts_Donnees.BackColor = System.Drawing.Color.Transparent
        Me.ts_Donnees.BackgroundImage = Nothing
        Me.ts_Donnees.Font = Nothing
        Me.ts_Donnees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Donnees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_General, Me.ts_btn_ListeOpportunites, Me.ts_btn_ListeActions})
        Me.ts_Donnees.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_Donnees.Name = "ts_Donnees"
        '
        'ts_btn_General
        '
        Me.ts_btn_General.AccessibleDescription = Nothing
        Me.ts_btn_General.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_btn_General, "ts_btn_General")
        Me.ts_btn_General.BackgroundImage = Nothing
        Me.ts_btn_General.CheckOnClick = True
        Me.ts_btn_General.Image = resImages.crm_accueil
        Me.ts_btn_General.Name = "ts_btn_General"
        '
        'ts_btn_ListeOpportunites
        '
        Me.ts_btn_ListeOpportunites.AccessibleDescription = Nothing
        Me.ts_btn_ListeOpportunites.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_btn_ListeOpportunites, "ts_btn_ListeOpportunites")
        Me.ts_btn_ListeOpportunites.BackgroundImage = Nothing
        Me.ts_btn_ListeOpportunites.CheckOnClick = True
        Me.ts_btn_ListeOpportunites.Image = resImages.crm_opportunite
        Me.ts_btn_ListeOpportunites.Name = "ts_btn_ListeOpportunites"
        '
        'ts_btn_ListeActions
        '
        Me.ts_btn_ListeActions.AccessibleDescription = Nothing
        Me.ts_btn_ListeActions.AccessibleName = Nothing
        resources.ApplyResources(Me.ts_btn_ListeActions, "ts_btn_ListeActions")
        Me.ts_btn_ListeActions.BackgroundImage = Nothing
        Me.ts_btn_ListeActions.CheckOnClick = True
        Me.ts_btn_ListeActions.Image = resImages.crm_action
        Me.ts_btn_ListeActions.Name = "ts_btn_ListeActions"
        '
        'frmDetailContact
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.ongr_Contact)
        Me.Controls.Add(Me.Pan_bar_Outlook)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.mnur_Principal)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnur_Principal
        Me.MaximizeBox = False
        Me.Name = "frmDetailContact"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        CType(Me.bar_statut_PanelUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_statut_PanelListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Contact.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.ong_Notes.ResumeLayout(False)
        Me.pan_ListeMemo_Bas.ResumeLayout(False)
        Me.popr_ts_ListeMemo.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.PerformLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ListeMemo_Entete.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ong_ListeActions.ResumeLayout(False)
        Me.ong_ListeActions.PerformLayout()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeAction.ResumeLayout(False)
        Me.ts_Action.ResumeLayout(False)
        Me.ts_Action.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_ListeOpportunites.ResumeLayout(False)
        Me.ong_ListeOpportunites.PerformLayout()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeOpport.ResumeLayout(False)
        Me.ts_Opport.ResumeLayout(False)
        Me.ts_Opport.PerformLayout()
        Me.pan_ListeOpport_1.ResumeLayout(False)
        Me.mnur_Principal.ResumeLayout(False)
        Me.mnur_Principal.PerformLayout()
        Me.ts_Outils.ResumeLayout(False)
        Me.ts_Outils.PerformLayout()
        Me.Pan_bar_Outlook.ResumeLayout(False)
        CType(Me.ts_bar_Outlook, System.Windows.Forms.Control).ResumeLayout(False)
        Me.ts_cat_Donnees.ResumeLayout(False)
        Me.ts_cat_Donnees.PerformLayout()
        Me.ts_Donnees.ResumeLayout(False)
        Me.ts_Donnees.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
