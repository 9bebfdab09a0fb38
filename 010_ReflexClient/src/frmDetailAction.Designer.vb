Partial Class frmDetailAction
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetailAction))
        Me.bar_Statut = New System.Windows.Forms.StatusBar
        Me.bar_Statut_PanelUser = New System.Windows.Forms.StatusBarPanel
        Me.bar_Statut_PanelListe = New System.Windows.Forms.StatusBarPanel
        Me.bar_Statut_PanelMsg = New System.Windows.Forms.StatusBarPanel
        Me.ima_Outlook = New System.Windows.Forms.ImageList(Me.components)
        Me.ongr_Action = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.pic_Priorite_Haute = New System.Windows.Forms.PictureBox
        Me.cbo_Etat_action = New CalreVo.Controls.VSComboBox
        Me.cbo_Priorite = New CalreVo.Controls.VSComboBox
        Me.txt_Lib_Etablis = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Societe = New CalreVo.Controls.VSTextBox
        Me.txt_Objet = New CalreVo.Controls.VSTextBox
        Me.txt_Memo_compte_rendu = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_opport = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_contact = New CalreVo.Controls.VSTextBox
        Me.txt_type_action = New CalreVo.Controls.VSTextBox
        Me.pic_Action_2 = New System.Windows.Forms.PictureBox
        Me.txt_memo_objet = New CalreVo.Controls.VSTextBox
        Me.dat_date_action = New CalreVo.Controls.VSDateTimeBox
        Me.dat_Date_echeance = New CalreVo.Controls.VSDateTimeBox
        Me.txt_Categorie = New CalreVo.Controls.VSTextBox
        Me.txt_Sous_categorie = New CalreVo.Controls.VSTextBox
        Me.pic_Action_1 = New System.Windows.Forms.PictureBox
        Me.pic_Etat_action = New System.Windows.Forms.PictureBox
        Me.pic_Priorite_Basse = New System.Windows.Forms.PictureBox
        Me.dat_Date_cloture = New CalreVo.Controls.VSDateTimeBox
        Me.dat_Date_debut = New CalreVo.Controls.VSDateTimeBox
        Me.txt_User_action = New CalreVo.Controls.VSTextBox
        Me.txt_User_cloture = New CalreVo.Controls.VSTextBox
        Me.ong_Detail = New System.Windows.Forms.TabPage
        Me.txt_recap_User_action = New CalreVo.Controls.VSTextBox
        Me.dat_recap_Date_action = New CalreVo.Controls.VSDateTimeBox
        Me.dat_recap_Date_echeance = New CalreVo.Controls.VSDateTimeBox
        Me.dat_recap_Date_cloture = New CalreVo.Controls.VSDateTimeBox
        Me.txt_recap_User_cloture = New CalreVo.Controls.VSTextBox
        Me.dat_recap_Date_creation = New CalreVo.Controls.VSDateTimeBox
        Me.txt_recap_User_creation = New CalreVo.Controls.VSTextBox
        Me.dat_recap_Date_debut = New CalreVo.Controls.VSDateTimeBox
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
        Me.ts_Memo = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Memo_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ong_ListeContacts = New System.Windows.Forms.TabPage
        Me.gri_ListeContact = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeContact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_sep_ListeContact_1 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Contacts = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Contact_Favoris_Retirer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contact_Favoris_Ajouter = New System.Windows.Forms.ToolStripButton
        Me.sep_ts_Contact_1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Contact_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contact_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contact_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Contact_Titre = New System.Windows.Forms.ToolStripLabel
        Me._ima_Etat_action = New System.Windows.Forms.ImageList(Me.components)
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
        Me.mnu_AllerContacts = New System.Windows.Forms.ToolStripMenuItem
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
        Me.mnut_Contacts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Contact_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Memo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me._ima_Famille_action = New System.Windows.Forms.ImageList(Me.components)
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
        Me.lbl_ts_Annule = New System.Windows.Forms.ToolStripLabel
        Me.Pan_bar_Outlook = New System.Windows.Forms.Panel
        Me.ts_bar_Outlook = New Calrevo.Controls.VSTabControl
        Me.ts_cat_Donnees = New System.Windows.Forms.TabPage
        Me.ts_Donnees = New System.Windows.Forms.ToolStrip
        Me.ts_btn_ListeGeneral = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeContact = New System.Windows.Forms.ToolStripButton
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Action.SuspendLayout()
        Me.ong_General.SuspendLayout()
        CType(Me.pic_Priorite_Haute, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Action_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Action_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Etat_action, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Priorite_Basse, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Detail.SuspendLayout()
        Me.ong_Notes.SuspendLayout()
        Me.pan_ListeMemo_Bas.SuspendLayout()
        Me.popr_ts_ListeMemo.SuspendLayout()
        Me.pan_ListeMemo_Haut.SuspendLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ListeMemo_Entete.SuspendLayout()
        Me.ts_Memo.SuspendLayout()
        Me.ong_ListeContacts.SuspendLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeContact.SuspendLayout()
        Me.ts_Contacts.SuspendLayout()
        Me.mnur_Principal.SuspendLayout()
        Me.ts_Outils.SuspendLayout()
        Me.Pan_bar_Outlook.SuspendLayout()
        Me.ts_bar_Outlook.SuspendLayout()
        Me.ts_cat_Donnees.SuspendLayout()
        Me.ts_Donnees.SuspendLayout()
        Me.SuspendLayout()
        '
        'bar_Statut
        '
        resources.ApplyResources(Me.bar_Statut, "bar_Statut")
        Me.bar_Statut.Name = "bar_Statut"
        Me.bar_Statut.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.bar_Statut_PanelUser, Me.bar_Statut_PanelListe, Me.bar_Statut_PanelMsg})
        Me.bar_Statut.ShowPanels = True
        Me.bar_Statut.SizingGrip = False
        '
        'bar_Statut_PanelUser
        '
        resources.ApplyResources(Me.bar_Statut_PanelUser, "bar_Statut_PanelUser")
        '
        'bar_Statut_PanelListe
        '
        resources.ApplyResources(Me.bar_Statut_PanelListe, "bar_Statut_PanelListe")
        '
        'bar_Statut_PanelMsg
        '
        resources.ApplyResources(Me.bar_Statut_PanelMsg, "bar_Statut_PanelMsg")
        '
        'ima_Outlook
        '
        Me.ima_Outlook.ImageStream = CType(resources.GetObject("ima_Outlook.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ima_Outlook.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_Outlook.Images.SetKeyName(0, "")
        Me.ima_Outlook.Images.SetKeyName(1, "")
        '
        'ongr_Action
        '
        Me.ongr_Action.Controls.Add(Me.ong_General)
        Me.ongr_Action.Controls.Add(Me.ong_Detail)
        Me.ongr_Action.Controls.Add(Me.ong_Notes)
        Me.ongr_Action.Controls.Add(Me.ong_ListeContacts)
        resources.ApplyResources(Me.ongr_Action, "ongr_Action")
        Me.ongr_Action.Name = "ongr_Action"
        Me.ongr_Action.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.Controls.Add(Me.pic_Priorite_Haute)
        Me.ong_General.Controls.Add(Me.cbo_Etat_action)
        Me.ong_General.Controls.Add(Me.cbo_Priorite)
        Me.ong_General.Controls.Add(Me.txt_Lib_Etablis)
        Me.ong_General.Controls.Add(Me.txt_Lib_Societe)
        Me.ong_General.Controls.Add(Me.txt_Objet)
        Me.ong_General.Controls.Add(Me.txt_Memo_compte_rendu)
        Me.ong_General.Controls.Add(Me.txt_Lib_opport)
        Me.ong_General.Controls.Add(Me.txt_Lib_contact)
        Me.ong_General.Controls.Add(Me.txt_type_action)
        Me.ong_General.Controls.Add(Me.pic_Action_2)
        Me.ong_General.Controls.Add(Me.txt_memo_objet)
        Me.ong_General.Controls.Add(Me.dat_date_action)
        Me.ong_General.Controls.Add(Me.dat_Date_echeance)
        Me.ong_General.Controls.Add(Me.txt_Categorie)
        Me.ong_General.Controls.Add(Me.txt_Sous_categorie)
        Me.ong_General.Controls.Add(Me.pic_Action_1)
        Me.ong_General.Controls.Add(Me.pic_Etat_action)
        Me.ong_General.Controls.Add(Me.pic_Priorite_Basse)
        Me.ong_General.Controls.Add(Me.dat_Date_cloture)
        Me.ong_General.Controls.Add(Me.dat_Date_debut)
        Me.ong_General.Controls.Add(Me.txt_User_action)
        Me.ong_General.Controls.Add(Me.txt_User_cloture)
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.Name = "ong_General"
        '
        'pic_Priorite_Haute
        '
        Me.pic_Priorite_Haute.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pic_Priorite_Haute, "pic_Priorite_Haute")
        Me.pic_Priorite_Haute.Name = "pic_Priorite_Haute"
        Me.pic_Priorite_Haute.TabStop = False
        '
        'cbo_Etat_action
        '
        Me.cbo_Etat_action.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Etat_action, "cbo_Etat_action")
        Me.cbo_Etat_action.ImageList = Nothing
        Me.cbo_Etat_action.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Etat_action.LbtnButtonEnabled = False
        Me.cbo_Etat_action.Name = "cbo_Etat_action"
        Me.cbo_Etat_action.RbtnButtonEnabled = False
        '
        'cbo_Priorite
        '
        Me.cbo_Priorite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Priorite, "cbo_Priorite")
        Me.cbo_Priorite.ImageList = Nothing
        Me.cbo_Priorite.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Priorite.LbtnButtonEnabled = False
        Me.cbo_Priorite.Name = "cbo_Priorite"
        Me.cbo_Priorite.RbtnButtonEnabled = False
        '
        'txt_Lib_Etablis
        '
        Me.txt_Lib_Etablis.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Etablis, "txt_Lib_Etablis")
        Me.txt_Lib_Etablis.LbtnImage = CType(resources.GetObject("txt_Lib_Etablis.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Etablis.LbtnVisible = True
        Me.txt_Lib_Etablis.MinValue = -2147483648
        Me.txt_Lib_Etablis.Name = "txt_Lib_Etablis"
        Me.txt_Lib_Etablis.RbtnImage = CType(resources.GetObject("txt_Lib_Etablis.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Etablis.RbtnVisible = True
        Me.txt_Lib_Etablis.ReadOnly = True
        '
        'txt_Lib_Societe
        '
        Me.txt_Lib_Societe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Societe, "txt_Lib_Societe")
        Me.txt_Lib_Societe.LbtnImage = CType(resources.GetObject("txt_Lib_Societe.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Societe.LbtnVisible = True
        Me.txt_Lib_Societe.MinValue = -2147483648
        Me.txt_Lib_Societe.Name = "txt_Lib_Societe"
        Me.txt_Lib_Societe.RbtnImage = CType(resources.GetObject("txt_Lib_Societe.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Societe.RbtnVisible = True
        Me.txt_Lib_Societe.ReadOnly = True
        '
        'txt_Objet
        '
        Me.txt_Objet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Objet, "txt_Objet")
        Me.txt_Objet.MinValue = -2147483648
        Me.txt_Objet.Name = "txt_Objet"
        '
        'txt_Memo_compte_rendu
        '
        Me.txt_Memo_compte_rendu.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Memo_compte_rendu, "txt_Memo_compte_rendu")
        Me.txt_Memo_compte_rendu.MinValue = -2147483648
        Me.txt_Memo_compte_rendu.Multiline = True
        Me.txt_Memo_compte_rendu.Name = "txt_Memo_compte_rendu"
        '
        'txt_Lib_opport
        '
        Me.txt_Lib_opport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_opport, "txt_Lib_opport")
        Me.txt_Lib_opport.LbtnImage = CType(resources.GetObject("txt_Lib_opport.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_opport.LbtnVisible = True
        Me.txt_Lib_opport.MinValue = -2147483648
        Me.txt_Lib_opport.Name = "txt_Lib_opport"
        Me.txt_Lib_opport.RbtnImage = CType(resources.GetObject("txt_Lib_opport.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_opport.RbtnVisible = True
        Me.txt_Lib_opport.ReadOnly = True
        '
        'txt_Lib_contact
        '
        Me.txt_Lib_contact.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_contact, "txt_Lib_contact")
        Me.txt_Lib_contact.CausesValidation = False
        Me.txt_Lib_contact.LbtnImage = CType(resources.GetObject("txt_Lib_contact.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_contact.LbtnVisible = True
        Me.txt_Lib_contact.MinValue = -2147483648
        Me.txt_Lib_contact.Name = "txt_Lib_contact"
        Me.txt_Lib_contact.RbtnImage = CType(resources.GetObject("txt_Lib_contact.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_contact.RbtnVisible = True
        Me.txt_Lib_contact.ReadOnly = True
        '
        'txt_type_action
        '
        Me.txt_type_action.BackColor = System.Drawing.Color.Transparent
        Me.txt_type_action.BoxRoBackColor = System.Drawing.Color.PowderBlue
        Me.txt_type_action.BoxText = "Appel téléphonique reçu / Maintenance"
        resources.ApplyResources(Me.txt_type_action, "txt_type_action")
        Me.txt_type_action.LabelUnderLine = False
        Me.txt_type_action.MinValue = -2147483648
        Me.txt_type_action.Name = "txt_type_action"
        Me.txt_type_action.RbtnImage = CType(resources.GetObject("txt_type_action.RbtnImage"), System.Drawing.Image)
        Me.txt_type_action.RbtnVisible = True
        Me.txt_type_action.ReadOnly = True
        '
        'pic_Action_2
        '
        Me.pic_Action_2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pic_Action_2, "pic_Action_2")
        Me.pic_Action_2.Name = "pic_Action_2"
        Me.pic_Action_2.TabStop = False
        '
        'txt_memo_objet
        '
        Me.txt_memo_objet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_memo_objet, "txt_memo_objet")
        Me.txt_memo_objet.MinValue = -2147483648
        Me.txt_memo_objet.Multiline = True
        Me.txt_memo_objet.Name = "txt_memo_objet"
        '
        'dat_date_action
        '
        Me.dat_date_action.BackColor = System.Drawing.Color.Transparent
        Me.dat_date_action.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_date_action.BoxDate = New Date(2004, 6, 30, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_date_action, "dat_date_action")
        Me.dat_date_action.CalButtonsVisible = True
        Me.dat_date_action.DayNameVisible = True
        Me.dat_date_action.Name = "dat_date_action"
        '
        'dat_Date_echeance
        '
        Me.dat_Date_echeance.BackColor = System.Drawing.Color.Transparent
        Me.dat_Date_echeance.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_echeance.BoxDate = New Date(2004, 6, 30, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_Date_echeance, "dat_Date_echeance")
        Me.dat_Date_echeance.CalButtonsVisible = True
        Me.dat_Date_echeance.DayNameVisible = True
        Me.dat_Date_echeance.Name = "dat_Date_echeance"
        '
        'txt_Categorie
        '
        Me.txt_Categorie.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Categorie, "txt_Categorie")
        Me.txt_Categorie.MinValue = -2147483648
        Me.txt_Categorie.Name = "txt_Categorie"
        '
        'txt_Sous_categorie
        '
        Me.txt_Sous_categorie.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Sous_categorie, "txt_Sous_categorie")
        Me.txt_Sous_categorie.MinValue = -2147483648
        Me.txt_Sous_categorie.Name = "txt_Sous_categorie"
        '
        'pic_Action_1
        '
        Me.pic_Action_1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pic_Action_1, "pic_Action_1")
        Me.pic_Action_1.Name = "pic_Action_1"
        Me.pic_Action_1.TabStop = False
        '
        'pic_Etat_action
        '
        Me.pic_Etat_action.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pic_Etat_action, "pic_Etat_action")
        Me.pic_Etat_action.Name = "pic_Etat_action"
        Me.pic_Etat_action.TabStop = False
        '
        'pic_Priorite_Basse
        '
        Me.pic_Priorite_Basse.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pic_Priorite_Basse, "pic_Priorite_Basse")
        Me.pic_Priorite_Basse.Name = "pic_Priorite_Basse"
        Me.pic_Priorite_Basse.TabStop = False
        '
        'dat_Date_cloture
        '
        Me.dat_Date_cloture.BackColor = System.Drawing.Color.Transparent
        Me.dat_Date_cloture.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_cloture.BoxDate = New Date(2004, 6, 30, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_Date_cloture, "dat_Date_cloture")
        Me.dat_Date_cloture.DayNameVisible = True
        Me.dat_Date_cloture.Name = "dat_Date_cloture"
        '
        'dat_Date_debut
        '
        Me.dat_Date_debut.BackColor = System.Drawing.Color.Transparent
        Me.dat_Date_debut.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_Date_debut.BoxDate = New Date(2004, 6, 18, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_Date_debut, "dat_Date_debut")
        Me.dat_Date_debut.CalButtonsVisible = True
        Me.dat_Date_debut.DayNameVisible = True
        Me.dat_Date_debut.Name = "dat_Date_debut"
        '
        'txt_User_action
        '
        Me.txt_User_action.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_User_action, "txt_User_action")
        Me.txt_User_action.CausesValidation = False
        Me.txt_User_action.LbtnImage = CType(resources.GetObject("txt_User_action.LbtnImage"), System.Drawing.Image)
        Me.txt_User_action.LbtnVisible = True
        Me.txt_User_action.MinValue = -2147483648
        Me.txt_User_action.Name = "txt_User_action"
        Me.txt_User_action.RbtnImage = CType(resources.GetObject("txt_User_action.RbtnImage"), System.Drawing.Image)
        Me.txt_User_action.RbtnVisible = True
        Me.txt_User_action.ReadOnly = True
        '
        'txt_User_cloture
        '
        Me.txt_User_cloture.BackColor = System.Drawing.Color.Transparent
        Me.txt_User_cloture.CausesValidation = False
        resources.ApplyResources(Me.txt_User_cloture, "txt_User_cloture")
        Me.txt_User_cloture.LbtnVisible = True
        Me.txt_User_cloture.MinValue = -2147483648
        Me.txt_User_cloture.Name = "txt_User_cloture"
        Me.txt_User_cloture.RbtnVisible = True
        Me.txt_User_cloture.ReadOnly = True
        '
        'ong_Detail
        '
        Me.ong_Detail.Controls.Add(Me.txt_recap_User_action)
        Me.ong_Detail.Controls.Add(Me.dat_recap_Date_action)
        Me.ong_Detail.Controls.Add(Me.dat_recap_Date_echeance)
        Me.ong_Detail.Controls.Add(Me.dat_recap_Date_cloture)
        Me.ong_Detail.Controls.Add(Me.txt_recap_User_cloture)
        Me.ong_Detail.Controls.Add(Me.dat_recap_Date_creation)
        Me.ong_Detail.Controls.Add(Me.txt_recap_User_creation)
        Me.ong_Detail.Controls.Add(Me.dat_recap_Date_debut)
        resources.ApplyResources(Me.ong_Detail, "ong_Detail")
        Me.ong_Detail.Name = "ong_Detail"
        '
        'txt_recap_User_action
        '
        Me.txt_recap_User_action.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_recap_User_action, "txt_recap_User_action")
        Me.txt_recap_User_action.CausesValidation = False
        Me.txt_recap_User_action.LbtnImage = CType(resources.GetObject("txt_recap_User_action.LbtnImage"), System.Drawing.Image)
        Me.txt_recap_User_action.LbtnVisible = True
        Me.txt_recap_User_action.MinValue = -2147483648
        Me.txt_recap_User_action.Name = "txt_recap_User_action"
        Me.txt_recap_User_action.ReadOnly = True
        '
        'dat_recap_Date_action
        '
        Me.dat_recap_Date_action.BackColor = System.Drawing.Color.Transparent
        Me.dat_recap_Date_action.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_recap_Date_action.BoxDate = New Date(2004, 6, 18, 0, 0, 0, 0)
        Me.dat_recap_Date_action.BoxRoForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.dat_recap_Date_action, "dat_recap_Date_action")
        Me.dat_recap_Date_action.DayNameVisible = True
        Me.dat_recap_Date_action.Name = "dat_recap_Date_action"
        Me.dat_recap_Date_action.ReadOnly = True
        '
        'dat_recap_Date_echeance
        '
        Me.dat_recap_Date_echeance.BackColor = System.Drawing.Color.Transparent
        Me.dat_recap_Date_echeance.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_recap_Date_echeance.BoxDate = New Date(2004, 6, 30, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_recap_Date_echeance, "dat_recap_Date_echeance")
        Me.dat_recap_Date_echeance.DayNameVisible = True
        Me.dat_recap_Date_echeance.Name = "dat_recap_Date_echeance"
        Me.dat_recap_Date_echeance.ReadOnly = True
        '
        'dat_recap_Date_cloture
        '
        Me.dat_recap_Date_cloture.BackColor = System.Drawing.Color.Transparent
        Me.dat_recap_Date_cloture.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_recap_Date_cloture.BoxDate = New Date(2004, 6, 19, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_recap_Date_cloture, "dat_recap_Date_cloture")
        Me.dat_recap_Date_cloture.DayNameVisible = True
        Me.dat_recap_Date_cloture.Name = "dat_recap_Date_cloture"
        Me.dat_recap_Date_cloture.ReadOnly = True
        '
        'txt_recap_User_cloture
        '
        Me.txt_recap_User_cloture.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_recap_User_cloture, "txt_recap_User_cloture")
        Me.txt_recap_User_cloture.CausesValidation = False
        Me.txt_recap_User_cloture.LbtnImage = CType(resources.GetObject("txt_recap_User_cloture.LbtnImage"), System.Drawing.Image)
        Me.txt_recap_User_cloture.LbtnVisible = True
        Me.txt_recap_User_cloture.MinValue = -2147483648
        Me.txt_recap_User_cloture.Name = "txt_recap_User_cloture"
        Me.txt_recap_User_cloture.ReadOnly = True
        '
        'dat_recap_Date_creation
        '
        Me.dat_recap_Date_creation.BackColor = System.Drawing.Color.Transparent
        Me.dat_recap_Date_creation.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_recap_Date_creation.BoxDate = New Date(2004, 6, 1, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_recap_Date_creation, "dat_recap_Date_creation")
        Me.dat_recap_Date_creation.DayNameVisible = True
        Me.dat_recap_Date_creation.Name = "dat_recap_Date_creation"
        Me.dat_recap_Date_creation.ReadOnly = True
        '
        'txt_recap_User_creation
        '
        Me.txt_recap_User_creation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_recap_User_creation, "txt_recap_User_creation")
        Me.txt_recap_User_creation.CausesValidation = False
        Me.txt_recap_User_creation.LbtnImage = CType(resources.GetObject("txt_recap_User_creation.LbtnImage"), System.Drawing.Image)
        Me.txt_recap_User_creation.LbtnVisible = True
        Me.txt_recap_User_creation.MinValue = -2147483648
        Me.txt_recap_User_creation.Name = "txt_recap_User_creation"
        Me.txt_recap_User_creation.ReadOnly = True
        '
        'dat_recap_Date_debut
        '
        Me.dat_recap_Date_debut.BackColor = System.Drawing.Color.Transparent
        Me.dat_recap_Date_debut.BoxDataType = CalreVo.Controls.eDateTimeBoxDataType.DateOnly
        Me.dat_recap_Date_debut.BoxDate = New Date(2004, 6, 18, 0, 0, 0, 0)
        resources.ApplyResources(Me.dat_recap_Date_debut, "dat_recap_Date_debut")
        Me.dat_recap_Date_debut.DayNameVisible = True
        Me.dat_recap_Date_debut.Name = "dat_recap_Date_debut"
        Me.dat_recap_Date_debut.ReadOnly = True
        '
        'ong_Notes
        '
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Bas)
        Me.ong_Notes.Controls.Add(Me.Split_Memo)
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Haut)
        resources.ApplyResources(Me.ong_Notes, "ong_Notes")
        Me.ong_Notes.Name = "ong_Notes"
        '
        'pan_ListeMemo_Bas
        '
        Me.pan_ListeMemo_Bas.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeMemo_Bas.Controls.Add(Me.txt_VisuMemo)
        Me.pan_ListeMemo_Bas.Controls.Add(Me.lvw_PJ)
        resources.ApplyResources(Me.pan_ListeMemo_Bas, "pan_ListeMemo_Bas")
        Me.pan_ListeMemo_Bas.Name = "pan_ListeMemo_Bas"
        '
        'txt_VisuMemo
        '
        Me.txt_VisuMemo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_VisuMemo.ContextMenuStrip = Me.popr_ts_ListeMemo
        resources.ApplyResources(Me.txt_VisuMemo, "txt_VisuMemo")
        Me.txt_VisuMemo.Name = "txt_VisuMemo"
        Me.txt_VisuMemo.ReadOnly = True
        '
        'popr_ts_ListeMemo
        '
        Me.popr_ts_ListeMemo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_nouveauMemo, Me.pop_ts_ModifierMemo, Me.pop_ts_SupprimerMemo})
        Me.popr_ts_ListeMemo.Name = "popr_ts_ListeMemo"
        resources.ApplyResources(Me.popr_ts_ListeMemo, "popr_ts_ListeMemo")
        '
        'pop_ts_nouveauMemo
        '
        Me.pop_ts_nouveauMemo.MergeIndex = 0
        Me.pop_ts_nouveauMemo.Name = "pop_ts_nouveauMemo"
        resources.ApplyResources(Me.pop_ts_nouveauMemo, "pop_ts_nouveauMemo")
        '
        'pop_ts_ModifierMemo
        '
        Me.pop_ts_ModifierMemo.MergeIndex = 1
        Me.pop_ts_ModifierMemo.Name = "pop_ts_ModifierMemo"
        resources.ApplyResources(Me.pop_ts_ModifierMemo, "pop_ts_ModifierMemo")
        '
        'pop_ts_SupprimerMemo
        '
        Me.pop_ts_SupprimerMemo.MergeIndex = 2
        Me.pop_ts_SupprimerMemo.Name = "pop_ts_SupprimerMemo"
        resources.ApplyResources(Me.pop_ts_SupprimerMemo, "pop_ts_SupprimerMemo")
        '
        'lvw_PJ
        '
        resources.ApplyResources(Me.lvw_PJ, "lvw_PJ")
        Me.lvw_PJ.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lvw_PJ.MultiSelect = False
        Me.lvw_PJ.Name = "lvw_PJ"
        Me.lvw_PJ.ShowGroups = False
        Me.lvw_PJ.UseCompatibleStateImageBehavior = False
        '
        'Split_Memo
        '
        resources.ApplyResources(Me.Split_Memo, "Split_Memo")
        Me.Split_Memo.Name = "Split_Memo"
        Me.Split_Memo.TabStop = False
        '
        'pan_ListeMemo_Haut
        '
        Me.pan_ListeMemo_Haut.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeMemo_Haut.Controls.Add(Me.gri_ListeMemo)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.pan_ListeMemo_Entete)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.ts_Memo)
        resources.ApplyResources(Me.pan_ListeMemo_Haut, "pan_ListeMemo_Haut")
        Me.pan_ListeMemo_Haut.Name = "pan_ListeMemo_Haut"
        '
        'gri_ListeMemo
        '
        Me.gri_ListeMemo.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeMemo.BackColor = System.Drawing.Color.White
        Me.gri_ListeMemo.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeMemo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeMemo.CaptionBackColor = System.Drawing.Color.Gold
        resources.ApplyResources(Me.gri_ListeMemo, "gri_ListeMemo")
        Me.gri_ListeMemo.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeMemo.CaptionVisible = False
        Me.gri_ListeMemo.ContextMenuStrip = Me.popr_ts_ListeMemo
        Me.gri_ListeMemo.DataMember = ""
        Me.gri_ListeMemo.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeMemo.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeMemo.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeMemo.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeMemo.Name = "gri_ListeMemo"
        Me.gri_ListeMemo.PreferredColumnWidth = 50
        Me.gri_ListeMemo.PreferredRowHeight = 15
        Me.gri_ListeMemo.ReadOnly = True
        Me.gri_ListeMemo.RowHeaderWidth = 30
        Me.gri_ListeMemo.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeMemo.RowSelectionEnabled = False
        Me.gri_ListeMemo.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeMemo.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeMemo.SelectionForeColor = System.Drawing.Color.White
        '
        'pan_ListeMemo_Entete
        '
        Me.pan_ListeMemo_Entete.Controls.Add(Me.cbo_UserCreationMemo)
        Me.pan_ListeMemo_Entete.Controls.Add(Me.cbo_CategorieMemo)
        resources.ApplyResources(Me.pan_ListeMemo_Entete, "pan_ListeMemo_Entete")
        Me.pan_ListeMemo_Entete.Name = "pan_ListeMemo_Entete"
        '
        'cbo_UserCreationMemo
        '
        resources.ApplyResources(Me.cbo_UserCreationMemo, "cbo_UserCreationMemo")
        Me.cbo_UserCreationMemo.ImageList = Nothing
        Me.cbo_UserCreationMemo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_UserCreationMemo.LabelUnderLine = False
        Me.cbo_UserCreationMemo.LbtnButtonEnabled = False
        Me.cbo_UserCreationMemo.Name = "cbo_UserCreationMemo"
        Me.cbo_UserCreationMemo.RbtnButtonEnabled = False
        '
        'cbo_CategorieMemo
        '
        resources.ApplyResources(Me.cbo_CategorieMemo, "cbo_CategorieMemo")
        Me.cbo_CategorieMemo.ImageList = Nothing
        Me.cbo_CategorieMemo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_CategorieMemo.LabelUnderLine = False
        Me.cbo_CategorieMemo.LbtnButtonEnabled = False
        Me.cbo_CategorieMemo.Name = "cbo_CategorieMemo"
        Me.cbo_CategorieMemo.RbtnButtonEnabled = False
        '
        'ts_Memo
        '
        Me.ts_Memo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Memo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Memo_Supprimer, Me.btn_ts_Memo_Modifier, Me.btn_ts_Memo_Nouveau})
        resources.ApplyResources(Me.ts_Memo, "ts_Memo")
        Me.ts_Memo.Name = "ts_Memo"
        '
        'btn_ts_Memo_Supprimer
        '
        Me.btn_ts_Memo_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Memo_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Memo_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Memo_Supprimer, "btn_ts_Memo_Supprimer")
        Me.btn_ts_Memo_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Memo_Supprimer.Name = "btn_ts_Memo_Supprimer"
        '
        'btn_ts_Memo_Modifier
        '
        Me.btn_ts_Memo_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Memo_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Memo_Modifier, "btn_ts_Memo_Modifier")
        Me.btn_ts_Memo_Modifier.Name = "btn_ts_Memo_Modifier"
        '
        'btn_ts_Memo_Nouveau
        '
        Me.btn_ts_Memo_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Memo_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Memo_Nouveau, "btn_ts_Memo_Nouveau")
        Me.btn_ts_Memo_Nouveau.Name = "btn_ts_Memo_Nouveau"
        '
        'ong_ListeContacts
        '
        Me.ong_ListeContacts.Controls.Add(Me.gri_ListeContact)
        Me.ong_ListeContacts.Controls.Add(Me.ts_Contacts)
        resources.ApplyResources(Me.ong_ListeContacts, "ong_ListeContacts")
        Me.ong_ListeContacts.Name = "ong_ListeContacts"
        '
        'gri_ListeContact
        '
        Me.gri_ListeContact.AllowDrop = True
        Me.gri_ListeContact.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeContact.BackColor = System.Drawing.Color.White
        Me.gri_ListeContact.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeContact.CaptionBackColor = System.Drawing.Color.PowderBlue
        resources.ApplyResources(Me.gri_ListeContact, "gri_ListeContact")
        Me.gri_ListeContact.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeContact.CaptionVisible = False
        Me.gri_ListeContact.ContextMenuStrip = Me.popr_ts_ListeContact
        Me.gri_ListeContact.DataMember = ""
        Me.gri_ListeContact.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeContact.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeContact.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeContact.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeContact.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeContact.Name = "gri_ListeContact"
        Me.gri_ListeContact.PreferredColumnWidth = 50
        Me.gri_ListeContact.PreferredRowHeight = 15
        Me.gri_ListeContact.ReadOnly = True
        Me.gri_ListeContact.RowHeadersVisible = False
        Me.gri_ListeContact.RowHeaderWidth = 30
        Me.gri_ListeContact.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeContact.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeContact.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeContact.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeContact
        '
        Me.popr_ts_ListeContact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauContact, Me.pop_ts_ModifierContact, Me.pop_ts_SupprimerContact, Me.pop_ts_sep_ListeContact_1, Me.pop_ts_AjouterFavorisContact, Me.pop_ts_RetirerFavorisContact})
        Me.popr_ts_ListeContact.Name = "popr_ts_ListeContact"
        resources.ApplyResources(Me.popr_ts_ListeContact, "popr_ts_ListeContact")
        '
        'pop_ts_NouveauContact
        '
        Me.pop_ts_NouveauContact.MergeIndex = 0
        Me.pop_ts_NouveauContact.Name = "pop_ts_NouveauContact"
        resources.ApplyResources(Me.pop_ts_NouveauContact, "pop_ts_NouveauContact")
        '
        'pop_ts_ModifierContact
        '
        Me.pop_ts_ModifierContact.MergeIndex = 1
        Me.pop_ts_ModifierContact.Name = "pop_ts_ModifierContact"
        resources.ApplyResources(Me.pop_ts_ModifierContact, "pop_ts_ModifierContact")
        '
        'pop_ts_SupprimerContact
        '
        Me.pop_ts_SupprimerContact.MergeIndex = 2
        Me.pop_ts_SupprimerContact.Name = "pop_ts_SupprimerContact"
        resources.ApplyResources(Me.pop_ts_SupprimerContact, "pop_ts_SupprimerContact")
        '
        'pop_ts_sep_ListeContact_1
        '
        Me.pop_ts_sep_ListeContact_1.MergeIndex = 3
        Me.pop_ts_sep_ListeContact_1.Name = "pop_ts_sep_ListeContact_1"
        resources.ApplyResources(Me.pop_ts_sep_ListeContact_1, "pop_ts_sep_ListeContact_1")
        '
        'pop_ts_AjouterFavorisContact
        '
        Me.pop_ts_AjouterFavorisContact.MergeIndex = 4
        Me.pop_ts_AjouterFavorisContact.Name = "pop_ts_AjouterFavorisContact"
        resources.ApplyResources(Me.pop_ts_AjouterFavorisContact, "pop_ts_AjouterFavorisContact")
        '
        'pop_ts_RetirerFavorisContact
        '
        Me.pop_ts_RetirerFavorisContact.MergeIndex = 5
        Me.pop_ts_RetirerFavorisContact.Name = "pop_ts_RetirerFavorisContact"
        resources.ApplyResources(Me.pop_ts_RetirerFavorisContact, "pop_ts_RetirerFavorisContact")
        '
        'ts_Contacts
        '
        Me.ts_Contacts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Contacts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Contact_Favoris_Retirer, Me.btn_ts_Contact_Favoris_Ajouter, Me.sep_ts_Contact_1, Me.btn_ts_Contact_Supprimer, Me.btn_ts_Contact_Modifier, Me.btn_ts_Contact_Nouveau, Me.lbl_ts_Contact_Titre})
        resources.ApplyResources(Me.ts_Contacts, "ts_Contacts")
        Me.ts_Contacts.Name = "ts_Contacts"
        '
        'btn_ts_Contact_Favoris_Retirer
        '
        Me.btn_ts_Contact_Favoris_Retirer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Contact_Favoris_Retirer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Contact_Favoris_Retirer.Image = resImages.supprimerFavori
        resources.ApplyResources(Me.btn_ts_Contact_Favoris_Retirer, "btn_ts_Contact_Favoris_Retirer")
        Me.btn_ts_Contact_Favoris_Retirer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Contact_Favoris_Retirer.Name = "btn_ts_Contact_Favoris_Retirer"
        '
        'btn_ts_Contact_Favoris_Ajouter
        '
        Me.btn_ts_Contact_Favoris_Ajouter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Contact_Favoris_Ajouter.Image = resImages.ajouterFavori
        resources.ApplyResources(Me.btn_ts_Contact_Favoris_Ajouter, "btn_ts_Contact_Favoris_Ajouter")
        Me.btn_ts_Contact_Favoris_Ajouter.Name = "btn_ts_Contact_Favoris_Ajouter"
        '
        'sep_ts_Contact_1
        '
        Me.sep_ts_Contact_1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sep_ts_Contact_1.Name = "sep_ts_Contact_1"
        resources.ApplyResources(Me.sep_ts_Contact_1, "sep_ts_Contact_1")
        '
        'btn_ts_Contact_Supprimer
        '
        Me.btn_ts_Contact_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Contact_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Contact_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Contact_Supprimer, "btn_ts_Contact_Supprimer")
        Me.btn_ts_Contact_Supprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_ts_Contact_Supprimer.Name = "btn_ts_Contact_Supprimer"
        '
        'btn_ts_Contact_Modifier
        '
        Me.btn_ts_Contact_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Contact_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Contact_Modifier, "btn_ts_Contact_Modifier")
        Me.btn_ts_Contact_Modifier.Name = "btn_ts_Contact_Modifier"
        '
        'btn_ts_Contact_Nouveau
        '
        Me.btn_ts_Contact_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Contact_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Contact_Nouveau, "btn_ts_Contact_Nouveau")
        Me.btn_ts_Contact_Nouveau.Name = "btn_ts_Contact_Nouveau"
        '
        'lbl_ts_Contact_Titre
        '
        Me.lbl_ts_Contact_Titre.Name = "lbl_ts_Contact_Titre"
        resources.ApplyResources(Me.lbl_ts_Contact_Titre, "lbl_ts_Contact_Titre")
        '
        '_ima_Etat_action
        '
        Me._ima_Etat_action.ImageStream = CType(resources.GetObject("_ima_Etat_action.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me._ima_Etat_action.TransparentColor = System.Drawing.Color.Transparent
        Me._ima_Etat_action.Images.SetKeyName(0, "")
        Me._ima_Etat_action.Images.SetKeyName(1, "")
        Me._ima_Etat_action.Images.SetKeyName(2, "")
        Me._ima_Etat_action.Images.SetKeyName(3, "")
        '
        'mnur_Principal
        '
        Me.mnur_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Edition, Me.mnut_Affichage, Me.mnut_Contacts, Me.mnut_Memo})
        resources.ApplyResources(Me.mnur_Principal, "mnur_Principal")
        Me.mnur_Principal.Name = "mnur_Principal"
        '
        'mnut_Fichier
        '
        Me.mnut_Fichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Enregistrer_Fermer, Me.mnu_Enregistrer, Me.mnu_Enregistrer_Nouveau, Me.mnu_sep_Fichier_1, Me.mnu_Supprimer, Me.mnu_Reactiver, Me.mnu_sep_Fichier_2, Me.mnu_Configurer_Impression, Me.mnu_Apercu, Me.mnu_Imprimer, Me.mnu_sep_Fichier_3, Me.mnu_Quitter})
        Me.mnut_Fichier.MergeIndex = 0
        Me.mnut_Fichier.Name = "mnut_Fichier"
        resources.ApplyResources(Me.mnut_Fichier, "mnut_Fichier")
        '
        'mnu_Enregistrer_Fermer
        '
        Me.mnu_Enregistrer_Fermer.MergeIndex = 0
        Me.mnu_Enregistrer_Fermer.Name = "mnu_Enregistrer_Fermer"
        resources.ApplyResources(Me.mnu_Enregistrer_Fermer, "mnu_Enregistrer_Fermer")
        '
        'mnu_Enregistrer
        '
        Me.mnu_Enregistrer.MergeIndex = 1
        Me.mnu_Enregistrer.Name = "mnu_Enregistrer"
        resources.ApplyResources(Me.mnu_Enregistrer, "mnu_Enregistrer")
        '
        'mnu_Enregistrer_Nouveau
        '
        Me.mnu_Enregistrer_Nouveau.MergeIndex = 2
        Me.mnu_Enregistrer_Nouveau.Name = "mnu_Enregistrer_Nouveau"
        resources.ApplyResources(Me.mnu_Enregistrer_Nouveau, "mnu_Enregistrer_Nouveau")
        '
        'mnu_sep_Fichier_1
        '
        Me.mnu_sep_Fichier_1.MergeIndex = 3
        Me.mnu_sep_Fichier_1.Name = "mnu_sep_Fichier_1"
        resources.ApplyResources(Me.mnu_sep_Fichier_1, "mnu_sep_Fichier_1")
        '
        'mnu_Supprimer
        '
        Me.mnu_Supprimer.MergeIndex = 4
        Me.mnu_Supprimer.Name = "mnu_Supprimer"
        resources.ApplyResources(Me.mnu_Supprimer, "mnu_Supprimer")
        '
        'mnu_Reactiver
        '
        Me.mnu_Reactiver.MergeIndex = 5
        Me.mnu_Reactiver.Name = "mnu_Reactiver"
        resources.ApplyResources(Me.mnu_Reactiver, "mnu_Reactiver")
        '
        'mnu_sep_Fichier_2
        '
        Me.mnu_sep_Fichier_2.MergeIndex = 6
        Me.mnu_sep_Fichier_2.Name = "mnu_sep_Fichier_2"
        resources.ApplyResources(Me.mnu_sep_Fichier_2, "mnu_sep_Fichier_2")
        '
        'mnu_Configurer_Impression
        '
        Me.mnu_Configurer_Impression.MergeIndex = 7
        Me.mnu_Configurer_Impression.Name = "mnu_Configurer_Impression"
        resources.ApplyResources(Me.mnu_Configurer_Impression, "mnu_Configurer_Impression")
        '
        'mnu_Apercu
        '
        Me.mnu_Apercu.MergeIndex = 8
        Me.mnu_Apercu.Name = "mnu_Apercu"
        resources.ApplyResources(Me.mnu_Apercu, "mnu_Apercu")
        '
        'mnu_Imprimer
        '
        Me.mnu_Imprimer.MergeIndex = 9
        Me.mnu_Imprimer.Name = "mnu_Imprimer"
        resources.ApplyResources(Me.mnu_Imprimer, "mnu_Imprimer")
        '
        'mnu_sep_Fichier_3
        '
        Me.mnu_sep_Fichier_3.MergeIndex = 10
        Me.mnu_sep_Fichier_3.Name = "mnu_sep_Fichier_3"
        resources.ApplyResources(Me.mnu_sep_Fichier_3, "mnu_sep_Fichier_3")
        '
        'mnu_Quitter
        '
        Me.mnu_Quitter.MergeIndex = 11
        Me.mnu_Quitter.Name = "mnu_Quitter"
        resources.ApplyResources(Me.mnu_Quitter, "mnu_Quitter")
        '
        'mnut_Edition
        '
        Me.mnut_Edition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Couper, Me.mnu_Copier, Me.mnu_Coller, Me.mnu_sep_Edition_1, Me.mnu_SelectionnerTout})
        Me.mnut_Edition.MergeIndex = 1
        Me.mnut_Edition.Name = "mnut_Edition"
        resources.ApplyResources(Me.mnut_Edition, "mnut_Edition")
        '
        'mnu_Couper
        '
        Me.mnu_Couper.MergeIndex = 0
        Me.mnu_Couper.Name = "mnu_Couper"
        resources.ApplyResources(Me.mnu_Couper, "mnu_Couper")
        '
        'mnu_Copier
        '
        Me.mnu_Copier.MergeIndex = 1
        Me.mnu_Copier.Name = "mnu_Copier"
        resources.ApplyResources(Me.mnu_Copier, "mnu_Copier")
        '
        'mnu_Coller
        '
        Me.mnu_Coller.MergeIndex = 2
        Me.mnu_Coller.Name = "mnu_Coller"
        resources.ApplyResources(Me.mnu_Coller, "mnu_Coller")
        '
        'mnu_sep_Edition_1
        '
        Me.mnu_sep_Edition_1.MergeIndex = 3
        Me.mnu_sep_Edition_1.Name = "mnu_sep_Edition_1"
        resources.ApplyResources(Me.mnu_sep_Edition_1, "mnu_sep_Edition_1")
        '
        'mnu_SelectionnerTout
        '
        Me.mnu_SelectionnerTout.MergeIndex = 4
        Me.mnu_SelectionnerTout.Name = "mnu_SelectionnerTout"
        resources.ApplyResources(Me.mnu_SelectionnerTout, "mnu_SelectionnerTout")
        '
        'mnut_Affichage
        '
        Me.mnut_Affichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerA, Me.mnu_sep_Affichage_1, Me.mnu_Precedent, Me.mnu_Suivant, Me.mnu_sep_Affichage_2, Me.mnu_BarreOutlook, Me.mnu_BarreOutils, Me.mnu_BarreStatut})
        Me.mnut_Affichage.MergeIndex = 2
        Me.mnut_Affichage.Name = "mnut_Affichage"
        resources.ApplyResources(Me.mnut_Affichage, "mnut_Affichage")
        '
        'mnu_AllerA
        '
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerGeneral, Me.mnu_AllerContacts})
        Me.mnu_AllerA.MergeIndex = 0
        Me.mnu_AllerA.Name = "mnu_AllerA"
        resources.ApplyResources(Me.mnu_AllerA, "mnu_AllerA")
        '
        'mnu_AllerGeneral
        '
        Me.mnu_AllerGeneral.MergeIndex = 0
        Me.mnu_AllerGeneral.Name = "mnu_AllerGeneral"
        resources.ApplyResources(Me.mnu_AllerGeneral, "mnu_AllerGeneral")
        '
        'mnu_AllerContacts
        '
        Me.mnu_AllerContacts.MergeIndex = 1
        Me.mnu_AllerContacts.Name = "mnu_AllerContacts"
        resources.ApplyResources(Me.mnu_AllerContacts, "mnu_AllerContacts")
        '
        'mnu_sep_Affichage_1
        '
        Me.mnu_sep_Affichage_1.MergeIndex = 1
        Me.mnu_sep_Affichage_1.Name = "mnu_sep_Affichage_1"
        resources.ApplyResources(Me.mnu_sep_Affichage_1, "mnu_sep_Affichage_1")
        '
        'mnu_Precedent
        '
        Me.mnu_Precedent.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Element_Precedent, Me.mnu_Element_Premier})
        Me.mnu_Precedent.MergeIndex = 2
        Me.mnu_Precedent.Name = "mnu_Precedent"
        resources.ApplyResources(Me.mnu_Precedent, "mnu_Precedent")
        '
        'mnu_Element_Precedent
        '
        Me.mnu_Element_Precedent.MergeIndex = 0
        Me.mnu_Element_Precedent.Name = "mnu_Element_Precedent"
        resources.ApplyResources(Me.mnu_Element_Precedent, "mnu_Element_Precedent")
        '
        'mnu_Element_Premier
        '
        Me.mnu_Element_Premier.MergeIndex = 1
        Me.mnu_Element_Premier.Name = "mnu_Element_Premier"
        resources.ApplyResources(Me.mnu_Element_Premier, "mnu_Element_Premier")
        '
        'mnu_Suivant
        '
        Me.mnu_Suivant.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Element_Suivant, Me.mnu_Element_Dernier})
        Me.mnu_Suivant.MergeIndex = 3
        Me.mnu_Suivant.Name = "mnu_Suivant"
        resources.ApplyResources(Me.mnu_Suivant, "mnu_Suivant")
        '
        'mnu_Element_Suivant
        '
        Me.mnu_Element_Suivant.MergeIndex = 0
        Me.mnu_Element_Suivant.Name = "mnu_Element_Suivant"
        resources.ApplyResources(Me.mnu_Element_Suivant, "mnu_Element_Suivant")
        '
        'mnu_Element_Dernier
        '
        Me.mnu_Element_Dernier.MergeIndex = 1
        Me.mnu_Element_Dernier.Name = "mnu_Element_Dernier"
        resources.ApplyResources(Me.mnu_Element_Dernier, "mnu_Element_Dernier")
        '
        'mnu_sep_Affichage_2
        '
        Me.mnu_sep_Affichage_2.MergeIndex = 4
        Me.mnu_sep_Affichage_2.Name = "mnu_sep_Affichage_2"
        resources.ApplyResources(Me.mnu_sep_Affichage_2, "mnu_sep_Affichage_2")
        '
        'mnu_BarreOutlook
        '
        Me.mnu_BarreOutlook.MergeIndex = 5
        Me.mnu_BarreOutlook.Name = "mnu_BarreOutlook"
        resources.ApplyResources(Me.mnu_BarreOutlook, "mnu_BarreOutlook")
        '
        'mnu_BarreOutils
        '
        Me.mnu_BarreOutils.MergeIndex = 6
        Me.mnu_BarreOutils.Name = "mnu_BarreOutils"
        resources.ApplyResources(Me.mnu_BarreOutils, "mnu_BarreOutils")
        '
        'mnu_BarreStatut
        '
        Me.mnu_BarreStatut.MergeIndex = 7
        Me.mnu_BarreStatut.Name = "mnu_BarreStatut"
        resources.ApplyResources(Me.mnu_BarreStatut, "mnu_BarreStatut")
        '
        'mnut_Contacts
        '
        Me.mnut_Contacts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauContact, Me.mnu_ModifierContact, Me.mnu_SupprimerContact, Me.mnu_sep_Contact_1, Me.mnu_AjouterFavorisContact, Me.mnu_RetirerFavorisContact})
        Me.mnut_Contacts.MergeIndex = 3
        Me.mnut_Contacts.Name = "mnut_Contacts"
        resources.ApplyResources(Me.mnut_Contacts, "mnut_Contacts")
        '
        'mnu_NouveauContact
        '
        Me.mnu_NouveauContact.MergeIndex = 0
        Me.mnu_NouveauContact.Name = "mnu_NouveauContact"
        resources.ApplyResources(Me.mnu_NouveauContact, "mnu_NouveauContact")
        '
        'mnu_ModifierContact
        '
        Me.mnu_ModifierContact.MergeIndex = 1
        Me.mnu_ModifierContact.Name = "mnu_ModifierContact"
        resources.ApplyResources(Me.mnu_ModifierContact, "mnu_ModifierContact")
        '
        'mnu_SupprimerContact
        '
        Me.mnu_SupprimerContact.MergeIndex = 2
        Me.mnu_SupprimerContact.Name = "mnu_SupprimerContact"
        resources.ApplyResources(Me.mnu_SupprimerContact, "mnu_SupprimerContact")
        '
        'mnu_sep_Contact_1
        '
        Me.mnu_sep_Contact_1.MergeIndex = 3
        Me.mnu_sep_Contact_1.Name = "mnu_sep_Contact_1"
        resources.ApplyResources(Me.mnu_sep_Contact_1, "mnu_sep_Contact_1")
        '
        'mnu_AjouterFavorisContact
        '
        Me.mnu_AjouterFavorisContact.MergeIndex = 4
        Me.mnu_AjouterFavorisContact.Name = "mnu_AjouterFavorisContact"
        resources.ApplyResources(Me.mnu_AjouterFavorisContact, "mnu_AjouterFavorisContact")
        '
        'mnu_RetirerFavorisContact
        '
        Me.mnu_RetirerFavorisContact.MergeIndex = 5
        Me.mnu_RetirerFavorisContact.Name = "mnu_RetirerFavorisContact"
        resources.ApplyResources(Me.mnu_RetirerFavorisContact, "mnu_RetirerFavorisContact")
        '
        'mnut_Memo
        '
        Me.mnut_Memo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauMemo, Me.mnu_ModifierMemo, Me.mnu_SupprimerMemo})
        Me.mnut_Memo.MergeIndex = 4
        Me.mnut_Memo.Name = "mnut_Memo"
        resources.ApplyResources(Me.mnut_Memo, "mnut_Memo")
        '
        'mnu_NouveauMemo
        '
        Me.mnu_NouveauMemo.MergeIndex = 0
        Me.mnu_NouveauMemo.Name = "mnu_NouveauMemo"
        resources.ApplyResources(Me.mnu_NouveauMemo, "mnu_NouveauMemo")
        '
        'mnu_ModifierMemo
        '
        Me.mnu_ModifierMemo.MergeIndex = 1
        Me.mnu_ModifierMemo.Name = "mnu_ModifierMemo"
        resources.ApplyResources(Me.mnu_ModifierMemo, "mnu_ModifierMemo")
        '
        'mnu_SupprimerMemo
        '
        Me.mnu_SupprimerMemo.MergeIndex = 2
        Me.mnu_SupprimerMemo.Name = "mnu_SupprimerMemo"
        resources.ApplyResources(Me.mnu_SupprimerMemo, "mnu_SupprimerMemo")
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
        '_ima_Famille_action
        '
        Me._ima_Famille_action.ImageStream = CType(resources.GetObject("_ima_Famille_action.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me._ima_Famille_action.TransparentColor = System.Drawing.Color.Transparent
        Me._ima_Famille_action.Images.SetKeyName(0, "")
        Me._ima_Famille_action.Images.SetKeyName(1, "")
        Me._ima_Famille_action.Images.SetKeyName(2, "")
        Me._ima_Famille_action.Images.SetKeyName(3, "")
        Me._ima_Famille_action.Images.SetKeyName(4, "")
        Me._ima_Famille_action.Images.SetKeyName(5, "")
        Me._ima_Famille_action.Images.SetKeyName(6, "")
        Me._ima_Famille_action.Images.SetKeyName(7, "")
        '
        'ts_Outils
        '
        Me.ts_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Outils_Enregistrer_Fermer, Me.btn_ts_Outils_Enregistrer, Me.btn_ts_Outils_Enregistrer_Nouveau, Me.ts_Outils_Sep2, Me.btn_ts_Outils_Supprimer, Me.ts_Outils_Sep3, Me.btn_ts_Outils_Apercu, Me.btn_ts_Outils_Imprimer, Me.ts_Outils_Sep1, Me.btn_ts_Outils_Couper, Me.btn_ts_Outils_Copier, Me.btn_ts_Outils_Coller, Me.ts_Outils_Sep5, Me.btn_ts_Outils_LivreBord_Precedent, Me.btn_ts_Outils_LivreBord_Suivant, Me.ts_Outils_Sep6, Me.btn_ts_Outils_Element_Premier, Me.btn_ts_Outils_Element_Precedent, Me.btn_ts_Outils_Element_Suivant, Me.btn_ts_Outils_Element_Dernier, Me.lbl_ts_Annule})
        resources.ApplyResources(Me.ts_Outils, "ts_Outils")
        Me.ts_Outils.Name = "ts_Outils"
        '
        'btn_ts_Outils_Enregistrer_Fermer
        '
        Me.btn_ts_Outils_Enregistrer_Fermer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer_Fermer.Image = resImages.enregistrerQuitter
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer_Fermer, "btn_ts_Outils_Enregistrer_Fermer")
        Me.btn_ts_Outils_Enregistrer_Fermer.Name = "btn_ts_Outils_Enregistrer_Fermer"
        '
        'btn_ts_Outils_Enregistrer
        '
        Me.btn_ts_Outils_Enregistrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer.Image = resImages.enregistrer
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer, "btn_ts_Outils_Enregistrer")
        Me.btn_ts_Outils_Enregistrer.Name = "btn_ts_Outils_Enregistrer"
        '
        'btn_ts_Outils_Enregistrer_Nouveau
        '
        Me.btn_ts_Outils_Enregistrer_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Enregistrer_Nouveau.Image = resImages.enregistrerNouveau
        resources.ApplyResources(Me.btn_ts_Outils_Enregistrer_Nouveau, "btn_ts_Outils_Enregistrer_Nouveau")
        Me.btn_ts_Outils_Enregistrer_Nouveau.Name = "btn_ts_Outils_Enregistrer_Nouveau"
        '
        'ts_Outils_Sep2
        '
        Me.ts_Outils_Sep2.Name = "ts_Outils_Sep2"
        resources.ApplyResources(Me.ts_Outils_Sep2, "ts_Outils_Sep2")
        '
        'btn_ts_Outils_Supprimer
        '
        Me.btn_ts_Outils_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Outils_Supprimer, "btn_ts_Outils_Supprimer")
        Me.btn_ts_Outils_Supprimer.Name = "btn_ts_Outils_Supprimer"
        '
        'ts_Outils_Sep3
        '
        Me.ts_Outils_Sep3.Name = "ts_Outils_Sep3"
        resources.ApplyResources(Me.ts_Outils_Sep3, "ts_Outils_Sep3")
        '
        'btn_ts_Outils_Apercu
        '
        Me.btn_ts_Outils_Apercu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Apercu.Image = resImages.apercu
        resources.ApplyResources(Me.btn_ts_Outils_Apercu, "btn_ts_Outils_Apercu")
        Me.btn_ts_Outils_Apercu.Name = "btn_ts_Outils_Apercu"
        '
        'btn_ts_Outils_Imprimer
        '
        Me.btn_ts_Outils_Imprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Imprimer.Image = resImages.imprimer
        resources.ApplyResources(Me.btn_ts_Outils_Imprimer, "btn_ts_Outils_Imprimer")
        Me.btn_ts_Outils_Imprimer.Name = "btn_ts_Outils_Imprimer"
        '
        'ts_Outils_Sep1
        '
        Me.ts_Outils_Sep1.Name = "ts_Outils_Sep1"
        resources.ApplyResources(Me.ts_Outils_Sep1, "ts_Outils_Sep1")
        '
        'btn_ts_Outils_Couper
        '
        Me.btn_ts_Outils_Couper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Couper.Image = resImages.couper
        resources.ApplyResources(Me.btn_ts_Outils_Couper, "btn_ts_Outils_Couper")
        Me.btn_ts_Outils_Couper.Name = "btn_ts_Outils_Couper"
        '
        'btn_ts_Outils_Copier
        '
        Me.btn_ts_Outils_Copier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Copier.Image = resImages.copier
        resources.ApplyResources(Me.btn_ts_Outils_Copier, "btn_ts_Outils_Copier")
        Me.btn_ts_Outils_Copier.Name = "btn_ts_Outils_Copier"
        '
        'btn_ts_Outils_Coller
        '
        Me.btn_ts_Outils_Coller.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Coller.Image = resImages.coller
        resources.ApplyResources(Me.btn_ts_Outils_Coller, "btn_ts_Outils_Coller")
        Me.btn_ts_Outils_Coller.Name = "btn_ts_Outils_Coller"
        '
        'ts_Outils_Sep5
        '
        Me.ts_Outils_Sep5.Name = "ts_Outils_Sep5"
        resources.ApplyResources(Me.ts_Outils_Sep5, "ts_Outils_Sep5")
        '
        'btn_ts_Outils_LivreBord_Precedent
        '
        Me.btn_ts_Outils_LivreBord_Precedent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_LivreBord_Precedent.Image = resImages.flecheGauche
        resources.ApplyResources(Me.btn_ts_Outils_LivreBord_Precedent, "btn_ts_Outils_LivreBord_Precedent")
        Me.btn_ts_Outils_LivreBord_Precedent.Name = "btn_ts_Outils_LivreBord_Precedent"
        '
        'btn_ts_Outils_LivreBord_Suivant
        '
        Me.btn_ts_Outils_LivreBord_Suivant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_LivreBord_Suivant.Image = resImages.flecheDroite
        resources.ApplyResources(Me.btn_ts_Outils_LivreBord_Suivant, "btn_ts_Outils_LivreBord_Suivant")
        Me.btn_ts_Outils_LivreBord_Suivant.Name = "btn_ts_Outils_LivreBord_Suivant"
        '
        'ts_Outils_Sep6
        '
        Me.ts_Outils_Sep6.Name = "ts_Outils_Sep6"
        resources.ApplyResources(Me.ts_Outils_Sep6, "ts_Outils_Sep6")
        '
        'btn_ts_Outils_Element_Premier
        '
        Me.btn_ts_Outils_Element_Premier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Premier.Image = resImages.flechePremier
        resources.ApplyResources(Me.btn_ts_Outils_Element_Premier, "btn_ts_Outils_Element_Premier")
        Me.btn_ts_Outils_Element_Premier.Name = "btn_ts_Outils_Element_Premier"
        '
        'btn_ts_Outils_Element_Precedent
        '
        Me.btn_ts_Outils_Element_Precedent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Precedent.Image = resImages.flechePrec
        resources.ApplyResources(Me.btn_ts_Outils_Element_Precedent, "btn_ts_Outils_Element_Precedent")
        Me.btn_ts_Outils_Element_Precedent.Name = "btn_ts_Outils_Element_Precedent"
        '
        'btn_ts_Outils_Element_Suivant
        '
        Me.btn_ts_Outils_Element_Suivant.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Suivant.Image = resImages.flecheSuiv
        resources.ApplyResources(Me.btn_ts_Outils_Element_Suivant, "btn_ts_Outils_Element_Suivant")
        Me.btn_ts_Outils_Element_Suivant.Name = "btn_ts_Outils_Element_Suivant"
        '
        'btn_ts_Outils_Element_Dernier
        '
        Me.btn_ts_Outils_Element_Dernier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Element_Dernier.Image = resImages.flecheDernier
        resources.ApplyResources(Me.btn_ts_Outils_Element_Dernier, "btn_ts_Outils_Element_Dernier")
        Me.btn_ts_Outils_Element_Dernier.Name = "btn_ts_Outils_Element_Dernier"
        '
        'lbl_ts_Annule
        '
        Me.lbl_ts_Annule.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.lbl_ts_Annule, "lbl_ts_Annule")
        Me.lbl_ts_Annule.ForeColor = System.Drawing.Color.Red
        Me.lbl_ts_Annule.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.lbl_ts_Annule.Name = "lbl_ts_Annule"
        '
        'Pan_bar_Outlook
        '
        Me.Pan_bar_Outlook.Controls.Add(Me.ts_bar_Outlook)
        resources.ApplyResources(Me.Pan_bar_Outlook, "Pan_bar_Outlook")
        Me.Pan_bar_Outlook.Name = "Pan_bar_Outlook"
        '
        'ts_bar_Outlook
        '
        Me.ts_bar_Outlook.Controls.Add(Me.ts_cat_Donnees)
        resources.ApplyResources(Me.ts_bar_Outlook, "ts_bar_Outlook")
        Me.ts_bar_Outlook.HotTrack = True
        Me.ts_bar_Outlook.Multiline = True
        Me.ts_bar_Outlook.Name = "ts_bar_Outlook"
        Me.ts_bar_Outlook.SelectedIndex = 0
        Me.ts_bar_Outlook.Style = Calrevo.Controls.VSTabControlStyle.Outlook
        '
        'ts_cat_Donnees
        '
        Me.ts_cat_Donnees.BackColor = System.Drawing.SystemColors.Control
        Me.ts_cat_Donnees.BackgroundImage = resImages.fond_vert_pale
        Me.ts_cat_Donnees.Controls.Add(Me.ts_Donnees)
        resources.ApplyResources(Me.ts_cat_Donnees, "ts_cat_Donnees")
        Me.ts_cat_Donnees.Name = "ts_cat_Donnees"
        '
        'ts_Donnees
        '
        Me.ts_Donnees.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ts_Donnees, "ts_Donnees")
        Me.ts_Donnees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Donnees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_ListeGeneral, Me.ts_btn_ListeContact})
        Me.ts_Donnees.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_Donnees.Name = "ts_Donnees"
        '
        'ts_btn_ListeGeneral
        '
        Me.ts_btn_ListeGeneral.CheckOnClick = True
        Me.ts_btn_ListeGeneral.Image = resImages.crm_action
        resources.ApplyResources(Me.ts_btn_ListeGeneral, "ts_btn_ListeGeneral")
        Me.ts_btn_ListeGeneral.Name = "ts_btn_ListeGeneral"
        '
        'ts_btn_ListeContact
        '
        Me.ts_btn_ListeContact.CheckOnClick = True
        Me.ts_btn_ListeContact.Image = resImages.crm_contact
        resources.ApplyResources(Me.ts_btn_ListeContact, "ts_btn_ListeContact")
        Me.ts_btn_ListeContact.Name = "ts_btn_ListeContact"
        '
        'frmDetailAction
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ongr_Action)
        Me.Controls.Add(Me.Pan_bar_Outlook)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.mnur_Principal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnur_Principal
        Me.MaximizeBox = False
        Me.Name = "frmDetailAction"
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Action.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        CType(Me.pic_Priorite_Haute, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Action_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Action_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Etat_action, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Priorite_Basse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Detail.ResumeLayout(False)
        Me.ong_Notes.ResumeLayout(False)
        Me.pan_ListeMemo_Bas.ResumeLayout(False)
        Me.popr_ts_ListeMemo.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.PerformLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ListeMemo_Entete.ResumeLayout(False)
        Me.ts_Memo.ResumeLayout(False)
        Me.ts_Memo.PerformLayout()
        Me.ong_ListeContacts.ResumeLayout(False)
        Me.ong_ListeContacts.PerformLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeContact.ResumeLayout(False)
        Me.ts_Contacts.ResumeLayout(False)
        Me.ts_Contacts.PerformLayout()
        Me.mnur_Principal.ResumeLayout(False)
        Me.mnur_Principal.PerformLayout()
        Me.ts_Outils.ResumeLayout(False)
        Me.ts_Outils.PerformLayout()
        Me.Pan_bar_Outlook.ResumeLayout(False)
        Me.ts_bar_Outlook.ResumeLayout(False)
        Me.ts_cat_Donnees.ResumeLayout(False)
        Me.ts_cat_Donnees.PerformLayout()
        Me.ts_Donnees.ResumeLayout(False)
        Me.ts_Donnees.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
