Partial Class frmDetailOpport
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetailOpport))
        Me.bar_Statut = New System.Windows.Forms.StatusBar
        Me.bar_Statut_PanelUser = New System.Windows.Forms.StatusBarPanel
        Me.bar_Statut_PanelListe = New System.Windows.Forms.StatusBarPanel
        Me.bar_Statut_PanelMsg = New System.Windows.Forms.StatusBarPanel
        Me.ima_Outlook = New System.Windows.Forms.ImageList(Me.components)
        Me.ongr_Opport = New System.Windows.Forms.TabControl
        Me.ong_General = New System.Windows.Forms.TabPage
        Me.cbo_Fam_Opport = New CalreVo.Controls.VSComboBox
        Me.txt_Lib_Projet = New CalreVo.Controls.VSTextBox
        Me.pan_Produit = New System.Windows.Forms.Panel
        Me.gri_ListeOpportProd = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeProduitService = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Produit = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Produit_Descendre = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Produit_Monter = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Produit_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Produit_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Produit_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Produit_Titre = New System.Windows.Forms.ToolStripLabel
        Me.pan_EtapeVente = New System.Windows.Forms.Panel
        Me.gri_ListeOpportEtape = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeEtape = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_EtapeCourante = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_sep_ListeEtape_1 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_ModifierEtape = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerEtape = New System.Windows.Forms.ToolStripMenuItem
        Me.txt_Etape_courante = New CalreVo.Controls.VSTextBox
        Me.ts_EtapeVente = New System.Windows.Forms.ToolStrip
        Me.btn_ts_EtapeVente_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_EtapeVente_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_EtapeVente_Courante = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_EtapeVente_Titre = New System.Windows.Forms.ToolStripLabel
        Me.txt_Etat_Opport = New CalreVo.Controls.VSTextBox
        Me.cbo_scenario_vente = New CalreVo.Controls.VSComboBox
        Me.txt_Lib_Contact = New CalreVo.Controls.VSTextBox
        Me.cbo_Priorite = New CalreVo.Controls.VSComboBox
        Me.txt_Lib_Groupe = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Etablis = New CalreVo.Controls.VSTextBox
        Me.txt_Lib_Societe = New CalreVo.Controls.VSTextBox
        Me.txt_Objet = New CalreVo.Controls.VSTextBox
        Me.cbo_Commercial = New CalreVo.Controls.VSComboBox
        Me.ong_Detail = New System.Windows.Forms.TabPage
        Me.txt_Motif_cloture = New CalreVo.Controls.VSTextBox
        Me.dat_date_cloture = New CalreVo.Controls.VSDateTimeBox
        Me.dat_date_creation = New CalreVo.Controls.VSDateTimeBox
        Me.txt_Memo_origine = New CalreVo.Controls.VSTextBox
        Me.cbo_origine = New CalreVo.Controls.VSComboBox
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
        Me.ong_ListePartenaires = New System.Windows.Forms.TabPage
        Me.gri_ListeOpportPart = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListePartenaire = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Partenaire = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Partenaire_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Partenaire_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Partenaire_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Partenaire_Titre = New System.Windows.Forms.ToolStripLabel
        Me.ong_ListeConcurrents = New System.Windows.Forms.TabPage
        Me.gri_ListeOpportConc = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeConcurrent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Concurrent = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Concurrent_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Concurrent_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Concurrent_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Concurrent_Titre = New System.Windows.Forms.ToolStripLabel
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
        Me.pop_ts_sep_Action_1 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_Action = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Action_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Action_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Action_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.lbl_ts_Action_Titre = New System.Windows.Forms.ToolStripLabel
        Me.pan_Filtre_Actions = New System.Windows.Forms.Panel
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
        Me.mnu_AllerActions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerPartenaires = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerConcurrents = New System.Windows.Forms.ToolStripMenuItem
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
        Me.mnut_ProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerProduitService = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Etape = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_EtapeCourante = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Etape_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ModifierEtape = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerEtape = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Contacts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Contact_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Actions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Partenaires = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Concurrents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerConcurrent = New System.Windows.Forms.ToolStripMenuItem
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
        Me.ts_btn_ListeContact = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeActions = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListePartenaires = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeConcurrents = New System.Windows.Forms.ToolStripButton
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Opport.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.pan_Produit.SuspendLayout()
        CType(Me.gri_ListeOpportProd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeProduitService.SuspendLayout()
        Me.ts_Produit.SuspendLayout()
        Me.pan_EtapeVente.SuspendLayout()
        CType(Me.gri_ListeOpportEtape, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeEtape.SuspendLayout()
        Me.ts_EtapeVente.SuspendLayout()
        Me.ong_Detail.SuspendLayout()
        Me.ong_Notes.SuspendLayout()
        Me.pan_ListeMemo_Bas.SuspendLayout()
        Me.popr_ts_ListeMemo.SuspendLayout()
        Me.pan_ListeMemo_Haut.SuspendLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ListeMemo_Entete.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ong_ListeContacts.SuspendLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeContact.SuspendLayout()
        Me.ts_Contacts.SuspendLayout()
        Me.ong_ListePartenaires.SuspendLayout()
        CType(Me.gri_ListeOpportPart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListePartenaire.SuspendLayout()
        Me.ts_Partenaire.SuspendLayout()
        Me.ong_ListeConcurrents.SuspendLayout()
        CType(Me.gri_ListeOpportConc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeConcurrent.SuspendLayout()
        Me.ts_Concurrent.SuspendLayout()
        Me.ong_ListeActions.SuspendLayout()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeAction.SuspendLayout()
        Me.ts_Action.SuspendLayout()
        Me.pan_Filtre_Actions.SuspendLayout()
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
        Me.bar_Statut_PanelMsg.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        resources.ApplyResources(Me.bar_Statut_PanelMsg, "bar_Statut_PanelMsg")
        '
        'ima_Outlook
        '
        Me.ima_Outlook.ImageStream = CType(resources.GetObject("ima_Outlook.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ima_Outlook.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_Outlook.Images.SetKeyName(0, "")
        Me.ima_Outlook.Images.SetKeyName(1, "")
        Me.ima_Outlook.Images.SetKeyName(2, "")
        Me.ima_Outlook.Images.SetKeyName(3, "")
        Me.ima_Outlook.Images.SetKeyName(4, "")
        '
        'ongr_Opport
        '
        Me.ongr_Opport.Controls.Add(Me.ong_General)
        Me.ongr_Opport.Controls.Add(Me.ong_Detail)
        Me.ongr_Opport.Controls.Add(Me.ong_Notes)
        Me.ongr_Opport.Controls.Add(Me.ong_ListeContacts)
        Me.ongr_Opport.Controls.Add(Me.ong_ListePartenaires)
        Me.ongr_Opport.Controls.Add(Me.ong_ListeConcurrents)
        Me.ongr_Opport.Controls.Add(Me.ong_ListeActions)
        resources.ApplyResources(Me.ongr_Opport, "ongr_Opport")
        Me.ongr_Opport.Name = "ongr_Opport"
        Me.ongr_Opport.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.Controls.Add(Me.cbo_Fam_Opport)
        Me.ong_General.Controls.Add(Me.txt_Lib_Projet)
        Me.ong_General.Controls.Add(Me.pan_Produit)
        Me.ong_General.Controls.Add(Me.pan_EtapeVente)
        Me.ong_General.Controls.Add(Me.txt_Etat_Opport)
        Me.ong_General.Controls.Add(Me.cbo_scenario_vente)
        Me.ong_General.Controls.Add(Me.txt_Lib_Contact)
        Me.ong_General.Controls.Add(Me.cbo_Priorite)
        Me.ong_General.Controls.Add(Me.txt_Lib_Groupe)
        Me.ong_General.Controls.Add(Me.txt_Lib_Etablis)
        Me.ong_General.Controls.Add(Me.txt_Lib_Societe)
        Me.ong_General.Controls.Add(Me.txt_Objet)
        Me.ong_General.Controls.Add(Me.cbo_Commercial)
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.Name = "ong_General"
        '
        'cbo_Fam_Opport
        '
        Me.cbo_Fam_Opport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Fam_Opport, "cbo_Fam_Opport")
        Me.cbo_Fam_Opport.ImageList = Nothing
        Me.cbo_Fam_Opport.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Fam_Opport.LbtnButtonEnabled = False
        Me.cbo_Fam_Opport.Name = "cbo_Fam_Opport"
        Me.cbo_Fam_Opport.RbtnButtonEnabled = False
        '
        'txt_Lib_Projet
        '
        Me.txt_Lib_Projet.Autoscaling = True
        Me.txt_Lib_Projet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Projet, "txt_Lib_Projet")
        Me.txt_Lib_Projet.MinValue = -2147483648
        Me.txt_Lib_Projet.Name = "txt_Lib_Projet"
        Me.txt_Lib_Projet.RbtnImage = CType(resources.GetObject("txt_Lib_Projet.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Projet.RbtnVisible = True
        Me.txt_Lib_Projet.ReadOnly = True
        '
        'pan_Produit
        '
        Me.pan_Produit.BackColor = System.Drawing.Color.Transparent
        Me.pan_Produit.Controls.Add(Me.gri_ListeOpportProd)
        Me.pan_Produit.Controls.Add(Me.ts_Produit)
        resources.ApplyResources(Me.pan_Produit, "pan_Produit")
        Me.pan_Produit.Name = "pan_Produit"
        '
        'gri_ListeOpportProd
        '
        Me.gri_ListeOpportProd.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpportProd.BackColor = System.Drawing.Color.White
        Me.gri_ListeOpportProd.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpportProd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpportProd.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeOpportProd, "gri_ListeOpportProd")
        Me.gri_ListeOpportProd.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpportProd.CaptionVisible = False
        Me.gri_ListeOpportProd.ContextMenuStrip = Me.popr_ts_ListeProduitService
        Me.gri_ListeOpportProd.DataMember = ""
        Me.gri_ListeOpportProd.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpportProd.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpportProd.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpportProd.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpportProd.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpportProd.Name = "gri_ListeOpportProd"
        Me.gri_ListeOpportProd.PreferredColumnWidth = 50
        Me.gri_ListeOpportProd.PreferredRowHeight = 15
        Me.gri_ListeOpportProd.ReadOnly = True
        Me.gri_ListeOpportProd.RowHeaderWidth = 30
        Me.gri_ListeOpportProd.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpportProd.RowSelectionEnabled = False
        Me.gri_ListeOpportProd.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpportProd.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpportProd.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeOpportProd.TabStop = False
        '
        'popr_ts_ListeProduitService
        '
        Me.popr_ts_ListeProduitService.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauProduitService, Me.pop_ts_ModifierProduitService, Me.pop_ts_SupprimerProduitService})
        Me.popr_ts_ListeProduitService.Name = "popr_ts_ListeProduitService"
        resources.ApplyResources(Me.popr_ts_ListeProduitService, "popr_ts_ListeProduitService")
        '
        'pop_ts_NouveauProduitService
        '
        Me.pop_ts_NouveauProduitService.MergeIndex = 0
        Me.pop_ts_NouveauProduitService.Name = "pop_ts_NouveauProduitService"
        resources.ApplyResources(Me.pop_ts_NouveauProduitService, "pop_ts_NouveauProduitService")
        '
        'pop_ts_ModifierProduitService
        '
        Me.pop_ts_ModifierProduitService.MergeIndex = 1
        Me.pop_ts_ModifierProduitService.Name = "pop_ts_ModifierProduitService"
        resources.ApplyResources(Me.pop_ts_ModifierProduitService, "pop_ts_ModifierProduitService")
        '
        'pop_ts_SupprimerProduitService
        '
        Me.pop_ts_SupprimerProduitService.MergeIndex = 2
        Me.pop_ts_SupprimerProduitService.Name = "pop_ts_SupprimerProduitService"
        resources.ApplyResources(Me.pop_ts_SupprimerProduitService, "pop_ts_SupprimerProduitService")
        '
        'ts_Produit
        '
        Me.ts_Produit.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Produit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Produit_Descendre, Me.btn_ts_Produit_Monter, Me.ToolStripSeparator1, Me.btn_ts_Produit_Supprimer, Me.btn_ts_Produit_Modifier, Me.btn_ts_Produit_Nouveau, Me.lbl_ts_Produit_Titre})
        resources.ApplyResources(Me.ts_Produit, "ts_Produit")
        Me.ts_Produit.Name = "ts_Produit"
        '
        'btn_ts_Produit_Descendre
        '
        Me.btn_ts_Produit_Descendre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Produit_Descendre.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Produit_Descendre.Image = resImages.flecheOrangeBas
        resources.ApplyResources(Me.btn_ts_Produit_Descendre, "btn_ts_Produit_Descendre")
        Me.btn_ts_Produit_Descendre.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Produit_Descendre.Name = "btn_ts_Produit_Descendre"
        '
        'btn_ts_Produit_Monter
        '
        Me.btn_ts_Produit_Monter.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Produit_Monter.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Produit_Monter.Image = resImages.flecheOrangeHaut
        resources.ApplyResources(Me.btn_ts_Produit_Monter, "btn_ts_Produit_Monter")
        Me.btn_ts_Produit_Monter.Name = "btn_ts_Produit_Monter"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btn_ts_Produit_Supprimer
        '
        Me.btn_ts_Produit_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Produit_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Produit_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Produit_Supprimer, "btn_ts_Produit_Supprimer")
        Me.btn_ts_Produit_Supprimer.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_ts_Produit_Supprimer.Name = "btn_ts_Produit_Supprimer"
        '
        'btn_ts_Produit_Modifier
        '
        Me.btn_ts_Produit_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Produit_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Produit_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Produit_Modifier, "btn_ts_Produit_Modifier")
        Me.btn_ts_Produit_Modifier.Name = "btn_ts_Produit_Modifier"
        '
        'btn_ts_Produit_Nouveau
        '
        Me.btn_ts_Produit_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Produit_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Produit_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Produit_Nouveau, "btn_ts_Produit_Nouveau")
        Me.btn_ts_Produit_Nouveau.Name = "btn_ts_Produit_Nouveau"
        '
        'lbl_ts_Produit_Titre
        '
        Me.lbl_ts_Produit_Titre.Name = "lbl_ts_Produit_Titre"
        resources.ApplyResources(Me.lbl_ts_Produit_Titre, "lbl_ts_Produit_Titre")
        '
        'pan_EtapeVente
        '
        Me.pan_EtapeVente.BackColor = System.Drawing.Color.Transparent
        Me.pan_EtapeVente.Controls.Add(Me.gri_ListeOpportEtape)
        Me.pan_EtapeVente.Controls.Add(Me.txt_Etape_courante)
        Me.pan_EtapeVente.Controls.Add(Me.ts_EtapeVente)
        resources.ApplyResources(Me.pan_EtapeVente, "pan_EtapeVente")
        Me.pan_EtapeVente.Name = "pan_EtapeVente"
        '
        'gri_ListeOpportEtape
        '
        Me.gri_ListeOpportEtape.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpportEtape.BackColor = System.Drawing.Color.White
        Me.gri_ListeOpportEtape.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpportEtape.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpportEtape.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeOpportEtape, "gri_ListeOpportEtape")
        Me.gri_ListeOpportEtape.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpportEtape.CaptionVisible = False
        Me.gri_ListeOpportEtape.ContextMenuStrip = Me.popr_ts_ListeEtape
        Me.gri_ListeOpportEtape.DataMember = ""
        Me.gri_ListeOpportEtape.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpportEtape.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpportEtape.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpportEtape.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpportEtape.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpportEtape.Name = "gri_ListeOpportEtape"
        Me.gri_ListeOpportEtape.PreferredColumnWidth = 50
        Me.gri_ListeOpportEtape.PreferredRowHeight = 15
        Me.gri_ListeOpportEtape.ReadOnly = True
        Me.gri_ListeOpportEtape.RowHeaderWidth = 30
        Me.gri_ListeOpportEtape.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpportEtape.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpportEtape.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpportEtape.SelectionForeColor = System.Drawing.Color.White
        Me.gri_ListeOpportEtape.TabStop = False
        '
        'popr_ts_ListeEtape
        '
        Me.popr_ts_ListeEtape.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtapeCourante, Me.pop_ts_sep_ListeEtape_1, Me.pop_ts_ModifierEtape, Me.pop_ts_SupprimerEtape})
        Me.popr_ts_ListeEtape.Name = "popr_ts_ListeEtape"
        resources.ApplyResources(Me.popr_ts_ListeEtape, "popr_ts_ListeEtape")
        '
        'pop_ts_EtapeCourante
        '
        Me.pop_ts_EtapeCourante.MergeIndex = 0
        Me.pop_ts_EtapeCourante.Name = "pop_ts_EtapeCourante"
        resources.ApplyResources(Me.pop_ts_EtapeCourante, "pop_ts_EtapeCourante")
        '
        'pop_ts_sep_ListeEtape_1
        '
        Me.pop_ts_sep_ListeEtape_1.MergeIndex = 1
        Me.pop_ts_sep_ListeEtape_1.Name = "pop_ts_sep_ListeEtape_1"
        resources.ApplyResources(Me.pop_ts_sep_ListeEtape_1, "pop_ts_sep_ListeEtape_1")
        '
        'pop_ts_ModifierEtape
        '
        Me.pop_ts_ModifierEtape.MergeIndex = 2
        Me.pop_ts_ModifierEtape.Name = "pop_ts_ModifierEtape"
        resources.ApplyResources(Me.pop_ts_ModifierEtape, "pop_ts_ModifierEtape")
        '
        'pop_ts_SupprimerEtape
        '
        Me.pop_ts_SupprimerEtape.MergeIndex = 3
        Me.pop_ts_SupprimerEtape.Name = "pop_ts_SupprimerEtape"
        resources.ApplyResources(Me.pop_ts_SupprimerEtape, "pop_ts_SupprimerEtape")
        '
        'txt_Etape_courante
        '
        Me.txt_Etape_courante.Autoscaling = True
        Me.txt_Etape_courante.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Etape_courante, "txt_Etape_courante")
        Me.txt_Etape_courante.CausesValidation = False
        Me.txt_Etape_courante.LabelUnderLine = False
        Me.txt_Etape_courante.LbtnImage = CType(resources.GetObject("txt_Etape_courante.LbtnImage"), System.Drawing.Image)
        Me.txt_Etape_courante.LbtnVisible = True
        Me.txt_Etape_courante.MinValue = -2147483648
        Me.txt_Etape_courante.Name = "txt_Etape_courante"
        Me.txt_Etape_courante.ReadOnly = True
        '
        'ts_EtapeVente
        '
        Me.ts_EtapeVente.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_EtapeVente.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_EtapeVente_Supprimer, Me.btn_ts_EtapeVente_Modifier, Me.btn_ts_EtapeVente_Courante, Me.lbl_ts_EtapeVente_Titre})
        resources.ApplyResources(Me.ts_EtapeVente, "ts_EtapeVente")
        Me.ts_EtapeVente.Name = "ts_EtapeVente"
        '
        'btn_ts_EtapeVente_Supprimer
        '
        Me.btn_ts_EtapeVente_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EtapeVente_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EtapeVente_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_EtapeVente_Supprimer, "btn_ts_EtapeVente_Supprimer")
        Me.btn_ts_EtapeVente_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_EtapeVente_Supprimer.Name = "btn_ts_EtapeVente_Supprimer"
        '
        'btn_ts_EtapeVente_Modifier
        '
        Me.btn_ts_EtapeVente_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EtapeVente_Modifier.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EtapeVente_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_EtapeVente_Modifier, "btn_ts_EtapeVente_Modifier")
        Me.btn_ts_EtapeVente_Modifier.Name = "btn_ts_EtapeVente_Modifier"
        '
        'btn_ts_EtapeVente_Courante
        '
        Me.btn_ts_EtapeVente_Courante.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_EtapeVente_Courante.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_EtapeVente_Courante.Image = resImages.flecheEtape
        resources.ApplyResources(Me.btn_ts_EtapeVente_Courante, "btn_ts_EtapeVente_Courante")
        Me.btn_ts_EtapeVente_Courante.Name = "btn_ts_EtapeVente_Courante"
        '
        'lbl_ts_EtapeVente_Titre
        '
        Me.lbl_ts_EtapeVente_Titre.Name = "lbl_ts_EtapeVente_Titre"
        resources.ApplyResources(Me.lbl_ts_EtapeVente_Titre, "lbl_ts_EtapeVente_Titre")
        '
        'txt_Etat_Opport
        '
        Me.txt_Etat_Opport.Autoscaling = True
        Me.txt_Etat_Opport.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Etat_Opport, "txt_Etat_Opport")
        Me.txt_Etat_Opport.CausesValidation = False
        Me.txt_Etat_Opport.MinValue = -2147483648
        Me.txt_Etat_Opport.Name = "txt_Etat_Opport"
        Me.txt_Etat_Opport.RbtnImage = CType(resources.GetObject("txt_Etat_Opport.RbtnImage"), System.Drawing.Image)
        Me.txt_Etat_Opport.RbtnVisible = True
        Me.txt_Etat_Opport.ReadOnly = True
        '
        'cbo_scenario_vente
        '
        Me.cbo_scenario_vente.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_scenario_vente, "cbo_scenario_vente")
        Me.cbo_scenario_vente.ImageList = Nothing
        Me.cbo_scenario_vente.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_scenario_vente.LbtnButtonEnabled = False
        Me.cbo_scenario_vente.Name = "cbo_scenario_vente"
        Me.cbo_scenario_vente.RbtnButtonEnabled = False
        '
        'txt_Lib_Contact
        '
        Me.txt_Lib_Contact.Autoscaling = True
        Me.txt_Lib_Contact.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Contact, "txt_Lib_Contact")
        Me.txt_Lib_Contact.CausesValidation = False
        Me.txt_Lib_Contact.LbtnImage = CType(resources.GetObject("txt_Lib_Contact.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Contact.LbtnVisible = True
        Me.txt_Lib_Contact.MinValue = -2147483648
        Me.txt_Lib_Contact.Name = "txt_Lib_Contact"
        Me.txt_Lib_Contact.RbtnImage = CType(resources.GetObject("txt_Lib_Contact.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Contact.RbtnVisible = True
        Me.txt_Lib_Contact.ReadOnly = True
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
        'txt_Lib_Groupe
        '
        Me.txt_Lib_Groupe.Autoscaling = True
        Me.txt_Lib_Groupe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Groupe, "txt_Lib_Groupe")
        Me.txt_Lib_Groupe.CausesValidation = False
        Me.txt_Lib_Groupe.LbtnImage = CType(resources.GetObject("txt_Lib_Groupe.LbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Groupe.LbtnVisible = True
        Me.txt_Lib_Groupe.MinValue = -2147483648
        Me.txt_Lib_Groupe.Name = "txt_Lib_Groupe"
        Me.txt_Lib_Groupe.ReadOnly = True
        '
        'txt_Lib_Etablis
        '
        Me.txt_Lib_Etablis.Autoscaling = True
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
        Me.txt_Lib_Societe.Autoscaling = True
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
        Me.txt_Objet.Autoscaling = True
        Me.txt_Objet.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Objet, "txt_Objet")
        Me.txt_Objet.MinValue = -2147483648
        Me.txt_Objet.Name = "txt_Objet"
        '
        'cbo_Commercial
        '
        Me.cbo_Commercial.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Commercial, "cbo_Commercial")
        Me.cbo_Commercial.ImageList = Nothing
        Me.cbo_Commercial.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Commercial.LbtnButtonEnabled = False
        Me.cbo_Commercial.Name = "cbo_Commercial"
        Me.cbo_Commercial.RbtnButtonEnabled = False
        '
        'ong_Detail
        '
        Me.ong_Detail.Controls.Add(Me.txt_Motif_cloture)
        Me.ong_Detail.Controls.Add(Me.dat_date_cloture)
        Me.ong_Detail.Controls.Add(Me.dat_date_creation)
        Me.ong_Detail.Controls.Add(Me.txt_Memo_origine)
        Me.ong_Detail.Controls.Add(Me.cbo_origine)
        resources.ApplyResources(Me.ong_Detail, "ong_Detail")
        Me.ong_Detail.Name = "ong_Detail"
        '
        'txt_Motif_cloture
        '
        Me.txt_Motif_cloture.Autoscaling = True
        Me.txt_Motif_cloture.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Motif_cloture, "txt_Motif_cloture")
        Me.txt_Motif_cloture.CausesValidation = False
        Me.txt_Motif_cloture.MinValue = -2147483648
        Me.txt_Motif_cloture.Name = "txt_Motif_cloture"
        Me.txt_Motif_cloture.ReadOnly = True
        '
        'dat_date_cloture
        '
        Me.dat_date_cloture.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.dat_date_cloture, "dat_date_cloture")
        Me.dat_date_cloture.Name = "dat_date_cloture"
        Me.dat_date_cloture.ReadOnly = True
        '
        'dat_date_creation
        '
        Me.dat_date_creation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.dat_date_creation, "dat_date_creation")
        Me.dat_date_creation.Name = "dat_date_creation"
        Me.dat_date_creation.ReadOnly = True
        '
        'txt_Memo_origine
        '
        Me.txt_Memo_origine.Autoscaling = True
        Me.txt_Memo_origine.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Memo_origine, "txt_Memo_origine")
        Me.txt_Memo_origine.MinValue = -2147483648
        Me.txt_Memo_origine.Multiline = True
        Me.txt_Memo_origine.Name = "txt_Memo_origine"
        '
        'cbo_origine
        '
        Me.cbo_origine.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_origine, "cbo_origine")
        Me.cbo_origine.ImageList = Nothing
        Me.cbo_origine.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_origine.LbtnButtonEnabled = False
        Me.cbo_origine.Name = "cbo_origine"
        Me.cbo_origine.RbtnButtonEnabled = False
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
        Me.pan_ListeMemo_Haut.Controls.Add(Me.ToolStrip1)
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
        'ToolStrip1
        '
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Memo_Supprimer, Me.btn_ts_Memo_Modifier, Me.btn_ts_Memo_Nouveau})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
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
        Me.gri_ListeContact.CaptionBackColor = System.Drawing.Color.DarkTurquoise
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
        'ong_ListePartenaires
        '
        Me.ong_ListePartenaires.Controls.Add(Me.gri_ListeOpportPart)
        Me.ong_ListePartenaires.Controls.Add(Me.ts_Partenaire)
        resources.ApplyResources(Me.ong_ListePartenaires, "ong_ListePartenaires")
        Me.ong_ListePartenaires.Name = "ong_ListePartenaires"
        '
        'gri_ListeOpportPart
        '
        Me.gri_ListeOpportPart.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpportPart.BackColor = System.Drawing.Color.White
        Me.gri_ListeOpportPart.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpportPart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpportPart.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeOpportPart, "gri_ListeOpportPart")
        Me.gri_ListeOpportPart.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpportPart.CaptionVisible = False
        Me.gri_ListeOpportPart.ContextMenuStrip = Me.popr_ts_ListePartenaire
        Me.gri_ListeOpportPart.DataMember = ""
        Me.gri_ListeOpportPart.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpportPart.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpportPart.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpportPart.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpportPart.HeaderFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gri_ListeOpportPart.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpportPart.Name = "gri_ListeOpportPart"
        Me.gri_ListeOpportPart.PreferredColumnWidth = 50
        Me.gri_ListeOpportPart.PreferredRowHeight = 15
        Me.gri_ListeOpportPart.ReadOnly = True
        Me.gri_ListeOpportPart.RowHeaderWidth = 30
        Me.gri_ListeOpportPart.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpportPart.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpportPart.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpportPart.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListePartenaire
        '
        Me.popr_ts_ListePartenaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauPartenaire, Me.pop_ts_ModifierPartenaire, Me.pop_ts_SupprimerPartenaire})
        Me.popr_ts_ListePartenaire.Name = "popr_ts_ListePartenaire"
        resources.ApplyResources(Me.popr_ts_ListePartenaire, "popr_ts_ListePartenaire")
        '
        'pop_ts_NouveauPartenaire
        '
        Me.pop_ts_NouveauPartenaire.MergeIndex = 0
        Me.pop_ts_NouveauPartenaire.Name = "pop_ts_NouveauPartenaire"
        resources.ApplyResources(Me.pop_ts_NouveauPartenaire, "pop_ts_NouveauPartenaire")
        '
        'pop_ts_ModifierPartenaire
        '
        Me.pop_ts_ModifierPartenaire.MergeIndex = 1
        Me.pop_ts_ModifierPartenaire.Name = "pop_ts_ModifierPartenaire"
        resources.ApplyResources(Me.pop_ts_ModifierPartenaire, "pop_ts_ModifierPartenaire")
        '
        'pop_ts_SupprimerPartenaire
        '
        Me.pop_ts_SupprimerPartenaire.MergeIndex = 2
        Me.pop_ts_SupprimerPartenaire.Name = "pop_ts_SupprimerPartenaire"
        resources.ApplyResources(Me.pop_ts_SupprimerPartenaire, "pop_ts_SupprimerPartenaire")
        '
        'ts_Partenaire
        '
        Me.ts_Partenaire.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Partenaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Partenaire_Supprimer, Me.btn_ts_Partenaire_Modifier, Me.btn_ts_Partenaire_Nouveau, Me.lbl_ts_Partenaire_Titre})
        resources.ApplyResources(Me.ts_Partenaire, "ts_Partenaire")
        Me.ts_Partenaire.Name = "ts_Partenaire"
        '
        'btn_ts_Partenaire_Supprimer
        '
        Me.btn_ts_Partenaire_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Partenaire_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Partenaire_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Partenaire_Supprimer, "btn_ts_Partenaire_Supprimer")
        Me.btn_ts_Partenaire_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Partenaire_Supprimer.Name = "btn_ts_Partenaire_Supprimer"
        '
        'btn_ts_Partenaire_Modifier
        '
        Me.btn_ts_Partenaire_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Partenaire_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Partenaire_Modifier, "btn_ts_Partenaire_Modifier")
        Me.btn_ts_Partenaire_Modifier.Name = "btn_ts_Partenaire_Modifier"
        '
        'btn_ts_Partenaire_Nouveau
        '
        Me.btn_ts_Partenaire_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Partenaire_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Partenaire_Nouveau, "btn_ts_Partenaire_Nouveau")
        Me.btn_ts_Partenaire_Nouveau.Name = "btn_ts_Partenaire_Nouveau"
        '
        'lbl_ts_Partenaire_Titre
        '
        Me.lbl_ts_Partenaire_Titre.Name = "lbl_ts_Partenaire_Titre"
        resources.ApplyResources(Me.lbl_ts_Partenaire_Titre, "lbl_ts_Partenaire_Titre")
        '
        'ong_ListeConcurrents
        '
        Me.ong_ListeConcurrents.Controls.Add(Me.gri_ListeOpportConc)
        Me.ong_ListeConcurrents.Controls.Add(Me.ts_Concurrent)
        resources.ApplyResources(Me.ong_ListeConcurrents, "ong_ListeConcurrents")
        Me.ong_ListeConcurrents.Name = "ong_ListeConcurrents"
        '
        'gri_ListeOpportConc
        '
        Me.gri_ListeOpportConc.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpportConc.BackColor = System.Drawing.Color.White
        Me.gri_ListeOpportConc.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpportConc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpportConc.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeOpportConc, "gri_ListeOpportConc")
        Me.gri_ListeOpportConc.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpportConc.CaptionVisible = False
        Me.gri_ListeOpportConc.ContextMenuStrip = Me.popr_ts_ListeConcurrent
        Me.gri_ListeOpportConc.DataMember = ""
        Me.gri_ListeOpportConc.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpportConc.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpportConc.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpportConc.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpportConc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpportConc.Name = "gri_ListeOpportConc"
        Me.gri_ListeOpportConc.PreferredColumnWidth = 50
        Me.gri_ListeOpportConc.PreferredRowHeight = 15
        Me.gri_ListeOpportConc.ReadOnly = True
        Me.gri_ListeOpportConc.RowHeaderWidth = 30
        Me.gri_ListeOpportConc.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpportConc.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpportConc.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpportConc.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeConcurrent
        '
        Me.popr_ts_ListeConcurrent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauConcurrent, Me.pop_ts_ModifierConcurrent, Me.pop_ts_SupprimerConcurrent})
        Me.popr_ts_ListeConcurrent.Name = "popr_ts_ListeConcurrent"
        resources.ApplyResources(Me.popr_ts_ListeConcurrent, "popr_ts_ListeConcurrent")
        '
        'pop_ts_NouveauConcurrent
        '
        Me.pop_ts_NouveauConcurrent.MergeIndex = 0
        Me.pop_ts_NouveauConcurrent.Name = "pop_ts_NouveauConcurrent"
        resources.ApplyResources(Me.pop_ts_NouveauConcurrent, "pop_ts_NouveauConcurrent")
        '
        'pop_ts_ModifierConcurrent
        '
        Me.pop_ts_ModifierConcurrent.MergeIndex = 1
        Me.pop_ts_ModifierConcurrent.Name = "pop_ts_ModifierConcurrent"
        resources.ApplyResources(Me.pop_ts_ModifierConcurrent, "pop_ts_ModifierConcurrent")
        '
        'pop_ts_SupprimerConcurrent
        '
        Me.pop_ts_SupprimerConcurrent.MergeIndex = 2
        Me.pop_ts_SupprimerConcurrent.Name = "pop_ts_SupprimerConcurrent"
        resources.ApplyResources(Me.pop_ts_SupprimerConcurrent, "pop_ts_SupprimerConcurrent")
        '
        'ts_Concurrent
        '
        Me.ts_Concurrent.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Concurrent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Concurrent_Supprimer, Me.btn_ts_Concurrent_Modifier, Me.btn_ts_Concurrent_Nouveau, Me.lbl_ts_Concurrent_Titre})
        resources.ApplyResources(Me.ts_Concurrent, "ts_Concurrent")
        Me.ts_Concurrent.Name = "ts_Concurrent"
        '
        'btn_ts_Concurrent_Supprimer
        '
        Me.btn_ts_Concurrent_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Concurrent_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Concurrent_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Concurrent_Supprimer, "btn_ts_Concurrent_Supprimer")
        Me.btn_ts_Concurrent_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Concurrent_Supprimer.Name = "btn_ts_Concurrent_Supprimer"
        '
        'btn_ts_Concurrent_Modifier
        '
        Me.btn_ts_Concurrent_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Concurrent_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Concurrent_Modifier, "btn_ts_Concurrent_Modifier")
        Me.btn_ts_Concurrent_Modifier.Name = "btn_ts_Concurrent_Modifier"
        '
        'btn_ts_Concurrent_Nouveau
        '
        Me.btn_ts_Concurrent_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Concurrent_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Concurrent_Nouveau, "btn_ts_Concurrent_Nouveau")
        Me.btn_ts_Concurrent_Nouveau.Name = "btn_ts_Concurrent_Nouveau"
        '
        'lbl_ts_Concurrent_Titre
        '
        Me.lbl_ts_Concurrent_Titre.Name = "lbl_ts_Concurrent_Titre"
        resources.ApplyResources(Me.lbl_ts_Concurrent_Titre, "lbl_ts_Concurrent_Titre")
        '
        'ong_ListeActions
        '
        Me.ong_ListeActions.Controls.Add(Me.gri_ListeAction)
        Me.ong_ListeActions.Controls.Add(Me.ts_Action)
        Me.ong_ListeActions.Controls.Add(Me.pan_Filtre_Actions)
        resources.ApplyResources(Me.ong_ListeActions, "ong_ListeActions")
        Me.ong_ListeActions.Name = "ong_ListeActions"
        '
        'gri_ListeAction
        '
        Me.gri_ListeAction.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeAction.BackColor = System.Drawing.Color.White
        Me.gri_ListeAction.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeAction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeAction.CaptionBackColor = System.Drawing.Color.DarkTurquoise
        resources.ApplyResources(Me.gri_ListeAction, "gri_ListeAction")
        Me.gri_ListeAction.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeAction.CaptionVisible = False
        Me.gri_ListeAction.ContextMenuStrip = Me.popr_ts_ListeAction
        Me.gri_ListeAction.DataMember = ""
        Me.gri_ListeAction.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeAction.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeAction.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeAction.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeAction.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeAction.Name = "gri_ListeAction"
        Me.gri_ListeAction.PreferredColumnWidth = 50
        Me.gri_ListeAction.PreferredRowHeight = 15
        Me.gri_ListeAction.ReadOnly = True
        Me.gri_ListeAction.RowHeaderWidth = 30
        Me.gri_ListeAction.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeAction.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeAction.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeAction.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeAction
        '
        Me.popr_ts_ListeAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction, Me.pop_ts_ActionAfaire, Me.pop_ts_PrioriteAction, Me.pop_ts_sep_Action_1, Me.pop_ts_NouveauAction, Me.pop_ts_ModifierAction, Me.pop_ts_SupprimerAction})
        Me.popr_ts_ListeAction.Name = "popr_ts_ListeAction"
        resources.ApplyResources(Me.popr_ts_ListeAction, "popr_ts_ListeAction")
        '
        'pop_ts_EtatAction
        '
        Me.pop_ts_EtatAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction_0, Me.pop_ts_EtatAction_1, Me.pop_ts_EtatAction_2, Me.pop_ts_EtatAction_3})
        Me.pop_ts_EtatAction.MergeIndex = 0
        Me.pop_ts_EtatAction.Name = "pop_ts_EtatAction"
        resources.ApplyResources(Me.pop_ts_EtatAction, "pop_ts_EtatAction")
        '
        'pop_ts_EtatAction_0
        '
        Me.pop_ts_EtatAction_0.MergeIndex = 0
        Me.pop_ts_EtatAction_0.Name = "pop_ts_EtatAction_0"
        resources.ApplyResources(Me.pop_ts_EtatAction_0, "pop_ts_EtatAction_0")
        '
        'pop_ts_EtatAction_1
        '
        Me.pop_ts_EtatAction_1.MergeIndex = 1
        Me.pop_ts_EtatAction_1.Name = "pop_ts_EtatAction_1"
        resources.ApplyResources(Me.pop_ts_EtatAction_1, "pop_ts_EtatAction_1")
        '
        'pop_ts_EtatAction_2
        '
        Me.pop_ts_EtatAction_2.MergeIndex = 2
        Me.pop_ts_EtatAction_2.Name = "pop_ts_EtatAction_2"
        resources.ApplyResources(Me.pop_ts_EtatAction_2, "pop_ts_EtatAction_2")
        '
        'pop_ts_EtatAction_3
        '
        Me.pop_ts_EtatAction_3.MergeIndex = 3
        Me.pop_ts_EtatAction_3.Name = "pop_ts_EtatAction_3"
        resources.ApplyResources(Me.pop_ts_EtatAction_3, "pop_ts_EtatAction_3")
        '
        'pop_ts_ActionAfaire
        '
        Me.pop_ts_ActionAfaire.MergeIndex = 1
        Me.pop_ts_ActionAfaire.Name = "pop_ts_ActionAfaire"
        resources.ApplyResources(Me.pop_ts_ActionAfaire, "pop_ts_ActionAfaire")
        '
        'pop_ts_PrioriteAction
        '
        Me.pop_ts_PrioriteAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_PrioriteAction_0, Me.pop_ts_PrioriteAction_1, Me.pop_ts_PrioriteAction_2})
        Me.pop_ts_PrioriteAction.MergeIndex = 2
        Me.pop_ts_PrioriteAction.Name = "pop_ts_PrioriteAction"
        resources.ApplyResources(Me.pop_ts_PrioriteAction, "pop_ts_PrioriteAction")
        '
        'pop_ts_PrioriteAction_0
        '
        Me.pop_ts_PrioriteAction_0.MergeIndex = 0
        Me.pop_ts_PrioriteAction_0.Name = "pop_ts_PrioriteAction_0"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_0, "pop_ts_PrioriteAction_0")
        '
        'pop_ts_PrioriteAction_1
        '
        Me.pop_ts_PrioriteAction_1.MergeIndex = 1
        Me.pop_ts_PrioriteAction_1.Name = "pop_ts_PrioriteAction_1"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_1, "pop_ts_PrioriteAction_1")
        '
        'pop_ts_PrioriteAction_2
        '
        Me.pop_ts_PrioriteAction_2.MergeIndex = 2
        Me.pop_ts_PrioriteAction_2.Name = "pop_ts_PrioriteAction_2"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_2, "pop_ts_PrioriteAction_2")
        '
        'pop_ts_sep_Action_1
        '
        Me.pop_ts_sep_Action_1.MergeIndex = 3
        Me.pop_ts_sep_Action_1.Name = "pop_ts_sep_Action_1"
        resources.ApplyResources(Me.pop_ts_sep_Action_1, "pop_ts_sep_Action_1")
        '
        'pop_ts_NouveauAction
        '
        Me.pop_ts_NouveauAction.MergeIndex = 4
        Me.pop_ts_NouveauAction.Name = "pop_ts_NouveauAction"
        resources.ApplyResources(Me.pop_ts_NouveauAction, "pop_ts_NouveauAction")
        '
        'pop_ts_ModifierAction
        '
        Me.pop_ts_ModifierAction.MergeIndex = 5
        Me.pop_ts_ModifierAction.Name = "pop_ts_ModifierAction"
        resources.ApplyResources(Me.pop_ts_ModifierAction, "pop_ts_ModifierAction")
        '
        'pop_ts_SupprimerAction
        '
        Me.pop_ts_SupprimerAction.MergeIndex = 6
        Me.pop_ts_SupprimerAction.Name = "pop_ts_SupprimerAction"
        resources.ApplyResources(Me.pop_ts_SupprimerAction, "pop_ts_SupprimerAction")
        '
        'ts_Action
        '
        Me.ts_Action.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Action.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Action_Supprimer, Me.btn_ts_Action_Modifier, Me.btn_ts_Action_Nouveau, Me.lbl_ts_Action_Titre})
        resources.ApplyResources(Me.ts_Action, "ts_Action")
        Me.ts_Action.Name = "ts_Action"
        '
        'btn_ts_Action_Supprimer
        '
        Me.btn_ts_Action_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Action_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Action_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Action_Supprimer, "btn_ts_Action_Supprimer")
        Me.btn_ts_Action_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Action_Supprimer.Name = "btn_ts_Action_Supprimer"
        '
        'btn_ts_Action_Modifier
        '
        Me.btn_ts_Action_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Action_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Action_Modifier, "btn_ts_Action_Modifier")
        Me.btn_ts_Action_Modifier.Name = "btn_ts_Action_Modifier"
        '
        'btn_ts_Action_Nouveau
        '
        Me.btn_ts_Action_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Action_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Action_Nouveau, "btn_ts_Action_Nouveau")
        Me.btn_ts_Action_Nouveau.Name = "btn_ts_Action_Nouveau"
        '
        'lbl_ts_Action_Titre
        '
        Me.lbl_ts_Action_Titre.Name = "lbl_ts_Action_Titre"
        resources.ApplyResources(Me.lbl_ts_Action_Titre, "lbl_ts_Action_Titre")
        '
        'pan_Filtre_Actions
        '
        Me.pan_Filtre_Actions.BackColor = System.Drawing.Color.Transparent
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox10)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox9)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox8)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox7)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox1)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Etat3)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Etat2)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Etat1)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Etat0)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox6)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox5)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox4)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille4)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille5)
        Me.pan_Filtre_Actions.Controls.Add(Me.Label2)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille6)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox2)
        Me.pan_Filtre_Actions.Controls.Add(Me.PictureBox3)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille3)
        Me.pan_Filtre_Actions.Controls.Add(Me.Label4)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille2)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Retard)
        Me.pan_Filtre_Actions.Controls.Add(Me.btn_InitRechercherAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.btn_RechercherAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.txt_RechercherAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.dat_DateAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.cbo_VoirAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.dat_DateEcheanceAction)
        Me.pan_Filtre_Actions.Controls.Add(Me.chk_FiltreAction_Famille1)
        resources.ApplyResources(Me.pan_Filtre_Actions, "pan_Filtre_Actions")
        Me.pan_Filtre_Actions.Name = "pan_Filtre_Actions"
        '
        'PictureBox10
        '
        resources.ApplyResources(Me.PictureBox10, "PictureBox10")
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        resources.ApplyResources(Me.PictureBox9, "PictureBox9")
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        resources.ApplyResources(Me.PictureBox8, "PictureBox8")
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        resources.ApplyResources(Me.PictureBox7, "PictureBox7")
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.TabStop = False
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chk_FiltreAction_Etat3
        '
        resources.ApplyResources(Me.chk_FiltreAction_Etat3, "chk_FiltreAction_Etat3")
        Me.chk_FiltreAction_Etat3.Name = "chk_FiltreAction_Etat3"
        '
        'chk_FiltreAction_Etat2
        '
        resources.ApplyResources(Me.chk_FiltreAction_Etat2, "chk_FiltreAction_Etat2")
        Me.chk_FiltreAction_Etat2.Name = "chk_FiltreAction_Etat2"
        '
        'chk_FiltreAction_Etat1
        '
        resources.ApplyResources(Me.chk_FiltreAction_Etat1, "chk_FiltreAction_Etat1")
        Me.chk_FiltreAction_Etat1.Name = "chk_FiltreAction_Etat1"
        '
        'chk_FiltreAction_Etat0
        '
        resources.ApplyResources(Me.chk_FiltreAction_Etat0, "chk_FiltreAction_Etat0")
        Me.chk_FiltreAction_Etat0.Name = "chk_FiltreAction_Etat0"
        '
        'PictureBox6
        '
        resources.ApplyResources(Me.PictureBox6, "PictureBox6")
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        resources.ApplyResources(Me.PictureBox5, "PictureBox5")
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = False
        '
        'chk_FiltreAction_Famille4
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille4, "chk_FiltreAction_Famille4")
        Me.chk_FiltreAction_Famille4.Name = "chk_FiltreAction_Famille4"
        '
        'chk_FiltreAction_Famille5
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille5, "chk_FiltreAction_Famille5")
        Me.chk_FiltreAction_Famille5.Name = "chk_FiltreAction_Famille5"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'chk_FiltreAction_Famille6
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille6, "chk_FiltreAction_Famille6")
        Me.chk_FiltreAction_Famille6.Name = "chk_FiltreAction_Famille6"
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = False
        '
        'chk_FiltreAction_Famille3
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille3, "chk_FiltreAction_Famille3")
        Me.chk_FiltreAction_Famille3.Name = "chk_FiltreAction_Famille3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'chk_FiltreAction_Famille2
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille2, "chk_FiltreAction_Famille2")
        Me.chk_FiltreAction_Famille2.Name = "chk_FiltreAction_Famille2"
        '
        'chk_FiltreAction_Retard
        '
        resources.ApplyResources(Me.chk_FiltreAction_Retard, "chk_FiltreAction_Retard")
        Me.chk_FiltreAction_Retard.Name = "chk_FiltreAction_Retard"
        '
        'btn_InitRechercherAction
        '
        resources.ApplyResources(Me.btn_InitRechercherAction, "btn_InitRechercherAction")
        Me.btn_InitRechercherAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_InitRechercherAction.Name = "btn_InitRechercherAction"
        '
        'btn_RechercherAction
        '
        resources.ApplyResources(Me.btn_RechercherAction, "btn_RechercherAction")
        Me.btn_RechercherAction.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_RechercherAction.Name = "btn_RechercherAction"
        '
        'txt_RechercherAction
        '
        Me.txt_RechercherAction.Autoscaling = True
        resources.ApplyResources(Me.txt_RechercherAction, "txt_RechercherAction")
        Me.txt_RechercherAction.MinValue = -2147483648
        Me.txt_RechercherAction.Name = "txt_RechercherAction"
        '
        'dat_DateAction
        '
        resources.ApplyResources(Me.dat_DateAction, "dat_DateAction")
        Me.dat_DateAction.Name = "dat_DateAction"
        '
        'cbo_VoirAction
        '
        resources.ApplyResources(Me.cbo_VoirAction, "cbo_VoirAction")
        Me.cbo_VoirAction.ImageList = Nothing
        Me.cbo_VoirAction.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_VoirAction.LbtnButtonEnabled = False
        Me.cbo_VoirAction.Name = "cbo_VoirAction"
        Me.cbo_VoirAction.RbtnButtonEnabled = False
        '
        'dat_DateEcheanceAction
        '
        resources.ApplyResources(Me.dat_DateEcheanceAction, "dat_DateEcheanceAction")
        Me.dat_DateEcheanceAction.Name = "dat_DateEcheanceAction"
        '
        'chk_FiltreAction_Famille1
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille1, "chk_FiltreAction_Famille1")
        Me.chk_FiltreAction_Famille1.Name = "chk_FiltreAction_Famille1"
        '
        'mnur_Principal
        '
        Me.mnur_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Edition, Me.mnut_Affichage, Me.mnut_ProduitService, Me.mnut_Etape, Me.mnut_Contacts, Me.mnut_Actions, Me.mnut_Partenaires, Me.mnut_Concurrents, Me.mnut_Memo})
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
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerGeneral, Me.mnu_AllerContacts, Me.mnu_AllerActions, Me.mnu_AllerPartenaires, Me.mnu_AllerConcurrents})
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
        'mnu_AllerActions
        '
        Me.mnu_AllerActions.MergeIndex = 2
        Me.mnu_AllerActions.Name = "mnu_AllerActions"
        resources.ApplyResources(Me.mnu_AllerActions, "mnu_AllerActions")
        '
        'mnu_AllerPartenaires
        '
        Me.mnu_AllerPartenaires.MergeIndex = 3
        Me.mnu_AllerPartenaires.Name = "mnu_AllerPartenaires"
        resources.ApplyResources(Me.mnu_AllerPartenaires, "mnu_AllerPartenaires")
        '
        'mnu_AllerConcurrents
        '
        Me.mnu_AllerConcurrents.MergeIndex = 4
        Me.mnu_AllerConcurrents.Name = "mnu_AllerConcurrents"
        resources.ApplyResources(Me.mnu_AllerConcurrents, "mnu_AllerConcurrents")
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
        'mnut_ProduitService
        '
        Me.mnut_ProduitService.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauProduitService, Me.mnu_ModifierProduitService, Me.mnu_SupprimerProduitService})
        Me.mnut_ProduitService.MergeIndex = 3
        Me.mnut_ProduitService.Name = "mnut_ProduitService"
        resources.ApplyResources(Me.mnut_ProduitService, "mnut_ProduitService")
        '
        'mnu_NouveauProduitService
        '
        Me.mnu_NouveauProduitService.MergeIndex = 0
        Me.mnu_NouveauProduitService.Name = "mnu_NouveauProduitService"
        resources.ApplyResources(Me.mnu_NouveauProduitService, "mnu_NouveauProduitService")
        '
        'mnu_ModifierProduitService
        '
        Me.mnu_ModifierProduitService.MergeIndex = 1
        Me.mnu_ModifierProduitService.Name = "mnu_ModifierProduitService"
        resources.ApplyResources(Me.mnu_ModifierProduitService, "mnu_ModifierProduitService")
        '
        'mnu_SupprimerProduitService
        '
        Me.mnu_SupprimerProduitService.MergeIndex = 2
        Me.mnu_SupprimerProduitService.Name = "mnu_SupprimerProduitService"
        resources.ApplyResources(Me.mnu_SupprimerProduitService, "mnu_SupprimerProduitService")
        '
        'mnut_Etape
        '
        Me.mnut_Etape.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_EtapeCourante, Me.mnu_sep_Etape_1, Me.mnu_ModifierEtape, Me.mnu_SupprimerEtape})
        Me.mnut_Etape.MergeIndex = 4
        Me.mnut_Etape.Name = "mnut_Etape"
        resources.ApplyResources(Me.mnut_Etape, "mnut_Etape")
        '
        'mnu_EtapeCourante
        '
        Me.mnu_EtapeCourante.MergeIndex = 0
        Me.mnu_EtapeCourante.Name = "mnu_EtapeCourante"
        resources.ApplyResources(Me.mnu_EtapeCourante, "mnu_EtapeCourante")
        '
        'mnu_sep_Etape_1
        '
        Me.mnu_sep_Etape_1.MergeIndex = 1
        Me.mnu_sep_Etape_1.Name = "mnu_sep_Etape_1"
        resources.ApplyResources(Me.mnu_sep_Etape_1, "mnu_sep_Etape_1")
        '
        'mnu_ModifierEtape
        '
        Me.mnu_ModifierEtape.MergeIndex = 2
        Me.mnu_ModifierEtape.Name = "mnu_ModifierEtape"
        resources.ApplyResources(Me.mnu_ModifierEtape, "mnu_ModifierEtape")
        '
        'mnu_SupprimerEtape
        '
        Me.mnu_SupprimerEtape.MergeIndex = 3
        Me.mnu_SupprimerEtape.Name = "mnu_SupprimerEtape"
        resources.ApplyResources(Me.mnu_SupprimerEtape, "mnu_SupprimerEtape")
        '
        'mnut_Contacts
        '
        Me.mnut_Contacts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauContact, Me.mnu_ModifierContact, Me.mnu_SupprimerContact, Me.mnu_sep_Contact_1, Me.mnu_AjouterFavorisContact, Me.mnu_RetirerFavorisContact})
        Me.mnut_Contacts.MergeIndex = 5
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
        'mnut_Actions
        '
        Me.mnut_Actions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauAction, Me.mnu_ModifierAction, Me.mnu_SupprimerAction})
        Me.mnut_Actions.MergeIndex = 6
        Me.mnut_Actions.Name = "mnut_Actions"
        resources.ApplyResources(Me.mnut_Actions, "mnut_Actions")
        '
        'mnu_NouveauAction
        '
        Me.mnu_NouveauAction.MergeIndex = 0
        Me.mnu_NouveauAction.Name = "mnu_NouveauAction"
        resources.ApplyResources(Me.mnu_NouveauAction, "mnu_NouveauAction")
        '
        'mnu_ModifierAction
        '
        Me.mnu_ModifierAction.MergeIndex = 1
        Me.mnu_ModifierAction.Name = "mnu_ModifierAction"
        resources.ApplyResources(Me.mnu_ModifierAction, "mnu_ModifierAction")
        '
        'mnu_SupprimerAction
        '
        Me.mnu_SupprimerAction.MergeIndex = 2
        Me.mnu_SupprimerAction.Name = "mnu_SupprimerAction"
        resources.ApplyResources(Me.mnu_SupprimerAction, "mnu_SupprimerAction")
        '
        'mnut_Partenaires
        '
        Me.mnut_Partenaires.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauPartenaire, Me.mnu_ModifierPartenaire, Me.mnu_SupprimerPartenaire})
        Me.mnut_Partenaires.MergeIndex = 7
        Me.mnut_Partenaires.Name = "mnut_Partenaires"
        resources.ApplyResources(Me.mnut_Partenaires, "mnut_Partenaires")
        '
        'mnu_NouveauPartenaire
        '
        Me.mnu_NouveauPartenaire.MergeIndex = 0
        Me.mnu_NouveauPartenaire.Name = "mnu_NouveauPartenaire"
        resources.ApplyResources(Me.mnu_NouveauPartenaire, "mnu_NouveauPartenaire")
        '
        'mnu_ModifierPartenaire
        '
        Me.mnu_ModifierPartenaire.MergeIndex = 1
        Me.mnu_ModifierPartenaire.Name = "mnu_ModifierPartenaire"
        resources.ApplyResources(Me.mnu_ModifierPartenaire, "mnu_ModifierPartenaire")
        '
        'mnu_SupprimerPartenaire
        '
        Me.mnu_SupprimerPartenaire.MergeIndex = 2
        Me.mnu_SupprimerPartenaire.Name = "mnu_SupprimerPartenaire"
        resources.ApplyResources(Me.mnu_SupprimerPartenaire, "mnu_SupprimerPartenaire")
        '
        'mnut_Concurrents
        '
        Me.mnut_Concurrents.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauConcurrent, Me.mnu_ModifierConcurrent, Me.mnu_SupprimerConcurrent})
        Me.mnut_Concurrents.MergeIndex = 8
        Me.mnut_Concurrents.Name = "mnut_Concurrents"
        resources.ApplyResources(Me.mnut_Concurrents, "mnut_Concurrents")
        '
        'mnu_NouveauConcurrent
        '
        Me.mnu_NouveauConcurrent.MergeIndex = 0
        Me.mnu_NouveauConcurrent.Name = "mnu_NouveauConcurrent"
        resources.ApplyResources(Me.mnu_NouveauConcurrent, "mnu_NouveauConcurrent")
        '
        'mnu_ModifierConcurrent
        '
        Me.mnu_ModifierConcurrent.MergeIndex = 1
        Me.mnu_ModifierConcurrent.Name = "mnu_ModifierConcurrent"
        resources.ApplyResources(Me.mnu_ModifierConcurrent, "mnu_ModifierConcurrent")
        '
        'mnu_SupprimerConcurrent
        '
        Me.mnu_SupprimerConcurrent.MergeIndex = 2
        Me.mnu_SupprimerConcurrent.Name = "mnu_SupprimerConcurrent"
        resources.ApplyResources(Me.mnu_SupprimerConcurrent, "mnu_SupprimerConcurrent")
        '
        'mnut_Memo
        '
        Me.mnut_Memo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauMemo, Me.mnu_ModifierMemo, Me.mnu_SupprimerMemo})
        Me.mnut_Memo.MergeIndex = 9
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
        'ts_Outils
        '
        Me.ts_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Outils_Enregistrer_Fermer, Me.btn_ts_Outils_Enregistrer, Me.btn_ts_Outils_Enregistrer_Nouveau, Me.ts_Outils_Sep2, Me.btn_ts_Outils_Supprimer, Me.ts_Outils_Sep3, Me.btn_ts_Outils_Apercu, Me.btn_ts_Outils_Imprimer, Me.ts_Outils_Sep1, Me.btn_ts_Outils_Couper, Me.btn_ts_Outils_Copier, Me.btn_ts_Outils_Coller, Me.ts_Outils_Sep5, Me.btn_ts_Outils_LivreBord_Precedent, Me.btn_ts_Outils_LivreBord_Suivant, Me.ts_Outils_Sep6, Me.btn_ts_Outils_Element_Premier, Me.btn_ts_Outils_Element_Precedent, Me.btn_ts_Outils_Element_Suivant, Me.btn_ts_Outils_Element_Dernier, Me.ts_Outils_Sep4, Me.btn_ts_Outils_Action_Nouveau_Rapide, Me.lbl_ts_Annule})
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
        'ts_Outils_Sep4
        '
        Me.ts_Outils_Sep4.Name = "ts_Outils_Sep4"
        resources.ApplyResources(Me.ts_Outils_Sep4, "ts_Outils_Sep4")
        '
        'btn_ts_Outils_Action_Nouveau_Rapide
        '
        Me.btn_ts_Outils_Action_Nouveau_Rapide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Outils_Action_Nouveau_Rapide.Image = resImages.action6
        resources.ApplyResources(Me.btn_ts_Outils_Action_Nouveau_Rapide, "btn_ts_Outils_Action_Nouveau_Rapide")
        Me.btn_ts_Outils_Action_Nouveau_Rapide.Name = "btn_ts_Outils_Action_Nouveau_Rapide"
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
        Me.ts_cat_Donnees.BackgroundImage = resImages.fond_bleuvert
        Me.ts_cat_Donnees.Controls.Add(Me.ts_Donnees)
        resources.ApplyResources(Me.ts_cat_Donnees, "ts_cat_Donnees")
        Me.ts_cat_Donnees.Name = "ts_cat_Donnees"
        '
        'ts_Donnees
        '
        Me.ts_Donnees.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ts_Donnees, "ts_Donnees")
        Me.ts_Donnees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Donnees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_General, Me.ts_btn_ListeContact, Me.ts_btn_ListeActions, Me.ts_btn_ListePartenaires, Me.ts_btn_ListeConcurrents})
        Me.ts_Donnees.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_Donnees.Name = "ts_Donnees"
        '
        'ts_btn_General
        '
        Me.ts_btn_General.CheckOnClick = True
        Me.ts_btn_General.Image = resImages.crm_accueil
        resources.ApplyResources(Me.ts_btn_General, "ts_btn_General")
        Me.ts_btn_General.Name = "ts_btn_General"
        '
        'ts_btn_ListeContact
        '
        Me.ts_btn_ListeContact.CheckOnClick = True
        Me.ts_btn_ListeContact.Image = resImages.crm_contact
        resources.ApplyResources(Me.ts_btn_ListeContact, "ts_btn_ListeContact")
        Me.ts_btn_ListeContact.Name = "ts_btn_ListeContact"
        '
        'ts_btn_ListeActions
        '
        Me.ts_btn_ListeActions.CheckOnClick = True
        Me.ts_btn_ListeActions.Image = resImages.crm_action
        resources.ApplyResources(Me.ts_btn_ListeActions, "ts_btn_ListeActions")
        Me.ts_btn_ListeActions.Name = "ts_btn_ListeActions"
        '
        'ts_btn_ListePartenaires
        '
        Me.ts_btn_ListePartenaires.CheckOnClick = True
        Me.ts_btn_ListePartenaires.Image = resImages.crm_partenaire
        resources.ApplyResources(Me.ts_btn_ListePartenaires, "ts_btn_ListePartenaires")
        Me.ts_btn_ListePartenaires.Name = "ts_btn_ListePartenaires"
        '
        'ts_btn_ListeConcurrents
        '
        Me.ts_btn_ListeConcurrents.CheckOnClick = True
        Me.ts_btn_ListeConcurrents.Image = resImages.crm_concurrent
        resources.ApplyResources(Me.ts_btn_ListeConcurrents, "ts_btn_ListeConcurrents")
        Me.ts_btn_ListeConcurrents.Name = "ts_btn_ListeConcurrents"
        '
        'frmDetailOpport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ongr_Opport)
        Me.Controls.Add(Me.Pan_bar_Outlook)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.mnur_Principal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnur_Principal
        Me.MaximizeBox = False
        Me.Name = "frmDetailOpport"
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Opport.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.pan_Produit.ResumeLayout(False)
        Me.pan_Produit.PerformLayout()
        CType(Me.gri_ListeOpportProd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeProduitService.ResumeLayout(False)
        Me.ts_Produit.ResumeLayout(False)
        Me.ts_Produit.PerformLayout()
        Me.pan_EtapeVente.ResumeLayout(False)
        Me.pan_EtapeVente.PerformLayout()
        CType(Me.gri_ListeOpportEtape, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeEtape.ResumeLayout(False)
        Me.ts_EtapeVente.ResumeLayout(False)
        Me.ts_EtapeVente.PerformLayout()
        Me.ong_Detail.ResumeLayout(False)
        Me.ong_Notes.ResumeLayout(False)
        Me.pan_ListeMemo_Bas.ResumeLayout(False)
        Me.popr_ts_ListeMemo.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.PerformLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ListeMemo_Entete.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ong_ListeContacts.ResumeLayout(False)
        Me.ong_ListeContacts.PerformLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeContact.ResumeLayout(False)
        Me.ts_Contacts.ResumeLayout(False)
        Me.ts_Contacts.PerformLayout()
        Me.ong_ListePartenaires.ResumeLayout(False)
        Me.ong_ListePartenaires.PerformLayout()
        CType(Me.gri_ListeOpportPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListePartenaire.ResumeLayout(False)
        Me.ts_Partenaire.ResumeLayout(False)
        Me.ts_Partenaire.PerformLayout()
        Me.ong_ListeConcurrents.ResumeLayout(False)
        Me.ong_ListeConcurrents.PerformLayout()
        CType(Me.gri_ListeOpportConc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeConcurrent.ResumeLayout(False)
        Me.ts_Concurrent.ResumeLayout(False)
        Me.ts_Concurrent.PerformLayout()
        Me.ong_ListeActions.ResumeLayout(False)
        Me.ong_ListeActions.PerformLayout()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeAction.ResumeLayout(False)
        Me.ts_Action.ResumeLayout(False)
        Me.ts_Action.PerformLayout()
        Me.pan_Filtre_Actions.ResumeLayout(False)
        Me.pan_Filtre_Actions.PerformLayout()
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
