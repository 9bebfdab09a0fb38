Imports System
Imports System.Windows.Forms
Imports System.ComponentModel


Imports VSCtl7cs
Imports CalreVo.Controls

Imports VSCtl7
Imports VSDoc7


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()
        ' Ecran de démarrage : ClaWin1Layer le cache une fois la licence contrôlée
        _frmDemarrage = New frmDemarrage
        _frmDemarrage.Show()
        ' Refresh paints the splash screen right away, before the long control setup below blocks
        ' the UI thread with no message loop running.
        _frmDemarrage.Refresh()

        ' Instance par défaut et bag de l'application, avant le Load
        s_DefInstance = Me
        _oBag = New StorageArea.claBag

        InitializeComponent()
        ' The tooltip is created after InitializeComponent because it needs the components
        ' container, which then disposes it along with the form.
        _ToolTip = New ToolTip(Me.components)
        Formulaire_Initialiser()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Only explicit disposal releases the components container; the base Dispose runs in
        ' either case.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.mnu_RetirerFavorisSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ConfigurerImpression = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_InitRechercherSociete = New System.Windows.Forms.Button
        Me.btn_InitRechercherContact = New System.Windows.Forms.Button
        Me.chk_FiltreContact_Sans_Societe = New System.Windows.Forms.CheckBox
        Me.gri_ListeGroupe = New CalreVo.Controls.VSDataGrid
        Me.popr_ts_ListeGroupe = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btn_InitRechercherGroupe = New System.Windows.Forms.Button
        Me.cbo_VoirGroupe = New CalreVo.Controls.VSComboBox
        Me.btn_RechercherGroupe = New System.Windows.Forms.Button
        Me.txt_RechercherGroupe = New CalreVo.Controls.VSTextBox
        Me.pop_ts_NouveauGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_AjouterFavorisGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_RetirerFavorisGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_sep_ListeGroupe_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AllerFournisseurs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Fournisseurs = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauFournisseur = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierFournisseur = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerFournisseur = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisFournisseur = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisFournisseur = New System.Windows.Forms.ToolStripMenuItem
        Me.pic_Logo_Provisoire = New System.Windows.Forms.PictureBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.pan_ListeOpport_1 = New System.Windows.Forms.Panel
        Me.btn_InitRechercherOpport = New System.Windows.Forms.Button
        Me.cbo_VoirOpport = New CalreVo.Controls.VSComboBox
        Me.btn_RechercherOpport = New System.Windows.Forms.Button
        Me.txt_RechercherOpport = New CalreVo.Controls.VSTextBox
        Me.gri_ListeOpport = New CalreVo.Controls.VSDataGrid
        Me.lbl_OpportPriorite = New System.Windows.Forms.Label
        Me.cbo_Opport_Etape = New CalreVo.Controls.VSComboBox
        Me.cbo_Opport_Pourcent = New CalreVo.Controls.VSComboBox
        Me.popr_ts_ListeOpport = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.chk_FiltreOpport_Cloture = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Bas = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Haut = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Normal = New System.Windows.Forms.CheckBox
        Me.gri_ListeAction = New CalreVo.Controls.VSDataGrid
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.vstextbox1 = New CalreVo.Controls.VSTextBox
        Me.popr_ts_ListeAction = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.btn_InitRechercherAction = New System.Windows.Forms.Button
        Me.btn_RechercherAction = New System.Windows.Forms.Button
        Me.txt_RechercherAction = New CalreVo.Controls.VSTextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chk_FiltreAction_Etat0 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat1 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat2 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat3 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille2 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille1 = New System.Windows.Forms.CheckBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille6 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille5 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille4 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille3 = New System.Windows.Forms.CheckBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.dat_DateAction = New CalreVo.Controls.VSDateTimeBox
        Me.dat_DateEcheanceAction = New CalreVo.Controls.VSDateTimeBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Retard = New System.Windows.Forms.CheckBox
        Me.bar_Statut_PanelMsg = New System.Windows.Forms.StatusBarPanel
        Me.pop_ts_sep_action_2 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_PrioriteAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_PrioriteAction_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ActionAfaire = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_0 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_EtatAction_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_VoirNote = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_VoirObjet = New System.Windows.Forms.ToolStripMenuItem
        Me.popr_ts_ListeNotes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cbo_VoirAction = New CalreVo.Controls.VSComboBox
        Me.ong_Notes = New System.Windows.Forms.TabPage
        Me.pan_ListeMemo_Haut = New System.Windows.Forms.Panel
        Me.gri_ListeMemo = New CalreVo.Controls.VSDataGrid
        Me.pan_ListeMemo_Entete = New System.Windows.Forms.Panel
        Me._cbo_CategorieMemo = New CalreVo.Controls.VSComboBox
        Me.Split_Memo = New System.Windows.Forms.Splitter
        Me.pan_ListeMemo_Bas = New System.Windows.Forms.Panel
        Me.txt_VisuMemo = New System.Windows.Forms.RichTextBox
        Me.popr_ts_ListeMemo = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_nouveauMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Memo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerMemo = New System.Windows.Forms.ToolStripMenuItem
        Me.cbo_Opport_Commercial = New CalreVo.Controls.VSComboBox
        Me.cbo_Societe_Commercial = New CalreVo.Controls.VSComboBox
        Me.cbo_Societe_Dernier_Etat = New CalreVo.Controls.VSComboBox
        Me.cbo_Societe_Suivi_affaire = New CalreVo.Controls.VSComboBox
        Me.cbo_Societe_Categorie = New CalreVo.Controls.VSComboBox
        Me.bar_Statut_PanelMode = New System.Windows.Forms.StatusBarPanel
        Me.cbo_Action_User = New CalreVo.Controls.VSComboBox
        Me.gri_ListeAction_EnCours = New CalreVo.Controls.VSDataGrid
        Me.gri_ListeAction_AFaire = New CalreVo.Controls.VSDataGrid
        Me.mnu_SiteWeb = New System.Windows.Forms.ToolStripMenuItem
        Me.dat_Opport_Signature_Du = New CalreVo.Controls.VSDateTimeBox
        Me.mnu_sep_Impression = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Fichier_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Edition_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Edition_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Affichage_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Contacts_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Societes_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Groupes_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Partenaires_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Concurrents_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Sep_Fournisseurs_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_sep_Aide_1 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_Contacts = New System.Windows.Forms.ToolStrip
        Me.ts_Contacts_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Contacts_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contacts_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contacts_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Contacts_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Contacts_Favoris_Ajouter = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Contacts_Favoris_Retirer = New System.Windows.Forms.ToolStripButton
        Me.ts_Groupes = New System.Windows.Forms.ToolStrip
        Me.ts_Groupes_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Groupes_Favoris_Retirer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Groupes_Favoris_Ajouter = New System.Windows.Forms.ToolStripButton
        Me.ts_Groupes_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Groupes_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Groupes_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Groupes_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_AccueilActionsEnCours = New System.Windows.Forms.ToolStrip
        Me.ts_AccueilActionsEnCours_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_AccueilActionsEnCours_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AccueilActionsEnCours_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AccueilActionsEnCours_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_AccueilActionsAFaire = New System.Windows.Forms.ToolStrip
        Me.ts_AccueilActionsAFaire_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_AccueilActionsAFaire_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AccueilActionsAFaire_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_AccueilActionsAFaire_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions = New System.Windows.Forms.ToolStrip
        Me.ts_Actions_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Actions_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Opport = New System.Windows.Forms.ToolStrip
        Me.ts_Opport_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Opport_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Opport_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Opport_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Societes = New System.Windows.Forms.ToolStrip
        Me.ts_Societes_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Societes_Favoris_Retirer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Societes_Favoris_Ajouter = New System.Windows.Forms.ToolStripButton
        Me.ts_Societes_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Societes_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Societes_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Societes_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Memo = New System.Windows.Forms.ToolStrip
        Me.ts_Memo_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Memo_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Memo_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Outils_Apercu = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Imprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Couper = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Copier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_Coller = New System.Windows.Forms.ToolStripButton
        Me.ts_Outils_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Outils_Synchroniser = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Outils_SynchroniserCube = New System.Windows.Forms.ToolStripButton
        Me.txt_ts_Outils_Environnement = New System.Windows.Forms.ToolStripLabel
        Me.txt_ts_Outils_EquipeEncadree = New System.Windows.Forms.ToolStripLabel
        Me.txt_ts_Outils_Utilisateur = New System.Windows.Forms.ToolStripLabel
        Me.ts_Outils_Sep5 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_Outils_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.ts_Outils_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.ong_Cubes = New System.Windows.Forms.TabPage
        Me.SplitContainer_Devis = New System.Windows.Forms.SplitContainer
        Me.lst_Cubes = New System.Windows.Forms.ListBox
        Me.ts_Cubes = New System.Windows.Forms.ToolStrip
        Me.ts_Cubes_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_Cubes_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Cubes_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Cubes_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_Cubes_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Cubes_Voir = New System.Windows.Forms.ToolStripButton
        Me.ts_ListesCube = New System.Windows.Forms.ToolStrip
        Me.ts_ListesCube_Titre = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_ListesCube_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ListesCube_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ListesCube_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ts_ListesCube_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_ListesCube_Voir = New System.Windows.Forms.ToolStripButton
        Me.SplitContainer_Accueil = New System.Windows.Forms.SplitContainer
        Me.mnut_Cube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_VoirCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Devis_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_VoirListesCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauListesCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierListesCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerListesCube = New System.Windows.Forms.ToolStripMenuItem
        Me.Pan_bar_Outlook = New System.Windows.Forms.Panel
        Me.ts_bar_Outlook = New Calrevo.Controls.VSTabControl
        Me.ts_cat_Donnees = New System.Windows.Forms.TabPage
        Me.ts_Donnees = New System.Windows.Forms.ToolStrip
        Me.ts_btn_Accueil = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeContact = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeSocietes = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeGroupes = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeOpportunites = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeActions = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListePartenaires = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeConcurrents = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeFournisseurs = New System.Windows.Forms.ToolStripButton
        Me.ts_sep1_Donnees = New System.Windows.Forms.ToolStripSeparator
        Me.ts_cat_Administration = New System.Windows.Forms.TabPage
        Me.ts_Administration = New System.Windows.Forms.ToolStrip
        Me.mnu_SupprimerPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Concurrents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerConcurrent = New System.Windows.Forms.ToolStripMenuItem
        Me.gri_ListeContact = New CalreVo.Controls.VSDataGrid
        Me.bar_Statut = New System.Windows.Forms.StatusBar
        Me.bar_Statut_PanelListe = New System.Windows.Forms.StatusBarPanel
        Me.mnu_BarreOutlook = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BarreStatut = New System.Windows.Forms.ToolStripMenuItem
        Me.cbo_VoirContact = New CalreVo.Controls.VSComboBox
        Me.txt_RechercherContact = New CalreVo.Controls.VSTextBox
        Me.btn_RechercherContact = New System.Windows.Forms.Button
        Me.btn_RechercherSociete = New System.Windows.Forms.Button
        Me.txt_RechercherSociete = New CalreVo.Controls.VSTextBox
        Me.cbo_VoirSociete = New CalreVo.Controls.VSComboBox
        Me.pan_ListeContact_1 = New System.Windows.Forms.Panel
        Me.chk_FiltreContact_Clients = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Fournisseurs = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Partenaires = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Suspects = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Concurrents = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Suspects = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Concurrents = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Partenaires = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Fournisseurs = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Clients = New System.Windows.Forms.CheckBox
        Me.chk_FiltreSociete_Prospects = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Prospects = New System.Windows.Forms.CheckBox
        Me.popr_ts_ListeSocietes = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_ModifierSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.popr_ts_ListeContact = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pop_ts_NouveauContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_ModifierContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_NouveauSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_RetirerFavorisSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_sep_ListeSocietes_1 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_sep_ListeContact_1 = New System.Windows.Forms.ToolStripSeparator
        Me.pop_ts_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_AjouterFavorisSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.pop_ts_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RetirerFavorisContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AjouterFavorisSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.ong_Accueil = New System.Windows.Forms.TabPage
        Me.ong_ListeContact = New System.Windows.Forms.TabPage
        Me.ong_ListeSocietes = New System.Windows.Forms.TabPage
        Me.gri_ListeSociete = New CalreVo.Controls.VSDataGrid
        Me.pan_ListeSociete_1 = New System.Windows.Forms.Panel
        Me.ong_ListeGroupes = New System.Windows.Forms.TabPage
        Me.ong_ListeOpportunites = New System.Windows.Forms.TabPage
        Me.ong_ListeActions = New System.Windows.Forms.TabPage
        Me.mnu_SelectionnerTout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Apercu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Imprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Quitter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Couper = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Copier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Coller = New System.Windows.Forms.ToolStripMenuItem
        Me.mnur_Principal = New System.Windows.Forms.MenuStrip
        Me.ongr_Main = New System.Windows.Forms.TabControl
        Me.mnut_Fichier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Edition = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Affichage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Aide = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Synchroniser = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerAccueil = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerSocietes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerGroupes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerOpportunites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerActions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerPartenaires = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerConcurrents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_BarreOutils = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Preferences = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GuideUtilisateur_CRM = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_APropos = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Societes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Contacts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Groupes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerGroupe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Opportunites = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Actions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_SupprimerAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Partenaires = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_NouveauPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ModifierPartenaire = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_btn_Admin_User = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_Admin_Param = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_Admin_Meta = New System.Windows.Forms.ToolStripButton
        Me.mnu_SynchroniserCube = New System.Windows.Forms.ToolStripMenuItem
        Me.lst_ListesCube = New System.Windows.Forms.ListBox
        Me.ong_ListeParam = New System.Windows.Forms.TabPage
        Me.lst_ListesParam = New System.Windows.Forms.ListBox
        Me.ts_ListeParam = New System.Windows.Forms.ToolStrip
        Me.lbl_ts_ListeParam = New System.Windows.Forms.ToolStripLabel
        Me.btn_ts_ListesParam_Supprimer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ListesParam_Modifier = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ListesParam_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_ListesParam_Voir = New System.Windows.Forms.ToolStripButton
        Me.chk_FiltreSociete_RechercheIntelligente = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_RechercheIntelligente = New System.Windows.Forms.CheckBox
        Me.mnu_ImporterCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ImporterListe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterListe = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_societe_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ImporterListeSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterListeSociete = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_action_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ImporterListeAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterListeAction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Fichier_3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ProprietesBase = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GuideUtilisateur_Cubes = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.dat_Opport_Signature_Au = New CalreVo.Controls.VSDateTimeBox
        Me.mnu_sep_ImporterAutoCubes = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ImporterAutoCubes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ReadMe = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_btn_Admin_Profil = New System.Windows.Forms.ToolStripButton
        Me.mnu_SynchroniserSansPJ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_EpurerPJ = New System.Windows.Forms.ToolStripMenuItem
        Me.ts_btn_ListeNotes = New System.Windows.Forms.ToolStripButton
        Me.ong_ListeNotes = New System.Windows.Forms.TabPage
        Me.pnl_Notes_Filtres = New System.Windows.Forms.Panel
        Me.btn_InitListeNotes = New System.Windows.Forms.Button
        Me.btn_RechercheListeNotes = New System.Windows.Forms.Button
        Me.txt_RechercheObjetListeNotes = New CalreVo.Controls.VSTextBox
        Me.cbo_ListeNotes_CreerPar = New CalreVo.Controls.VSComboBox
        Me.chk_ListeNotes_Filtre_AvecPJ = New CalreVo.Controls.VSCheckBox
        Me.cbo_ListeNotes_Categorie = New CalreVo.Controls.VSComboBox
        Me.cbo_VoirListeNotes = New CalreVo.Controls.VSComboBox
        Me.lbl_ListeNotes_Chk = New System.Windows.Forms.Label
        Me.chk_ListeNotes_Filtre_Action = New CalreVo.Controls.VSCheckBox
        Me.chk_ListeNotes_Filtre_Opport = New CalreVo.Controls.VSCheckBox
        Me.chk_ListeNotes_Filtre_Groupe = New CalreVo.Controls.VSCheckBox
        Me.chk_ListeNotes_Filtre_Societe = New CalreVo.Controls.VSCheckBox
        Me.chk_ListeNotes_Filtre_Contact = New CalreVo.Controls.VSCheckBox
        Me.ts_ListeNotes = New System.Windows.Forms.ToolStrip
        Me.ts_lbl_ListeNotes = New System.Windows.Forms.ToolStripLabel
        Me.ts_btn_ListeNotes_VoirObjet = New System.Windows.Forms.ToolStripButton
        Me.ts_btn_ListeNotes_VoirNote = New System.Windows.Forms.ToolStripButton
        Me.gri_ListeNotes = New CalreVo.Controls.VSDataGrid
        Me.mnu_AllerNotes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Notes = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_VoirObjetNote = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_VoirNote = New System.Windows.Forms.ToolStripMenuItem
        Me.pic_ListeNotes_Actions = New System.Windows.Forms.PictureBox
        Me.pic_ListeNotes_Opport = New System.Windows.Forms.PictureBox
        Me.pic_ListeNotes_Groupe = New System.Windows.Forms.PictureBox
        Me.pic_ListeNote_Societe = New System.Windows.Forms.PictureBox
        Me.pic_ListeNote_Contact = New System.Windows.Forms.PictureBox
        Me.txt_ListeNotes_CreerAu = New CalreVo.Controls.VSDateTimeBox
        Me.txt_ListeNotes_CreerDu = New CalreVo.Controls.VSDateTimeBox
        Me.lvw_PJ = New System.Windows.Forms.ListView
        Me.ts_btn_ListeNotes_Actualiser = New System.Windows.Forms.ToolStripButton
        Me.txt_RechercheNoteListeNotes = New CalreVo.Controls.VSTextBox
        Me.bar_Statut_PanelTrace = New System.Windows.Forms.StatusBarPanel
        Me.mnu_sep_Aide_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_AideSQL = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RAZCube = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_RAZListesCube = New System.Windows.Forms.ToolStripMenuItem
        Me.cbo_VoirSociete_CFP = New CalreVo.Controls.VSComboBox
        Me.mnu_sep_Contacts_2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ImporterListeContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterListeContact = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_sep_Opport_1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ImporterListeOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ExporterListeOpport = New System.Windows.Forms.ToolStripMenuItem
        Me.cbo_Opport_Famille = New CalreVo.Controls.VSComboBox
        Me.txt_Opport_Projet = New CalreVo.Controls.VSTextBox
        Me.ima_Rang = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_Potentiel = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_Led = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_Priorite = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_SensAction = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_FamilleAction = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_EtatAction = New System.Windows.Forms.ImageList(Me.components)
        Me.ima_TypeObjet = New System.Windows.Forms.ImageList(Me.components)
        Me.ds_ListeSociete = New StorageArea.dsSociete1
        Me.ds_ListeContact = New StorageArea.dsContact1
        Me.ds_ListeGroupe = New StorageArea.dsGroupe1
        Me.ds_ListeOpport = New StorageArea.dsOpport1
        Me.ds_ListeAction_Accueil = New StorageArea.dsAction1
        Me.ds_ListeFavoris = New StorageArea.dsFavoris1
        Me.ds_ListeRecents = New StorageArea.dsRecents1
        Me.ds_ListeNotes = New StorageArea.dsMemo2
        Me.Pan_bar_Outlook.SuspendLayout()
        Me.ts_bar_Outlook.SuspendLayout()
        Me.ts_cat_Donnees.SuspendLayout()
        Me.ts_cat_Administration.SuspendLayout()
        Me.ongr_Main.SuspendLayout()
        Me.ong_Accueil.SuspendLayout()
        Me.ong_Notes.SuspendLayout()
        Me.pan_ListeMemo_Haut.SuspendLayout()
        Me.pan_ListeMemo_Bas.SuspendLayout()
        Me.ong_ListeContact.SuspendLayout()
        Me.ong_ListeSocietes.SuspendLayout()
        Me.ong_ListeGroupes.SuspendLayout()
        Me.ong_ListeOpportunites.SuspendLayout()
        Me.ong_ListeActions.SuspendLayout()
        Me.ong_ListeNotes.SuspendLayout()
        Me.ong_ListeParam.SuspendLayout()
        Me.ong_Cubes.SuspendLayout()
        Me.pan_ListeContact_1.SuspendLayout()
        Me.pan_ListeSociete_1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pan_ListeOpport_1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnl_Notes_Filtres.SuspendLayout()
        Me.pan_ListeMemo_Entete.SuspendLayout()
        Me.SplitContainer_Accueil.Panel1.SuspendLayout()
        Me.SplitContainer_Accueil.Panel2.SuspendLayout()
        Me.SplitContainer_Accueil.SuspendLayout()
        Me.SplitContainer_Devis.Panel1.SuspendLayout()
        Me.SplitContainer_Devis.Panel2.SuspendLayout()
        Me.SplitContainer_Devis.SuspendLayout()
        CType(Me.gri_ListeGroupe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeAction_EnCours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeAction_AFaire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gri_ListeNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        Me.mnu_RetirerFavorisSociete.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisSociete.Name = "mnu_RetirerFavorisSociete"
        Me.mnu_RetirerFavorisGroupe.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisGroupe.Name = "mnu_RetirerFavorisGroupe"
        Me.mnu_AjouterFavorisGroupe.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisGroupe.Name = "mnu_AjouterFavorisGroupe"
        Me.mnu_RetirerFavorisPartenaire.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisPartenaire.Name = "mnu_RetirerFavorisPartenaire"
        Me.mnu_AjouterFavorisPartenaire.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisPartenaire.Name = "mnu_AjouterFavorisPartenaire"
        Me.mnu_RetirerFavorisConcurrent.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisConcurrent.Name = "mnu_RetirerFavorisConcurrent"
        Me.mnu_AjouterFavorisConcurrent.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisConcurrent.Name = "mnu_AjouterFavorisConcurrent"
        Me.mnu_ConfigurerImpression.Text = "Mise en page..."
        Me.mnu_ConfigurerImpression.Name = "mnu_ConfigurerImpression"
        Me.btn_InitRechercherSociete.Location = New System.Drawing.Point(504, 6)
        Me.btn_InitRechercherSociete.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitRechercherSociete.Text = "X"
        Me.btn_InitRechercherSociete.Name = "btn_InitRechercherSociete"
        Me.btn_InitRechercherContact.Location = New System.Drawing.Point(348, 6)
        Me.btn_InitRechercherContact.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitRechercherContact.Text = "X"
        Me.btn_InitRechercherContact.Name = "btn_InitRechercherContact"
        Me.chk_FiltreContact_Sans_Societe.Location = New System.Drawing.Point(648, 34)
        Me.chk_FiltreContact_Sans_Societe.AutoSize = True
        Me.chk_FiltreContact_Sans_Societe.Text = "Sans société"
        Me.chk_FiltreContact_Sans_Societe.Name = "chk_FiltreContact_Sans_Societe"
        Me.gri_ListeGroupe.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeGroupe.ContextMenuStrip = Me.popr_ts_ListeGroupe
        Me.gri_ListeGroupe.CaptionVisible = False
        Me.gri_ListeGroupe.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeGroupe.ReadOnly = True
        Me.gri_ListeGroupe.Name = "gri_ListeGroupe"
        Me.popr_ts_ListeGroupe.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauGroupe, Me.pop_ts_ModifierGroupe, Me.pop_ts_SupprimerGroupe, Me.pop_ts_AjouterFavorisGroupe, Me.pop_ts_RetirerFavorisGroupe, Me.pop_ts_sep_ListeGroupe_1})
        Me.popr_ts_ListeGroupe.Name = "popr_ts_ListeGroupe"
        Me.btn_InitRechercherGroupe.Location = New System.Drawing.Point(348, 6)
        Me.btn_InitRechercherGroupe.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitRechercherGroupe.Text = "X"
        Me.btn_InitRechercherGroupe.Name = "btn_InitRechercherGroupe"
        Me.cbo_VoirGroupe.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirGroupe.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirGroupe.BoxWidth = 150
        Me.cbo_VoirGroupe.Name = "cbo_VoirGroupe"
        Me.btn_RechercherGroupe.Location = New System.Drawing.Point(316, 6)
        Me.btn_RechercherGroupe.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercherGroupe.Text = "..."
        Me.btn_RechercherGroupe.Name = "btn_RechercherGroupe"
        Me.txt_RechercherGroupe.Location = New System.Drawing.Point(160, 6)
        Me.txt_RechercherGroupe.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercherGroupe.BoxWidth = 150
        Me.txt_RechercherGroupe.Name = "txt_RechercherGroupe"
        Me.pop_ts_NouveauGroupe.Text = "Nouveau..."
        Me.pop_ts_NouveauGroupe.Name = "pop_ts_NouveauGroupe"
        Me.pop_ts_ModifierGroupe.Text = "Modifier..."
        Me.pop_ts_ModifierGroupe.Name = "pop_ts_ModifierGroupe"
        Me.pop_ts_SupprimerGroupe.Text = "Supprimer..."
        Me.pop_ts_SupprimerGroupe.Name = "pop_ts_SupprimerGroupe"
        Me.pop_ts_AjouterFavorisGroupe.Text = "Ajouter aux favoris"
        Me.pop_ts_AjouterFavorisGroupe.Name = "pop_ts_AjouterFavorisGroupe"
        Me.pop_ts_RetirerFavorisGroupe.Text = "Retirer des favoris"
        Me.pop_ts_RetirerFavorisGroupe.Name = "pop_ts_RetirerFavorisGroupe"
        Me.mnu_AllerFournisseurs.Text = "Fournisseurs"
        Me.mnu_AllerFournisseurs.Name = "mnu_AllerFournisseurs"
        Me.mnut_Fournisseurs.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauFournisseur, Me.mnu_ModifierFournisseur, Me.mnu_SupprimerFournisseur, Me.mnu_Sep_Fournisseurs_1, Me.mnu_AjouterFavorisFournisseur, Me.mnu_RetirerFavorisFournisseur})
        Me.mnut_Fournisseurs.Text = "&Fournisseurs"
        Me.mnut_Fournisseurs.Name = "mnut_Fournisseurs"
        Me.mnu_NouveauFournisseur.Text = "Nouveau..."
        Me.mnu_NouveauFournisseur.Name = "mnu_NouveauFournisseur"
        Me.mnu_ModifierFournisseur.Text = "Modifier..."
        Me.mnu_ModifierFournisseur.Name = "mnu_ModifierFournisseur"
        Me.mnu_SupprimerFournisseur.Text = "Supprimer..."
        Me.mnu_SupprimerFournisseur.Name = "mnu_SupprimerFournisseur"
        Me.mnu_AjouterFavorisFournisseur.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisFournisseur.Name = "mnu_AjouterFavorisFournisseur"
        Me.mnu_RetirerFavorisFournisseur.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisFournisseur.Name = "mnu_RetirerFavorisFournisseur"
        Me.pic_Logo_Provisoire.Name = "pic_Logo_Provisoire"
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_VoirOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.txt_RechercherOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.btn_RechercherOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.btn_InitRechercherOpport)
        Me.pan_ListeOpport_1.Controls.Add(Me.lbl_OpportPriorite)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Bas)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Normal)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Haut)
        Me.pan_ListeOpport_1.Controls.Add(Me.chk_FiltreOpport_Cloture)
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_Opport_Etape)
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_Opport_Pourcent)
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_Opport_Famille)
        Me.pan_ListeOpport_1.Controls.Add(Me.cbo_Opport_Commercial)
        Me.pan_ListeOpport_1.Controls.Add(Me.txt_Opport_Projet)
        Me.pan_ListeOpport_1.Controls.Add(Me.dat_Opport_Signature_Du)
        Me.pan_ListeOpport_1.Controls.Add(Me.dat_Opport_Signature_Au)
        Me.pan_ListeOpport_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_ListeOpport_1.Size = New System.Drawing.Size(700, 64)
        Me.pan_ListeOpport_1.Name = "pan_ListeOpport_1"
        Me.btn_InitRechercherOpport.Location = New System.Drawing.Point(348, 6)
        Me.btn_InitRechercherOpport.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitRechercherOpport.Text = "X"
        Me.btn_InitRechercherOpport.Name = "btn_InitRechercherOpport"
        Me.cbo_VoirOpport.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirOpport.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirOpport.BoxWidth = 150
        Me.cbo_VoirOpport.Name = "cbo_VoirOpport"
        Me.btn_RechercherOpport.Location = New System.Drawing.Point(316, 6)
        Me.btn_RechercherOpport.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercherOpport.Text = "..."
        Me.btn_RechercherOpport.Name = "btn_RechercherOpport"
        Me.txt_RechercherOpport.Location = New System.Drawing.Point(160, 6)
        Me.txt_RechercherOpport.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercherOpport.BoxWidth = 150
        Me.txt_RechercherOpport.Name = "txt_RechercherOpport"
        Me.gri_ListeOpport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeOpport.ContextMenuStrip = Me.popr_ts_ListeOpport
        Me.gri_ListeOpport.CaptionVisible = False
        Me.gri_ListeOpport.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeOpport.ReadOnly = True
        Me.gri_ListeOpport.Name = "gri_ListeOpport"
        Me.lbl_OpportPriorite.Location = New System.Drawing.Point(380, 6)
        Me.lbl_OpportPriorite.AutoSize = True
        Me.lbl_OpportPriorite.Text = "Priorité"
        Me.lbl_OpportPriorite.Name = "lbl_OpportPriorite"
        Me.cbo_Opport_Etape.Location = New System.Drawing.Point(4, 34)
        Me.cbo_Opport_Etape.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Opport_Etape.BoxWidth = 150
        Me.cbo_Opport_Etape.Name = "cbo_Opport_Etape"
        Me.cbo_Opport_Pourcent.Location = New System.Drawing.Point(160, 34)
        Me.cbo_Opport_Pourcent.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Opport_Pourcent.BoxWidth = 150
        Me.cbo_Opport_Pourcent.Name = "cbo_Opport_Pourcent"
        Me.popr_ts_ListeOpport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauOpport, Me.pop_ts_ModifierOpport, Me.pop_ts_SupprimerOpport})
        Me.popr_ts_ListeOpport.Name = "popr_ts_ListeOpport"
        Me.pop_ts_NouveauOpport.Text = "Nouveau..."
        Me.pop_ts_NouveauOpport.Name = "pop_ts_NouveauOpport"
        Me.pop_ts_ModifierOpport.Text = "Modifier..."
        Me.pop_ts_ModifierOpport.Name = "pop_ts_ModifierOpport"
        Me.pop_ts_SupprimerOpport.Text = "Supprimer..."
        Me.pop_ts_SupprimerOpport.Name = "pop_ts_SupprimerOpport"
        Me.mnu_NouveauOpport.Text = "Nouveau..."
        Me.mnu_NouveauOpport.Name = "mnu_NouveauOpport"
        Me.mnu_ModifierOpport.Text = "Modifier..."
        Me.mnu_ModifierOpport.Name = "mnu_ModifierOpport"
        Me.mnu_SupprimerOpport.Text = "Supprimer..."
        Me.mnu_SupprimerOpport.Name = "mnu_SupprimerOpport"
        Me.chk_FiltreOpport_Cloture.Location = New System.Drawing.Point(700, 6)
        Me.chk_FiltreOpport_Cloture.AutoSize = True
        Me.chk_FiltreOpport_Cloture.Text = "Clôturées"
        Me.chk_FiltreOpport_Cloture.Name = "chk_FiltreOpport_Cloture"
        Me.chk_FiltreOpport_Bas.Location = New System.Drawing.Point(474, 6)
        Me.chk_FiltreOpport_Bas.AutoSize = True
        Me.chk_FiltreOpport_Bas.Text = "Basse"
        Me.chk_FiltreOpport_Bas.Name = "chk_FiltreOpport_Bas"
        Me.chk_FiltreOpport_Haut.Location = New System.Drawing.Point(630, 6)
        Me.chk_FiltreOpport_Haut.AutoSize = True
        Me.chk_FiltreOpport_Haut.Text = "Haute"
        Me.chk_FiltreOpport_Haut.Name = "chk_FiltreOpport_Haut"
        Me.chk_FiltreOpport_Normal.Location = New System.Drawing.Point(544, 6)
        Me.chk_FiltreOpport_Normal.AutoSize = True
        Me.chk_FiltreOpport_Normal.Text = "Normale"
        Me.chk_FiltreOpport_Normal.Name = "chk_FiltreOpport_Normal"
        Me.gri_ListeAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeAction.ContextMenuStrip = Me.popr_ts_ListeAction
        Me.gri_ListeAction.CaptionVisible = False
        Me.gri_ListeAction.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeAction.ReadOnly = True
        Me.gri_ListeAction.Name = "gri_ListeAction"
        Me.Panel3.Controls.Add(Me.cbo_VoirAction)
        Me.Panel3.Controls.Add(Me.txt_RechercherAction)
        Me.Panel3.Controls.Add(Me.btn_RechercherAction)
        Me.Panel3.Controls.Add(Me.btn_InitRechercherAction)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Retard)
        Me.Panel3.Controls.Add(Me.cbo_Action_User)
        Me.Panel3.Controls.Add(Me.dat_DateAction)
        Me.Panel3.Controls.Add(Me.dat_DateEcheanceAction)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat0)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat1)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat2)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Etat3)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille1)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille2)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille3)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille4)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille5)
        Me.Panel3.Controls.Add(Me.chk_FiltreAction_Famille6)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Size = New System.Drawing.Size(700, 64)
        Me.Panel3.Name = "Panel3"
        Me.Label2.Name = "Label2"
        Me.Button1.Name = "Button1"
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox4.Name = "CheckBox4"
        Me.Button2.Name = "Button2"
        Me.vstextbox1.Name = "vstextbox1"
        Me.popr_ts_ListeAction.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauAction, Me.pop_ts_ModifierAction, Me.pop_ts_SupprimerAction, Me.pop_ts_sep_action_2, Me.pop_ts_PrioriteAction, Me.pop_ts_ActionAfaire, Me.pop_ts_EtatAction})
        Me.popr_ts_ListeAction.Name = "popr_ts_ListeAction"
        Me.pop_ts_NouveauAction.Text = "Nouveau..."
        Me.pop_ts_NouveauAction.Name = "pop_ts_NouveauAction"
        Me.pop_ts_ModifierAction.Text = "Modifier..."
        Me.pop_ts_ModifierAction.Name = "pop_ts_ModifierAction"
        Me.pop_ts_SupprimerAction.Text = "Supprimer..."
        Me.pop_ts_SupprimerAction.Name = "pop_ts_SupprimerAction"
        Me.btn_InitRechercherAction.Location = New System.Drawing.Point(348, 6)
        Me.btn_InitRechercherAction.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitRechercherAction.Text = "X"
        Me.btn_InitRechercherAction.Name = "btn_InitRechercherAction"
        Me.btn_RechercherAction.Location = New System.Drawing.Point(316, 6)
        Me.btn_RechercherAction.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercherAction.Text = "..."
        Me.btn_RechercherAction.Name = "btn_RechercherAction"
        Me.txt_RechercherAction.Location = New System.Drawing.Point(160, 6)
        Me.txt_RechercherAction.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercherAction.BoxWidth = 150
        Me.txt_RechercherAction.Name = "txt_RechercherAction"
        Me.Label4.Name = "Label4"
        Me.chk_FiltreAction_Etat0.Location = New System.Drawing.Point(4, 34)
        Me.chk_FiltreAction_Etat0.AutoSize = True
        Me.chk_FiltreAction_Etat0.Text = "A faire"
        Me.chk_FiltreAction_Etat0.Name = "chk_FiltreAction_Etat0"
        Me.chk_FiltreAction_Etat1.Location = New System.Drawing.Point(90, 34)
        Me.chk_FiltreAction_Etat1.AutoSize = True
        Me.chk_FiltreAction_Etat1.Text = "En cours"
        Me.chk_FiltreAction_Etat1.Name = "chk_FiltreAction_Etat1"
        Me.chk_FiltreAction_Etat2.Location = New System.Drawing.Point(184, 34)
        Me.chk_FiltreAction_Etat2.AutoSize = True
        Me.chk_FiltreAction_Etat2.Text = "Abandonnées"
        Me.chk_FiltreAction_Etat2.Name = "chk_FiltreAction_Etat2"
        Me.chk_FiltreAction_Etat3.Location = New System.Drawing.Point(302, 34)
        Me.chk_FiltreAction_Etat3.AutoSize = True
        Me.chk_FiltreAction_Etat3.Text = "Terminées"
        Me.chk_FiltreAction_Etat3.Name = "chk_FiltreAction_Etat3"
        Me.chk_FiltreAction_Famille2.Location = New System.Drawing.Point(506, 34)
        Me.chk_FiltreAction_Famille2.AutoSize = True
        Me.chk_FiltreAction_Famille2.Text = "Famille 2"
        Me.chk_FiltreAction_Famille2.Name = "chk_FiltreAction_Famille2"
        Me.chk_FiltreAction_Famille1.Location = New System.Drawing.Point(404, 34)
        Me.chk_FiltreAction_Famille1.AutoSize = True
        Me.chk_FiltreAction_Famille1.Text = "Famille 1"
        Me.chk_FiltreAction_Famille1.Name = "chk_FiltreAction_Famille1"
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox2.Name = "PictureBox2"
        Me.chk_FiltreAction_Famille6.Location = New System.Drawing.Point(914, 34)
        Me.chk_FiltreAction_Famille6.AutoSize = True
        Me.chk_FiltreAction_Famille6.Text = "Famille 6"
        Me.chk_FiltreAction_Famille6.Name = "chk_FiltreAction_Famille6"
        Me.chk_FiltreAction_Famille5.Location = New System.Drawing.Point(812, 34)
        Me.chk_FiltreAction_Famille5.AutoSize = True
        Me.chk_FiltreAction_Famille5.Text = "Famille 5"
        Me.chk_FiltreAction_Famille5.Name = "chk_FiltreAction_Famille5"
        Me.chk_FiltreAction_Famille4.Location = New System.Drawing.Point(710, 34)
        Me.chk_FiltreAction_Famille4.AutoSize = True
        Me.chk_FiltreAction_Famille4.Text = "Famille 4"
        Me.chk_FiltreAction_Famille4.Name = "chk_FiltreAction_Famille4"
        Me.chk_FiltreAction_Famille3.Location = New System.Drawing.Point(608, 34)
        Me.chk_FiltreAction_Famille3.AutoSize = True
        Me.chk_FiltreAction_Famille3.Text = "Famille 3"
        Me.chk_FiltreAction_Famille3.Name = "chk_FiltreAction_Famille3"
        Me.PictureBox1.Name = "PictureBox1"
        Me.dat_DateAction.Location = New System.Drawing.Point(638, 6)
        Me.dat_DateAction.Size = New System.Drawing.Size(110, 22)
        Me.dat_DateAction.Name = "dat_DateAction"
        Me.dat_DateEcheanceAction.Location = New System.Drawing.Point(754, 6)
        Me.dat_DateEcheanceAction.Size = New System.Drawing.Size(110, 22)
        Me.dat_DateEcheanceAction.Name = "dat_DateEcheanceAction"
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox10.Name = "PictureBox10"
        Me.chk_FiltreAction_Retard.Location = New System.Drawing.Point(380, 6)
        Me.chk_FiltreAction_Retard.AutoSize = True
        Me.chk_FiltreAction_Retard.Text = "En retard"
        Me.chk_FiltreAction_Retard.Name = "chk_FiltreAction_Retard"
        Me.bar_Statut_PanelMsg.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.bar_Statut_PanelMsg.Name = "bar_Statut_PanelMsg"
        Me.pop_ts_PrioriteAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_PrioriteAction_0, Me.pop_ts_PrioriteAction_1, Me.pop_ts_PrioriteAction_2})
        Me.pop_ts_PrioriteAction.Text = "Priorité"
        Me.pop_ts_PrioriteAction.Name = "pop_ts_PrioriteAction"
        Me.pop_ts_PrioriteAction_0.Text = "Basse"
        Me.pop_ts_PrioriteAction_0.Name = "pop_ts_PrioriteAction_0"
        Me.pop_ts_PrioriteAction_1.Text = "Normale"
        Me.pop_ts_PrioriteAction_1.Name = "pop_ts_PrioriteAction_1"
        Me.pop_ts_PrioriteAction_2.Text = "Haute"
        Me.pop_ts_PrioriteAction_2.Name = "pop_ts_PrioriteAction_2"
        Me.pop_ts_ActionAfaire.Text = "A faire pour..."
        Me.pop_ts_ActionAfaire.Name = "pop_ts_ActionAfaire"
        Me.pop_ts_EtatAction.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_EtatAction_0, Me.pop_ts_EtatAction_1, Me.pop_ts_EtatAction_2, Me.pop_ts_EtatAction_3})
        Me.pop_ts_EtatAction.Text = "Etat"
        Me.pop_ts_EtatAction.Name = "pop_ts_EtatAction"
        Me.pop_ts_EtatAction_0.Text = "A faire"
        Me.pop_ts_EtatAction_0.Name = "pop_ts_EtatAction_0"
        Me.pop_ts_EtatAction_1.Text = "En cours"
        Me.pop_ts_EtatAction_1.Name = "pop_ts_EtatAction_1"
        Me.pop_ts_EtatAction_2.Text = "Abandonnée"
        Me.pop_ts_EtatAction_2.Name = "pop_ts_EtatAction_2"
        Me.pop_ts_EtatAction_3.Text = "Terminée"
        Me.pop_ts_EtatAction_3.Name = "pop_ts_EtatAction_3"
        Me.pop_ts_VoirNote.Text = "Voir la note"
        Me.pop_ts_VoirNote.Name = "pop_ts_VoirNote"
        Me.pop_ts_VoirObjet.Text = "Voir l'objet"
        Me.pop_ts_VoirObjet.Name = "pop_ts_VoirObjet"
        Me.popr_ts_ListeNotes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_VoirNote, Me.pop_ts_VoirObjet})
        Me.popr_ts_ListeNotes.Name = "popr_ts_ListeNotes"
        Me.cbo_VoirAction.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirAction.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirAction.BoxWidth = 150
        Me.cbo_VoirAction.Name = "cbo_VoirAction"
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Bas)
        Me.ong_Notes.Controls.Add(Me.Split_Memo)
        Me.ong_Notes.Controls.Add(Me.pan_ListeMemo_Haut)
        Me.ong_Notes.UseVisualStyleBackColor = True
        Me.ong_Notes.Text = "News"
        Me.ong_Notes.Name = "ong_Notes"
        Me.pan_ListeMemo_Haut.Controls.Add(Me.gri_ListeMemo)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.pan_ListeMemo_Entete)
        Me.pan_ListeMemo_Haut.Controls.Add(Me.ts_Memo)
        Me.pan_ListeMemo_Haut.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_ListeMemo_Haut.Size = New System.Drawing.Size(700, 260)
        Me.pan_ListeMemo_Haut.Name = "pan_ListeMemo_Haut"
        Me.gri_ListeMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeMemo.ContextMenuStrip = Me.popr_ts_ListeMemo
        Me.gri_ListeMemo.CaptionVisible = False
        Me.gri_ListeMemo.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeMemo.ReadOnly = True
        Me.gri_ListeMemo.Name = "gri_ListeMemo"
        Me.pan_ListeMemo_Entete.Controls.Add(Me._cbo_CategorieMemo)
        Me.pan_ListeMemo_Entete.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_ListeMemo_Entete.Size = New System.Drawing.Size(700, 36)
        Me.pan_ListeMemo_Entete.Size = New System.Drawing.Size(700, 30)
        Me.pan_ListeMemo_Entete.Name = "pan_ListeMemo_Entete"
        Me._cbo_CategorieMemo.Location = New System.Drawing.Point(4, 6)
        Me._cbo_CategorieMemo.Size = New System.Drawing.Size(150, 22)
        Me._cbo_CategorieMemo.BoxWidth = 150
        Me._cbo_CategorieMemo.Name = "_cbo_CategorieMemo"
        Me.Split_Memo.Dock = System.Windows.Forms.DockStyle.Top
        Me.Split_Memo.MinExtra = 60
        Me.Split_Memo.MinSize = 60
        Me.Split_Memo.Name = "Split_Memo"
        Me.pan_ListeMemo_Bas.Controls.Add(Me.txt_VisuMemo)
        Me.pan_ListeMemo_Bas.Controls.Add(Me.lvw_PJ)
        Me.pan_ListeMemo_Bas.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pan_ListeMemo_Bas.Name = "pan_ListeMemo_Bas"
        Me.txt_VisuMemo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txt_VisuMemo.Name = "txt_VisuMemo"
        Me.popr_ts_ListeMemo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_nouveauMemo, Me.pop_ts_ModifierMemo, Me.pop_ts_SupprimerMemo})
        Me.popr_ts_ListeMemo.Name = "popr_ts_ListeMemo"
        Me.pop_ts_nouveauMemo.Text = "Nouveau..."
        Me.pop_ts_nouveauMemo.Name = "pop_ts_nouveauMemo"
        Me.pop_ts_ModifierMemo.Text = "Modifier..."
        Me.pop_ts_ModifierMemo.Name = "pop_ts_ModifierMemo"
        Me.pop_ts_SupprimerMemo.Text = "Supprimer..."
        Me.pop_ts_SupprimerMemo.Name = "pop_ts_SupprimerMemo"
        Me.mnut_Memo.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauMemo, Me.mnu_ModifierMemo, Me.mnu_SupprimerMemo})
        Me.mnut_Memo.Text = "&Mémos"
        Me.mnut_Memo.Name = "mnut_Memo"
        Me.mnu_NouveauMemo.Text = "Nouveau..."
        Me.mnu_NouveauMemo.Name = "mnu_NouveauMemo"
        Me.mnu_ModifierMemo.Text = "Modifier..."
        Me.mnu_ModifierMemo.Name = "mnu_ModifierMemo"
        Me.mnu_SupprimerMemo.Text = "Supprimer..."
        Me.mnu_SupprimerMemo.Name = "mnu_SupprimerMemo"
        Me.cbo_Opport_Commercial.Location = New System.Drawing.Point(472, 34)
        Me.cbo_Opport_Commercial.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Opport_Commercial.BoxWidth = 150
        Me.cbo_Opport_Commercial.Name = "cbo_Opport_Commercial"
        Me.cbo_Societe_Commercial.Location = New System.Drawing.Point(160, 62)
        Me.cbo_Societe_Commercial.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Societe_Commercial.BoxWidth = 150
        Me.cbo_Societe_Commercial.Name = "cbo_Societe_Commercial"
        Me.cbo_Societe_Dernier_Etat.Location = New System.Drawing.Point(316, 62)
        Me.cbo_Societe_Dernier_Etat.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Societe_Dernier_Etat.BoxWidth = 150
        Me.cbo_Societe_Dernier_Etat.Name = "cbo_Societe_Dernier_Etat"
        Me.cbo_Societe_Suivi_affaire.Location = New System.Drawing.Point(472, 62)
        Me.cbo_Societe_Suivi_affaire.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Societe_Suivi_affaire.BoxWidth = 150
        Me.cbo_Societe_Suivi_affaire.Name = "cbo_Societe_Suivi_affaire"
        Me.cbo_Societe_Categorie.Location = New System.Drawing.Point(4, 62)
        Me.cbo_Societe_Categorie.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Societe_Categorie.BoxWidth = 150
        Me.cbo_Societe_Categorie.Name = "cbo_Societe_Categorie"
        Me.bar_Statut_PanelMode.Width = 150
        Me.bar_Statut_PanelMode.Name = "bar_Statut_PanelMode"
        Me.cbo_Action_User.Location = New System.Drawing.Point(482, 6)
        Me.cbo_Action_User.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Action_User.BoxWidth = 150
        Me.cbo_Action_User.Name = "cbo_Action_User"
        Me.gri_ListeAction_EnCours.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeAction_EnCours.ContextMenuStrip = Me.popr_ts_ListeAction
        Me.gri_ListeAction_EnCours.CaptionVisible = False
        Me.gri_ListeAction_EnCours.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeAction_EnCours.ReadOnly = True
        Me.gri_ListeAction_EnCours.Name = "gri_ListeAction_EnCours"
        Me.gri_ListeAction_AFaire.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeAction_AFaire.ContextMenuStrip = Me.popr_ts_ListeAction
        Me.gri_ListeAction_AFaire.CaptionVisible = False
        Me.gri_ListeAction_AFaire.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeAction_AFaire.ReadOnly = True
        Me.gri_ListeAction_AFaire.Name = "gri_ListeAction_AFaire"
        Me.mnu_SiteWeb.Text = "Site Web"
        Me.mnu_SiteWeb.Name = "mnu_SiteWeb"
        Me.dat_Opport_Signature_Du.Location = New System.Drawing.Point(784, 34)
        Me.dat_Opport_Signature_Du.Size = New System.Drawing.Size(110, 22)
        Me.dat_Opport_Signature_Du.Name = "dat_Opport_Signature_Du"
        Me.ts_Contacts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Contacts_Titre, Me.btn_ts_Contacts_Nouveau, Me.btn_ts_Contacts_Modifier, Me.btn_ts_Contacts_Supprimer, Me.ts_Contacts_Sep1, Me.btn_ts_Contacts_Favoris_Ajouter, Me.btn_ts_Contacts_Favoris_Retirer})
        Me.ts_Contacts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Contacts.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Contacts.Name = "ts_Contacts"
        Me.ts_Contacts_Titre.Text = "Contacts"
        Me.ts_Contacts_Titre.Name = "ts_Contacts_Titre"
        Me.btn_ts_Contacts_Nouveau.Text = "Nouveau"
        Me.btn_ts_Contacts_Nouveau.Image = resImages.creer
        Me.btn_ts_Contacts_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Contacts_Nouveau.Name = "btn_ts_Contacts_Nouveau"
        Me.btn_ts_Contacts_Modifier.Text = "Modifier"
        Me.btn_ts_Contacts_Modifier.Image = resImages.modifier
        Me.btn_ts_Contacts_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Contacts_Modifier.Name = "btn_ts_Contacts_Modifier"
        Me.btn_ts_Contacts_Supprimer.Text = "Supprimer"
        Me.btn_ts_Contacts_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Contacts_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Contacts_Supprimer.Name = "btn_ts_Contacts_Supprimer"
        Me.btn_ts_Contacts_Favoris_Ajouter.Text = "Ajouter aux favoris"
        Me.btn_ts_Contacts_Favoris_Ajouter.Image = resImages.ajouterFavori
        Me.btn_ts_Contacts_Favoris_Ajouter.ToolTipText = "Ajouter aux favoris"
        Me.btn_ts_Contacts_Favoris_Ajouter.Name = "btn_ts_Contacts_Favoris_Ajouter"
        Me.btn_ts_Contacts_Favoris_Retirer.Text = "Retirer des favoris"
        Me.btn_ts_Contacts_Favoris_Retirer.Image = resImages.supprimerFavori
        Me.btn_ts_Contacts_Favoris_Retirer.ToolTipText = "Retirer des favoris"
        Me.btn_ts_Contacts_Favoris_Retirer.Name = "btn_ts_Contacts_Favoris_Retirer"
        Me.ts_Groupes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Groupes_Titre, Me.btn_ts_Groupes_Nouveau, Me.btn_ts_Groupes_Modifier, Me.btn_ts_Groupes_Supprimer, Me.ts_Groupes_Sep1, Me.btn_ts_Groupes_Favoris_Ajouter, Me.btn_ts_Groupes_Favoris_Retirer})
        Me.ts_Groupes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Groupes.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Groupes.Name = "ts_Groupes"
        Me.ts_Groupes_Titre.Text = "Groupes"
        Me.ts_Groupes_Titre.Name = "ts_Groupes_Titre"
        Me.btn_ts_Groupes_Favoris_Retirer.Text = "Retirer des favoris"
        Me.btn_ts_Groupes_Favoris_Retirer.Image = resImages.supprimerFavori
        Me.btn_ts_Groupes_Favoris_Retirer.ToolTipText = "Retirer des favoris"
        Me.btn_ts_Groupes_Favoris_Retirer.Name = "btn_ts_Groupes_Favoris_Retirer"
        Me.btn_ts_Groupes_Favoris_Ajouter.Text = "Ajouter aux favoris"
        Me.btn_ts_Groupes_Favoris_Ajouter.Image = resImages.ajouterFavori
        Me.btn_ts_Groupes_Favoris_Ajouter.ToolTipText = "Ajouter aux favoris"
        Me.btn_ts_Groupes_Favoris_Ajouter.Name = "btn_ts_Groupes_Favoris_Ajouter"
        Me.btn_ts_Groupes_Supprimer.Text = "Supprimer"
        Me.btn_ts_Groupes_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Groupes_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Groupes_Supprimer.Name = "btn_ts_Groupes_Supprimer"
        Me.btn_ts_Groupes_Modifier.Text = "Modifier"
        Me.btn_ts_Groupes_Modifier.Image = resImages.modifier
        Me.btn_ts_Groupes_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Groupes_Modifier.Name = "btn_ts_Groupes_Modifier"
        Me.btn_ts_Groupes_Nouveau.Text = "Nouveau"
        Me.btn_ts_Groupes_Nouveau.Image = resImages.creer
        Me.btn_ts_Groupes_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Groupes_Nouveau.Name = "btn_ts_Groupes_Nouveau"
        Me.ts_AccueilActionsEnCours.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_AccueilActionsEnCours_Titre, Me.btn_ts_AccueilActionsEnCours_Nouveau, Me.btn_ts_AccueilActionsEnCours_Modifier, Me.btn_ts_AccueilActionsEnCours_Supprimer})
        Me.ts_AccueilActionsEnCours.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_AccueilActionsEnCours.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_AccueilActionsEnCours.Name = "ts_AccueilActionsEnCours"
        Me.ts_AccueilActionsEnCours_Titre.Text = "Actions en cours"
        Me.ts_AccueilActionsEnCours_Titre.Name = "ts_AccueilActionsEnCours_Titre"
        Me.btn_ts_AccueilActionsEnCours_Supprimer.Text = "Supprimer"
        Me.btn_ts_AccueilActionsEnCours_Supprimer.Image = resImages.supprimer
        Me.btn_ts_AccueilActionsEnCours_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_AccueilActionsEnCours_Supprimer.Name = "btn_ts_AccueilActionsEnCours_Supprimer"
        Me.btn_ts_AccueilActionsEnCours_Modifier.Text = "Modifier"
        Me.btn_ts_AccueilActionsEnCours_Modifier.Image = resImages.modifier
        Me.btn_ts_AccueilActionsEnCours_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_AccueilActionsEnCours_Modifier.Name = "btn_ts_AccueilActionsEnCours_Modifier"
        Me.btn_ts_AccueilActionsEnCours_Nouveau.Text = "Nouveau"
        Me.btn_ts_AccueilActionsEnCours_Nouveau.Image = resImages.creer
        Me.btn_ts_AccueilActionsEnCours_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_AccueilActionsEnCours_Nouveau.Name = "btn_ts_AccueilActionsEnCours_Nouveau"
        Me.ts_AccueilActionsAFaire.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_AccueilActionsAFaire_Titre, Me.btn_ts_AccueilActionsAFaire_Nouveau, Me.btn_ts_AccueilActionsAFaire_Modifier, Me.btn_ts_AccueilActionsAFaire_Supprimer})
        Me.ts_AccueilActionsAFaire.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_AccueilActionsAFaire.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_AccueilActionsAFaire.Name = "ts_AccueilActionsAFaire"
        Me.ts_AccueilActionsAFaire_Titre.Text = "Actions à faire"
        Me.ts_AccueilActionsAFaire_Titre.Name = "ts_AccueilActionsAFaire_Titre"
        Me.btn_ts_AccueilActionsAFaire_Supprimer.Text = "Supprimer"
        Me.btn_ts_AccueilActionsAFaire_Supprimer.Image = resImages.supprimer
        Me.btn_ts_AccueilActionsAFaire_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_AccueilActionsAFaire_Supprimer.Name = "btn_ts_AccueilActionsAFaire_Supprimer"
        Me.btn_ts_AccueilActionsAFaire_Modifier.Text = "Modifier"
        Me.btn_ts_AccueilActionsAFaire_Modifier.Image = resImages.modifier
        Me.btn_ts_AccueilActionsAFaire_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_AccueilActionsAFaire_Modifier.Name = "btn_ts_AccueilActionsAFaire_Modifier"
        Me.btn_ts_AccueilActionsAFaire_Nouveau.Text = "Nouveau"
        Me.btn_ts_AccueilActionsAFaire_Nouveau.Image = resImages.creer
        Me.btn_ts_AccueilActionsAFaire_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_AccueilActionsAFaire_Nouveau.Name = "btn_ts_AccueilActionsAFaire_Nouveau"
        Me.ts_Actions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Actions_Titre, Me.btn_ts_Actions_Nouveau, Me.btn_ts_Actions_Modifier, Me.btn_ts_Actions_Supprimer})
        Me.ts_Actions.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Actions.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Actions.Name = "ts_Actions"
        Me.ts_Actions_Titre.Text = "Actions"
        Me.ts_Actions_Titre.Name = "ts_Actions_Titre"
        Me.btn_ts_Actions_Supprimer.Text = "Supprimer"
        Me.btn_ts_Actions_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Actions_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Actions_Supprimer.Name = "btn_ts_Actions_Supprimer"
        Me.btn_ts_Actions_Modifier.Text = "Modifier"
        Me.btn_ts_Actions_Modifier.Image = resImages.modifier
        Me.btn_ts_Actions_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Actions_Modifier.Name = "btn_ts_Actions_Modifier"
        Me.btn_ts_Actions_Nouveau.Text = "Nouveau"
        Me.btn_ts_Actions_Nouveau.Image = resImages.creer
        Me.btn_ts_Actions_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Actions_Nouveau.Name = "btn_ts_Actions_Nouveau"
        Me.ts_Opport.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Opport_Titre, Me.btn_ts_Opport_Nouveau, Me.btn_ts_Opport_Modifier, Me.btn_ts_Opport_Supprimer})
        Me.ts_Opport.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Opport.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Opport.Name = "ts_Opport"
        Me.ts_Opport_Titre.Text = "Opportunités"
        Me.ts_Opport_Titre.Name = "ts_Opport_Titre"
        Me.btn_ts_Opport_Supprimer.Text = "Supprimer"
        Me.btn_ts_Opport_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Opport_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Opport_Supprimer.Name = "btn_ts_Opport_Supprimer"
        Me.btn_ts_Opport_Modifier.Text = "Modifier"
        Me.btn_ts_Opport_Modifier.Image = resImages.modifier
        Me.btn_ts_Opport_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Opport_Modifier.Name = "btn_ts_Opport_Modifier"
        Me.btn_ts_Opport_Nouveau.Text = "Nouveau"
        Me.btn_ts_Opport_Nouveau.Image = resImages.creer
        Me.btn_ts_Opport_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Opport_Nouveau.Name = "btn_ts_Opport_Nouveau"
        Me.ts_Societes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Societes_Titre, Me.btn_ts_Societes_Nouveau, Me.btn_ts_Societes_Modifier, Me.btn_ts_Societes_Supprimer, Me.ts_Societes_Sep1, Me.btn_ts_Societes_Favoris_Ajouter, Me.btn_ts_Societes_Favoris_Retirer})
        Me.ts_Societes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Societes.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Societes.Name = "ts_Societes"
        Me.ts_Societes_Titre.Text = "Sociétés"
        Me.ts_Societes_Titre.Name = "ts_Societes_Titre"
        Me.btn_ts_Societes_Favoris_Retirer.Text = "Retirer des favoris"
        Me.btn_ts_Societes_Favoris_Retirer.Image = resImages.supprimerFavori
        Me.btn_ts_Societes_Favoris_Retirer.ToolTipText = "Retirer des favoris"
        Me.btn_ts_Societes_Favoris_Retirer.Name = "btn_ts_Societes_Favoris_Retirer"
        Me.btn_ts_Societes_Favoris_Ajouter.Text = "Ajouter aux favoris"
        Me.btn_ts_Societes_Favoris_Ajouter.Image = resImages.ajouterFavori
        Me.btn_ts_Societes_Favoris_Ajouter.ToolTipText = "Ajouter aux favoris"
        Me.btn_ts_Societes_Favoris_Ajouter.Name = "btn_ts_Societes_Favoris_Ajouter"
        Me.btn_ts_Societes_Supprimer.Text = "Supprimer"
        Me.btn_ts_Societes_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Societes_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Societes_Supprimer.Name = "btn_ts_Societes_Supprimer"
        Me.btn_ts_Societes_Modifier.Text = "Modifier"
        Me.btn_ts_Societes_Modifier.Image = resImages.modifier
        Me.btn_ts_Societes_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Societes_Modifier.Name = "btn_ts_Societes_Modifier"
        Me.btn_ts_Societes_Nouveau.Text = "Nouveau"
        Me.btn_ts_Societes_Nouveau.Image = resImages.creer
        Me.btn_ts_Societes_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Societes_Nouveau.Name = "btn_ts_Societes_Nouveau"
        Me.ts_Memo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Memo_Titre, Me.btn_ts_Memo_Nouveau, Me.btn_ts_Memo_Modifier, Me.btn_ts_Memo_Supprimer})
        Me.ts_Memo.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Memo.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Memo.Name = "ts_Memo"
        Me.ts_Memo_Titre.Text = "News"
        Me.ts_Memo_Titre.Name = "ts_Memo_Titre"
        Me.btn_ts_Memo_Supprimer.Text = "Supprimer"
        Me.btn_ts_Memo_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Memo_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Memo_Supprimer.Name = "btn_ts_Memo_Supprimer"
        Me.btn_ts_Memo_Modifier.Text = "Modifier"
        Me.btn_ts_Memo_Modifier.Image = resImages.modifier
        Me.btn_ts_Memo_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Memo_Modifier.Name = "btn_ts_Memo_Modifier"
        Me.btn_ts_Memo_Nouveau.Text = "Nouveau"
        Me.btn_ts_Memo_Nouveau.Image = resImages.creer
        Me.btn_ts_Memo_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Memo_Nouveau.Name = "btn_ts_Memo_Nouveau"
        Me.ts_Outils.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Outils_Apercu, Me.btn_ts_Outils_Imprimer, Me.ts_Outils_Sep1, Me.btn_ts_Outils_Couper, Me.btn_ts_Outils_Copier, Me.btn_ts_Outils_Coller, Me.ts_Outils_Sep2, Me.btn_ts_Outils_Synchroniser, Me.btn_ts_Outils_SynchroniserCube, Me.ts_Outils_Sep3, Me.txt_ts_Outils_Environnement, Me.ts_Outils_Sep4, Me.txt_ts_Outils_EquipeEncadree, Me.ts_Outils_Sep5, Me.txt_ts_Outils_Utilisateur})
        Me.ts_Outils.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Outils.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Outils.Name = "ts_Outils"
        Me.btn_ts_Outils_Apercu.Text = "Aperçu"
        Me.btn_ts_Outils_Apercu.Image = resImages.apercu
        Me.btn_ts_Outils_Apercu.ToolTipText = "Aperçu"
        Me.btn_ts_Outils_Apercu.Name = "btn_ts_Outils_Apercu"
        Me.btn_ts_Outils_Imprimer.Text = "Imprimer"
        Me.btn_ts_Outils_Imprimer.Image = resImages.imprimer
        Me.btn_ts_Outils_Imprimer.ToolTipText = "Imprimer"
        Me.btn_ts_Outils_Imprimer.Name = "btn_ts_Outils_Imprimer"
        Me.btn_ts_Outils_Couper.Text = "Couper"
        Me.btn_ts_Outils_Couper.Image = resImages.couper
        Me.btn_ts_Outils_Couper.ToolTipText = "Couper"
        Me.btn_ts_Outils_Couper.Name = "btn_ts_Outils_Couper"
        Me.btn_ts_Outils_Copier.Text = "Copier"
        Me.btn_ts_Outils_Copier.Image = resImages.copier
        Me.btn_ts_Outils_Copier.ToolTipText = "Copier"
        Me.btn_ts_Outils_Copier.Name = "btn_ts_Outils_Copier"
        Me.btn_ts_Outils_Coller.Text = "Coller"
        Me.btn_ts_Outils_Coller.Image = resImages.coller
        Me.btn_ts_Outils_Coller.ToolTipText = "Coller"
        Me.btn_ts_Outils_Coller.Name = "btn_ts_Outils_Coller"
        Me.btn_ts_Outils_Synchroniser.Text = "Synchroniser"
        Me.btn_ts_Outils_Synchroniser.Image = resImages.synchroniser
        Me.btn_ts_Outils_Synchroniser.ToolTipText = "Synchroniser"
        Me.btn_ts_Outils_Synchroniser.Name = "btn_ts_Outils_Synchroniser"
        Me.btn_ts_Outils_SynchroniserCube.Text = "Synchroniser les cubes"
        Me.btn_ts_Outils_SynchroniserCube.Image = resImages.cube
        Me.btn_ts_Outils_SynchroniserCube.ToolTipText = "Synchroniser les cubes"
        Me.btn_ts_Outils_SynchroniserCube.Name = "btn_ts_Outils_SynchroniserCube"
        Me.txt_ts_Outils_Environnement.Name = "txt_ts_Outils_Environnement"
        Me.txt_ts_Outils_EquipeEncadree.Name = "txt_ts_Outils_EquipeEncadree"
        Me.txt_ts_Outils_Utilisateur.Name = "txt_ts_Outils_Utilisateur"
        Me.ong_Cubes.Controls.Add(Me.SplitContainer_Devis)
        Me.ong_Cubes.UseVisualStyleBackColor = True
        Me.ong_Cubes.Text = "Cubes"
        Me.ong_Cubes.Name = "ong_Cubes"
        Me.SplitContainer_Devis.Panel1.Controls.Add(Me.lst_Cubes)
        Me.SplitContainer_Devis.Panel1.Controls.Add(Me.ts_Cubes)
        Me.SplitContainer_Devis.Panel2.Controls.Add(Me.lst_ListesCube)
        Me.SplitContainer_Devis.Panel2.Controls.Add(Me.ts_ListesCube)
        Me.SplitContainer_Devis.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.SplitContainer_Devis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Devis.Name = "SplitContainer_Devis"
        Me.lst_Cubes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_Cubes.IntegralHeight = False
        Me.lst_Cubes.Name = "lst_Cubes"
        Me.ts_Cubes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_Cubes_Titre, Me.btn_ts_Cubes_Voir, Me.btn_ts_Cubes_Nouveau, Me.btn_ts_Cubes_Modifier, Me.btn_ts_Cubes_Supprimer, Me.ts_Cubes_Sep1})
        Me.ts_Cubes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Cubes.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_Cubes.Name = "ts_Cubes"
        Me.ts_Cubes_Titre.Text = "Cubes"
        Me.ts_Cubes_Titre.Name = "ts_Cubes_Titre"
        Me.btn_ts_Cubes_Supprimer.Text = "Supprimer"
        Me.btn_ts_Cubes_Supprimer.Image = resImages.supprimer
        Me.btn_ts_Cubes_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_Cubes_Supprimer.Name = "btn_ts_Cubes_Supprimer"
        Me.btn_ts_Cubes_Modifier.Text = "Modifier"
        Me.btn_ts_Cubes_Modifier.Image = resImages.modifier
        Me.btn_ts_Cubes_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_Cubes_Modifier.Name = "btn_ts_Cubes_Modifier"
        Me.btn_ts_Cubes_Nouveau.Text = "Nouveau"
        Me.btn_ts_Cubes_Nouveau.Image = resImages.creer
        Me.btn_ts_Cubes_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_Cubes_Nouveau.Name = "btn_ts_Cubes_Nouveau"
        Me.btn_ts_Cubes_Voir.Text = "Voir"
        Me.btn_ts_Cubes_Voir.Image = resImages.Liste
        Me.btn_ts_Cubes_Voir.ToolTipText = "Voir"
        Me.btn_ts_Cubes_Voir.Name = "btn_ts_Cubes_Voir"
        Me.ts_ListesCube.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_ListesCube_Titre, Me.btn_ts_ListesCube_Voir, Me.btn_ts_ListesCube_Nouveau, Me.btn_ts_ListesCube_Modifier, Me.btn_ts_ListesCube_Supprimer, Me.ts_ListesCube_Sep1})
        Me.ts_ListesCube.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_ListesCube.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_ListesCube.Name = "ts_ListesCube"
        Me.ts_ListesCube_Titre.Text = "Listes"
        Me.ts_ListesCube_Titre.Name = "ts_ListesCube_Titre"
        Me.btn_ts_ListesCube_Supprimer.Text = "Supprimer"
        Me.btn_ts_ListesCube_Supprimer.Image = resImages.supprimer
        Me.btn_ts_ListesCube_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_ListesCube_Supprimer.Name = "btn_ts_ListesCube_Supprimer"
        Me.btn_ts_ListesCube_Modifier.Text = "Modifier"
        Me.btn_ts_ListesCube_Modifier.Image = resImages.modifier
        Me.btn_ts_ListesCube_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_ListesCube_Modifier.Name = "btn_ts_ListesCube_Modifier"
        Me.btn_ts_ListesCube_Nouveau.Text = "Nouveau"
        Me.btn_ts_ListesCube_Nouveau.Image = resImages.creer
        Me.btn_ts_ListesCube_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_ListesCube_Nouveau.Name = "btn_ts_ListesCube_Nouveau"
        Me.btn_ts_ListesCube_Voir.Text = "Voir"
        Me.btn_ts_ListesCube_Voir.Image = resImages.Liste
        Me.btn_ts_ListesCube_Voir.ToolTipText = "Voir"
        Me.btn_ts_ListesCube_Voir.Name = "btn_ts_ListesCube_Voir"
        Me.SplitContainer_Accueil.Panel1.Controls.Add(Me.gri_ListeAction_EnCours)
        Me.SplitContainer_Accueil.Panel1.Controls.Add(Me.ts_AccueilActionsEnCours)
        Me.SplitContainer_Accueil.Panel2.Controls.Add(Me.gri_ListeAction_AFaire)
        Me.SplitContainer_Accueil.Panel2.Controls.Add(Me.ts_AccueilActionsAFaire)
        Me.SplitContainer_Accueil.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer_Accueil.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer_Accueil.Name = "SplitContainer_Accueil"
        Me.mnut_Cube.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_VoirCube, Me.mnu_NouveauCube, Me.mnu_ModifierCube, Me.mnu_SupprimerCube, Me.mnu_RAZCube, Me.mnu_ImporterCube, Me.mnu_ExporterCube, Me.mnu_Devis_Sep1, Me.mnu_VoirListesCube, Me.mnu_NouveauListesCube, Me.mnu_ModifierListesCube, Me.mnu_SupprimerListesCube, Me.mnu_RAZListesCube, Me.mnu_ImporterListe, Me.mnu_ExporterListe})
        Me.mnut_Cube.Text = "C&ubes"
        Me.mnut_Cube.Name = "mnut_Cube"
        Me.mnu_NouveauCube.Text = "Nouveau cube..."
        Me.mnu_NouveauCube.Name = "mnu_NouveauCube"
        Me.mnu_VoirCube.Text = "Voir un cube..."
        Me.mnu_VoirCube.Name = "mnu_VoirCube"
        Me.mnu_ModifierCube.Text = "Modifier un cube..."
        Me.mnu_ModifierCube.Name = "mnu_ModifierCube"
        Me.mnu_SupprimerCube.Text = "Supprimer un cube..."
        Me.mnu_SupprimerCube.Name = "mnu_SupprimerCube"
        Me.mnu_VoirListesCube.Text = "Voir une liste..."
        Me.mnu_VoirListesCube.Name = "mnu_VoirListesCube"
        Me.mnu_NouveauListesCube.Text = "Nouvelle liste..."
        Me.mnu_NouveauListesCube.Name = "mnu_NouveauListesCube"
        Me.mnu_ModifierListesCube.Text = "Modifier une liste..."
        Me.mnu_ModifierListesCube.Name = "mnu_ModifierListesCube"
        Me.mnu_SupprimerListesCube.Text = "Supprimer une liste..."
        Me.mnu_SupprimerListesCube.Name = "mnu_SupprimerListesCube"
        Me.Pan_bar_Outlook.Controls.Add(Me.ts_bar_Outlook)
        Me.Pan_bar_Outlook.Dock = System.Windows.Forms.DockStyle.Left
        Me.Pan_bar_Outlook.Size = New System.Drawing.Size(130, 600)
        Me.Pan_bar_Outlook.Name = "Pan_bar_Outlook"
        Me.ts_bar_Outlook.Controls.Add(Me.ts_cat_Donnees)
        Me.ts_bar_Outlook.Controls.Add(Me.ts_cat_Administration)
        Me.ts_bar_Outlook.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ts_bar_Outlook.SelectedIndex = 0
        Me.ts_bar_Outlook.Style = Calrevo.Controls.VSTabControlStyle.Outlook
        Me.ts_bar_Outlook.Name = "ts_bar_Outlook"
        Me.ts_cat_Donnees.Controls.Add(Me.ts_Donnees)
        Me.ts_cat_Donnees.BackgroundImage = resImages.fond_bleu
        Me.ts_cat_Donnees.UseVisualStyleBackColor = True
        Me.ts_cat_Donnees.Text = "Données"
        Me.ts_cat_Donnees.Name = "ts_cat_Donnees"
        Me.ts_Donnees.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_Accueil, Me.ts_btn_ListeContact, Me.ts_btn_ListeSocietes, Me.ts_btn_ListeGroupes, Me.ts_btn_ListeOpportunites, Me.ts_btn_ListeActions, Me.ts_btn_ListeNotes, Me.ts_sep1_Donnees, Me.ts_btn_ListePartenaires, Me.ts_btn_ListeConcurrents, Me.ts_btn_ListeFournisseurs})
        Me.ts_Donnees.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_Donnees.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Donnees.BackColor = System.Drawing.Color.Transparent
        Me.ts_Donnees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ts_Donnees.Name = "ts_Donnees"
        Me.ts_btn_Accueil.Text = "Accueil"
        Me.ts_btn_Accueil.Image = resImages.crm_accueil
        Me.ts_btn_Accueil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_Accueil.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_Accueil.Name = "ts_btn_Accueil"
        Me.ts_btn_ListeContact.Text = "Contacts"
        Me.ts_btn_ListeContact.Image = resImages.crm_contact
        Me.ts_btn_ListeContact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeContact.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeContact.Name = "ts_btn_ListeContact"
        Me.ts_btn_ListeSocietes.Text = "Sociétés"
        Me.ts_btn_ListeSocietes.Image = resImages.crm_societe
        Me.ts_btn_ListeSocietes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeSocietes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeSocietes.Name = "ts_btn_ListeSocietes"
        Me.ts_btn_ListeGroupes.Text = "Groupes"
        Me.ts_btn_ListeGroupes.Image = resImages.crm_groupe
        Me.ts_btn_ListeGroupes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeGroupes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeGroupes.Name = "ts_btn_ListeGroupes"
        Me.ts_btn_ListeOpportunites.Text = "Opportunités"
        Me.ts_btn_ListeOpportunites.Image = resImages.crm_opportunite
        Me.ts_btn_ListeOpportunites.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeOpportunites.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeOpportunites.Name = "ts_btn_ListeOpportunites"
        Me.ts_btn_ListeActions.Text = "Actions"
        Me.ts_btn_ListeActions.Image = resImages.crm_action
        Me.ts_btn_ListeActions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeActions.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeActions.Name = "ts_btn_ListeActions"
        Me.ts_btn_ListePartenaires.Text = "Partenaires"
        Me.ts_btn_ListePartenaires.Image = resImages.crm_partenaire
        Me.ts_btn_ListePartenaires.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListePartenaires.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListePartenaires.Name = "ts_btn_ListePartenaires"
        Me.ts_btn_ListeConcurrents.Text = "Concurrents"
        Me.ts_btn_ListeConcurrents.Image = resImages.crm_concurrent
        Me.ts_btn_ListeConcurrents.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeConcurrents.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeConcurrents.Name = "ts_btn_ListeConcurrents"
        Me.ts_btn_ListeFournisseurs.Text = "Fournisseurs"
        Me.ts_btn_ListeFournisseurs.Image = resImages.crm_fournisseur
        Me.ts_btn_ListeFournisseurs.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeFournisseurs.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeFournisseurs.Name = "ts_btn_ListeFournisseurs"
        Me.ts_cat_Administration.Controls.Add(Me.ts_Administration)
        Me.ts_cat_Administration.BackgroundImage = resImages.fond_bleu
        Me.ts_cat_Administration.UseVisualStyleBackColor = True
        Me.ts_cat_Administration.Text = "Administration"
        Me.ts_cat_Administration.Name = "ts_cat_Administration"
        Me.ts_Administration.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_btn_Admin_User, Me.ts_btn_Admin_Profil, Me.ts_btn_Admin_Param, Me.ts_btn_Admin_Meta})
        Me.ts_Administration.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_Administration.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_Administration.BackColor = System.Drawing.Color.Transparent
        Me.ts_Administration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ts_Administration.Name = "ts_Administration"
        Me.mnu_SupprimerPartenaire.Text = "Supprimer..."
        Me.mnu_SupprimerPartenaire.Name = "mnu_SupprimerPartenaire"
        Me.mnut_Concurrents.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauConcurrent, Me.mnu_ModifierConcurrent, Me.mnu_SupprimerConcurrent, Me.mnu_sep_Concurrents_1, Me.mnu_AjouterFavorisConcurrent, Me.mnu_RetirerFavorisConcurrent})
        Me.mnut_Concurrents.Text = "&Concurrents"
        Me.mnut_Concurrents.Name = "mnut_Concurrents"
        Me.mnu_NouveauConcurrent.Text = "Nouveau..."
        Me.mnu_NouveauConcurrent.Name = "mnu_NouveauConcurrent"
        Me.mnu_ModifierConcurrent.Text = "Modifier..."
        Me.mnu_ModifierConcurrent.Name = "mnu_ModifierConcurrent"
        Me.mnu_SupprimerConcurrent.Text = "Supprimer..."
        Me.mnu_SupprimerConcurrent.Name = "mnu_SupprimerConcurrent"
        Me.gri_ListeContact.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeContact.ContextMenuStrip = Me.popr_ts_ListeContact
        Me.gri_ListeContact.CaptionVisible = False
        Me.gri_ListeContact.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeContact.ReadOnly = True
        Me.gri_ListeContact.Name = "gri_ListeContact"
        Me.bar_Statut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bar_Statut.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.bar_Statut_PanelListe, Me.bar_Statut_PanelMode, Me.bar_Statut_PanelMsg, Me.bar_Statut_PanelTrace})
        Me.bar_Statut.ShowPanels = True
        Me.bar_Statut.Name = "bar_Statut"
        Me.bar_Statut_PanelListe.Width = 150
        Me.bar_Statut_PanelListe.Name = "bar_Statut_PanelListe"
        Me.mnu_BarreOutlook.Text = "Barre Outlook"
        Me.mnu_BarreOutlook.Name = "mnu_BarreOutlook"
        Me.mnu_BarreStatut.Text = "Barre de statut"
        Me.mnu_BarreStatut.Name = "mnu_BarreStatut"
        Me.cbo_VoirContact.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirContact.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirContact.BoxWidth = 150
        Me.cbo_VoirContact.Name = "cbo_VoirContact"
        Me.txt_RechercherContact.Location = New System.Drawing.Point(160, 6)
        Me.txt_RechercherContact.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercherContact.BoxWidth = 150
        Me.txt_RechercherContact.Name = "txt_RechercherContact"
        Me.btn_RechercherContact.Location = New System.Drawing.Point(316, 6)
        Me.btn_RechercherContact.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercherContact.Text = "..."
        Me.btn_RechercherContact.Name = "btn_RechercherContact"
        Me.btn_RechercherSociete.Location = New System.Drawing.Point(472, 6)
        Me.btn_RechercherSociete.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercherSociete.Text = "..."
        Me.btn_RechercherSociete.Name = "btn_RechercherSociete"
        Me.txt_RechercherSociete.Location = New System.Drawing.Point(316, 6)
        Me.txt_RechercherSociete.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercherSociete.BoxWidth = 150
        Me.txt_RechercherSociete.Name = "txt_RechercherSociete"
        Me.cbo_VoirSociete.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirSociete.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirSociete.BoxWidth = 150
        Me.cbo_VoirSociete.Name = "cbo_VoirSociete"
        Me.pan_ListeContact_1.Controls.Add(Me.cbo_VoirContact)
        Me.pan_ListeContact_1.Controls.Add(Me.txt_RechercherContact)
        Me.pan_ListeContact_1.Controls.Add(Me.btn_RechercherContact)
        Me.pan_ListeContact_1.Controls.Add(Me.btn_InitRechercherContact)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_RechercheIntelligente)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Clients)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Prospects)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Suspects)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Partenaires)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Fournisseurs)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Concurrents)
        Me.pan_ListeContact_1.Controls.Add(Me.chk_FiltreContact_Sans_Societe)
        Me.pan_ListeContact_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_ListeContact_1.Size = New System.Drawing.Size(700, 64)
        Me.pan_ListeContact_1.Name = "pan_ListeContact_1"
        Me.chk_FiltreContact_Clients.Location = New System.Drawing.Point(4, 34)
        Me.chk_FiltreContact_Clients.AutoSize = True
        Me.chk_FiltreContact_Clients.Text = "Clients"
        Me.chk_FiltreContact_Clients.Name = "chk_FiltreContact_Clients"
        Me.chk_FiltreContact_Fournisseurs.Location = New System.Drawing.Point(404, 34)
        Me.chk_FiltreContact_Fournisseurs.AutoSize = True
        Me.chk_FiltreContact_Fournisseurs.Text = "Fournisseurs"
        Me.chk_FiltreContact_Fournisseurs.Name = "chk_FiltreContact_Fournisseurs"
        Me.chk_FiltreContact_Partenaires.Location = New System.Drawing.Point(286, 34)
        Me.chk_FiltreContact_Partenaires.AutoSize = True
        Me.chk_FiltreContact_Partenaires.Text = "Partenaires"
        Me.chk_FiltreContact_Partenaires.Name = "chk_FiltreContact_Partenaires"
        Me.chk_FiltreContact_Suspects.Location = New System.Drawing.Point(192, 34)
        Me.chk_FiltreContact_Suspects.AutoSize = True
        Me.chk_FiltreContact_Suspects.Text = "Suspects"
        Me.chk_FiltreContact_Suspects.Name = "chk_FiltreContact_Suspects"
        Me.chk_FiltreContact_Concurrents.Location = New System.Drawing.Point(530, 34)
        Me.chk_FiltreContact_Concurrents.AutoSize = True
        Me.chk_FiltreContact_Concurrents.Text = "Concurrents"
        Me.chk_FiltreContact_Concurrents.Name = "chk_FiltreContact_Concurrents"
        Me.chk_FiltreSociete_Suspects.Location = New System.Drawing.Point(192, 34)
        Me.chk_FiltreSociete_Suspects.AutoSize = True
        Me.chk_FiltreSociete_Suspects.Text = "Suspects"
        Me.chk_FiltreSociete_Suspects.Name = "chk_FiltreSociete_Suspects"
        Me.chk_FiltreSociete_Concurrents.Location = New System.Drawing.Point(530, 34)
        Me.chk_FiltreSociete_Concurrents.AutoSize = True
        Me.chk_FiltreSociete_Concurrents.Text = "Concurrents"
        Me.chk_FiltreSociete_Concurrents.Name = "chk_FiltreSociete_Concurrents"
        Me.chk_FiltreSociete_Partenaires.Location = New System.Drawing.Point(286, 34)
        Me.chk_FiltreSociete_Partenaires.AutoSize = True
        Me.chk_FiltreSociete_Partenaires.Text = "Partenaires"
        Me.chk_FiltreSociete_Partenaires.Name = "chk_FiltreSociete_Partenaires"
        Me.chk_FiltreSociete_Fournisseurs.Location = New System.Drawing.Point(404, 34)
        Me.chk_FiltreSociete_Fournisseurs.AutoSize = True
        Me.chk_FiltreSociete_Fournisseurs.Text = "Fournisseurs"
        Me.chk_FiltreSociete_Fournisseurs.Name = "chk_FiltreSociete_Fournisseurs"
        Me.chk_FiltreSociete_Clients.Location = New System.Drawing.Point(4, 34)
        Me.chk_FiltreSociete_Clients.AutoSize = True
        Me.chk_FiltreSociete_Clients.Text = "Clients"
        Me.chk_FiltreSociete_Clients.Name = "chk_FiltreSociete_Clients"
        Me.chk_FiltreSociete_Prospects.Location = New System.Drawing.Point(90, 34)
        Me.chk_FiltreSociete_Prospects.AutoSize = True
        Me.chk_FiltreSociete_Prospects.Text = "Prospects"
        Me.chk_FiltreSociete_Prospects.Name = "chk_FiltreSociete_Prospects"
        Me.chk_FiltreContact_Prospects.Location = New System.Drawing.Point(90, 34)
        Me.chk_FiltreContact_Prospects.AutoSize = True
        Me.chk_FiltreContact_Prospects.Text = "Prospects"
        Me.chk_FiltreContact_Prospects.Name = "chk_FiltreContact_Prospects"
        Me.popr_ts_ListeSocietes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauSociete, Me.pop_ts_ModifierSociete, Me.pop_ts_SupprimerSociete, Me.pop_ts_sep_ListeSocietes_1, Me.pop_ts_AjouterFavorisSociete, Me.pop_ts_RetirerFavorisSociete})
        Me.popr_ts_ListeSocietes.Name = "popr_ts_ListeSocietes"
        Me.pop_ts_ModifierSociete.Text = "Modifier..."
        Me.pop_ts_ModifierSociete.Name = "pop_ts_ModifierSociete"
        Me.pop_ts_SupprimerSociete.Text = "Supprimer..."
        Me.pop_ts_SupprimerSociete.Name = "pop_ts_SupprimerSociete"
        Me.popr_ts_ListeContact.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.pop_ts_NouveauContact, Me.pop_ts_ModifierContact, Me.pop_ts_SupprimerContact, Me.pop_ts_sep_ListeContact_1, Me.pop_ts_AjouterFavorisContact, Me.pop_ts_RetirerFavorisContact})
        Me.popr_ts_ListeContact.Name = "popr_ts_ListeContact"
        Me.pop_ts_NouveauContact.Text = "Nouveau..."
        Me.pop_ts_NouveauContact.Name = "pop_ts_NouveauContact"
        Me.pop_ts_ModifierContact.Text = "Modifier..."
        Me.pop_ts_ModifierContact.Name = "pop_ts_ModifierContact"
        Me.pop_ts_SupprimerContact.Text = "Supprimer..."
        Me.pop_ts_SupprimerContact.Name = "pop_ts_SupprimerContact"
        Me.pop_ts_NouveauSociete.Text = "Nouveau..."
        Me.pop_ts_NouveauSociete.Name = "pop_ts_NouveauSociete"
        Me.pop_ts_RetirerFavorisSociete.Text = "Retirer des favoris"
        Me.pop_ts_RetirerFavorisSociete.Name = "pop_ts_RetirerFavorisSociete"
        Me.pop_ts_AjouterFavorisContact.Text = "Ajouter aux favoris"
        Me.pop_ts_AjouterFavorisContact.Name = "pop_ts_AjouterFavorisContact"
        Me.pop_ts_AjouterFavorisSociete.Text = "Ajouter aux favoris"
        Me.pop_ts_AjouterFavorisSociete.Name = "pop_ts_AjouterFavorisSociete"
        Me.pop_ts_RetirerFavorisContact.Text = "Retirer des favoris"
        Me.pop_ts_RetirerFavorisContact.Name = "pop_ts_RetirerFavorisContact"
        Me.mnu_AjouterFavorisContact.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisContact.Name = "mnu_AjouterFavorisContact"
        Me.mnu_RetirerFavorisContact.Text = "Retirer des favoris"
        Me.mnu_RetirerFavorisContact.Name = "mnu_RetirerFavorisContact"
        Me.mnu_AjouterFavorisSociete.Text = "Ajouter aux favoris"
        Me.mnu_AjouterFavorisSociete.Name = "mnu_AjouterFavorisSociete"
        Me.ong_Accueil.Controls.Add(Me.SplitContainer_Accueil)
        Me.ong_Accueil.UseVisualStyleBackColor = True
        Me.ong_Accueil.Text = "Accueil"
        Me.ong_Accueil.Name = "ong_Accueil"
        Me.ong_ListeContact.Controls.Add(Me.gri_ListeContact)
        Me.ong_ListeContact.Controls.Add(Me.pan_ListeContact_1)
        Me.ong_ListeContact.Controls.Add(Me.ts_Contacts)
        Me.ong_ListeContact.UseVisualStyleBackColor = True
        Me.ong_ListeContact.Text = "Contacts"
        Me.ong_ListeContact.Name = "ong_ListeContact"
        Me.ong_ListeSocietes.Controls.Add(Me.gri_ListeSociete)
        Me.ong_ListeSocietes.Controls.Add(Me.pan_ListeSociete_1)
        Me.ong_ListeSocietes.Controls.Add(Me.ts_Societes)
        Me.ong_ListeSocietes.UseVisualStyleBackColor = True
        Me.ong_ListeSocietes.Text = "Sociétés"
        Me.ong_ListeSocietes.Name = "ong_ListeSocietes"
        Me.gri_ListeSociete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeSociete.ContextMenuStrip = Me.popr_ts_ListeSocietes
        Me.gri_ListeSociete.CaptionVisible = False
        Me.gri_ListeSociete.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeSociete.ReadOnly = True
        Me.gri_ListeSociete.Name = "gri_ListeSociete"
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_VoirSociete)
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_VoirSociete_CFP)
        Me.pan_ListeSociete_1.Controls.Add(Me.txt_RechercherSociete)
        Me.pan_ListeSociete_1.Controls.Add(Me.btn_RechercherSociete)
        Me.pan_ListeSociete_1.Controls.Add(Me.btn_InitRechercherSociete)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_RechercheIntelligente)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Clients)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Prospects)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Suspects)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Partenaires)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Fournisseurs)
        Me.pan_ListeSociete_1.Controls.Add(Me.chk_FiltreSociete_Concurrents)
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_Societe_Categorie)
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_Societe_Commercial)
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_Societe_Dernier_Etat)
        Me.pan_ListeSociete_1.Controls.Add(Me.cbo_Societe_Suivi_affaire)
        Me.pan_ListeSociete_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.pan_ListeSociete_1.Size = New System.Drawing.Size(700, 92)
        Me.pan_ListeSociete_1.Name = "pan_ListeSociete_1"
        Me.ong_ListeGroupes.Controls.Add(Me.gri_ListeGroupe)
        Me.ong_ListeGroupes.Controls.Add(Me.Panel2)
        Me.ong_ListeGroupes.Controls.Add(Me.ts_Groupes)
        Me.ong_ListeGroupes.UseVisualStyleBackColor = True
        Me.ong_ListeGroupes.Text = "Groupes"
        Me.ong_ListeGroupes.Name = "ong_ListeGroupes"
        Me.ong_ListeOpportunites.Controls.Add(Me.gri_ListeOpport)
        Me.ong_ListeOpportunites.Controls.Add(Me.pan_ListeOpport_1)
        Me.ong_ListeOpportunites.Controls.Add(Me.ts_Opport)
        Me.ong_ListeOpportunites.UseVisualStyleBackColor = True
        Me.ong_ListeOpportunites.Text = "Opportunités"
        Me.ong_ListeOpportunites.Name = "ong_ListeOpportunites"
        Me.ong_ListeActions.Controls.Add(Me.gri_ListeAction)
        Me.ong_ListeActions.Controls.Add(Me.Panel3)
        Me.ong_ListeActions.Controls.Add(Me.ts_Actions)
        Me.ong_ListeActions.UseVisualStyleBackColor = True
        Me.ong_ListeActions.Text = "Actions"
        Me.ong_ListeActions.Name = "ong_ListeActions"
        Me.mnu_SelectionnerTout.Text = "Sélectionner &tout"
        Me.mnu_SelectionnerTout.Name = "mnu_SelectionnerTout"
        Me.mnu_Apercu.Text = "Aperçu avant impression"
        Me.mnu_Apercu.Name = "mnu_Apercu"
        Me.mnu_Imprimer.Text = "&Imprimer..."
        Me.mnu_Imprimer.Name = "mnu_Imprimer"
        Me.mnu_Quitter.Text = "&Quitter"
        Me.mnu_Quitter.Name = "mnu_Quitter"
        Me.mnu_Couper.Text = "Co&uper"
        Me.mnu_Couper.Name = "mnu_Couper"
        Me.mnu_Copier.Text = "&Copier"
        Me.mnu_Copier.Name = "mnu_Copier"
        Me.mnu_Coller.Text = "C&oller"
        Me.mnu_Coller.Name = "mnu_Coller"
        Me.mnur_Principal.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Edition, Me.mnut_Affichage, Me.mnu_AllerA, Me.mnut_Contacts, Me.mnut_Societes, Me.mnut_Groupes, Me.mnut_Opportunites, Me.mnut_Actions, Me.mnut_Partenaires, Me.mnut_Concurrents, Me.mnut_Fournisseurs, Me.mnut_Notes, Me.mnut_Memo, Me.mnut_Cube, Me.mnut_Aide})
        Me.mnur_Principal.Dock = System.Windows.Forms.DockStyle.Top
        Me.mnur_Principal.MdiWindowListItem = Nothing
        Me.mnur_Principal.Name = "mnur_Principal"
        Me.ongr_Main.Controls.Add(Me.ong_Accueil)
        Me.ongr_Main.Controls.Add(Me.ong_Notes)
        Me.ongr_Main.Controls.Add(Me.ong_ListeContact)
        Me.ongr_Main.Controls.Add(Me.ong_ListeSocietes)
        Me.ongr_Main.Controls.Add(Me.ong_ListeGroupes)
        Me.ongr_Main.Controls.Add(Me.ong_ListeOpportunites)
        Me.ongr_Main.Controls.Add(Me.ong_ListeActions)
        Me.ongr_Main.Controls.Add(Me.ong_ListeNotes)
        Me.ongr_Main.Controls.Add(Me.ong_ListeParam)
        Me.ongr_Main.Controls.Add(Me.ong_Cubes)
        Me.ongr_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ongr_Main.SelectedIndex = 0
        Me.ongr_Main.Name = "ongr_Main"
        Me.mnut_Fichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Synchroniser, Me.mnu_SynchroniserSansPJ, Me.mnu_EpurerPJ, Me.mnu_SynchroniserCube, Me.mnu_sep_ImporterAutoCubes, Me.mnu_ImporterAutoCubes, Me.mnu_sep_Fichier_2, Me.mnu_ProprietesBase, Me.mnu_Preferences, Me.mnu_sep_Impression, Me.mnu_ConfigurerImpression, Me.mnu_Apercu, Me.mnu_Imprimer, Me.mnu_sep_Fichier_3, Me.mnu_Quitter})
        Me.mnut_Fichier.Text = "&Fichier"
        Me.mnut_Fichier.Name = "mnut_Fichier"
        Me.mnut_Edition.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Couper, Me.mnu_Copier, Me.mnu_Coller, Me.mnu_sep_Edition_1, Me.mnu_SelectionnerTout, Me.mnu_sep_Edition_2})
        Me.mnut_Edition.Text = "&Edition"
        Me.mnut_Edition.Name = "mnut_Edition"
        Me.mnut_Affichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_BarreOutlook, Me.mnu_BarreOutils, Me.mnu_BarreStatut, Me.mnu_sep_Affichage_1})
        Me.mnut_Affichage.Text = "&Affichage"
        Me.mnut_Affichage.Name = "mnut_Affichage"
        Me.mnut_Aide.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_GuideUtilisateur_CRM, Me.mnu_GuideUtilisateur_Cubes, Me.mnu_ReadMe, Me.mnu_sep_Aide_1, Me.mnu_AideSQL, Me.mnu_SiteWeb, Me.mnu_sep_Aide_2, Me.mnu_APropos})
        Me.mnut_Aide.Text = "&?"
        Me.mnut_Aide.Name = "mnut_Aide"
        Me.mnu_Synchroniser.Text = "&Synchroniser"
        Me.mnu_Synchroniser.Name = "mnu_Synchroniser"
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerAccueil, Me.mnu_AllerContact, Me.mnu_AllerSocietes, Me.mnu_AllerGroupes, Me.mnu_AllerOpportunites, Me.mnu_AllerActions, Me.mnu_AllerPartenaires, Me.mnu_AllerConcurrents, Me.mnu_AllerFournisseurs, Me.mnu_AllerNotes})
        Me.mnu_AllerA.Text = "A&ller à"
        Me.mnu_AllerA.Name = "mnu_AllerA"
        Me.mnu_AllerAccueil.Text = "Accueil"
        Me.mnu_AllerAccueil.Name = "mnu_AllerAccueil"
        Me.mnu_AllerContact.Text = "contact"
        Me.mnu_AllerContact.Name = "mnu_AllerContact"
        Me.mnu_AllerSocietes.Text = "Sociétés"
        Me.mnu_AllerSocietes.Name = "mnu_AllerSocietes"
        Me.mnu_AllerGroupes.Text = "Groupes"
        Me.mnu_AllerGroupes.Name = "mnu_AllerGroupes"
        Me.mnu_AllerOpportunites.Text = "Opportunités"
        Me.mnu_AllerOpportunites.Name = "mnu_AllerOpportunites"
        Me.mnu_AllerActions.Text = "Actions"
        Me.mnu_AllerActions.Name = "mnu_AllerActions"
        Me.mnu_AllerPartenaires.Text = "Partenaires"
        Me.mnu_AllerPartenaires.Name = "mnu_AllerPartenaires"
        Me.mnu_AllerConcurrents.Text = "Concurrents"
        Me.mnu_AllerConcurrents.Name = "mnu_AllerConcurrents"
        Me.mnu_BarreOutils.Text = "Barre d'outils"
        Me.mnu_BarreOutils.Name = "mnu_BarreOutils"
        Me.mnu_Preferences.Text = "Préférences..."
        Me.mnu_Preferences.Name = "mnu_Preferences"
        Me.mnu_NouveauSociete.Text = "Nouveau..."
        Me.mnu_NouveauSociete.Name = "mnu_NouveauSociete"
        Me.mnu_ModifierSociete.Text = "Modifier..."
        Me.mnu_ModifierSociete.Name = "mnu_ModifierSociete"
        Me.mnu_GuideUtilisateur_CRM.Text = "Guide de l'utilisateur CRM"
        Me.mnu_GuideUtilisateur_CRM.Name = "mnu_GuideUtilisateur_CRM"
        Me.mnu_APropos.Text = "A propos..."
        Me.mnu_APropos.Name = "mnu_APropos"
        Me.mnu_SupprimerSociete.Text = "Supprimer..."
        Me.mnu_SupprimerSociete.Name = "mnu_SupprimerSociete"
        Me.mnut_Societes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauSociete, Me.mnu_ModifierSociete, Me.mnu_SupprimerSociete, Me.mnu_sep_Societes_1, Me.mnu_AjouterFavorisSociete, Me.mnu_RetirerFavorisSociete, Me.mnu_sep_societe_2, Me.mnu_ImporterListeSociete, Me.mnu_ExporterListeSociete})
        Me.mnut_Societes.Text = "&Sociétés"
        Me.mnut_Societes.Name = "mnut_Societes"
        Me.mnut_Contacts.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauContact, Me.mnu_ModifierContact, Me.mnu_SupprimerContact, Me.mnu_sep_Contacts_1, Me.mnu_AjouterFavorisContact, Me.mnu_RetirerFavorisContact, Me.mnu_sep_Contacts_2, Me.mnu_ImporterListeContact, Me.mnu_ExporterListeContact})
        Me.mnut_Contacts.Text = "&Contacts"
        Me.mnut_Contacts.Name = "mnut_Contacts"
        Me.mnu_NouveauContact.Text = "Nouveau..."
        Me.mnu_NouveauContact.Name = "mnu_NouveauContact"
        Me.mnu_ModifierContact.Text = "Modifier..."
        Me.mnu_ModifierContact.Name = "mnu_ModifierContact"
        Me.mnu_SupprimerContact.Text = "Supprimer..."
        Me.mnu_SupprimerContact.Name = "mnu_SupprimerContact"
        Me.mnut_Groupes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauGroupe, Me.mnu_ModifierGroupe, Me.mnu_SupprimerGroupe, Me.mnu_sep_Groupes_1, Me.mnu_AjouterFavorisGroupe, Me.mnu_RetirerFavorisGroupe})
        Me.mnut_Groupes.Text = "&Groupes"
        Me.mnut_Groupes.Name = "mnut_Groupes"
        Me.mnu_NouveauGroupe.Text = "Nouveau..."
        Me.mnu_NouveauGroupe.Name = "mnu_NouveauGroupe"
        Me.mnu_ModifierGroupe.Text = "Modifier..."
        Me.mnu_ModifierGroupe.Name = "mnu_ModifierGroupe"
        Me.mnu_SupprimerGroupe.Text = "Supprimer..."
        Me.mnu_SupprimerGroupe.Name = "mnu_SupprimerGroupe"
        Me.mnut_Opportunites.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauOpport, Me.mnu_ModifierOpport, Me.mnu_SupprimerOpport, Me.mnu_sep_Opport_1, Me.mnu_ImporterListeOpport, Me.mnu_ExporterListeOpport})
        Me.mnut_Opportunites.Text = "&Opportunités"
        Me.mnut_Opportunites.Name = "mnut_Opportunites"
        Me.mnut_Actions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauAction, Me.mnu_ModifierAction, Me.mnu_SupprimerAction, Me.mnu_sep_action_1, Me.mnu_ImporterListeAction, Me.mnu_ExporterListeAction})
        Me.mnut_Actions.Text = "&Actions"
        Me.mnut_Actions.Name = "mnut_Actions"
        Me.mnu_NouveauAction.Text = "Nouveau..."
        Me.mnu_NouveauAction.Name = "mnu_NouveauAction"
        Me.mnu_ModifierAction.Text = "Modifier..."
        Me.mnu_ModifierAction.Name = "mnu_ModifierAction"
        Me.mnu_SupprimerAction.Text = "Supprimer..."
        Me.mnu_SupprimerAction.Name = "mnu_SupprimerAction"
        Me.mnut_Partenaires.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_NouveauPartenaire, Me.mnu_ModifierPartenaire, Me.mnu_SupprimerPartenaire, Me.mnu_sep_Partenaires_1, Me.mnu_AjouterFavorisPartenaire, Me.mnu_RetirerFavorisPartenaire})
        Me.mnut_Partenaires.Text = "&Partenaires"
        Me.mnut_Partenaires.Name = "mnut_Partenaires"
        Me.mnu_NouveauPartenaire.Text = "Nouveau..."
        Me.mnu_NouveauPartenaire.Name = "mnu_NouveauPartenaire"
        Me.mnu_ModifierPartenaire.Text = "Modifier..."
        Me.mnu_ModifierPartenaire.Name = "mnu_ModifierPartenaire"
        Me.ts_btn_Admin_User.Text = "Utilisateurs"
        Me.ts_btn_Admin_User.Image = resImages.user16
        Me.ts_btn_Admin_User.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_Admin_User.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_Admin_User.Name = "ts_btn_Admin_User"
        Me.ts_btn_Admin_Param.Text = "Paramètres"
        Me.ts_btn_Admin_Param.Image = resImages.preferences
        Me.ts_btn_Admin_Param.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_Admin_Param.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_Admin_Param.Name = "ts_btn_Admin_Param"
        Me.ts_btn_Admin_Meta.Text = "Méta-données"
        Me.ts_btn_Admin_Meta.Image = resImages.base_tool16
        Me.ts_btn_Admin_Meta.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_Admin_Meta.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_Admin_Meta.Name = "ts_btn_Admin_Meta"
        Me.mnu_SynchroniserCube.Text = "Synchroniser les cubes"
        Me.mnu_SynchroniserCube.Name = "mnu_SynchroniserCube"
        Me.lst_ListesCube.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_ListesCube.IntegralHeight = False
        Me.lst_ListesCube.Name = "lst_ListesCube"
        Me.ong_ListeParam.Controls.Add(Me.lst_ListesParam)
        Me.ong_ListeParam.Controls.Add(Me.ts_ListeParam)
        Me.ong_ListeParam.UseVisualStyleBackColor = True
        Me.ong_ListeParam.Text = "Listes"
        Me.ong_ListeParam.Name = "ong_ListeParam"
        Me.lst_ListesParam.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lst_ListesParam.IntegralHeight = False
        Me.lst_ListesParam.Name = "lst_ListesParam"
        Me.ts_ListeParam.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lbl_ts_ListeParam, Me.btn_ts_ListesParam_Voir, Me.ToolStripSeparator1, Me.btn_ts_ListesParam_Nouveau, Me.btn_ts_ListesParam_Modifier, Me.btn_ts_ListesParam_Supprimer})
        Me.ts_ListeParam.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_ListeParam.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_ListeParam.Name = "ts_ListeParam"
        Me.lbl_ts_ListeParam.Text = "Listes"
        Me.lbl_ts_ListeParam.Name = "lbl_ts_ListeParam"
        Me.btn_ts_ListesParam_Supprimer.Text = "Supprimer"
        Me.btn_ts_ListesParam_Supprimer.Image = resImages.supprimer
        Me.btn_ts_ListesParam_Supprimer.ToolTipText = "Supprimer"
        Me.btn_ts_ListesParam_Supprimer.Name = "btn_ts_ListesParam_Supprimer"
        Me.btn_ts_ListesParam_Modifier.Text = "Modifier"
        Me.btn_ts_ListesParam_Modifier.Image = resImages.modifier
        Me.btn_ts_ListesParam_Modifier.ToolTipText = "Modifier"
        Me.btn_ts_ListesParam_Modifier.Name = "btn_ts_ListesParam_Modifier"
        Me.btn_ts_ListesParam_Nouveau.Text = "Nouveau"
        Me.btn_ts_ListesParam_Nouveau.Image = resImages.creer
        Me.btn_ts_ListesParam_Nouveau.ToolTipText = "Nouveau"
        Me.btn_ts_ListesParam_Nouveau.Name = "btn_ts_ListesParam_Nouveau"
        Me.btn_ts_ListesParam_Voir.Text = "Voir"
        Me.btn_ts_ListesParam_Voir.Image = resImages.Liste
        Me.btn_ts_ListesParam_Voir.ToolTipText = "Voir"
        Me.btn_ts_ListesParam_Voir.Name = "btn_ts_ListesParam_Voir"
        Me.chk_FiltreSociete_RechercheIntelligente.Location = New System.Drawing.Point(536, 6)
        Me.chk_FiltreSociete_RechercheIntelligente.AutoSize = True
        Me.chk_FiltreSociete_RechercheIntelligente.Text = "Recherche intelligente"
        Me.chk_FiltreSociete_RechercheIntelligente.Name = "chk_FiltreSociete_RechercheIntelligente"
        Me.chk_FiltreContact_RechercheIntelligente.Location = New System.Drawing.Point(380, 6)
        Me.chk_FiltreContact_RechercheIntelligente.AutoSize = True
        Me.chk_FiltreContact_RechercheIntelligente.Text = "Recherche intelligente"
        Me.chk_FiltreContact_RechercheIntelligente.Name = "chk_FiltreContact_RechercheIntelligente"
        Me.mnu_ImporterCube.Text = "Importer des cubes..."
        Me.mnu_ImporterCube.Name = "mnu_ImporterCube"
        Me.mnu_ExporterCube.Text = "Exporter des cubes..."
        Me.mnu_ExporterCube.Name = "mnu_ExporterCube"
        Me.mnu_ImporterListe.Text = "Importer des listes..."
        Me.mnu_ImporterListe.Name = "mnu_ImporterListe"
        Me.mnu_ExporterListe.Text = "Exporter des listes..."
        Me.mnu_ExporterListe.Name = "mnu_ExporterListe"
        Me.mnu_ImporterListeSociete.Text = "Importer la liste..."
        Me.mnu_ImporterListeSociete.Name = "mnu_ImporterListeSociete"
        Me.mnu_ExporterListeSociete.Text = "Exporter la liste..."
        Me.mnu_ExporterListeSociete.Name = "mnu_ExporterListeSociete"
        Me.mnu_ImporterListeAction.Text = "Importer la liste..."
        Me.mnu_ImporterListeAction.Name = "mnu_ImporterListeAction"
        Me.mnu_ExporterListeAction.Text = "Exporter la liste..."
        Me.mnu_ExporterListeAction.Name = "mnu_ExporterListeAction"
        Me.mnu_ProprietesBase.Text = "Propriétés de la base..."
        Me.mnu_ProprietesBase.Name = "mnu_ProprietesBase"
        Me.mnu_GuideUtilisateur_Cubes.Text = "Guide de l'utilisateur Cubes"
        Me.mnu_GuideUtilisateur_Cubes.Name = "mnu_GuideUtilisateur_Cubes"
        Me.Panel2.Controls.Add(Me.cbo_VoirGroupe)
        Me.Panel2.Controls.Add(Me.txt_RechercherGroupe)
        Me.Panel2.Controls.Add(Me.btn_RechercherGroupe)
        Me.Panel2.Controls.Add(Me.btn_InitRechercherGroupe)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Size = New System.Drawing.Size(700, 36)
        Me.Panel2.Name = "Panel2"
        Me.dat_Opport_Signature_Au.Location = New System.Drawing.Point(900, 34)
        Me.dat_Opport_Signature_Au.Size = New System.Drawing.Size(110, 22)
        Me.dat_Opport_Signature_Au.Name = "dat_Opport_Signature_Au"
        Me.mnu_ImporterAutoCubes.Text = "Import automatique des cubes..."
        Me.mnu_ImporterAutoCubes.Name = "mnu_ImporterAutoCubes"
        Me.mnu_ReadMe.Text = "Lisez-moi"
        Me.mnu_ReadMe.Name = "mnu_ReadMe"
        Me.ts_btn_Admin_Profil.Text = "Profils"
        Me.ts_btn_Admin_Profil.Image = resImages.user16
        Me.ts_btn_Admin_Profil.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_Admin_Profil.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_Admin_Profil.Name = "ts_btn_Admin_Profil"
        Me.mnu_SynchroniserSansPJ.Text = "Synchroniser sans les pièces jointes"
        Me.mnu_SynchroniserSansPJ.Name = "mnu_SynchroniserSansPJ"
        Me.mnu_EpurerPJ.Text = "Epurer les pièces jointes..."
        Me.mnu_EpurerPJ.Name = "mnu_EpurerPJ"
        Me.ts_btn_ListeNotes.Text = "Notes"
        Me.ts_btn_ListeNotes.Image = resImages.note_pun
        Me.ts_btn_ListeNotes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeNotes.Name = "ts_btn_ListeNotes"
        Me.ong_ListeNotes.Controls.Add(Me.gri_ListeNotes)
        Me.ong_ListeNotes.Controls.Add(Me.pnl_Notes_Filtres)
        Me.ong_ListeNotes.Controls.Add(Me.ts_ListeNotes)
        Me.ong_ListeNotes.UseVisualStyleBackColor = True
        Me.ong_ListeNotes.Text = "Notes"
        Me.ong_ListeNotes.Name = "ong_ListeNotes"
        Me.pnl_Notes_Filtres.Controls.Add(Me.cbo_VoirListeNotes)
        Me.pnl_Notes_Filtres.Controls.Add(Me.txt_RechercheObjetListeNotes)
        Me.pnl_Notes_Filtres.Controls.Add(Me.txt_RechercheNoteListeNotes)
        Me.pnl_Notes_Filtres.Controls.Add(Me.btn_RechercheListeNotes)
        Me.pnl_Notes_Filtres.Controls.Add(Me.btn_InitListeNotes)
        Me.pnl_Notes_Filtres.Controls.Add(Me.cbo_ListeNotes_Categorie)
        Me.pnl_Notes_Filtres.Controls.Add(Me.cbo_ListeNotes_CreerPar)
        Me.pnl_Notes_Filtres.Controls.Add(Me.txt_ListeNotes_CreerDu)
        Me.pnl_Notes_Filtres.Controls.Add(Me.txt_ListeNotes_CreerAu)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_AvecPJ)
        Me.pnl_Notes_Filtres.Controls.Add(Me.lbl_ListeNotes_Chk)
        Me.pnl_Notes_Filtres.Controls.Add(Me.pic_ListeNote_Contact)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_Contact)
        Me.pnl_Notes_Filtres.Controls.Add(Me.pic_ListeNote_Societe)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_Societe)
        Me.pnl_Notes_Filtres.Controls.Add(Me.pic_ListeNotes_Groupe)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_Groupe)
        Me.pnl_Notes_Filtres.Controls.Add(Me.pic_ListeNotes_Opport)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_Opport)
        Me.pnl_Notes_Filtres.Controls.Add(Me.pic_ListeNotes_Actions)
        Me.pnl_Notes_Filtres.Controls.Add(Me.chk_ListeNotes_Filtre_Action)
        Me.pnl_Notes_Filtres.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_Notes_Filtres.Size = New System.Drawing.Size(700, 64)
        Me.pnl_Notes_Filtres.Name = "pnl_Notes_Filtres"
        Me.btn_InitListeNotes.Location = New System.Drawing.Point(504, 6)
        Me.btn_InitListeNotes.Size = New System.Drawing.Size(26, 22)
        Me.btn_InitListeNotes.Text = "X"
        Me.btn_InitListeNotes.Name = "btn_InitListeNotes"
        Me.btn_RechercheListeNotes.Location = New System.Drawing.Point(472, 6)
        Me.btn_RechercheListeNotes.Size = New System.Drawing.Size(26, 22)
        Me.btn_RechercheListeNotes.Text = "..."
        Me.btn_RechercheListeNotes.Name = "btn_RechercheListeNotes"
        Me.txt_RechercheObjetListeNotes.Location = New System.Drawing.Point(160, 6)
        Me.txt_RechercheObjetListeNotes.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercheObjetListeNotes.BoxWidth = 150
        Me.txt_RechercheObjetListeNotes.Name = "txt_RechercheObjetListeNotes"
        Me.cbo_ListeNotes_CreerPar.Location = New System.Drawing.Point(692, 6)
        Me.cbo_ListeNotes_CreerPar.Size = New System.Drawing.Size(150, 22)
        Me.cbo_ListeNotes_CreerPar.BoxWidth = 150
        Me.cbo_ListeNotes_CreerPar.Name = "cbo_ListeNotes_CreerPar"
        Me.chk_ListeNotes_Filtre_AvecPJ.Location = New System.Drawing.Point(236, 34)
        Me.chk_ListeNotes_Filtre_AvecPJ.AutoSize = True
        Me.chk_ListeNotes_Filtre_AvecPJ.Text = "Avec pièces jointes"
        Me.chk_ListeNotes_Filtre_AvecPJ.Name = "chk_ListeNotes_Filtre_AvecPJ"
        Me.cbo_ListeNotes_Categorie.Location = New System.Drawing.Point(536, 6)
        Me.cbo_ListeNotes_Categorie.Size = New System.Drawing.Size(150, 22)
        Me.cbo_ListeNotes_Categorie.BoxWidth = 150
        Me.cbo_ListeNotes_Categorie.Name = "cbo_ListeNotes_Categorie"
        Me.cbo_VoirListeNotes.Location = New System.Drawing.Point(4, 6)
        Me.cbo_VoirListeNotes.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirListeNotes.BoxWidth = 150
        Me.cbo_VoirListeNotes.Name = "cbo_VoirListeNotes"
        Me.lbl_ListeNotes_Chk.Location = New System.Drawing.Point(418, 34)
        Me.lbl_ListeNotes_Chk.AutoSize = True
        Me.lbl_ListeNotes_Chk.Text = "Notes de :"
        Me.lbl_ListeNotes_Chk.Name = "lbl_ListeNotes_Chk"
        Me.chk_ListeNotes_Filtre_Action.Location = New System.Drawing.Point(1058, 34)
        Me.chk_ListeNotes_Filtre_Action.AutoSize = True
        Me.chk_ListeNotes_Filtre_Action.Text = "Actions"
        Me.chk_ListeNotes_Filtre_Action.Name = "chk_ListeNotes_Filtre_Action"
        Me.chk_ListeNotes_Filtre_Opport.Location = New System.Drawing.Point(906, 34)
        Me.chk_ListeNotes_Filtre_Opport.AutoSize = True
        Me.chk_ListeNotes_Filtre_Opport.Text = "Opportunités"
        Me.chk_ListeNotes_Filtre_Opport.Name = "chk_ListeNotes_Filtre_Opport"
        Me.chk_ListeNotes_Filtre_Groupe.Location = New System.Drawing.Point(794, 34)
        Me.chk_ListeNotes_Filtre_Groupe.AutoSize = True
        Me.chk_ListeNotes_Filtre_Groupe.Text = "Groupes"
        Me.chk_ListeNotes_Filtre_Groupe.Name = "chk_ListeNotes_Filtre_Groupe"
        Me.chk_ListeNotes_Filtre_Societe.Location = New System.Drawing.Point(674, 34)
        Me.chk_ListeNotes_Filtre_Societe.AutoSize = True
        Me.chk_ListeNotes_Filtre_Societe.Text = "Sociétés"
        Me.chk_ListeNotes_Filtre_Societe.Name = "chk_ListeNotes_Filtre_Societe"
        Me.chk_ListeNotes_Filtre_Contact.Location = New System.Drawing.Point(554, 34)
        Me.chk_ListeNotes_Filtre_Contact.AutoSize = True
        Me.chk_ListeNotes_Filtre_Contact.Text = "Contacts"
        Me.chk_ListeNotes_Filtre_Contact.Name = "chk_ListeNotes_Filtre_Contact"
        Me.ts_ListeNotes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts_lbl_ListeNotes, Me.ts_btn_ListeNotes_VoirObjet, Me.ts_btn_ListeNotes_VoirNote, Me.ts_btn_ListeNotes_Actualiser})
        Me.ts_ListeNotes.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts_ListeNotes.Dock = System.Windows.Forms.DockStyle.Top
        Me.ts_ListeNotes.Name = "ts_ListeNotes"
        Me.ts_lbl_ListeNotes.Text = "Notes"
        Me.ts_lbl_ListeNotes.Name = "ts_lbl_ListeNotes"
        Me.ts_btn_ListeNotes_VoirObjet.Text = "Voir l'objet"
        Me.ts_btn_ListeNotes_VoirObjet.Image = resImages.Liste
        Me.ts_btn_ListeNotes_VoirObjet.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeNotes_VoirObjet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeNotes_VoirObjet.Name = "ts_btn_ListeNotes_VoirObjet"
        Me.ts_btn_ListeNotes_VoirNote.Text = "Voir la note"
        Me.ts_btn_ListeNotes_VoirNote.Image = resImages.note_pun
        Me.ts_btn_ListeNotes_VoirNote.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeNotes_VoirNote.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeNotes_VoirNote.Name = "ts_btn_ListeNotes_VoirNote"
        Me.gri_ListeNotes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gri_ListeNotes.ContextMenuStrip = Me.popr_ts_ListeNotes
        Me.gri_ListeNotes.CaptionVisible = False
        Me.gri_ListeNotes.BackgroundColor = System.Drawing.Color.White
        Me.gri_ListeNotes.ReadOnly = True
        Me.gri_ListeNotes.Name = "gri_ListeNotes"
        Me.mnu_AllerNotes.Text = "Notes"
        Me.mnu_AllerNotes.Name = "mnu_AllerNotes"
        Me.mnut_Notes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_VoirObjetNote, Me.mnu_VoirNote})
        Me.mnut_Notes.Text = "&Notes"
        Me.mnut_Notes.Name = "mnut_Notes"
        Me.mnu_VoirObjetNote.Text = "Voir l'objet de la note"
        Me.mnu_VoirObjetNote.Name = "mnu_VoirObjetNote"
        Me.mnu_VoirNote.Text = "Voir la note"
        Me.mnu_VoirNote.Name = "mnu_VoirNote"
        Me.pic_ListeNotes_Actions.Location = New System.Drawing.Point(1032, 34)
        Me.pic_ListeNotes_Actions.Size = New System.Drawing.Size(20, 16)
        Me.pic_ListeNotes_Actions.Name = "pic_ListeNotes_Actions"
        Me.pic_ListeNotes_Opport.Location = New System.Drawing.Point(880, 34)
        Me.pic_ListeNotes_Opport.Size = New System.Drawing.Size(20, 16)
        Me.pic_ListeNotes_Opport.Name = "pic_ListeNotes_Opport"
        Me.pic_ListeNotes_Groupe.Location = New System.Drawing.Point(768, 34)
        Me.pic_ListeNotes_Groupe.Size = New System.Drawing.Size(20, 16)
        Me.pic_ListeNotes_Groupe.Name = "pic_ListeNotes_Groupe"
        Me.pic_ListeNote_Societe.Location = New System.Drawing.Point(648, 34)
        Me.pic_ListeNote_Societe.Size = New System.Drawing.Size(20, 16)
        Me.pic_ListeNote_Societe.Name = "pic_ListeNote_Societe"
        Me.pic_ListeNote_Contact.Location = New System.Drawing.Point(528, 34)
        Me.pic_ListeNote_Contact.Size = New System.Drawing.Size(20, 16)
        Me.pic_ListeNote_Contact.Name = "pic_ListeNote_Contact"
        Me.txt_ListeNotes_CreerAu.Location = New System.Drawing.Point(120, 34)
        Me.txt_ListeNotes_CreerAu.Size = New System.Drawing.Size(110, 22)
        Me.txt_ListeNotes_CreerAu.Name = "txt_ListeNotes_CreerAu"
        Me.txt_ListeNotes_CreerDu.Location = New System.Drawing.Point(4, 34)
        Me.txt_ListeNotes_CreerDu.Size = New System.Drawing.Size(110, 22)
        Me.txt_ListeNotes_CreerDu.Name = "txt_ListeNotes_CreerDu"
        Me.lvw_PJ.Dock = System.Windows.Forms.DockStyle.Right
        Me.lvw_PJ.Size = New System.Drawing.Size(200, 100)
        Me.lvw_PJ.Name = "lvw_PJ"
        Me.ts_btn_ListeNotes_Actualiser.Text = "Actualiser"
        Me.ts_btn_ListeNotes_Actualiser.Image = resImages.synchroniser
        Me.ts_btn_ListeNotes_Actualiser.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ts_btn_ListeNotes_Actualiser.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ts_btn_ListeNotes_Actualiser.Name = "ts_btn_ListeNotes_Actualiser"
        Me.txt_RechercheNoteListeNotes.Location = New System.Drawing.Point(316, 6)
        Me.txt_RechercheNoteListeNotes.Size = New System.Drawing.Size(150, 22)
        Me.txt_RechercheNoteListeNotes.BoxWidth = 150
        Me.txt_RechercheNoteListeNotes.Name = "txt_RechercheNoteListeNotes"
        Me.bar_Statut_PanelTrace.Width = 150
        Me.bar_Statut_PanelTrace.Name = "bar_Statut_PanelTrace"
        Me.mnu_AideSQL.Text = "Aide SQL"
        Me.mnu_AideSQL.Name = "mnu_AideSQL"
        Me.mnu_RAZCube.Text = "Supprimer tous les cubes..."
        Me.mnu_RAZCube.Name = "mnu_RAZCube"
        Me.mnu_RAZListesCube.Text = "Supprimer toutes les listes..."
        Me.mnu_RAZListesCube.Name = "mnu_RAZListesCube"
        Me.cbo_VoirSociete_CFP.Location = New System.Drawing.Point(160, 6)
        Me.cbo_VoirSociete_CFP.Size = New System.Drawing.Size(150, 22)
        Me.cbo_VoirSociete_CFP.BoxWidth = 150
        Me.cbo_VoirSociete_CFP.Name = "cbo_VoirSociete_CFP"
        Me.mnu_ImporterListeContact.Text = "Importer la liste..."
        Me.mnu_ImporterListeContact.Name = "mnu_ImporterListeContact"
        Me.mnu_ExporterListeContact.Text = "Exporter la liste..."
        Me.mnu_ExporterListeContact.Name = "mnu_ExporterListeContact"
        Me.mnu_ImporterListeOpport.Text = "Importer la liste..."
        Me.mnu_ImporterListeOpport.Name = "mnu_ImporterListeOpport"
        Me.mnu_ExporterListeOpport.Text = "Exporter la liste..."
        Me.mnu_ExporterListeOpport.Name = "mnu_ExporterListeOpport"
        Me.cbo_Opport_Famille.Location = New System.Drawing.Point(316, 34)
        Me.cbo_Opport_Famille.Size = New System.Drawing.Size(150, 22)
        Me.cbo_Opport_Famille.BoxWidth = 150
        Me.cbo_Opport_Famille.Name = "cbo_Opport_Famille"
        Me.txt_Opport_Projet.Location = New System.Drawing.Point(628, 34)
        Me.txt_Opport_Projet.Size = New System.Drawing.Size(150, 22)
        Me.txt_Opport_Projet.Name = "txt_Opport_Projet"
        Me.ima_Rang.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_Rang.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_Potentiel.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_Potentiel.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_Led.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_Led.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_Priorite.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_Priorite.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_SensAction.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_SensAction.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_FamilleAction.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_FamilleAction.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_EtatAction.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_EtatAction.TransparentColor = System.Drawing.Color.Transparent
        Me.ima_TypeObjet.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ima_TypeObjet.TransparentColor = System.Drawing.Color.Transparent
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 710)
        Me.Controls.Add(Me.ongr_Main)
        Me.Controls.Add(Me.Pan_bar_Outlook)
        Me.Controls.Add(Me.bar_Statut)
        Me.Controls.Add(Me.ts_Outils)
        Me.Controls.Add(Me.mnur_Principal)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnur_Principal
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ReflexClient"
        CType(Me.gri_ListeGroupe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeOpport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeAction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeMemo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeAction_EnCours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeAction_AFaire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeContact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeSociete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gri_ListeNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer_Devis.Panel1.ResumeLayout(False)
        Me.SplitContainer_Devis.Panel2.ResumeLayout(False)
        Me.SplitContainer_Devis.ResumeLayout(False)
        Me.SplitContainer_Accueil.Panel1.ResumeLayout(False)
        Me.SplitContainer_Accueil.Panel2.ResumeLayout(False)
        Me.SplitContainer_Accueil.ResumeLayout(False)
        Me.pan_ListeMemo_Entete.ResumeLayout(False)
        Me.pan_ListeMemo_Entete.PerformLayout()
        Me.pnl_Notes_Filtres.ResumeLayout(False)
        Me.pnl_Notes_Filtres.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.pan_ListeOpport_1.ResumeLayout(False)
        Me.pan_ListeOpport_1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.pan_ListeSociete_1.ResumeLayout(False)
        Me.pan_ListeSociete_1.PerformLayout()
        Me.pan_ListeContact_1.ResumeLayout(False)
        Me.pan_ListeContact_1.PerformLayout()
        Me.ong_Cubes.ResumeLayout(False)
        Me.ong_Cubes.PerformLayout()
        Me.ong_ListeParam.ResumeLayout(False)
        Me.ong_ListeParam.PerformLayout()
        Me.ong_ListeNotes.ResumeLayout(False)
        Me.ong_ListeNotes.PerformLayout()
        Me.ong_ListeActions.ResumeLayout(False)
        Me.ong_ListeActions.PerformLayout()
        Me.ong_ListeOpportunites.ResumeLayout(False)
        Me.ong_ListeOpportunites.PerformLayout()
        Me.ong_ListeGroupes.ResumeLayout(False)
        Me.ong_ListeGroupes.PerformLayout()
        Me.ong_ListeSocietes.ResumeLayout(False)
        Me.ong_ListeSocietes.PerformLayout()
        Me.ong_ListeContact.ResumeLayout(False)
        Me.ong_ListeContact.PerformLayout()
        Me.pan_ListeMemo_Bas.ResumeLayout(False)
        Me.pan_ListeMemo_Bas.PerformLayout()
        Me.pan_ListeMemo_Haut.ResumeLayout(False)
        Me.pan_ListeMemo_Haut.PerformLayout()
        Me.ong_Notes.ResumeLayout(False)
        Me.ong_Notes.PerformLayout()
        Me.ong_Accueil.ResumeLayout(False)
        Me.ong_Accueil.PerformLayout()
        Me.ongr_Main.ResumeLayout(False)
        Me.ts_cat_Administration.ResumeLayout(False)
        Me.ts_cat_Administration.PerformLayout()
        Me.ts_cat_Donnees.ResumeLayout(False)
        Me.ts_cat_Donnees.PerformLayout()
        Me.ts_bar_Outlook.ResumeLayout(False)
        Me.Pan_bar_Outlook.ResumeLayout(False)
        Me.Pan_bar_Outlook.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region


End Class
