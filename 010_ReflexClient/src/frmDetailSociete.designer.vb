Partial Class frmDetailSociete
    Inherits System.Windows.Forms.Form

    'Windows Form Designer
    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDetailSociete))
        Me.SplitContainer_Devis = New System.Windows.Forms.SplitContainer()
        Me.lst_Cubes = New System.Windows.Forms.ListBox()
        Me.ts_Cubes = New System.Windows.Forms.ToolStrip()
        Me.ts_Cubes_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.btn_ts_Cubes_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Cubes_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Cubes_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.ts_Cubes_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Cubes_Voir = New System.Windows.Forms.ToolStripButton()
        Me.lst_ListesCube = New System.Windows.Forms.ListBox()
        Me.ts_ListesCube = New System.Windows.Forms.ToolStrip()
        Me.ts_ListesCube_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.btn_ts_ListesCube_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_ListesCube_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_ListesCube_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.ts_ListesCube_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_ListesCube_Voir = New System.Windows.Forms.ToolStripButton()
        Me.bar_Statut = New System.Windows.Forms.StatusBar()
        Me.bar_Statut_PanelUser = New System.Windows.Forms.StatusBarPanel()
        Me.bar_Statut_PanelListe = New System.Windows.Forms.StatusBarPanel()
        Me.bar_Statut_PanelMsg = New System.Windows.Forms.StatusBarPanel()
        Me.ongr_Societe = New System.Windows.Forms.TabControl()
        Me.ong_General = New System.Windows.Forms.TabPage()
        Me.pan_google_maps_recherches = New System.Windows.Forms.Panel()
        Me.lnk_google_maps_satellite_ville = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_satellite = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_location_voitures_ville = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_restaurants_ville = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_hotels_ville = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_location_voitures = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_restaurants = New System.Windows.Forms.LinkLabel()
        Me.lbl_google_maps = New System.Windows.Forms.Label()
        Me.lnk_google_maps_hotels = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_ville = New System.Windows.Forms.LinkLabel()
        Me.cbo_Validite = New CalreVo.Controls.VSComboBox()
        Me.txt_Cod_societe_erp = New CalreVo.Controls.VSTextBox()
        Me.txt_type_relation = New CalreVo.Controls.VSTextBox()
        Me.txt_Memo_Groupe = New CalreVo.Controls.VSTextBox()
        Me.pic_google_maps_Recherches = New System.Windows.Forms.PictureBox()
        Me.lnk_google_maps_entreprise = New System.Windows.Forms.LinkLabel()
        Me.lnk_google_maps_adresse = New System.Windows.Forms.LinkLabel()
        Me.btn_Doublons = New System.Windows.Forms.Button()
        Me.lnk_carto2 = New System.Windows.Forms.LinkLabel()
        Me.lnk_carto1 = New System.Windows.Forms.LinkLabel()
        Me.lnk_societe_com = New System.Windows.Forms.LinkLabel()
        Me.txt_Groupe = New CalreVo.Controls.VSTextBox()
        Me.txt_Departement = New CalreVo.Controls.VSTextBox()
        Me.cbo_Sect_activite_3 = New CalreVo.Controls.VSComboBox()
        Me.cbo_Sect_activite_2 = New CalreVo.Controls.VSComboBox()
        Me.lin_General_2 = New CalreVo.Controls.VSLine()
        Me.cbo_Dern_Etat = New CalreVo.Controls.VSComboBox()
        Me.cbo_Sect_geo = New CalreVo.Controls.VSComboBox()
        Me.txt_Contact_Principal = New CalreVo.Controls.VSTextBox()
        Me.cbo_Pays = New CalreVo.Controls.VSComboBox()
        Me.txt_Adresse_3 = New CalreVo.Controls.VSTextBox()
        Me.txt_Adresse_1 = New CalreVo.Controls.VSTextBox()
        Me.txt_Adresse_2 = New CalreVo.Controls.VSTextBox()
        Me.txt_Ville = New CalreVo.Controls.VSTextBox()
        Me.txt_Code_postal = New CalreVo.Controls.VSTextBox()
        Me.cbo_Potentiel = New CalreVo.Controls.VSComboBox()
        Me.cbo_Ambiance = New CalreVo.Controls.VSComboBox()
        Me.cbo_Categorie = New CalreVo.Controls.VSComboBox()
        Me.txt_Memo_Sect_activite = New CalreVo.Controls.VSTextBox()
        Me.cbo_Sect_activite = New CalreVo.Controls.VSComboBox()
        Me.txt_Teleph_princip = New CalreVo.Controls.VSPhoneTextBox()
        Me.txt_Teleph_second = New CalreVo.Controls.VSPhoneTextBox()
        Me.txt_site_web = New CalreVo.Controls.VSTextBox()
        Me.txt_FAx = New CalreVo.Controls.VSPhoneTextBox()
        Me.txt_email = New CalreVo.Controls.VSEmailTextBox()
        Me.txt_Societe = New CalreVo.Controls.VSTextBox()
        Me.txt_Region = New CalreVo.Controls.VSTextBox()
        Me.txt_Etat_Province = New CalreVo.Controls.VSTextBox()
        Me.lin_General_1 = New CalreVo.Controls.VSLine()
        Me.lis_Commune = New System.Windows.Forms.ListBox()
        Me.ong_Detail = New System.Windows.Forms.TabPage()
        Me.cbo_Echeance = New CalreVo.Controls.VSComboBox()
        Me.cbo_Mode_Reglement = New CalreVo.Controls.VSComboBox()
        Me.txt_Montant_Encours = New CalreVo.Controls.VSTextBox()
        Me.txt_Plafond_Autorise = New CalreVo.Controls.VSTextBox()
        Me.txt_Effectif = New CalreVo.Controls.VSTextBox()
        Me.cbo_Commercial = New CalreVo.Controls.VSComboBox()
        Me.VsLine2 = New CalreVo.Controls.VSLine()
        Me.txt_Cod_fin_siret = New CalreVo.Controls.VSTextBox()
        Me.dat_date_creation = New CalreVo.Controls.VSDateTimeBox()
        Me.txt_Cod_Naf = New CalreVo.Controls.VSTextBox()
        Me.txt_Lib_Naf = New CalreVo.Controls.VSTextBox()
        Me.VsLine1 = New CalreVo.Controls.VSLine()
        Me.txt_Memo_Origine = New CalreVo.Controls.VSTextBox()
        Me.cbo_origine = New CalreVo.Controls.VSComboBox()
        Me.cbo_Suivi_affaire = New CalreVo.Controls.VSComboBox()
        Me.txt_Financier = New CalreVo.Controls.VSTextBox()
        Me.cbo_Score = New CalreVo.Controls.VSComboBox()
        Me.txt_Annee_score = New CalreVo.Controls.VSTextBox()
        Me.txt_Annee_dern_res = New CalreVo.Controls.VSTextBox()
        Me.txt_dern_res = New CalreVo.Controls.VSTextBox()
        Me.txt_Annee_dern_CA = New CalreVo.Controls.VSTextBox()
        Me.txt_Dern_CA_connu = New CalreVo.Controls.VSTextBox()
        Me.txt_Cod_siren = New CalreVo.Controls.VSTextBox()
        Me.cbo_Forme_juridique = New CalreVo.Controls.VSComboBox()
        Me.cbo_Commercial_2 = New CalreVo.Controls.VSComboBox()
        Me.cbo_Commercial_3 = New CalreVo.Controls.VSComboBox()
        Me.ong_ListePartenaires = New System.Windows.Forms.TabPage()
        Me.gri_ListePart = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListePartenaire = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_ModifierPartenaire = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Partenaire = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Partenaire_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Partenaire_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.ong_ListeConcurrents = New System.Windows.Forms.TabPage()
        Me.gri_ListeConc = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeConcurrent = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_ModifierConcurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Concurrent = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Concurrent_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Concurrent_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.ong_Notes = New System.Windows.Forms.TabPage()
        Me.pan_ListeMemo_Bas = New System.Windows.Forms.Panel()
        Me.txt_VisuMemo = New System.Windows.Forms.RichTextBox()
        Me.popr_ts_ListeMemo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_nouveauMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.lvw_PJ = New System.Windows.Forms.ListView()
        Me.Split_Memo = New System.Windows.Forms.Splitter()
        Me.pan_ListeMemo_Haut = New System.Windows.Forms.Panel()
        Me.gri_ListeMemo = New CalreVo.Controls.VSDataGrid()
        Me.pan_ListeMemo_Entete = New System.Windows.Forms.Panel()
        Me.cbo_UserCreationMemo = New CalreVo.Controls.VSComboBox()
        Me.cbo_CategorieMemo = New CalreVo.Controls.VSComboBox()
        Me.ts_Notes = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Memo_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Memo_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Memo_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.ong_ListeEtablissements = New System.Windows.Forms.TabPage()
        Me.gri_ListeEtablis = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeEtablis = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Etablis = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Etablis_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Etablis_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Etablis_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Etablis_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.ong_ListeFiliales = New System.Windows.Forms.TabPage()
        Me.pan_Filiales = New System.Windows.Forms.Panel()
        Me.dia_Filiale = New CalreVo.Controls.VSDiagram1()
        Me.ima_Relation = New System.Windows.Forms.ImageList(Me.components)
        Me.ts_Filiale = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Filiale_Recentrer = New System.Windows.Forms.ToolStripButton()
        Me.sep_ts_Filiale_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Filiale_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Filiale_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Filiale_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.sep_ts_Filiale_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbo_ts_Filiale_Filtre = New System.Windows.Forms.ToolStripComboBox()
        Me.lbl_ts_Filiale_Filtre = New System.Windows.Forms.ToolStripLabel()
        Me.lbl_ts_Filiale_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.ong_ListeContacts = New System.Windows.Forms.TabPage()
        Me.gri_ListeContact = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeContact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_sep_ListeContact_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.pop_ts_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Contacts = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Contact_Favoris_Retirer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Contact_Favoris_Ajouter = New System.Windows.Forms.ToolStripButton()
        Me.sep_ts_Contact_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Contact_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Contact_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Contact_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Contact_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.ong_ListeOpportunites = New System.Windows.Forms.TabPage()
        Me.gri_ListeOpport = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeOpport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauOpport = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierOpport = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerOpport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Opport = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Opport_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Opport_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Opport_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Opport_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.pan_ListeOpport_1 = New System.Windows.Forms.Panel()
        Me.cbo_VoirOpport = New CalreVo.Controls.VSComboBox()
        Me.chk_FiltreOpport_Societe = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chk_FiltreOpport_Cloture = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreOpport_Conc = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreOpport_Part = New System.Windows.Forms.CheckBox()
        Me.ong_ListeActions = New System.Windows.Forms.TabPage()
        Me.gri_ListeAction = New CalreVo.Controls.VSDataGrid()
        Me.popr_ts_ListeAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_EtatAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_EtatAction_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_EtatAction_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_EtatAction_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_EtatAction_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ActionAfaire = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_PrioriteAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_PrioriteAction_0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_PrioriteAction_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_PrioriteAction_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_sep_action_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.pop_ts_NouveauAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts_Action = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Action_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Action_Modifier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Action_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Action_Titre = New System.Windows.Forms.ToolStripLabel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chk_FiltreAction_Etat3 = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreAction_Etat2 = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreAction_Etat1 = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreAction_Etat0 = New System.Windows.Forms.CheckBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.chk_FiltreAction_Famille4 = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreAction_Famille5 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chk_FiltreAction_Famille6 = New System.Windows.Forms.CheckBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.chk_FiltreAction_Famille3 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chk_FiltreAction_Famille2 = New System.Windows.Forms.CheckBox()
        Me.chk_FiltreAction_Retard = New System.Windows.Forms.CheckBox()
        Me.btn_InitRechercherAction = New System.Windows.Forms.Button()
        Me.btn_RechercherAction = New System.Windows.Forms.Button()
        Me.txt_RechercherAction = New CalreVo.Controls.VSTextBox()
        Me.dat_DateAction = New CalreVo.Controls.VSDateTimeBox()
        Me.cbo_VoirAction = New CalreVo.Controls.VSComboBox()
        Me.dat_DateEcheanceAction = New CalreVo.Controls.VSDateTimeBox()
        Me.chk_FiltreAction_Famille1 = New System.Windows.Forms.CheckBox()
        Me.ong_Cubes = New System.Windows.Forms.TabPage()
        Me.ong_Meta = New System.Windows.Forms.TabPage()
        Me.mnur_Principal = New System.Windows.Forms.MenuStrip()
        Me.mnut_Fichier = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Enregistrer_Fermer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Enregistrer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Enregistrer_Nouveau = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Fichier_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Supprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Reactiver = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Fichier_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Configurer_Impression = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Apercu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Imprimer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Fichier_3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Quitter = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Edition = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Couper = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Copier = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Coller = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Edition_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_SelectionnerTout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Affichage = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerA = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerGeneral = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerFiliales = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerContacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerOpportunites = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerActions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerPartenaires = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_AllerConcurrents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Affichage_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_Precedent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Element_Precedent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Element_Premier = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Suivant = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Element_Suivant = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Element_Dernier = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Affichage_2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_BarreOutlook = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_BarreOutils = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_BarreStatut = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Etablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerEtablis = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Filiales = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Filiales_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_RecentrerFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Contacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_sep_Contacts_1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_AjouterFavorisContacts = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Actions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Opportunites = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauOpportunite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierOpportunite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerOpportunite = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Partenaires = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierPartenaire = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Concurrents = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierConcurrent = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Memo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnut_Cube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_VoirCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_Cube_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_VoirListeCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_NouveauListeCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_ModifierListeCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_SupprimerListeCube = New System.Windows.Forms.ToolStripMenuItem()
        Me.popr_ts_DiagramFiliale = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_ModifierFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_SupprimerFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.pop_ts_RecentrerFiliale = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.ts_Outils = New System.Windows.Forms.ToolStrip()
        Me.btn_ts_Outils_Enregistrer_Fermer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Enregistrer = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Enregistrer_Nouveau = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_Supprimer = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_Apercu = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Imprimer = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_Couper = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Copier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Coller = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_LivreBord_Precedent = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_LivreBord_Suivant = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_Element_Premier = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Element_Precedent = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Element_Suivant = New System.Windows.Forms.ToolStripButton()
        Me.btn_ts_Outils_Element_Dernier = New System.Windows.Forms.ToolStripButton()
        Me.ts_Outils_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_ts_Outils_Action_Nouveau_Rapide = New System.Windows.Forms.ToolStripButton()
        Me.lbl_ts_Annule = New System.Windows.Forms.ToolStripLabel()
        Me.Pan_bar_Outlook = New System.Windows.Forms.Panel()
        Me.ts_bar_Outlook = New Calrevo.Controls.VSTabControl()
        Me.ts_cat_Donnees = New System.Windows.Forms.TabPage()
        Me.ts_Donnees = New System.Windows.Forms.ToolStrip()
        Me.ts_btn_General = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeEtablissements = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeFiliales = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeContact = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeOpportunites = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeActions = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListePartenaires = New System.Windows.Forms.ToolStripButton()
        Me.ts_btn_ListeConcurrents = New System.Windows.Forms.ToolStripButton()
        Me.ts_sep1_Donnees = New System.Windows.Forms.ToolStripSeparator()
        Me.SplitContainer_Devis.Panel1.SuspendLayout()
        Me.SplitContainer_Devis.Panel2.SuspendLayout()
        Me.SplitContainer_Devis.SuspendLayout()
        Me.ts_Cubes.SuspendLayout()
        Me.ts_ListesCube.SuspendLayout()
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ongr_Societe.SuspendLayout()
        Me.ong_General.SuspendLayout()
        Me.pan_google_maps_recherches.SuspendLayout()
        CType(Me.pic_google_maps_Recherches, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Detail.SuspendLayout()
        Me.ong_ListePartenaires.SuspendLayout()
        CType(Me.gri_ListePart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListePartenaire.SuspendLayout()
        Me.ts_Partenaire.SuspendLayout()
        Me.ong_ListeConcurrents.SuspendLayout()
        CType(Me.gri_ListeConc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeConcurrent.SuspendLayout()
        Me.ts_Concurrent.SuspendLayout()
        Me.ong_Notes.SuspendLayout()
        Me.pan_ListeMemo_Bas.SuspendLayout()
        Me.popr_ts_ListeMemo.SuspendLayout()
        Me.pan_ListeMemo_Haut.SuspendLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_ListeMemo_Entete.SuspendLayout()
        Me.ts_Notes.SuspendLayout()
        Me.ong_ListeEtablissements.SuspendLayout()
        CType(Me.gri_ListeEtablis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeEtablis.SuspendLayout()
        Me.ts_Etablis.SuspendLayout()
        Me.ong_ListeFiliales.SuspendLayout()
        Me.pan_Filiales.SuspendLayout()
        Me.ts_Filiale.SuspendLayout()
        Me.ong_ListeContacts.SuspendLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeContact.SuspendLayout()
        Me.ts_Contacts.SuspendLayout()
        Me.ong_ListeOpportunites.SuspendLayout()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.popr_ts_ListeOpport.SuspendLayout()
        Me.ts_Opport.SuspendLayout()
        Me.pan_ListeOpport_1.SuspendLayout()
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
        Me.ong_Cubes.SuspendLayout()
        Me.mnur_Principal.SuspendLayout()
        Me.popr_ts_DiagramFiliale.SuspendLayout()
        Me.ts_Outils.SuspendLayout()
        Me.Pan_bar_Outlook.SuspendLayout()
        Me.ts_bar_Outlook.SuspendLayout()
        Me.ts_cat_Donnees.SuspendLayout()
        Me.ts_Donnees.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer_Devis
        '
        Me.SplitContainer_Devis.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.SplitContainer_Devis, "SplitContainer_Devis")
        Me.SplitContainer_Devis.Name = "SplitContainer_Devis"
        '
        'SplitContainer_Devis.Panel1
        '
        Me.SplitContainer_Devis.Panel1.Controls.Add(Me.lst_Cubes)
        Me.SplitContainer_Devis.Panel1.Controls.Add(Me.ts_Cubes)
        '
        'SplitContainer_Devis.Panel2
        '
        Me.SplitContainer_Devis.Panel2.Controls.Add(Me.lst_ListesCube)
        Me.SplitContainer_Devis.Panel2.Controls.Add(Me.ts_ListesCube)
        '
        'lst_Cubes
        '
        resources.ApplyResources(Me.lst_Cubes, "lst_Cubes")
        Me.lst_Cubes.FormattingEnabled = True
        Me.lst_Cubes.Name = "lst_Cubes"
        Me.lst_Cubes.Sorted = True
        '
        'ts_Cubes
        '
        Me.ts_Cubes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Cubes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Cubes_Titre, Me.btn_ts_Cubes_Supprimer, Me.btn_ts_Cubes_Modifier, Me.btn_ts_Cubes_Nouveau, Me.ts_Cubes_Sep1, Me.btn_ts_Cubes_Voir})
        resources.ApplyResources(Me.ts_Cubes, "ts_Cubes")
        Me.ts_Cubes.Name = "ts_Cubes"
        '
        'ts_Cubes_Titre
        '
        Me.ts_Cubes_Titre.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ts_Cubes_Titre.Name = "ts_Cubes_Titre"
        resources.ApplyResources(Me.ts_Cubes_Titre, "ts_Cubes_Titre")
        '
        'btn_ts_Cubes_Supprimer
        '
        Me.btn_ts_Cubes_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Cubes_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Cubes_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Cubes_Supprimer, "btn_ts_Cubes_Supprimer")
        Me.btn_ts_Cubes_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Cubes_Supprimer.Name = "btn_ts_Cubes_Supprimer"
        '
        'btn_ts_Cubes_Modifier
        '
        Me.btn_ts_Cubes_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Cubes_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Cubes_Modifier, "btn_ts_Cubes_Modifier")
        Me.btn_ts_Cubes_Modifier.Name = "btn_ts_Cubes_Modifier"
        '
        'btn_ts_Cubes_Nouveau
        '
        Me.btn_ts_Cubes_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Cubes_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Cubes_Nouveau, "btn_ts_Cubes_Nouveau")
        Me.btn_ts_Cubes_Nouveau.Name = "btn_ts_Cubes_Nouveau"
        '
        'ts_Cubes_Sep1
        '
        Me.ts_Cubes_Sep1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_Cubes_Sep1.Name = "ts_Cubes_Sep1"
        resources.ApplyResources(Me.ts_Cubes_Sep1, "ts_Cubes_Sep1")
        '
        'btn_ts_Cubes_Voir
        '
        Me.btn_ts_Cubes_Voir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_Cubes_Voir, "btn_ts_Cubes_Voir")
        Me.btn_ts_Cubes_Voir.Image = resImages.cube
        Me.btn_ts_Cubes_Voir.Name = "btn_ts_Cubes_Voir"
        '
        'lst_ListesCube
        '
        resources.ApplyResources(Me.lst_ListesCube, "lst_ListesCube")
        Me.lst_ListesCube.FormattingEnabled = True
        Me.lst_ListesCube.Name = "lst_ListesCube"
        Me.lst_ListesCube.Sorted = True
        '
        'ts_ListesCube
        '
        Me.ts_ListesCube.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_ListesCube.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_ListesCube_Titre, Me.btn_ts_ListesCube_Supprimer, Me.btn_ts_ListesCube_Modifier, Me.btn_ts_ListesCube_Nouveau, Me.ts_ListesCube_Sep1, Me.btn_ts_ListesCube_Voir})
        resources.ApplyResources(Me.ts_ListesCube, "ts_ListesCube")
        Me.ts_ListesCube.Name = "ts_ListesCube"
        '
        'ts_ListesCube_Titre
        '
        Me.ts_ListesCube_Titre.Margin = New System.Windows.Forms.Padding(10, 1, 0, 2)
        Me.ts_ListesCube_Titre.Name = "ts_ListesCube_Titre"
        resources.ApplyResources(Me.ts_ListesCube_Titre, "ts_ListesCube_Titre")
        '
        'btn_ts_ListesCube_Supprimer
        '
        Me.btn_ts_ListesCube_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_ListesCube_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_ListesCube_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_ListesCube_Supprimer, "btn_ts_ListesCube_Supprimer")
        Me.btn_ts_ListesCube_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_ListesCube_Supprimer.Name = "btn_ts_ListesCube_Supprimer"
        '
        'btn_ts_ListesCube_Modifier
        '
        Me.btn_ts_ListesCube_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_ListesCube_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_ListesCube_Modifier, "btn_ts_ListesCube_Modifier")
        Me.btn_ts_ListesCube_Modifier.Name = "btn_ts_ListesCube_Modifier"
        '
        'btn_ts_ListesCube_Nouveau
        '
        Me.btn_ts_ListesCube_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_ListesCube_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_ListesCube_Nouveau, "btn_ts_ListesCube_Nouveau")
        Me.btn_ts_ListesCube_Nouveau.Name = "btn_ts_ListesCube_Nouveau"
        '
        'ts_ListesCube_Sep1
        '
        Me.ts_ListesCube_Sep1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ts_ListesCube_Sep1.Name = "ts_ListesCube_Sep1"
        resources.ApplyResources(Me.ts_ListesCube_Sep1, "ts_ListesCube_Sep1")
        '
        'btn_ts_ListesCube_Voir
        '
        Me.btn_ts_ListesCube_Voir.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.btn_ts_ListesCube_Voir, "btn_ts_ListesCube_Voir")
        Me.btn_ts_ListesCube_Voir.Image = resImages.Liste
        Me.btn_ts_ListesCube_Voir.Name = "btn_ts_ListesCube_Voir"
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
        'ongr_Societe
        '
        Me.ongr_Societe.Controls.Add(Me.ong_General)
        Me.ongr_Societe.Controls.Add(Me.ong_Detail)
        Me.ongr_Societe.Controls.Add(Me.ong_ListePartenaires)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeConcurrents)
        Me.ongr_Societe.Controls.Add(Me.ong_Notes)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeEtablissements)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeFiliales)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeContacts)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeOpportunites)
        Me.ongr_Societe.Controls.Add(Me.ong_ListeActions)
        Me.ongr_Societe.Controls.Add(Me.ong_Cubes)
        Me.ongr_Societe.Controls.Add(Me.ong_Meta)
        resources.ApplyResources(Me.ongr_Societe, "ongr_Societe")
        Me.ongr_Societe.Name = "ongr_Societe"
        Me.ongr_Societe.SelectedIndex = 0
        '
        'ong_General
        '
        Me.ong_General.BackColor = System.Drawing.Color.Transparent
        Me.ong_General.Controls.Add(Me.pan_google_maps_recherches)
        Me.ong_General.Controls.Add(Me.cbo_Validite)
        Me.ong_General.Controls.Add(Me.txt_Cod_societe_erp)
        Me.ong_General.Controls.Add(Me.txt_type_relation)
        Me.ong_General.Controls.Add(Me.txt_Memo_Groupe)
        Me.ong_General.Controls.Add(Me.pic_google_maps_Recherches)
        Me.ong_General.Controls.Add(Me.lnk_google_maps_entreprise)
        Me.ong_General.Controls.Add(Me.lnk_google_maps_adresse)
        Me.ong_General.Controls.Add(Me.btn_Doublons)
        Me.ong_General.Controls.Add(Me.lnk_carto2)
        Me.ong_General.Controls.Add(Me.lnk_carto1)
        Me.ong_General.Controls.Add(Me.lnk_societe_com)
        Me.ong_General.Controls.Add(Me.txt_Groupe)
        Me.ong_General.Controls.Add(Me.txt_Departement)
        Me.ong_General.Controls.Add(Me.cbo_Sect_activite_3)
        Me.ong_General.Controls.Add(Me.cbo_Sect_activite_2)
        Me.ong_General.Controls.Add(Me.lin_General_2)
        Me.ong_General.Controls.Add(Me.cbo_Dern_Etat)
        Me.ong_General.Controls.Add(Me.cbo_Sect_geo)
        Me.ong_General.Controls.Add(Me.txt_Contact_Principal)
        Me.ong_General.Controls.Add(Me.cbo_Pays)
        Me.ong_General.Controls.Add(Me.txt_Adresse_3)
        Me.ong_General.Controls.Add(Me.txt_Adresse_1)
        Me.ong_General.Controls.Add(Me.txt_Adresse_2)
        Me.ong_General.Controls.Add(Me.txt_Ville)
        Me.ong_General.Controls.Add(Me.txt_Code_postal)
        Me.ong_General.Controls.Add(Me.cbo_Potentiel)
        Me.ong_General.Controls.Add(Me.cbo_Ambiance)
        Me.ong_General.Controls.Add(Me.cbo_Categorie)
        Me.ong_General.Controls.Add(Me.txt_Memo_Sect_activite)
        Me.ong_General.Controls.Add(Me.cbo_Sect_activite)
        Me.ong_General.Controls.Add(Me.txt_Teleph_princip)
        Me.ong_General.Controls.Add(Me.txt_Teleph_second)
        Me.ong_General.Controls.Add(Me.txt_site_web)
        Me.ong_General.Controls.Add(Me.txt_FAx)
        Me.ong_General.Controls.Add(Me.txt_email)
        Me.ong_General.Controls.Add(Me.txt_Societe)
        Me.ong_General.Controls.Add(Me.txt_Region)
        Me.ong_General.Controls.Add(Me.txt_Etat_Province)
        Me.ong_General.Controls.Add(Me.lin_General_1)
        Me.ong_General.Controls.Add(Me.lis_Commune)
        resources.ApplyResources(Me.ong_General, "ong_General")
        Me.ong_General.Name = "ong_General"
        Me.ong_General.UseVisualStyleBackColor = True
        '
        'pan_google_maps_recherches
        '
        Me.pan_google_maps_recherches.BackgroundImage = resImages.fond_jaune
        resources.ApplyResources(Me.pan_google_maps_recherches, "pan_google_maps_recherches")
        Me.pan_google_maps_recherches.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_satellite_ville)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_satellite)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_location_voitures_ville)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_restaurants_ville)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_hotels_ville)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_location_voitures)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_restaurants)
        Me.pan_google_maps_recherches.Controls.Add(Me.lbl_google_maps)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_hotels)
        Me.pan_google_maps_recherches.Controls.Add(Me.lnk_google_maps_ville)
        Me.pan_google_maps_recherches.Name = "pan_google_maps_recherches"
        '
        'lnk_google_maps_satellite_ville
        '
        Me.lnk_google_maps_satellite_ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_satellite_ville, "lnk_google_maps_satellite_ville")
        Me.lnk_google_maps_satellite_ville.Name = "lnk_google_maps_satellite_ville"
        Me.lnk_google_maps_satellite_ville.TabStop = True
        Me.lnk_google_maps_satellite_ville.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_satellite
        '
        Me.lnk_google_maps_satellite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_satellite, "lnk_google_maps_satellite")
        Me.lnk_google_maps_satellite.Name = "lnk_google_maps_satellite"
        Me.lnk_google_maps_satellite.TabStop = True
        Me.lnk_google_maps_satellite.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_location_voitures_ville
        '
        Me.lnk_google_maps_location_voitures_ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_location_voitures_ville, "lnk_google_maps_location_voitures_ville")
        Me.lnk_google_maps_location_voitures_ville.Name = "lnk_google_maps_location_voitures_ville"
        Me.lnk_google_maps_location_voitures_ville.TabStop = True
        Me.lnk_google_maps_location_voitures_ville.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_restaurants_ville
        '
        Me.lnk_google_maps_restaurants_ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_restaurants_ville, "lnk_google_maps_restaurants_ville")
        Me.lnk_google_maps_restaurants_ville.Name = "lnk_google_maps_restaurants_ville"
        Me.lnk_google_maps_restaurants_ville.TabStop = True
        Me.lnk_google_maps_restaurants_ville.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_hotels_ville
        '
        Me.lnk_google_maps_hotels_ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_hotels_ville, "lnk_google_maps_hotels_ville")
        Me.lnk_google_maps_hotels_ville.Name = "lnk_google_maps_hotels_ville"
        Me.lnk_google_maps_hotels_ville.TabStop = True
        Me.lnk_google_maps_hotels_ville.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_location_voitures
        '
        Me.lnk_google_maps_location_voitures.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_location_voitures, "lnk_google_maps_location_voitures")
        Me.lnk_google_maps_location_voitures.Name = "lnk_google_maps_location_voitures"
        Me.lnk_google_maps_location_voitures.TabStop = True
        Me.lnk_google_maps_location_voitures.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_restaurants
        '
        Me.lnk_google_maps_restaurants.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_restaurants, "lnk_google_maps_restaurants")
        Me.lnk_google_maps_restaurants.Name = "lnk_google_maps_restaurants"
        Me.lnk_google_maps_restaurants.TabStop = True
        Me.lnk_google_maps_restaurants.UseCompatibleTextRendering = True
        '
        'lbl_google_maps
        '
        resources.ApplyResources(Me.lbl_google_maps, "lbl_google_maps")
        Me.lbl_google_maps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_google_maps.Name = "lbl_google_maps"
        '
        'lnk_google_maps_hotels
        '
        Me.lnk_google_maps_hotels.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_hotels, "lnk_google_maps_hotels")
        Me.lnk_google_maps_hotels.Name = "lnk_google_maps_hotels"
        Me.lnk_google_maps_hotels.TabStop = True
        Me.lnk_google_maps_hotels.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_ville
        '
        Me.lnk_google_maps_ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_ville, "lnk_google_maps_ville")
        Me.lnk_google_maps_ville.Name = "lnk_google_maps_ville"
        Me.lnk_google_maps_ville.TabStop = True
        Me.lnk_google_maps_ville.UseCompatibleTextRendering = True
        '
        'cbo_Validite
        '
        Me.cbo_Validite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Validite, "cbo_Validite")
        Me.cbo_Validite.ImageList = Nothing
        Me.cbo_Validite.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Validite.LbtnButtonEnabled = False
        Me.cbo_Validite.Name = "cbo_Validite"
        Me.cbo_Validite.RbtnButtonEnabled = False
        '
        'txt_Cod_societe_erp
        '
        Me.txt_Cod_societe_erp.Autoscaling = True
        Me.txt_Cod_societe_erp.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Cod_societe_erp, "txt_Cod_societe_erp")
        Me.txt_Cod_societe_erp.MinValue = -2147483648
        Me.txt_Cod_societe_erp.Name = "txt_Cod_societe_erp"
        Me.txt_Cod_societe_erp.ReadOnly = True
        '
        'txt_type_relation
        '
        Me.txt_type_relation.Autoscaling = True
        Me.txt_type_relation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_type_relation, "txt_type_relation")
        Me.txt_type_relation.CausesValidation = False
        Me.txt_type_relation.MinValue = -2147483648
        Me.txt_type_relation.Name = "txt_type_relation"
        Me.txt_type_relation.RbtnImage = CType(resources.GetObject("txt_type_relation.RbtnImage"), System.Drawing.Image)
        Me.txt_type_relation.RbtnVisible = True
        Me.txt_type_relation.ReadOnly = True
        '
        'txt_Memo_Groupe
        '
        Me.txt_Memo_Groupe.Autoscaling = True
        Me.txt_Memo_Groupe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Memo_Groupe, "txt_Memo_Groupe")
        Me.txt_Memo_Groupe.MinValue = -2147483648
        Me.txt_Memo_Groupe.Multiline = True
        Me.txt_Memo_Groupe.Name = "txt_Memo_Groupe"
        '
        'pic_google_maps_Recherches
        '
        resources.ApplyResources(Me.pic_google_maps_Recherches, "pic_google_maps_Recherches")
        Me.pic_google_maps_Recherches.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_google_maps_Recherches.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pic_google_maps_Recherches.Image = resImages.flecheEtape
        Me.pic_google_maps_Recherches.Name = "pic_google_maps_Recherches"
        Me.pic_google_maps_Recherches.TabStop = False
        '
        'lnk_google_maps_entreprise
        '
        Me.lnk_google_maps_entreprise.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_entreprise, "lnk_google_maps_entreprise")
        Me.lnk_google_maps_entreprise.Name = "lnk_google_maps_entreprise"
        Me.lnk_google_maps_entreprise.TabStop = True
        Me.lnk_google_maps_entreprise.UseCompatibleTextRendering = True
        '
        'lnk_google_maps_adresse
        '
        Me.lnk_google_maps_adresse.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_google_maps_adresse, "lnk_google_maps_adresse")
        Me.lnk_google_maps_adresse.Name = "lnk_google_maps_adresse"
        Me.lnk_google_maps_adresse.TabStop = True
        Me.lnk_google_maps_adresse.UseCompatibleTextRendering = True
        '
        'btn_Doublons
        '
        resources.ApplyResources(Me.btn_Doublons, "btn_Doublons")
        Me.btn_Doublons.Name = "btn_Doublons"
        '
        'lnk_carto2
        '
        Me.lnk_carto2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_carto2, "lnk_carto2")
        Me.lnk_carto2.Name = "lnk_carto2"
        Me.lnk_carto2.TabStop = True
        Me.lnk_carto2.UseCompatibleTextRendering = True
        '
        'lnk_carto1
        '
        Me.lnk_carto1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_carto1, "lnk_carto1")
        Me.lnk_carto1.Name = "lnk_carto1"
        Me.lnk_carto1.TabStop = True
        '
        'lnk_societe_com
        '
        Me.lnk_societe_com.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lnk_societe_com, "lnk_societe_com")
        Me.lnk_societe_com.Name = "lnk_societe_com"
        Me.lnk_societe_com.TabStop = True
        '
        'txt_Groupe
        '
        Me.txt_Groupe.Autoscaling = True
        Me.txt_Groupe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Groupe, "txt_Groupe")
        Me.txt_Groupe.CausesValidation = False
        Me.txt_Groupe.LbtnImage = CType(resources.GetObject("txt_Groupe.LbtnImage"), System.Drawing.Image)
        Me.txt_Groupe.LbtnVisible = True
        Me.txt_Groupe.MinValue = -2147483648
        Me.txt_Groupe.Name = "txt_Groupe"
        Me.txt_Groupe.RbtnImage = CType(resources.GetObject("txt_Groupe.RbtnImage"), System.Drawing.Image)
        Me.txt_Groupe.RbtnVisible = True
        Me.txt_Groupe.ReadOnly = True
        '
        'txt_Departement
        '
        Me.txt_Departement.Autoscaling = True
        Me.txt_Departement.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Departement, "txt_Departement")
        Me.txt_Departement.LbtnImage = CType(resources.GetObject("txt_Departement.LbtnImage"), System.Drawing.Image)
        Me.txt_Departement.LbtnVisible = True
        Me.txt_Departement.MinValue = -2147483648
        Me.txt_Departement.Name = "txt_Departement"
        Me.txt_Departement.ReadOnly = True
        '
        'cbo_Sect_activite_3
        '
        Me.cbo_Sect_activite_3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Sect_activite_3, "cbo_Sect_activite_3")
        Me.cbo_Sect_activite_3.ImageList = Nothing
        Me.cbo_Sect_activite_3.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Sect_activite_3.LbtnButtonEnabled = False
        Me.cbo_Sect_activite_3.Name = "cbo_Sect_activite_3"
        Me.cbo_Sect_activite_3.RbtnButtonEnabled = False
        '
        'cbo_Sect_activite_2
        '
        Me.cbo_Sect_activite_2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Sect_activite_2, "cbo_Sect_activite_2")
        Me.cbo_Sect_activite_2.ImageList = Nothing
        Me.cbo_Sect_activite_2.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Sect_activite_2.LbtnButtonEnabled = False
        Me.cbo_Sect_activite_2.Name = "cbo_Sect_activite_2"
        Me.cbo_Sect_activite_2.RbtnButtonEnabled = False
        '
        'lin_General_2
        '
        Me.lin_General_2.BackColor = System.Drawing.Color.Transparent
        Me.lin_General_2.Epaisseur = 3
        Me.lin_General_2.ForeColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lin_General_2, "lin_General_2")
        Me.lin_General_2.Name = "lin_General_2"
        Me.lin_General_2.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.lin_General_2.TabStop = False
        '
        'cbo_Dern_Etat
        '
        Me.cbo_Dern_Etat.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Dern_Etat, "cbo_Dern_Etat")
        Me.cbo_Dern_Etat.ImageList = Nothing
        Me.cbo_Dern_Etat.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Dern_Etat.LbtnButtonEnabled = False
        Me.cbo_Dern_Etat.Name = "cbo_Dern_Etat"
        Me.cbo_Dern_Etat.RbtnButtonEnabled = False
        '
        'cbo_Sect_geo
        '
        Me.cbo_Sect_geo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Sect_geo, "cbo_Sect_geo")
        Me.cbo_Sect_geo.ImageList = Nothing
        Me.cbo_Sect_geo.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Sect_geo.LbtnButtonVisible = True
        Me.cbo_Sect_geo.LbtnImage = CType(resources.GetObject("cbo_Sect_geo.LbtnImage"), System.Drawing.Image)
        Me.cbo_Sect_geo.Name = "cbo_Sect_geo"
        Me.cbo_Sect_geo.RbtnButtonEnabled = False
        '
        'txt_Contact_Principal
        '
        Me.txt_Contact_Principal.Autoscaling = True
        Me.txt_Contact_Principal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Contact_Principal, "txt_Contact_Principal")
        Me.txt_Contact_Principal.CausesValidation = False
        Me.txt_Contact_Principal.LbtnImage = CType(resources.GetObject("txt_Contact_Principal.LbtnImage"), System.Drawing.Image)
        Me.txt_Contact_Principal.LbtnVisible = True
        Me.txt_Contact_Principal.MinValue = -2147483648
        Me.txt_Contact_Principal.Name = "txt_Contact_Principal"
        Me.txt_Contact_Principal.ReadOnly = True
        '
        'cbo_Pays
        '
        Me.cbo_Pays.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Pays, "cbo_Pays")
        Me.cbo_Pays.ImageList = Nothing
        Me.cbo_Pays.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Pays.LbtnButtonEnabled = False
        Me.cbo_Pays.Name = "cbo_Pays"
        Me.cbo_Pays.RbtnButtonEnabled = False
        '
        'txt_Adresse_3
        '
        Me.txt_Adresse_3.Autoscaling = True
        Me.txt_Adresse_3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Adresse_3, "txt_Adresse_3")
        Me.txt_Adresse_3.MinValue = -2147483648
        Me.txt_Adresse_3.Name = "txt_Adresse_3"
        '
        'txt_Adresse_1
        '
        Me.txt_Adresse_1.Autoscaling = True
        Me.txt_Adresse_1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Adresse_1, "txt_Adresse_1")
        Me.txt_Adresse_1.LabelUnderLine = False
        Me.txt_Adresse_1.MinValue = -2147483648
        Me.txt_Adresse_1.Name = "txt_Adresse_1"
        '
        'txt_Adresse_2
        '
        Me.txt_Adresse_2.Autoscaling = True
        Me.txt_Adresse_2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Adresse_2, "txt_Adresse_2")
        Me.txt_Adresse_2.LabelUnderLine = False
        Me.txt_Adresse_2.MinValue = -2147483648
        Me.txt_Adresse_2.Name = "txt_Adresse_2"
        '
        'txt_Ville
        '
        Me.txt_Ville.Autoscaling = True
        Me.txt_Ville.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Ville, "txt_Ville")
        Me.txt_Ville.LabelUnderLine = False
        Me.txt_Ville.MinValue = -2147483648
        Me.txt_Ville.Name = "txt_Ville"
        '
        'txt_Code_postal
        '
        Me.txt_Code_postal.Autoscaling = True
        Me.txt_Code_postal.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Code_postal, "txt_Code_postal")
        Me.txt_Code_postal.MinValue = -2147483648
        Me.txt_Code_postal.Name = "txt_Code_postal"
        '
        'cbo_Potentiel
        '
        Me.cbo_Potentiel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Potentiel, "cbo_Potentiel")
        Me.cbo_Potentiel.ImageList = Nothing
        Me.cbo_Potentiel.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Potentiel.LbtnButtonEnabled = False
        Me.cbo_Potentiel.Name = "cbo_Potentiel"
        Me.cbo_Potentiel.RbtnButtonEnabled = False
        '
        'cbo_Ambiance
        '
        Me.cbo_Ambiance.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Ambiance, "cbo_Ambiance")
        Me.cbo_Ambiance.ImageList = Nothing
        Me.cbo_Ambiance.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Ambiance.LbtnButtonEnabled = False
        Me.cbo_Ambiance.Name = "cbo_Ambiance"
        Me.cbo_Ambiance.RbtnButtonEnabled = False
        '
        'cbo_Categorie
        '
        Me.cbo_Categorie.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Categorie, "cbo_Categorie")
        Me.cbo_Categorie.ImageList = Nothing
        Me.cbo_Categorie.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Categorie.LbtnButtonEnabled = False
        Me.cbo_Categorie.Name = "cbo_Categorie"
        Me.cbo_Categorie.RbtnButtonEnabled = False
        '
        'txt_Memo_Sect_activite
        '
        Me.txt_Memo_Sect_activite.Autoscaling = True
        Me.txt_Memo_Sect_activite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Memo_Sect_activite, "txt_Memo_Sect_activite")
        Me.txt_Memo_Sect_activite.MinValue = -2147483648
        Me.txt_Memo_Sect_activite.Multiline = True
        Me.txt_Memo_Sect_activite.Name = "txt_Memo_Sect_activite"
        '
        'cbo_Sect_activite
        '
        Me.cbo_Sect_activite.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Sect_activite, "cbo_Sect_activite")
        Me.cbo_Sect_activite.ImageList = Nothing
        Me.cbo_Sect_activite.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Sect_activite.LbtnButtonEnabled = False
        Me.cbo_Sect_activite.Name = "cbo_Sect_activite"
        Me.cbo_Sect_activite.RbtnButtonEnabled = False
        '
        'txt_Teleph_princip
        '
        Me.txt_Teleph_princip.Autoscaling = True
        Me.txt_Teleph_princip.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Teleph_princip, "txt_Teleph_princip")
        Me.txt_Teleph_princip.MaxLength = 25
        Me.txt_Teleph_princip.MinValue = -2147483648
        Me.txt_Teleph_princip.Name = "txt_Teleph_princip"
        Me.txt_Teleph_princip.RbtnEnabled = False
        Me.txt_Teleph_princip.RbtnImage = CType(resources.GetObject("txt_Teleph_princip.RbtnImage"), System.Drawing.Image)
        Me.txt_Teleph_princip.RbtnVisible = True
        '
        'txt_Teleph_second
        '
        Me.txt_Teleph_second.Autoscaling = True
        Me.txt_Teleph_second.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Teleph_second, "txt_Teleph_second")
        Me.txt_Teleph_second.MaxLength = 25
        Me.txt_Teleph_second.MinValue = -2147483648
        Me.txt_Teleph_second.Name = "txt_Teleph_second"
        Me.txt_Teleph_second.RbtnEnabled = False
        Me.txt_Teleph_second.RbtnImage = CType(resources.GetObject("txt_Teleph_second.RbtnImage"), System.Drawing.Image)
        Me.txt_Teleph_second.RbtnVisible = True
        '
        'txt_site_web
        '
        Me.txt_site_web.Autoscaling = True
        Me.txt_site_web.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_site_web, "txt_site_web")
        Me.txt_site_web.LbtnImage = CType(resources.GetObject("txt_site_web.LbtnImage"), System.Drawing.Image)
        Me.txt_site_web.LbtnVisible = True
        Me.txt_site_web.MinValue = -2147483648
        Me.txt_site_web.Name = "txt_site_web"
        '
        'txt_FAx
        '
        Me.txt_FAx.Autoscaling = True
        Me.txt_FAx.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_FAx, "txt_FAx")
        Me.txt_FAx.MaxLength = 25
        Me.txt_FAx.MinValue = -2147483648
        Me.txt_FAx.Name = "txt_FAx"
        Me.txt_FAx.RbtnEnabled = False
        Me.txt_FAx.RbtnImage = CType(resources.GetObject("txt_FAx.RbtnImage"), System.Drawing.Image)
        Me.txt_FAx.RbtnVisible = True
        '
        'txt_email
        '
        Me.txt_email.Autoscaling = True
        Me.txt_email.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_email, "txt_email")
        Me.txt_email.LbtnImage = CType(resources.GetObject("txt_email.LbtnImage"), System.Drawing.Image)
        Me.txt_email.LbtnVisible = True
        Me.txt_email.MinValue = -2147483648
        Me.txt_email.Name = "txt_email"
        '
        'txt_Societe
        '
        Me.txt_Societe.Autoscaling = True
        Me.txt_Societe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Societe, "txt_Societe")
        Me.txt_Societe.MinValue = -2147483648
        Me.txt_Societe.Name = "txt_Societe"
        '
        'txt_Region
        '
        Me.txt_Region.Autoscaling = True
        Me.txt_Region.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Region, "txt_Region")
        Me.txt_Region.LbtnImage = CType(resources.GetObject("txt_Region.LbtnImage"), System.Drawing.Image)
        Me.txt_Region.LbtnVisible = True
        Me.txt_Region.MinValue = -2147483648
        Me.txt_Region.Name = "txt_Region"
        Me.txt_Region.ReadOnly = True
        '
        'txt_Etat_Province
        '
        Me.txt_Etat_Province.Autoscaling = True
        Me.txt_Etat_Province.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Etat_Province, "txt_Etat_Province")
        Me.txt_Etat_Province.MinValue = -2147483648
        Me.txt_Etat_Province.Name = "txt_Etat_Province"
        '
        'lin_General_1
        '
        Me.lin_General_1.BackColor = System.Drawing.Color.Transparent
        Me.lin_General_1.Epaisseur = 3
        Me.lin_General_1.ForeColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.lin_General_1, "lin_General_1")
        Me.lin_General_1.Name = "lin_General_1"
        Me.lin_General_1.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.lin_General_1.TabStop = False
        '
        'lis_Commune
        '
        Me.lis_Commune.BackColor = System.Drawing.Color.Cyan
        Me.lis_Commune.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.lis_Commune, "lis_Commune")
        Me.lis_Commune.Name = "lis_Commune"
        '
        'ong_Detail
        '
        Me.ong_Detail.BackColor = System.Drawing.Color.Transparent
        Me.ong_Detail.Controls.Add(Me.cbo_Echeance)
        Me.ong_Detail.Controls.Add(Me.cbo_Mode_Reglement)
        Me.ong_Detail.Controls.Add(Me.txt_Montant_Encours)
        Me.ong_Detail.Controls.Add(Me.txt_Plafond_Autorise)
        Me.ong_Detail.Controls.Add(Me.txt_Effectif)
        Me.ong_Detail.Controls.Add(Me.cbo_Commercial)
        Me.ong_Detail.Controls.Add(Me.VsLine2)
        Me.ong_Detail.Controls.Add(Me.txt_Cod_fin_siret)
        Me.ong_Detail.Controls.Add(Me.dat_date_creation)
        Me.ong_Detail.Controls.Add(Me.txt_Cod_Naf)
        Me.ong_Detail.Controls.Add(Me.txt_Lib_Naf)
        Me.ong_Detail.Controls.Add(Me.VsLine1)
        Me.ong_Detail.Controls.Add(Me.txt_Memo_Origine)
        Me.ong_Detail.Controls.Add(Me.cbo_origine)
        Me.ong_Detail.Controls.Add(Me.cbo_Suivi_affaire)
        Me.ong_Detail.Controls.Add(Me.txt_Financier)
        Me.ong_Detail.Controls.Add(Me.cbo_Score)
        Me.ong_Detail.Controls.Add(Me.txt_Annee_score)
        Me.ong_Detail.Controls.Add(Me.txt_Annee_dern_res)
        Me.ong_Detail.Controls.Add(Me.txt_dern_res)
        Me.ong_Detail.Controls.Add(Me.txt_Annee_dern_CA)
        Me.ong_Detail.Controls.Add(Me.txt_Dern_CA_connu)
        Me.ong_Detail.Controls.Add(Me.txt_Cod_siren)
        Me.ong_Detail.Controls.Add(Me.cbo_Forme_juridique)
        Me.ong_Detail.Controls.Add(Me.cbo_Commercial_2)
        Me.ong_Detail.Controls.Add(Me.cbo_Commercial_3)
        resources.ApplyResources(Me.ong_Detail, "ong_Detail")
        Me.ong_Detail.Name = "ong_Detail"
        Me.ong_Detail.UseVisualStyleBackColor = True
        '
        'cbo_Echeance
        '
        Me.cbo_Echeance.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Echeance, "cbo_Echeance")
        Me.cbo_Echeance.ImageList = Nothing
        Me.cbo_Echeance.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Echeance.LbtnButtonEnabled = False
        Me.cbo_Echeance.Name = "cbo_Echeance"
        Me.cbo_Echeance.RbtnButtonEnabled = False
        '
        'cbo_Mode_Reglement
        '
        Me.cbo_Mode_Reglement.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Mode_Reglement, "cbo_Mode_Reglement")
        Me.cbo_Mode_Reglement.ImageList = Nothing
        Me.cbo_Mode_Reglement.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Mode_Reglement.LbtnButtonEnabled = False
        Me.cbo_Mode_Reglement.Name = "cbo_Mode_Reglement"
        Me.cbo_Mode_Reglement.RbtnButtonEnabled = False
        '
        'txt_Montant_Encours
        '
        Me.txt_Montant_Encours.Autoscaling = True
        Me.txt_Montant_Encours.BackColor = System.Drawing.Color.Transparent
        Me.txt_Montant_Encours.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Montant_Encours, "txt_Montant_Encours")
        Me.txt_Montant_Encours.MaxValue = 1000000000
        Me.txt_Montant_Encours.MinValue = -1000000
        Me.txt_Montant_Encours.Name = "txt_Montant_Encours"
        Me.txt_Montant_Encours.ReadOnly = True
        Me.txt_Montant_Encours.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Montant_Encours.ThousandsVisible = True
        Me.txt_Montant_Encours.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_Plafond_Autorise
        '
        Me.txt_Plafond_Autorise.Autoscaling = True
        Me.txt_Plafond_Autorise.BackColor = System.Drawing.Color.Transparent
        Me.txt_Plafond_Autorise.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Plafond_Autorise, "txt_Plafond_Autorise")
        Me.txt_Plafond_Autorise.MaxValue = 1000000000
        Me.txt_Plafond_Autorise.MinValue = -1000000
        Me.txt_Plafond_Autorise.Name = "txt_Plafond_Autorise"
        Me.txt_Plafond_Autorise.ReadOnly = True
        Me.txt_Plafond_Autorise.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Plafond_Autorise.ThousandsVisible = True
        Me.txt_Plafond_Autorise.ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
        '
        'txt_Effectif
        '
        Me.txt_Effectif.Autoscaling = True
        Me.txt_Effectif.BackColor = System.Drawing.Color.Transparent
        Me.txt_Effectif.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Effectif, "txt_Effectif")
        Me.txt_Effectif.MaxLength = 6
        Me.txt_Effectif.MaxValue = 100000
        Me.txt_Effectif.Name = "txt_Effectif"
        Me.txt_Effectif.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Effectif.ThousandsVisible = True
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
        'VsLine2
        '
        Me.VsLine2.BackColor = System.Drawing.Color.Transparent
        Me.VsLine2.Epaisseur = 3
        Me.VsLine2.ForeColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.VsLine2, "VsLine2")
        Me.VsLine2.Name = "VsLine2"
        Me.VsLine2.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.VsLine2.TabStop = False
        '
        'txt_Cod_fin_siret
        '
        Me.txt_Cod_fin_siret.Autoscaling = True
        Me.txt_Cod_fin_siret.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Cod_fin_siret, "txt_Cod_fin_siret")
        Me.txt_Cod_fin_siret.MaxLength = 5
        Me.txt_Cod_fin_siret.MinValue = -2147483648
        Me.txt_Cod_fin_siret.Name = "txt_Cod_fin_siret"
        '
        'dat_date_creation
        '
        Me.dat_date_creation.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.dat_date_creation, "dat_date_creation")
        Me.dat_date_creation.Name = "dat_date_creation"
        Me.dat_date_creation.ReadOnly = True
        '
        'txt_Cod_Naf
        '
        Me.txt_Cod_Naf.Autoscaling = True
        Me.txt_Cod_Naf.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Cod_Naf, "txt_Cod_Naf")
        Me.txt_Cod_Naf.MinValue = -2147483648
        Me.txt_Cod_Naf.Name = "txt_Cod_Naf"
        Me.txt_Cod_Naf.ReadOnly = True
        '
        'txt_Lib_Naf
        '
        Me.txt_Lib_Naf.Autoscaling = True
        Me.txt_Lib_Naf.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Lib_Naf, "txt_Lib_Naf")
        Me.txt_Lib_Naf.LabelUnderLine = False
        Me.txt_Lib_Naf.MinValue = -2147483648
        Me.txt_Lib_Naf.Name = "txt_Lib_Naf"
        Me.txt_Lib_Naf.RbtnImage = CType(resources.GetObject("txt_Lib_Naf.RbtnImage"), System.Drawing.Image)
        Me.txt_Lib_Naf.RbtnVisible = True
        Me.txt_Lib_Naf.ReadOnly = True
        '
        'VsLine1
        '
        Me.VsLine1.BackColor = System.Drawing.Color.Transparent
        Me.VsLine1.Epaisseur = 3
        Me.VsLine1.ForeColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.VsLine1, "VsLine1")
        Me.VsLine1.Name = "VsLine1"
        Me.VsLine1.Style = CalreVo.Controls.VSLine.VSLine_STYLE.Normal
        Me.VsLine1.TabStop = False
        '
        'txt_Memo_Origine
        '
        Me.txt_Memo_Origine.Autoscaling = True
        Me.txt_Memo_Origine.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Memo_Origine, "txt_Memo_Origine")
        Me.txt_Memo_Origine.MinValue = -2147483648
        Me.txt_Memo_Origine.Multiline = True
        Me.txt_Memo_Origine.Name = "txt_Memo_Origine"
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
        'cbo_Suivi_affaire
        '
        Me.cbo_Suivi_affaire.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Suivi_affaire, "cbo_Suivi_affaire")
        Me.cbo_Suivi_affaire.ImageList = Nothing
        Me.cbo_Suivi_affaire.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Suivi_affaire.LbtnButtonEnabled = False
        Me.cbo_Suivi_affaire.Name = "cbo_Suivi_affaire"
        Me.cbo_Suivi_affaire.RbtnButtonEnabled = False
        '
        'txt_Financier
        '
        Me.txt_Financier.Autoscaling = True
        Me.txt_Financier.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Financier, "txt_Financier")
        Me.txt_Financier.MinValue = -2147483648
        Me.txt_Financier.Multiline = True
        Me.txt_Financier.Name = "txt_Financier"
        '
        'cbo_Score
        '
        Me.cbo_Score.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Score, "cbo_Score")
        Me.cbo_Score.ImageList = Nothing
        Me.cbo_Score.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Score.LbtnButtonEnabled = False
        Me.cbo_Score.Name = "cbo_Score"
        Me.cbo_Score.RbtnButtonEnabled = False
        '
        'txt_Annee_score
        '
        Me.txt_Annee_score.Autoscaling = True
        Me.txt_Annee_score.BackColor = System.Drawing.Color.Transparent
        Me.txt_Annee_score.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Annee_score, "txt_Annee_score")
        Me.txt_Annee_score.MaxLength = 4
        Me.txt_Annee_score.MaxValue = 2999
        Me.txt_Annee_score.MinValue = 1900
        Me.txt_Annee_score.Name = "txt_Annee_score"
        Me.txt_Annee_score.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Annee_dern_res
        '
        Me.txt_Annee_dern_res.Autoscaling = True
        Me.txt_Annee_dern_res.BackColor = System.Drawing.Color.Transparent
        Me.txt_Annee_dern_res.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Annee_dern_res, "txt_Annee_dern_res")
        Me.txt_Annee_dern_res.MaxLength = 4
        Me.txt_Annee_dern_res.MaxValue = 2999
        Me.txt_Annee_dern_res.MinValue = 1900
        Me.txt_Annee_dern_res.Name = "txt_Annee_dern_res"
        Me.txt_Annee_dern_res.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_dern_res
        '
        Me.txt_dern_res.Autoscaling = True
        Me.txt_dern_res.BackColor = System.Drawing.Color.Transparent
        Me.txt_dern_res.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_dern_res, "txt_dern_res")
        Me.txt_dern_res.MaxValue = 1000000000
        Me.txt_dern_res.MinValue = -1000000
        Me.txt_dern_res.Name = "txt_dern_res"
        Me.txt_dern_res.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_dern_res.ThousandsVisible = True
        '
        'txt_Annee_dern_CA
        '
        Me.txt_Annee_dern_CA.Autoscaling = True
        Me.txt_Annee_dern_CA.BackColor = System.Drawing.Color.Transparent
        Me.txt_Annee_dern_CA.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Annee_dern_CA, "txt_Annee_dern_CA")
        Me.txt_Annee_dern_CA.MaxLength = 4
        Me.txt_Annee_dern_CA.MaxValue = 2999
        Me.txt_Annee_dern_CA.MinValue = 1900
        Me.txt_Annee_dern_CA.Name = "txt_Annee_dern_CA"
        Me.txt_Annee_dern_CA.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txt_Dern_CA_connu
        '
        Me.txt_Dern_CA_connu.Autoscaling = True
        Me.txt_Dern_CA_connu.BackColor = System.Drawing.Color.Transparent
        Me.txt_Dern_CA_connu.BoxDataType = CalreVo.Controls.eTextBoxDataType.Numeric
        resources.ApplyResources(Me.txt_Dern_CA_connu, "txt_Dern_CA_connu")
        Me.txt_Dern_CA_connu.MaxValue = 1000000000
        Me.txt_Dern_CA_connu.MinValue = -1000000
        Me.txt_Dern_CA_connu.Name = "txt_Dern_CA_connu"
        Me.txt_Dern_CA_connu.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txt_Dern_CA_connu.ThousandsVisible = True
        '
        'txt_Cod_siren
        '
        Me.txt_Cod_siren.Autoscaling = True
        Me.txt_Cod_siren.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.txt_Cod_siren, "txt_Cod_siren")
        Me.txt_Cod_siren.MaxLength = 9
        Me.txt_Cod_siren.MinValue = -2147483648
        Me.txt_Cod_siren.Name = "txt_Cod_siren"
        '
        'cbo_Forme_juridique
        '
        Me.cbo_Forme_juridique.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Forme_juridique, "cbo_Forme_juridique")
        Me.cbo_Forme_juridique.ImageList = Nothing
        Me.cbo_Forme_juridique.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Forme_juridique.LbtnButtonEnabled = False
        Me.cbo_Forme_juridique.Name = "cbo_Forme_juridique"
        Me.cbo_Forme_juridique.RbtnButtonEnabled = False
        '
        'cbo_Commercial_2
        '
        Me.cbo_Commercial_2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Commercial_2, "cbo_Commercial_2")
        Me.cbo_Commercial_2.ImageList = Nothing
        Me.cbo_Commercial_2.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Commercial_2.LbtnButtonEnabled = False
        Me.cbo_Commercial_2.Name = "cbo_Commercial_2"
        Me.cbo_Commercial_2.RbtnButtonEnabled = False
        '
        'cbo_Commercial_3
        '
        Me.cbo_Commercial_3.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.cbo_Commercial_3, "cbo_Commercial_3")
        Me.cbo_Commercial_3.ImageList = Nothing
        Me.cbo_Commercial_3.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Commercial_3.LbtnButtonEnabled = False
        Me.cbo_Commercial_3.Name = "cbo_Commercial_3"
        Me.cbo_Commercial_3.RbtnButtonEnabled = False
        '
        'ong_ListePartenaires
        '
        Me.ong_ListePartenaires.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListePartenaires.Controls.Add(Me.gri_ListePart)
        Me.ong_ListePartenaires.Controls.Add(Me.ts_Partenaire)
        resources.ApplyResources(Me.ong_ListePartenaires, "ong_ListePartenaires")
        Me.ong_ListePartenaires.Name = "ong_ListePartenaires"
        Me.ong_ListePartenaires.UseVisualStyleBackColor = True
        '
        'gri_ListePart
        '
        Me.gri_ListePart.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListePart.BackColor = System.Drawing.Color.White
        Me.gri_ListePart.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListePart.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListePart.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListePart, "gri_ListePart")
        Me.gri_ListePart.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListePart.CaptionVisible = False
        Me.gri_ListePart.ContextMenuStrip = Me.popr_ts_ListePartenaire
        Me.gri_ListePart.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListePart.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListePart.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListePart.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListePart.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListePart.Name = "gri_ListePart"
        Me.gri_ListePart.PreferredColumnWidth = 50
        Me.gri_ListePart.PreferredRowHeight = 15
        Me.gri_ListePart.ReadOnly = True
        Me.gri_ListePart.RowHeaderWidth = 30
        Me.gri_ListePart.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListePart.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListePart.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListePart.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListePartenaire
        '
        Me.popr_ts_ListePartenaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_ModifierPartenaire})
        Me.popr_ts_ListePartenaire.Name = "popr_ts_ListePartenaire"
        resources.ApplyResources(Me.popr_ts_ListePartenaire, "popr_ts_ListePartenaire")
        '
        'pop_ts_ModifierPartenaire
        '
        Me.pop_ts_ModifierPartenaire.Name = "pop_ts_ModifierPartenaire"
        resources.ApplyResources(Me.pop_ts_ModifierPartenaire, "pop_ts_ModifierPartenaire")
        '
        'ts_Partenaire
        '
        Me.ts_Partenaire.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Partenaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Partenaire_Modifier, Me.lbl_ts_Partenaire_Titre})
        resources.ApplyResources(Me.ts_Partenaire, "ts_Partenaire")
        Me.ts_Partenaire.Name = "ts_Partenaire"
        '
        'btn_ts_Partenaire_Modifier
        '
        Me.btn_ts_Partenaire_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Partenaire_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Partenaire_Modifier, "btn_ts_Partenaire_Modifier")
        Me.btn_ts_Partenaire_Modifier.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Partenaire_Modifier.Name = "btn_ts_Partenaire_Modifier"
        '
        'lbl_ts_Partenaire_Titre
        '
        Me.lbl_ts_Partenaire_Titre.Name = "lbl_ts_Partenaire_Titre"
        resources.ApplyResources(Me.lbl_ts_Partenaire_Titre, "lbl_ts_Partenaire_Titre")
        '
        'ong_ListeConcurrents
        '
        Me.ong_ListeConcurrents.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeConcurrents.Controls.Add(Me.gri_ListeConc)
        Me.ong_ListeConcurrents.Controls.Add(Me.ts_Concurrent)
        resources.ApplyResources(Me.ong_ListeConcurrents, "ong_ListeConcurrents")
        Me.ong_ListeConcurrents.Name = "ong_ListeConcurrents"
        Me.ong_ListeConcurrents.UseVisualStyleBackColor = True
        '
        'gri_ListeConc
        '
        Me.gri_ListeConc.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeConc.BackColor = System.Drawing.Color.White
        Me.gri_ListeConc.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeConc.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeConc.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListeConc, "gri_ListeConc")
        Me.gri_ListeConc.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeConc.CaptionVisible = False
        Me.gri_ListeConc.ContextMenuStrip = Me.popr_ts_ListeConcurrent
        Me.gri_ListeConc.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeConc.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeConc.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeConc.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeConc.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeConc.Name = "gri_ListeConc"
        Me.gri_ListeConc.PreferredColumnWidth = 50
        Me.gri_ListeConc.PreferredRowHeight = 15
        Me.gri_ListeConc.ReadOnly = True
        Me.gri_ListeConc.RowHeaderWidth = 30
        Me.gri_ListeConc.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeConc.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeConc.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeConc.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeConcurrent
        '
        Me.popr_ts_ListeConcurrent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_ModifierConcurrent})
        Me.popr_ts_ListeConcurrent.Name = "popr_ts_ListeConcurrent"
        resources.ApplyResources(Me.popr_ts_ListeConcurrent, "popr_ts_ListeConcurrent")
        '
        'pop_ts_ModifierConcurrent
        '
        Me.pop_ts_ModifierConcurrent.Name = "pop_ts_ModifierConcurrent"
        resources.ApplyResources(Me.pop_ts_ModifierConcurrent, "pop_ts_ModifierConcurrent")
        '
        'ts_Concurrent
        '
        Me.ts_Concurrent.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Concurrent.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Concurrent_Modifier, Me.lbl_ts_Concurrent_Titre})
        resources.ApplyResources(Me.ts_Concurrent, "ts_Concurrent")
        Me.ts_Concurrent.Name = "ts_Concurrent"
        '
        'btn_ts_Concurrent_Modifier
        '
        Me.btn_ts_Concurrent_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Concurrent_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Concurrent_Modifier, "btn_ts_Concurrent_Modifier")
        Me.btn_ts_Concurrent_Modifier.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Concurrent_Modifier.Name = "btn_ts_Concurrent_Modifier"
        '
        'lbl_ts_Concurrent_Titre
        '
        Me.lbl_ts_Concurrent_Titre.Name = "lbl_ts_Concurrent_Titre"
        resources.ApplyResources(Me.lbl_ts_Concurrent_Titre, "lbl_ts_Concurrent_Titre")
        '
        'ong_Notes
        '
        Me.ong_Notes.BackColor = System.Drawing.Color.Transparent
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Bas)
        Me.ong_Notes.Controls.Add(Me.Split_Memo)
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Haut)
        resources.ApplyResources(Me.ong_Notes, "ong_Notes")
        Me.ong_Notes.Name = "ong_Notes"
        Me.ong_Notes.UseVisualStyleBackColor = True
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
        Me.txt_VisuMemo.BackColor = System.Drawing.SystemColors.Control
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
        Me.pop_ts_nouveauMemo.Name = "pop_ts_nouveauMemo"
        resources.ApplyResources(Me.pop_ts_nouveauMemo, "pop_ts_nouveauMemo")
        '
        'pop_ts_ModifierMemo
        '
        Me.pop_ts_ModifierMemo.Name = "pop_ts_ModifierMemo"
        resources.ApplyResources(Me.pop_ts_ModifierMemo, "pop_ts_ModifierMemo")
        '
        'pop_ts_SupprimerMemo
        '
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
        Me.pan_ListeMemo_Haut.BackColor = System.Drawing.SystemColors.Control
        Me.pan_ListeMemo_Haut.Controls.Add(Me.gri_ListeMemo)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.pan_ListeMemo_Entete)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.ts_Notes)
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
        Me.pan_ListeMemo_Entete.BackColor = System.Drawing.SystemColors.Control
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
        'ts_Notes
        '
        Me.ts_Notes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Notes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Memo_Supprimer, Me.btn_ts_Memo_Modifier, Me.btn_ts_Memo_Nouveau})
        resources.ApplyResources(Me.ts_Notes, "ts_Notes")
        Me.ts_Notes.Name = "ts_Notes"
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
        'ong_ListeEtablissements
        '
        Me.ong_ListeEtablissements.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeEtablissements.Controls.Add(Me.gri_ListeEtablis)
        Me.ong_ListeEtablissements.Controls.Add(Me.ts_Etablis)
        resources.ApplyResources(Me.ong_ListeEtablissements, "ong_ListeEtablissements")
        Me.ong_ListeEtablissements.Name = "ong_ListeEtablissements"
        Me.ong_ListeEtablissements.UseVisualStyleBackColor = True
        '
        'gri_ListeEtablis
        '
        Me.gri_ListeEtablis.AllowDrop = True
        Me.gri_ListeEtablis.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeEtablis.BackColor = System.Drawing.Color.White
        Me.gri_ListeEtablis.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeEtablis.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeEtablis.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListeEtablis, "gri_ListeEtablis")
        Me.gri_ListeEtablis.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeEtablis.CaptionVisible = False
        Me.gri_ListeEtablis.ContextMenuStrip = Me.popr_ts_ListeEtablis
        Me.gri_ListeEtablis.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeEtablis.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeEtablis.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeEtablis.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeEtablis.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeEtablis.Name = "gri_ListeEtablis"
        Me.gri_ListeEtablis.PreferredColumnWidth = 50
        Me.gri_ListeEtablis.PreferredRowHeight = 15
        Me.gri_ListeEtablis.ReadOnly = True
        Me.gri_ListeEtablis.RowHeadersVisible = False
        Me.gri_ListeEtablis.RowHeaderWidth = 30
        Me.gri_ListeEtablis.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeEtablis.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeEtablis.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeEtablis.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeEtablis
        '
        Me.popr_ts_ListeEtablis.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauEtablis, Me.pop_ts_ModifierEtablis, Me.pop_ts_SupprimerEtablis})
        Me.popr_ts_ListeEtablis.Name = "popr_ts_ListeEtablis"
        resources.ApplyResources(Me.popr_ts_ListeEtablis, "popr_ts_ListeEtablis")
        '
        'pop_ts_NouveauEtablis
        '
        Me.pop_ts_NouveauEtablis.Name = "pop_ts_NouveauEtablis"
        resources.ApplyResources(Me.pop_ts_NouveauEtablis, "pop_ts_NouveauEtablis")
        '
        'pop_ts_ModifierEtablis
        '
        Me.pop_ts_ModifierEtablis.Name = "pop_ts_ModifierEtablis"
        resources.ApplyResources(Me.pop_ts_ModifierEtablis, "pop_ts_ModifierEtablis")
        '
        'pop_ts_SupprimerEtablis
        '
        Me.pop_ts_SupprimerEtablis.Name = "pop_ts_SupprimerEtablis"
        resources.ApplyResources(Me.pop_ts_SupprimerEtablis, "pop_ts_SupprimerEtablis")
        '
        'ts_Etablis
        '
        Me.ts_Etablis.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Etablis.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Etablis_Supprimer, Me.btn_ts_Etablis_Modifier, Me.btn_ts_Etablis_Nouveau, Me.lbl_ts_Etablis_Titre})
        resources.ApplyResources(Me.ts_Etablis, "ts_Etablis")
        Me.ts_Etablis.Name = "ts_Etablis"
        '
        'btn_ts_Etablis_Supprimer
        '
        Me.btn_ts_Etablis_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Etablis_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Etablis_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Etablis_Supprimer, "btn_ts_Etablis_Supprimer")
        Me.btn_ts_Etablis_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Etablis_Supprimer.Name = "btn_ts_Etablis_Supprimer"
        '
        'btn_ts_Etablis_Modifier
        '
        Me.btn_ts_Etablis_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Etablis_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Etablis_Modifier, "btn_ts_Etablis_Modifier")
        Me.btn_ts_Etablis_Modifier.Name = "btn_ts_Etablis_Modifier"
        '
        'btn_ts_Etablis_Nouveau
        '
        Me.btn_ts_Etablis_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Etablis_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Etablis_Nouveau, "btn_ts_Etablis_Nouveau")
        Me.btn_ts_Etablis_Nouveau.Name = "btn_ts_Etablis_Nouveau"
        '
        'lbl_ts_Etablis_Titre
        '
        Me.lbl_ts_Etablis_Titre.Name = "lbl_ts_Etablis_Titre"
        resources.ApplyResources(Me.lbl_ts_Etablis_Titre, "lbl_ts_Etablis_Titre")
        '
        'ong_ListeFiliales
        '
        Me.ong_ListeFiliales.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeFiliales.Controls.Add(Me.pan_Filiales)
        Me.ong_ListeFiliales.Controls.Add(Me.ts_Filiale)
        resources.ApplyResources(Me.ong_ListeFiliales, "ong_ListeFiliales")
        Me.ong_ListeFiliales.Name = "ong_ListeFiliales"
        Me.ong_ListeFiliales.UseVisualStyleBackColor = True
        '
        'pan_Filiales
        '
        resources.ApplyResources(Me.pan_Filiales, "pan_Filiales")
        Me.pan_Filiales.BackColor = System.Drawing.Color.White
        Me.pan_Filiales.Controls.Add(Me.dia_Filiale)
        Me.pan_Filiales.Name = "pan_Filiales"
        '
        'dia_Filiale
        '
        Me.dia_Filiale.ArrowHeight = 35
        Me.dia_Filiale.BackColor = System.Drawing.Color.White
        Me.dia_Filiale.BoxBackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.dia_Filiale.BoxLines = 1
        Me.dia_Filiale.BoxTextAlignment = System.Drawing.StringAlignment.Center
        Me.dia_Filiale.BoxWidth = 140
        Me.dia_Filiale.CentralBoxLines = 2
        Me.dia_Filiale.HorizontalMargin = 20
        Me.dia_Filiale.ImageList = Me.ima_Relation
        Me.dia_Filiale.LevelSpacing = 60
        Me.dia_Filiale.LinkLabelBackColor = System.Drawing.Color.LightBlue
        Me.dia_Filiale.LinkLabelBorderColor = System.Drawing.Color.LightBlue
        Me.dia_Filiale.LinkLabelOnArrow = True
        Me.dia_Filiale.LinkLabelWidth = 38
        resources.ApplyResources(Me.dia_Filiale, "dia_Filiale")
        Me.dia_Filiale.Name = "dia_Filiale"
        Me.dia_Filiale.StackSpacing = 3
        Me.dia_Filiale.VerticalMargin = 20
        '
        'ima_Relation
        '
        Me.ima_Relation.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        resources.ApplyResources(Me.ima_Relation, "ima_Relation")
        Me.ima_Relation.TransparentColor = System.Drawing.Color.Transparent
        '
        'ts_Filiale
        '
        Me.ts_Filiale.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Filiale.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Filiale_Recentrer, Me.sep_ts_Filiale_1, Me.btn_ts_Filiale_Supprimer, Me.btn_ts_Filiale_Modifier, Me.btn_ts_Filiale_Nouveau, Me.sep_ts_Filiale_2, Me.cbo_ts_Filiale_Filtre, Me.lbl_ts_Filiale_Filtre, Me.lbl_ts_Filiale_Titre})
        resources.ApplyResources(Me.ts_Filiale, "ts_Filiale")
        Me.ts_Filiale.Name = "ts_Filiale"
        '
        'btn_ts_Filiale_Recentrer
        '
        Me.btn_ts_Filiale_Recentrer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Filiale_Recentrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Filiale_Recentrer.Image = resImages.centrerFiliale
        resources.ApplyResources(Me.btn_ts_Filiale_Recentrer, "btn_ts_Filiale_Recentrer")
        Me.btn_ts_Filiale_Recentrer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Filiale_Recentrer.Name = "btn_ts_Filiale_Recentrer"
        '
        'sep_ts_Filiale_1
        '
        Me.sep_ts_Filiale_1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sep_ts_Filiale_1.Name = "sep_ts_Filiale_1"
        resources.ApplyResources(Me.sep_ts_Filiale_1, "sep_ts_Filiale_1")
        '
        'btn_ts_Filiale_Supprimer
        '
        Me.btn_ts_Filiale_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Filiale_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Filiale_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Filiale_Supprimer, "btn_ts_Filiale_Supprimer")
        Me.btn_ts_Filiale_Supprimer.Margin = New System.Windows.Forms.Padding(0, 0, 0, 2)
        Me.btn_ts_Filiale_Supprimer.Name = "btn_ts_Filiale_Supprimer"
        '
        'btn_ts_Filiale_Modifier
        '
        Me.btn_ts_Filiale_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Filiale_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Filiale_Modifier, "btn_ts_Filiale_Modifier")
        Me.btn_ts_Filiale_Modifier.Name = "btn_ts_Filiale_Modifier"
        '
        'btn_ts_Filiale_Nouveau
        '
        Me.btn_ts_Filiale_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Filiale_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Filiale_Nouveau, "btn_ts_Filiale_Nouveau")
        Me.btn_ts_Filiale_Nouveau.Name = "btn_ts_Filiale_Nouveau"
        '
        'sep_ts_Filiale_2
        '
        Me.sep_ts_Filiale_2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.sep_ts_Filiale_2.Name = "sep_ts_Filiale_2"
        resources.ApplyResources(Me.sep_ts_Filiale_2, "sep_ts_Filiale_2")
        '
        'cbo_ts_Filiale_Filtre
        '
        Me.cbo_ts_Filiale_Filtre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.cbo_ts_Filiale_Filtre.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.cbo_ts_Filiale_Filtre, "cbo_ts_Filiale_Filtre")
        Me.cbo_ts_Filiale_Filtre.Name = "cbo_ts_Filiale_Filtre"
        '
        'lbl_ts_Filiale_Filtre
        '
        Me.lbl_ts_Filiale_Filtre.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.lbl_ts_Filiale_Filtre.Name = "lbl_ts_Filiale_Filtre"
        resources.ApplyResources(Me.lbl_ts_Filiale_Filtre, "lbl_ts_Filiale_Filtre")
        '
        'lbl_ts_Filiale_Titre
        '
        Me.lbl_ts_Filiale_Titre.Name = "lbl_ts_Filiale_Titre"
        resources.ApplyResources(Me.lbl_ts_Filiale_Titre, "lbl_ts_Filiale_Titre")
        '
        'ong_ListeContacts
        '
        Me.ong_ListeContacts.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeContacts.Controls.Add(Me.gri_ListeContact)
        Me.ong_ListeContacts.Controls.Add(Me.ts_Contacts)
        resources.ApplyResources(Me.ong_ListeContacts, "ong_ListeContacts")
        Me.ong_ListeContacts.Name = "ong_ListeContacts"
        Me.ong_ListeContacts.UseVisualStyleBackColor = True
        '
        'gri_ListeContact
        '
        Me.gri_ListeContact.AllowDrop = True
        Me.gri_ListeContact.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeContact.BackColor = System.Drawing.Color.White
        Me.gri_ListeContact.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeContact.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeContact.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListeContact, "gri_ListeContact")
        Me.gri_ListeContact.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeContact.CaptionVisible = False
        Me.gri_ListeContact.ContextMenuStrip = Me.popr_ts_ListeContact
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
        Me.pop_ts_NouveauContact.Name = "pop_ts_NouveauContact"
        resources.ApplyResources(Me.pop_ts_NouveauContact, "pop_ts_NouveauContact")
        '
        'pop_ts_ModifierContact
        '
        Me.pop_ts_ModifierContact.Name = "pop_ts_ModifierContact"
        resources.ApplyResources(Me.pop_ts_ModifierContact, "pop_ts_ModifierContact")
        '
        'pop_ts_SupprimerContact
        '
        Me.pop_ts_SupprimerContact.Name = "pop_ts_SupprimerContact"
        resources.ApplyResources(Me.pop_ts_SupprimerContact, "pop_ts_SupprimerContact")
        '
        'pop_ts_sep_ListeContact_1
        '
        Me.pop_ts_sep_ListeContact_1.Name = "pop_ts_sep_ListeContact_1"
        resources.ApplyResources(Me.pop_ts_sep_ListeContact_1, "pop_ts_sep_ListeContact_1")
        '
        'pop_ts_AjouterFavorisContact
        '
        Me.pop_ts_AjouterFavorisContact.Name = "pop_ts_AjouterFavorisContact"
        resources.ApplyResources(Me.pop_ts_AjouterFavorisContact, "pop_ts_AjouterFavorisContact")
        '
        'pop_ts_RetirerFavorisContact
        '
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
        'ong_ListeOpportunites
        '
        Me.ong_ListeOpportunites.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeOpportunites.Controls.Add(Me.gri_ListeOpport)
        Me.ong_ListeOpportunites.Controls.Add(Me.ts_Opport)
        Me.ong_ListeOpportunites.Controls.Add(Me.pan_ListeOpport_1)
        resources.ApplyResources(Me.ong_ListeOpportunites, "ong_ListeOpportunites")
        Me.ong_ListeOpportunites.Name = "ong_ListeOpportunites"
        Me.ong_ListeOpportunites.UseVisualStyleBackColor = True
        '
        'gri_ListeOpport
        '
        Me.gri_ListeOpport.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeOpport.BackColor = System.Drawing.Color.White
        Me.gri_ListeOpport.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpport.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeOpport.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListeOpport, "gri_ListeOpport")
        Me.gri_ListeOpport.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeOpport.CaptionVisible = False
        Me.gri_ListeOpport.ContextMenuStrip = Me.popr_ts_ListeOpport
        Me.gri_ListeOpport.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_ListeOpport.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_ListeOpport.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_ListeOpport.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.gri_ListeOpport.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_ListeOpport.Name = "gri_ListeOpport"
        Me.gri_ListeOpport.PreferredColumnWidth = 50
        Me.gri_ListeOpport.PreferredRowHeight = 15
        Me.gri_ListeOpport.ReadOnly = True
        Me.gri_ListeOpport.RowHeaderWidth = 30
        Me.gri_ListeOpport.RowSelectionBackColor = System.Drawing.Color.LightBlue
        Me.gri_ListeOpport.RowSelectionForeColor = System.Drawing.Color.Black
        Me.gri_ListeOpport.SelectionBackColor = System.Drawing.Color.SteelBlue
        Me.gri_ListeOpport.SelectionForeColor = System.Drawing.Color.White
        '
        'popr_ts_ListeOpport
        '
        Me.popr_ts_ListeOpport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauOpport, Me.pop_ts_ModifierOpport, Me.pop_ts_SupprimerOpport})
        Me.popr_ts_ListeOpport.Name = "popr_ts_ListeOpport"
        resources.ApplyResources(Me.popr_ts_ListeOpport, "popr_ts_ListeOpport")
        '
        'pop_ts_NouveauOpport
        '
        Me.pop_ts_NouveauOpport.Name = "pop_ts_NouveauOpport"
        resources.ApplyResources(Me.pop_ts_NouveauOpport, "pop_ts_NouveauOpport")
        '
        'pop_ts_ModifierOpport
        '
        Me.pop_ts_ModifierOpport.Name = "pop_ts_ModifierOpport"
        resources.ApplyResources(Me.pop_ts_ModifierOpport, "pop_ts_ModifierOpport")
        '
        'pop_ts_SupprimerOpport
        '
        Me.pop_ts_SupprimerOpport.Name = "pop_ts_SupprimerOpport"
        resources.ApplyResources(Me.pop_ts_SupprimerOpport, "pop_ts_SupprimerOpport")
        '
        'ts_Opport
        '
        Me.ts_Opport.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Opport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Opport_Supprimer, Me.btn_ts_Opport_Modifier, Me.btn_ts_Opport_Nouveau, Me.lbl_ts_Opport_Titre})
        resources.ApplyResources(Me.ts_Opport, "ts_Opport")
        Me.ts_Opport.Name = "ts_Opport"
        '
        'btn_ts_Opport_Supprimer
        '
        Me.btn_ts_Opport_Supprimer.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Opport_Supprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Opport_Supprimer.Image = resImages.supprimer
        resources.ApplyResources(Me.btn_ts_Opport_Supprimer, "btn_ts_Opport_Supprimer")
        Me.btn_ts_Opport_Supprimer.Margin = New System.Windows.Forms.Padding(0, 1, 12, 2)
        Me.btn_ts_Opport_Supprimer.Name = "btn_ts_Opport_Supprimer"
        '
        'btn_ts_Opport_Modifier
        '
        Me.btn_ts_Opport_Modifier.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Opport_Modifier.Image = resImages.modifier
        resources.ApplyResources(Me.btn_ts_Opport_Modifier, "btn_ts_Opport_Modifier")
        Me.btn_ts_Opport_Modifier.Name = "btn_ts_Opport_Modifier"
        '
        'btn_ts_Opport_Nouveau
        '
        Me.btn_ts_Opport_Nouveau.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.btn_ts_Opport_Nouveau.Image = resImages.creer
        resources.ApplyResources(Me.btn_ts_Opport_Nouveau, "btn_ts_Opport_Nouveau")
        Me.btn_ts_Opport_Nouveau.Name = "btn_ts_Opport_Nouveau"
        '
        'lbl_ts_Opport_Titre
        '
        Me.lbl_ts_Opport_Titre.Name = "lbl_ts_Opport_Titre"
        resources.ApplyResources(Me.lbl_ts_Opport_Titre, "lbl_ts_Opport_Titre")
        '
        'pan_ListeOpport_1
        '
        Me.pan_ListeOpport_1.BackColor = System.Drawing.Color.Transparent
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_VoirOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Societe)
        Me.pan_ListeOpport_1.Controls.Add(Me.Label1)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Cloture)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Conc)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Part)
        resources.ApplyResources(Me.pan_ListeOpport_1, "pan_ListeOpport_1")
        Me.pan_ListeOpport_1.Name = "pan_ListeOpport_1"
        '
        'cbo_VoirOpport
        '
        resources.ApplyResources(Me.cbo_VoirOpport, "cbo_VoirOpport")
        Me.cbo_VoirOpport.ImageList = Nothing
        Me.cbo_VoirOpport.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_VoirOpport.LbtnButtonEnabled = False
        Me.cbo_VoirOpport.Name = "cbo_VoirOpport"
        Me.cbo_VoirOpport.RbtnButtonEnabled = False
        '
        'chk_FiltreOpport_Societe
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Societe, "chk_FiltreOpport_Societe")
        Me.chk_FiltreOpport_Societe.Name = "chk_FiltreOpport_Societe"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'chk_FiltreOpport_Cloture
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Cloture, "chk_FiltreOpport_Cloture")
        Me.chk_FiltreOpport_Cloture.Name = "chk_FiltreOpport_Cloture"
        '
        'chk_FiltreOpport_Conc
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Conc, "chk_FiltreOpport_Conc")
        Me.chk_FiltreOpport_Conc.Name = "chk_FiltreOpport_Conc"
        '
        'chk_FiltreOpport_Part
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Part, "chk_FiltreOpport_Part")
        Me.chk_FiltreOpport_Part.Name = "chk_FiltreOpport_Part"
        '
        'ong_ListeActions
        '
        Me.ong_ListeActions.BackColor = System.Drawing.Color.Transparent
        Me.ong_ListeActions.Controls.Add(Me.gri_ListeAction)
        Me.ong_ListeActions.Controls.Add(Me.ts_Action)
        Me.ong_ListeActions.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.ong_ListeActions, "ong_ListeActions")
        Me.ong_ListeActions.Name = "ong_ListeActions"
        Me.ong_ListeActions.UseVisualStyleBackColor = True
        '
        'gri_ListeAction
        '
        Me.gri_ListeAction.AlternatingBackColor = System.Drawing.Color.Lavender
        Me.gri_ListeAction.BackColor = System.Drawing.Color.White
        Me.gri_ListeAction.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeAction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_ListeAction.CaptionBackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.gri_ListeAction, "gri_ListeAction")
        Me.gri_ListeAction.CaptionForeColor = System.Drawing.SystemColors.WindowText
        Me.gri_ListeAction.CaptionVisible = False
        Me.gri_ListeAction.ContextMenuStrip = Me.popr_ts_ListeAction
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
        Me.popr_ts_ListeAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction, Me.pop_ts_ActionAfaire, Me.pop_ts_PrioriteAction, Me.pop_ts_sep_action_2, Me.pop_ts_NouveauAction, Me.pop_ts_ModifierAction, Me.pop_ts_SupprimerAction})
        Me.popr_ts_ListeAction.Name = "popr_ts_ListeAction"
        resources.ApplyResources(Me.popr_ts_ListeAction, "popr_ts_ListeAction")
        '
        'pop_ts_EtatAction
        '
        Me.pop_ts_EtatAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction_0, Me.pop_ts_EtatAction_1, Me.pop_ts_EtatAction_2, Me.pop_ts_EtatAction_3})
        Me.pop_ts_EtatAction.Name = "pop_ts_EtatAction"
        resources.ApplyResources(Me.pop_ts_EtatAction, "pop_ts_EtatAction")
        '
        'pop_ts_EtatAction_0
        '
        Me.pop_ts_EtatAction_0.Name = "pop_ts_EtatAction_0"
        resources.ApplyResources(Me.pop_ts_EtatAction_0, "pop_ts_EtatAction_0")
        '
        'pop_ts_EtatAction_1
        '
        Me.pop_ts_EtatAction_1.Name = "pop_ts_EtatAction_1"
        resources.ApplyResources(Me.pop_ts_EtatAction_1, "pop_ts_EtatAction_1")
        '
        'pop_ts_EtatAction_2
        '
        Me.pop_ts_EtatAction_2.Name = "pop_ts_EtatAction_2"
        resources.ApplyResources(Me.pop_ts_EtatAction_2, "pop_ts_EtatAction_2")
        '
        'pop_ts_EtatAction_3
        '
        Me.pop_ts_EtatAction_3.Name = "pop_ts_EtatAction_3"
        resources.ApplyResources(Me.pop_ts_EtatAction_3, "pop_ts_EtatAction_3")
        '
        'pop_ts_ActionAfaire
        '
        Me.pop_ts_ActionAfaire.Name = "pop_ts_ActionAfaire"
        resources.ApplyResources(Me.pop_ts_ActionAfaire, "pop_ts_ActionAfaire")
        '
        'pop_ts_PrioriteAction
        '
        Me.pop_ts_PrioriteAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_PrioriteAction_0, Me.pop_ts_PrioriteAction_1, Me.pop_ts_PrioriteAction_2})
        Me.pop_ts_PrioriteAction.Name = "pop_ts_PrioriteAction"
        resources.ApplyResources(Me.pop_ts_PrioriteAction, "pop_ts_PrioriteAction")
        '
        'pop_ts_PrioriteAction_0
        '
        Me.pop_ts_PrioriteAction_0.Name = "pop_ts_PrioriteAction_0"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_0, "pop_ts_PrioriteAction_0")
        '
        'pop_ts_PrioriteAction_1
        '
        Me.pop_ts_PrioriteAction_1.Name = "pop_ts_PrioriteAction_1"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_1, "pop_ts_PrioriteAction_1")
        '
        'pop_ts_PrioriteAction_2
        '
        Me.pop_ts_PrioriteAction_2.Name = "pop_ts_PrioriteAction_2"
        resources.ApplyResources(Me.pop_ts_PrioriteAction_2, "pop_ts_PrioriteAction_2")
        '
        'pop_ts_sep_action_2
        '
        Me.pop_ts_sep_action_2.Name = "pop_ts_sep_action_2"
        resources.ApplyResources(Me.pop_ts_sep_action_2, "pop_ts_sep_action_2")
        '
        'pop_ts_NouveauAction
        '
        Me.pop_ts_NouveauAction.Name = "pop_ts_NouveauAction"
        resources.ApplyResources(Me.pop_ts_NouveauAction, "pop_ts_NouveauAction")
        '
        'pop_ts_ModifierAction
        '
        Me.pop_ts_ModifierAction.Name = "pop_ts_ModifierAction"
        resources.ApplyResources(Me.pop_ts_ModifierAction, "pop_ts_ModifierAction")
        '
        'pop_ts_SupprimerAction
        '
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
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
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
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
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
        'ong_Cubes
        '
        Me.ong_Cubes.BackColor = System.Drawing.Color.Transparent
        Me.ong_Cubes.Controls.Add(Me.SplitContainer_Devis)
        resources.ApplyResources(Me.ong_Cubes, "ong_Cubes")
        Me.ong_Cubes.Name = "ong_Cubes"
        Me.ong_Cubes.UseVisualStyleBackColor = True
        '
        'ong_Meta
        '
        Me.ong_Meta.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ong_Meta, "ong_Meta")
        Me.ong_Meta.Name = "ong_Meta"
        Me.ong_Meta.UseVisualStyleBackColor = True
        '
        'mnur_Principal
        '
        Me.mnur_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Edition, Me.mnut_Affichage, Me.mnut_Etablis, Me.mnut_Filiales, Me.mnut_Contacts, Me.mnut_Actions, Me.mnut_Opportunites, Me.mnut_Partenaires, Me.mnut_Concurrents, Me.mnut_Memo, Me.mnut_Cube})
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
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerGeneral, Me.mnu_AllerEtablis, Me.mnu_AllerFiliales, Me.mnu_AllerContacts, Me.mnu_AllerOpportunites, Me.mnu_AllerActions, Me.mnu_AllerPartenaires, Me.mnu_AllerConcurrents})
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
        'mnu_AllerEtablis
        '
        Me.mnu_AllerEtablis.MergeIndex = 1
        Me.mnu_AllerEtablis.Name = "mnu_AllerEtablis"
        resources.ApplyResources(Me.mnu_AllerEtablis, "mnu_AllerEtablis")
        '
        'mnu_AllerFiliales
        '
        Me.mnu_AllerFiliales.MergeIndex = 2
        Me.mnu_AllerFiliales.Name = "mnu_AllerFiliales"
        resources.ApplyResources(Me.mnu_AllerFiliales, "mnu_AllerFiliales")
        '
        'mnu_AllerContacts
        '
        Me.mnu_AllerContacts.MergeIndex = 3
        Me.mnu_AllerContacts.Name = "mnu_AllerContacts"
        resources.ApplyResources(Me.mnu_AllerContacts, "mnu_AllerContacts")
        '
        'mnu_AllerOpportunites
        '
        Me.mnu_AllerOpportunites.MergeIndex = 4
        Me.mnu_AllerOpportunites.Name = "mnu_AllerOpportunites"
        resources.ApplyResources(Me.mnu_AllerOpportunites, "mnu_AllerOpportunites")
        '
        'mnu_AllerActions
        '
        Me.mnu_AllerActions.MergeIndex = 5
        Me.mnu_AllerActions.Name = "mnu_AllerActions"
        resources.ApplyResources(Me.mnu_AllerActions, "mnu_AllerActions")
        '
        'mnu_AllerPartenaires
        '
        Me.mnu_AllerPartenaires.MergeIndex = 6
        Me.mnu_AllerPartenaires.Name = "mnu_AllerPartenaires"
        resources.ApplyResources(Me.mnu_AllerPartenaires, "mnu_AllerPartenaires")
        '
        'mnu_AllerConcurrents
        '
        Me.mnu_AllerConcurrents.MergeIndex = 7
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
        'mnut_Etablis
        '
        Me.mnut_Etablis.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauEtablis, Me.mnu_ModifierEtablis, Me.mnu_SupprimerEtablis})
        Me.mnut_Etablis.MergeIndex = 3
        Me.mnut_Etablis.Name = "mnut_Etablis"
        resources.ApplyResources(Me.mnut_Etablis, "mnut_Etablis")
        '
        'mnu_NouveauEtablis
        '
        Me.mnu_NouveauEtablis.MergeIndex = 0
        Me.mnu_NouveauEtablis.Name = "mnu_NouveauEtablis"
        resources.ApplyResources(Me.mnu_NouveauEtablis, "mnu_NouveauEtablis")
        '
        'mnu_ModifierEtablis
        '
        Me.mnu_ModifierEtablis.MergeIndex = 1
        Me.mnu_ModifierEtablis.Name = "mnu_ModifierEtablis"
        resources.ApplyResources(Me.mnu_ModifierEtablis, "mnu_ModifierEtablis")
        '
        'mnu_SupprimerEtablis
        '
        Me.mnu_SupprimerEtablis.MergeIndex = 2
        Me.mnu_SupprimerEtablis.Name = "mnu_SupprimerEtablis"
        resources.ApplyResources(Me.mnu_SupprimerEtablis, "mnu_SupprimerEtablis")
        '
        'mnut_Filiales
        '
        Me.mnut_Filiales.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauFiliale, Me.mnu_ModifierFiliale, Me.mnu_SupprimerFiliale, Me.mnu_sep_Filiales_1, Me.mnu_RecentrerFiliale})
        Me.mnut_Filiales.MergeIndex = 4
        Me.mnut_Filiales.Name = "mnut_Filiales"
        resources.ApplyResources(Me.mnut_Filiales, "mnut_Filiales")
        '
        'mnu_NouveauFiliale
        '
        Me.mnu_NouveauFiliale.MergeIndex = 0
        Me.mnu_NouveauFiliale.Name = "mnu_NouveauFiliale"
        resources.ApplyResources(Me.mnu_NouveauFiliale, "mnu_NouveauFiliale")
        '
        'mnu_ModifierFiliale
        '
        Me.mnu_ModifierFiliale.MergeIndex = 1
        Me.mnu_ModifierFiliale.Name = "mnu_ModifierFiliale"
        resources.ApplyResources(Me.mnu_ModifierFiliale, "mnu_ModifierFiliale")
        '
        'mnu_SupprimerFiliale
        '
        Me.mnu_SupprimerFiliale.MergeIndex = 2
        Me.mnu_SupprimerFiliale.Name = "mnu_SupprimerFiliale"
        resources.ApplyResources(Me.mnu_SupprimerFiliale, "mnu_SupprimerFiliale")
        '
        'mnu_sep_Filiales_1
        '
        Me.mnu_sep_Filiales_1.MergeIndex = 3
        Me.mnu_sep_Filiales_1.Name = "mnu_sep_Filiales_1"
        resources.ApplyResources(Me.mnu_sep_Filiales_1, "mnu_sep_Filiales_1")
        '
        'mnu_RecentrerFiliale
        '
        Me.mnu_RecentrerFiliale.MergeIndex = 4
        Me.mnu_RecentrerFiliale.Name = "mnu_RecentrerFiliale"
        resources.ApplyResources(Me.mnu_RecentrerFiliale, "mnu_RecentrerFiliale")
        '
        'mnut_Contacts
        '
        Me.mnut_Contacts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauContact, Me.mnu_ModifierContact, Me.mnu_SupprimerContact, Me.mnu_sep_Contacts_1, Me.mnu_AjouterFavorisContacts, Me.mnu_RetirerFavorisContact})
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
        'mnu_sep_Contacts_1
        '
        Me.mnu_sep_Contacts_1.MergeIndex = 3
        Me.mnu_sep_Contacts_1.Name = "mnu_sep_Contacts_1"
        resources.ApplyResources(Me.mnu_sep_Contacts_1, "mnu_sep_Contacts_1")
        '
        'mnu_AjouterFavorisContacts
        '
        Me.mnu_AjouterFavorisContacts.MergeIndex = 4
        Me.mnu_AjouterFavorisContacts.Name = "mnu_AjouterFavorisContacts"
        resources.ApplyResources(Me.mnu_AjouterFavorisContacts, "mnu_AjouterFavorisContacts")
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
        'mnut_Opportunites
        '
        Me.mnut_Opportunites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauOpportunite, Me.mnu_ModifierOpportunite, Me.mnu_SupprimerOpportunite})
        Me.mnut_Opportunites.MergeIndex = 7
        Me.mnut_Opportunites.Name = "mnut_Opportunites"
        resources.ApplyResources(Me.mnut_Opportunites, "mnut_Opportunites")
        '
        'mnu_NouveauOpportunite
        '
        Me.mnu_NouveauOpportunite.MergeIndex = 0
        Me.mnu_NouveauOpportunite.Name = "mnu_NouveauOpportunite"
        resources.ApplyResources(Me.mnu_NouveauOpportunite, "mnu_NouveauOpportunite")
        '
        'mnu_ModifierOpportunite
        '
        Me.mnu_ModifierOpportunite.MergeIndex = 1
        Me.mnu_ModifierOpportunite.Name = "mnu_ModifierOpportunite"
        resources.ApplyResources(Me.mnu_ModifierOpportunite, "mnu_ModifierOpportunite")
        '
        'mnu_SupprimerOpportunite
        '
        Me.mnu_SupprimerOpportunite.MergeIndex = 2
        Me.mnu_SupprimerOpportunite.Name = "mnu_SupprimerOpportunite"
        resources.ApplyResources(Me.mnu_SupprimerOpportunite, "mnu_SupprimerOpportunite")
        '
        'mnut_Partenaires
        '
        Me.mnut_Partenaires.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ModifierPartenaire})
        Me.mnut_Partenaires.MergeIndex = 8
        Me.mnut_Partenaires.Name = "mnut_Partenaires"
        resources.ApplyResources(Me.mnut_Partenaires, "mnut_Partenaires")
        '
        'mnu_ModifierPartenaire
        '
        Me.mnu_ModifierPartenaire.MergeIndex = 0
        Me.mnu_ModifierPartenaire.Name = "mnu_ModifierPartenaire"
        resources.ApplyResources(Me.mnu_ModifierPartenaire, "mnu_ModifierPartenaire")
        '
        'mnut_Concurrents
        '
        Me.mnut_Concurrents.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ModifierConcurrent})
        Me.mnut_Concurrents.MergeIndex = 9
        Me.mnut_Concurrents.Name = "mnut_Concurrents"
        resources.ApplyResources(Me.mnut_Concurrents, "mnut_Concurrents")
        '
        'mnu_ModifierConcurrent
        '
        Me.mnu_ModifierConcurrent.MergeIndex = 0
        Me.mnu_ModifierConcurrent.Name = "mnu_ModifierConcurrent"
        resources.ApplyResources(Me.mnu_ModifierConcurrent, "mnu_ModifierConcurrent")
        '
        'mnut_Memo
        '
        Me.mnut_Memo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauMemo, Me.mnu_ModifierMemo, Me.mnu_SupprimerMemo})
        Me.mnut_Memo.MergeIndex = 10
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
        'mnut_Cube
        '
        Me.mnut_Cube.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_VoirCube, Me.mnu_NouveauCube, Me.mnu_ModifierCube, Me.mnu_SupprimerCube, Me.mnu_Cube_Sep1, Me.mnu_VoirListeCube, Me.mnu_NouveauListeCube, Me.mnu_ModifierListeCube, Me.mnu_SupprimerListeCube})
        Me.mnut_Cube.Name = "mnut_Cube"
        resources.ApplyResources(Me.mnut_Cube, "mnut_Cube")
        '
        'mnu_VoirCube
        '
        Me.mnu_VoirCube.Image = resImages.cube
        Me.mnu_VoirCube.Name = "mnu_VoirCube"
        resources.ApplyResources(Me.mnu_VoirCube, "mnu_VoirCube")
        '
        'mnu_NouveauCube
        '
        Me.mnu_NouveauCube.Image = resImages.creer
        Me.mnu_NouveauCube.Name = "mnu_NouveauCube"
        resources.ApplyResources(Me.mnu_NouveauCube, "mnu_NouveauCube")
        '
        'mnu_ModifierCube
        '
        Me.mnu_ModifierCube.Image = resImages.modifier
        Me.mnu_ModifierCube.Name = "mnu_ModifierCube"
        resources.ApplyResources(Me.mnu_ModifierCube, "mnu_ModifierCube")
        '
        'mnu_SupprimerCube
        '
        Me.mnu_SupprimerCube.Image = resImages.supprimer
        Me.mnu_SupprimerCube.Name = "mnu_SupprimerCube"
        resources.ApplyResources(Me.mnu_SupprimerCube, "mnu_SupprimerCube")
        '
        'mnu_Cube_Sep1
        '
        Me.mnu_Cube_Sep1.Name = "mnu_Cube_Sep1"
        resources.ApplyResources(Me.mnu_Cube_Sep1, "mnu_Cube_Sep1")
        '
        'mnu_VoirListeCube
        '
        Me.mnu_VoirListeCube.Image = resImages.Liste
        Me.mnu_VoirListeCube.Name = "mnu_VoirListeCube"
        resources.ApplyResources(Me.mnu_VoirListeCube, "mnu_VoirListeCube")
        '
        'mnu_NouveauListeCube
        '
        Me.mnu_NouveauListeCube.Image = resImages.creer
        Me.mnu_NouveauListeCube.Name = "mnu_NouveauListeCube"
        resources.ApplyResources(Me.mnu_NouveauListeCube, "mnu_NouveauListeCube")
        '
        'mnu_ModifierListeCube
        '
        Me.mnu_ModifierListeCube.Image = resImages.modifier
        Me.mnu_ModifierListeCube.Name = "mnu_ModifierListeCube"
        resources.ApplyResources(Me.mnu_ModifierListeCube, "mnu_ModifierListeCube")
        '
        'mnu_SupprimerListeCube
        '
        Me.mnu_SupprimerListeCube.Image = resImages.supprimer
        Me.mnu_SupprimerListeCube.Name = "mnu_SupprimerListeCube"
        resources.ApplyResources(Me.mnu_SupprimerListeCube, "mnu_SupprimerListeCube")
        '
        'popr_ts_DiagramFiliale
        '
        Me.popr_ts_DiagramFiliale.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauFiliale, Me.pop_ts_ModifierFiliale, Me.pop_ts_SupprimerFiliale, Me.pop_ts_RecentrerFiliale})
        Me.popr_ts_DiagramFiliale.Name = "popr_ts_DiagramFiliale"
        resources.ApplyResources(Me.popr_ts_DiagramFiliale, "popr_ts_DiagramFiliale")
        '
        'pop_ts_NouveauFiliale
        '
        Me.pop_ts_NouveauFiliale.Name = "pop_ts_NouveauFiliale"
        resources.ApplyResources(Me.pop_ts_NouveauFiliale, "pop_ts_NouveauFiliale")
        '
        'pop_ts_ModifierFiliale
        '
        Me.pop_ts_ModifierFiliale.Name = "pop_ts_ModifierFiliale"
        resources.ApplyResources(Me.pop_ts_ModifierFiliale, "pop_ts_ModifierFiliale")
        '
        'pop_ts_SupprimerFiliale
        '
        Me.pop_ts_SupprimerFiliale.Name = "pop_ts_SupprimerFiliale"
        resources.ApplyResources(Me.pop_ts_SupprimerFiliale, "pop_ts_SupprimerFiliale")
        '
        'pop_ts_RecentrerFiliale
        '
        Me.pop_ts_RecentrerFiliale.Name = "pop_ts_RecentrerFiliale"
        resources.ApplyResources(Me.pop_ts_RecentrerFiliale, "pop_ts_RecentrerFiliale")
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
        Me.ts_cat_Donnees.BackgroundImage = resImages.fond_jaune
        Me.ts_cat_Donnees.Controls.Add(Me.ts_Donnees)
        resources.ApplyResources(Me.ts_cat_Donnees, "ts_cat_Donnees")
        Me.ts_cat_Donnees.Name = "ts_cat_Donnees"
        '
        'ts_Donnees
        '
        Me.ts_Donnees.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ts_Donnees, "ts_Donnees")
        Me.ts_Donnees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Donnees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_General, Me.ts_btn_ListeEtablissements, Me.ts_btn_ListeFiliales, Me.ts_btn_ListeContact, Me.ts_btn_ListeOpportunites, Me.ts_btn_ListeActions, Me.ts_btn_ListePartenaires, Me.ts_btn_ListeConcurrents, Me.ts_sep1_Donnees})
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
        'ts_btn_ListeEtablissements
        '
        Me.ts_btn_ListeEtablissements.Image = resImages.crm_etablis
        resources.ApplyResources(Me.ts_btn_ListeEtablissements, "ts_btn_ListeEtablissements")
        Me.ts_btn_ListeEtablissements.Name = "ts_btn_ListeEtablissements"
        '
        'ts_btn_ListeFiliales
        '
        Me.ts_btn_ListeFiliales.Image = resImages.crm_filiale
        resources.ApplyResources(Me.ts_btn_ListeFiliales, "ts_btn_ListeFiliales")
        Me.ts_btn_ListeFiliales.Name = "ts_btn_ListeFiliales"
        '
        'ts_btn_ListeContact
        '
        Me.ts_btn_ListeContact.CheckOnClick = True
        Me.ts_btn_ListeContact.Image = resImages.crm_contact
        resources.ApplyResources(Me.ts_btn_ListeContact, "ts_btn_ListeContact")
        Me.ts_btn_ListeContact.Name = "ts_btn_ListeContact"
        '
        'ts_btn_ListeOpportunites
        '
        Me.ts_btn_ListeOpportunites.CheckOnClick = True
        Me.ts_btn_ListeOpportunites.Image = resImages.crm_opportunite
        resources.ApplyResources(Me.ts_btn_ListeOpportunites, "ts_btn_ListeOpportunites")
        Me.ts_btn_ListeOpportunites.Name = "ts_btn_ListeOpportunites"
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
        'ts_sep1_Donnees
        '
        Me.ts_sep1_Donnees.Name = "ts_sep1_Donnees"
        resources.ApplyResources(Me.ts_sep1_Donnees, "ts_sep1_Donnees")
        '
        'frmDetailSociete
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.ongr_Societe)
        Me.Controls.Add(Me.Pan_bar_Outlook)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.mnur_Principal)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnur_Principal
        Me.MaximizeBox = False
        Me.Name = "frmDetailSociete"
        Me.SplitContainer_Devis.Panel1.ResumeLayout(False)
        Me.SplitContainer_Devis.Panel1.PerformLayout()
        Me.SplitContainer_Devis.Panel2.ResumeLayout(False)
        Me.SplitContainer_Devis.Panel2.PerformLayout()
        Me.SplitContainer_Devis.ResumeLayout(False)
        Me.ts_Cubes.ResumeLayout(False)
        Me.ts_Cubes.PerformLayout()
        Me.ts_ListesCube.ResumeLayout(False)
        Me.ts_ListesCube.PerformLayout()
        CType(Me.bar_Statut_PanelUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelListe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bar_Statut_PanelMsg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ongr_Societe.ResumeLayout(False)
        Me.ong_General.ResumeLayout(False)
        Me.pan_google_maps_recherches.ResumeLayout(False)
        Me.pan_google_maps_recherches.PerformLayout()
        CType(Me.pic_google_maps_Recherches, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Detail.ResumeLayout(False)
        Me.ong_ListePartenaires.ResumeLayout(False)
        Me.ong_ListePartenaires.PerformLayout()
        CType(Me.gri_ListePart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListePartenaire.ResumeLayout(False)
        Me.ts_Partenaire.ResumeLayout(False)
        Me.ts_Partenaire.PerformLayout()
        Me.ong_ListeConcurrents.ResumeLayout(False)
        Me.ong_ListeConcurrents.PerformLayout()
        CType(Me.gri_ListeConc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeConcurrent.ResumeLayout(False)
        Me.ts_Concurrent.ResumeLayout(False)
        Me.ts_Concurrent.PerformLayout()
        Me.ong_Notes.ResumeLayout(False)
        Me.pan_ListeMemo_Bas.ResumeLayout(False)
        Me.popr_ts_ListeMemo.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.PerformLayout()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_ListeMemo_Entete.ResumeLayout(False)
        Me.ts_Notes.ResumeLayout(False)
        Me.ts_Notes.PerformLayout()
        Me.ong_ListeEtablissements.ResumeLayout(False)
        Me.ong_ListeEtablissements.PerformLayout()
        CType(Me.gri_ListeEtablis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeEtablis.ResumeLayout(False)
        Me.ts_Etablis.ResumeLayout(False)
        Me.ts_Etablis.PerformLayout()
        Me.ong_ListeFiliales.ResumeLayout(False)
        Me.ong_ListeFiliales.PerformLayout()
        Me.pan_Filiales.ResumeLayout(False)
        Me.ts_Filiale.ResumeLayout(False)
        Me.ts_Filiale.PerformLayout()
        Me.ong_ListeContacts.ResumeLayout(False)
        Me.ong_ListeContacts.PerformLayout()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeContact.ResumeLayout(False)
        Me.ts_Contacts.ResumeLayout(False)
        Me.ts_Contacts.PerformLayout()
        Me.ong_ListeOpportunites.ResumeLayout(False)
        Me.ong_ListeOpportunites.PerformLayout()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.popr_ts_ListeOpport.ResumeLayout(False)
        Me.ts_Opport.ResumeLayout(False)
        Me.ts_Opport.PerformLayout()
        Me.pan_ListeOpport_1.ResumeLayout(False)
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
        Me.ong_Cubes.ResumeLayout(False)
        Me.mnur_Principal.ResumeLayout(False)
        Me.mnur_Principal.PerformLayout()
        Me.popr_ts_DiagramFiliale.ResumeLayout(False)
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
