Partial Public Class frmListe
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListe))
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ts_Actions = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Actions_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Ouvrir = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Enregistrer = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_Apercu = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Imprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_Calculer = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_ExportTableur = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Publi = New System.Windows.Forms.ToolStripButton
        Me.mnu_Main = New System.Windows.Forms.MenuStrip
        Me.mnut_Fichier = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Nouveau = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Ouvrir = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Enregistrer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_EnregistrerSous = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Renommer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ExportTableur = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_ConfigImpression = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Apercu = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Imprimer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_Quitter = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Liste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_ListeAfficher = New System.Windows.Forms.ToolStripMenuItem
        Me.ss_Liste = New System.Windows.Forms.StatusStrip
        Me.ss_Liste_Texte = New System.Windows.Forms.ToolStripStatusLabel
        Me.ongr_Liste = New System.Windows.Forms.TabControl
        Me.ong_Criteres = New System.Windows.Forms.TabPage
        Me.pan_Selection_Opport = New System.Windows.Forms.Panel
        Me.lbl_Opport_Probabilite = New System.Windows.Forms.Label
        Me.lbl_Opport_100 = New System.Windows.Forms.Label
        Me.lbl_Opport_0 = New System.Windows.Forms.Label
        Me.lbl_Opport_50 = New System.Windows.Forms.Label
        Me.trk_Opport_Probabilite = New System.Windows.Forms.TrackBar
        Me.Label9 = New System.Windows.Forms.Label
        Me.VsLine7 = New CalreVo.Controls.VSLine
        Me.dat_Opport_Creation_Au = New CalreVo.Controls.VSDateTimeBox
        Me.dat_Opport_Creation_Du = New CalreVo.Controls.VSDateTimeBox
        Me.dat_Opport_Signature_Au = New CalreVo.Controls.VSDateTimeBox
        Me.dat_Opport_Signature_Du = New CalreVo.Controls.VSDateTimeBox
        Me.cbo_Opport_Etape = New CalreVo.Controls.VSComboBox
        Me.lbl_OpportPriorite = New System.Windows.Forms.Label
        Me.chk_FiltreOpport_Bas = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Cloture = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Haut = New System.Windows.Forms.CheckBox
        Me.chk_FiltreOpport_Normal = New System.Windows.Forms.CheckBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.VsLine6 = New CalreVo.Controls.VSLine
        Me.pan_Selection_Action = New System.Windows.Forms.Panel
        Me.dat_DateEcheanceAction_au = New CalreVo.Controls.VSDateTimeBox
        Me.dat_DateAction_au = New CalreVo.Controls.VSDateTimeBox
        Me.chk_FiltreAction_Retard = New System.Windows.Forms.CheckBox
        Me.dat_DateAction_du = New CalreVo.Controls.VSDateTimeBox
        Me.dat_DateEcheanceAction_du = New CalreVo.Controls.VSDateTimeBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille1 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat3 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat2 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat1 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Etat0 = New System.Windows.Forms.CheckBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille4 = New System.Windows.Forms.CheckBox
        Me.chk_FiltreAction_Famille5 = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chk_FiltreAction_Famille6 = New System.Windows.Forms.CheckBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.chk_FiltreAction_Famille3 = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chk_FiltreAction_Famille2 = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.VsLine1 = New CalreVo.Controls.VSLine
        Me.chk_Action_Clients = New System.Windows.Forms.CheckBox
        Me.chk_Action_Concurrents = New System.Windows.Forms.CheckBox
        Me.chk_Action_Partenaires = New System.Windows.Forms.CheckBox
        Me.chk_Action_Fournisseurs = New System.Windows.Forms.CheckBox
        Me.chk_Action_Suspects = New System.Windows.Forms.CheckBox
        Me.chk_Action_Prospects = New System.Windows.Forms.CheckBox
        Me.chk_Action_Sans_Societe = New System.Windows.Forms.CheckBox
        Me.pan_Selection_TypeRelation = New System.Windows.Forms.Panel
        Me.lbl_Uniquement = New System.Windows.Forms.Label
        Me.line_Uniquement = New CalreVo.Controls.VSLine
        Me.chk_Clients = New System.Windows.Forms.CheckBox
        Me.chk_Concurrents = New System.Windows.Forms.CheckBox
        Me.chk_Partenaires = New System.Windows.Forms.CheckBox
        Me.chk_Fournisseurs = New System.Windows.Forms.CheckBox
        Me.chk_Suspects = New System.Windows.Forms.CheckBox
        Me.chk_Prospects = New System.Windows.Forms.CheckBox
        Me.chk_Sans_Societe = New System.Windows.Forms.CheckBox
        Me.pan_Selection_Contact = New System.Windows.Forms.Panel
        Me.chk_FiltreContact_Principal_Etablis = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Principal = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Signataires = New System.Windows.Forms.CheckBox
        Me.chk_FiltreContact_Decideurs = New System.Windows.Forms.CheckBox
        Me.pan_Selection_Options = New System.Windows.Forms.Panel
        Me.lbl_options = New System.Windows.Forms.Label
        Me.line_options = New CalreVo.Controls.VSLine
        Me.chk_InclureAnnule = New System.Windows.Forms.CheckBox
        Me.grp_Selection_PrixRevient = New System.Windows.Forms.GroupBox
        Me.chk_Cde_dossier_clos = New System.Windows.Forms.CheckBox
        Me.chk_Cde_dossier_histo = New System.Windows.Forms.CheckBox
        Me.grp_Selection_Commande = New System.Windows.Forms.GroupBox
        Me.chk_Cde_Autre = New System.Windows.Forms.CheckBox
        Me.chk_Cde_commerciale = New System.Windows.Forms.CheckBox
        Me.chk_Cde_production = New System.Windows.Forms.CheckBox
        Me.pan_Selection_Devis = New System.Windows.Forms.Panel
        Me.lbl_Selection_Devis_Uniquement = New System.Windows.Forms.Label
        Me.VsLine5 = New CalreVo.Controls.VSLine
        Me.chk_FiltreDevis_Renouvellement = New System.Windows.Forms.CheckBox
        Me.chk_FiltreDevis_Accepte = New System.Windows.Forms.CheckBox
        Me.chk_FiltreDevis_Representatif = New System.Windows.Forms.CheckBox
        Me.box_FiltreTemporel = New System.Windows.Forms.GroupBox
        Me.rad_AxeTemporel_Plage = New System.Windows.Forms.RadioButton
        Me.dat_AxeTemporel_du = New CalreVo.Controls.VSDateTimeBox
        Me.cbo_AxeTemporel = New CalreVo.Controls.VSComboBox
        Me.lbl_FiltrePeriodeComplet = New System.Windows.Forms.Label
        Me.cbo_AxeTemporel_Periode = New CalreVo.Controls.VSComboBox
        Me.lbl_FiltreNbPeriodes = New System.Windows.Forms.Label
        Me.chk_AxeTemporel_PeriodeEnCours = New System.Windows.Forms.CheckBox
        Me.upd_AxeTemporel_NbPeriodes = New System.Windows.Forms.NumericUpDown
        Me.dat_AxeTemporel_au = New CalreVo.Controls.VSDateTimeBox
        Me.rad_AxeTemporel_cbo = New System.Windows.Forms.RadioButton
        Me.rad_AxeTemporel_Tout = New System.Windows.Forms.RadioButton
        Me.box_FiltreRestriction = New System.Windows.Forms.GroupBox
        Me.txt_FiltreCommerciauxAcheteurs = New CalreVo.Controls.VSTextBox
        Me.box_Selection = New System.Windows.Forms.GroupBox
        Me.txt_Select9 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select8 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select7 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select6 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select5 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select4 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select3 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select2 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select1 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Select0 = New CalreVo.Controls.VSFilterTextBox
        Me.ong_CriteresAvances = New System.Windows.Forms.TabPage
        Me.btn_FiltreAvance = New System.Windows.Forms.Button
        Me.txt_Filtre0 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre9 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre8 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre7 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre6 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre5 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre4 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre3 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre2 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre1 = New CalreVo.Controls.VSFilterTextBox
        Me.ong_Options = New System.Windows.Forms.TabPage
        Me.box_Impression = New System.Windows.Forms.GroupBox
        Me.chk_ReportSumPrinted = New System.Windows.Forms.CheckBox
        Me.chk_BreakSumPrinted = New System.Windows.Forms.CheckBox
        Me.chk_PageBreak = New System.Windows.Forms.CheckBox
        Me.cbo_PageBreak = New CalreVo.Controls.VSComboBox
        Me.box_Tri = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.VsLine4 = New CalreVo.Controls.VSLine
        Me.Label2 = New System.Windows.Forms.Label
        Me.VsLine3 = New CalreVo.Controls.VSLine
        Me.Label1 = New System.Windows.Forms.Label
        Me.pan_SortSens2 = New System.Windows.Forms.Panel
        Me.rad_SortDesc2 = New System.Windows.Forms.RadioButton
        Me.rad_SortAsc2 = New System.Windows.Forms.RadioButton
        Me.pan_SortSens1 = New System.Windows.Forms.Panel
        Me.rad_SortDesc1 = New System.Windows.Forms.RadioButton
        Me.rad_SortAsc1 = New System.Windows.Forms.RadioButton
        Me.VsLine2 = New CalreVo.Controls.VSLine
        Me.pan_SortSens0 = New System.Windows.Forms.Panel
        Me.rad_SortDesc0 = New System.Windows.Forms.RadioButton
        Me.rad_SortAsc0 = New System.Windows.Forms.RadioButton
        Me.cbo_sort2 = New CalreVo.Controls.VSComboBox
        Me.cbo_sort1 = New CalreVo.Controls.VSComboBox
        Me.cbo_sort0 = New CalreVo.Controls.VSComboBox
        Me.ong_Resultat = New System.Windows.Forms.TabPage
        Me.gri_Liste = New CalreVo.Controls.VSDataGrid
        Me.grs_Liste = New CalreVo.Controls.VSDataGridSumBar
        Me.grf_Liste = New CalreVo.Controls.VSDataGridFilterBar
        Me.ong_Publipostage = New System.Windows.Forms.TabPage
        Me.chk_ActiverPublipostage = New System.Windows.Forms.CheckBox
        Me.box_Publipostage = New System.Windows.Forms.GroupBox
        Me.Pan_MessageAttente = New System.Windows.Forms.Panel
        Me.lbl_MessageAttente = New System.Windows.Forms.Label
        Me.chk_ActuAutoPublipostage = New System.Windows.Forms.CheckBox
        Me.btn_Publi_3Actualiser = New System.Windows.Forms.Button
        Me.btn_Publi_5Generer = New System.Windows.Forms.Button
        Me.btn_Publi_4Word = New System.Windows.Forms.Button
        Me.btn_Publi_2Word = New System.Windows.Forms.Button
        Me.txt_ModelePublipostage = New CalreVo.Controls.VSTextBox
        Me.lbl_Publi5desc = New System.Windows.Forms.Label
        Me.lbl_Publi4desc = New System.Windows.Forms.Label
        Me.lbl_Publi3desc = New System.Windows.Forms.Label
        Me.lbl_Publi2desc = New System.Windows.Forms.Label
        Me.btn_Publi_1Word = New System.Windows.Forms.Button
        Me.lbl_Publi1desc = New System.Windows.Forms.Label
        Me.lbl_Publi2 = New System.Windows.Forms.Label
        Me.lbl_Publi5 = New System.Windows.Forms.Label
        Me.lbl_Publi4 = New System.Windows.Forms.Label
        Me.lbl_Publi3 = New System.Windows.Forms.Label
        Me.lbl_Publi1 = New System.Windows.Forms.Label
        Me.iml_Textbox = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ts_Actions.SuspendLayout()
        Me.mnu_Main.SuspendLayout()
        Me.ss_Liste.SuspendLayout()
        Me.ongr_Liste.SuspendLayout()
        Me.ong_Criteres.SuspendLayout()
        Me.pan_Selection_Opport.SuspendLayout()
        CType(Me.trk_Opport_Probabilite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Selection_Action.SuspendLayout()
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
        Me.pan_Selection_TypeRelation.SuspendLayout()
        Me.pan_Selection_Contact.SuspendLayout()
        Me.pan_Selection_Options.SuspendLayout()
        Me.grp_Selection_PrixRevient.SuspendLayout()
        Me.grp_Selection_Commande.SuspendLayout()
        Me.pan_Selection_Devis.SuspendLayout()
        Me.box_FiltreTemporel.SuspendLayout()
        CType(Me.upd_AxeTemporel_NbPeriodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.box_FiltreRestriction.SuspendLayout()
        Me.box_Selection.SuspendLayout()
        Me.ong_CriteresAvances.SuspendLayout()
        Me.ong_Options.SuspendLayout()
        Me.box_Impression.SuspendLayout()
        Me.box_Tri.SuspendLayout()
        Me.pan_SortSens2.SuspendLayout()
        Me.pan_SortSens1.SuspendLayout()
        Me.pan_SortSens0.SuspendLayout()
        Me.ong_Resultat.SuspendLayout()
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ong_Publipostage.SuspendLayout()
        Me.box_Publipostage.SuspendLayout()
        Me.Pan_MessageAttente.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts_Actions
        '
        Me.ts_Actions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Actions_Nouveau, Me.btn_ts_Actions_Ouvrir, Me.btn_ts_Actions_Enregistrer, Me.ts_Actions_Sep1, Me.btn_ts_Actions_Apercu, Me.btn_ts_Actions_Imprimer, Me.ts_Actions_Sep2, Me.btn_ts_Actions_Calculer, Me.ToolStripSeparator1, Me.btn_ts_Actions_ExportTableur, Me.btn_ts_Actions_Publi})
        resources.ApplyResources(Me.ts_Actions, "ts_Actions")
        Me.ts_Actions.Name = "ts_Actions"
        '
        'btn_ts_Actions_Nouveau
        '
        Me.btn_ts_Actions_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Nouveau.Image = resImages.nouveau
        resources.ApplyResources(Me.btn_ts_Actions_Nouveau, "btn_ts_Actions_Nouveau")
        Me.btn_ts_Actions_Nouveau.Name = "btn_ts_Actions_Nouveau"
        '
        'btn_ts_Actions_Ouvrir
        '
        Me.btn_ts_Actions_Ouvrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Ouvrir.Image = resImages.charger
        resources.ApplyResources(Me.btn_ts_Actions_Ouvrir, "btn_ts_Actions_Ouvrir")
        Me.btn_ts_Actions_Ouvrir.Name = "btn_ts_Actions_Ouvrir"
        '
        'btn_ts_Actions_Enregistrer
        '
        Me.btn_ts_Actions_Enregistrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Enregistrer.Image = resImages.enregistrer
        resources.ApplyResources(Me.btn_ts_Actions_Enregistrer, "btn_ts_Actions_Enregistrer")
        Me.btn_ts_Actions_Enregistrer.Name = "btn_ts_Actions_Enregistrer"
        '
        'ts_Actions_Sep1
        '
        Me.ts_Actions_Sep1.Name = "ts_Actions_Sep1"
        resources.ApplyResources(Me.ts_Actions_Sep1, "ts_Actions_Sep1")
        '
        'btn_ts_Actions_Apercu
        '
        Me.btn_ts_Actions_Apercu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Apercu.Image = resImages.apercu
        resources.ApplyResources(Me.btn_ts_Actions_Apercu, "btn_ts_Actions_Apercu")
        Me.btn_ts_Actions_Apercu.Name = "btn_ts_Actions_Apercu"
        '
        'btn_ts_Actions_Imprimer
        '
        Me.btn_ts_Actions_Imprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Imprimer.Image = resImages.imprimer
        resources.ApplyResources(Me.btn_ts_Actions_Imprimer, "btn_ts_Actions_Imprimer")
        Me.btn_ts_Actions_Imprimer.Name = "btn_ts_Actions_Imprimer"
        '
        'ts_Actions_Sep2
        '
        Me.ts_Actions_Sep2.Name = "ts_Actions_Sep2"
        resources.ApplyResources(Me.ts_Actions_Sep2, "ts_Actions_Sep2")
        '
        'btn_ts_Actions_Calculer
        '
        resources.ApplyResources(Me.btn_ts_Actions_Calculer, "btn_ts_Actions_Calculer")
        Me.btn_ts_Actions_Calculer.Image = resImages.etat_termine
        Me.btn_ts_Actions_Calculer.Name = "btn_ts_Actions_Calculer"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'btn_ts_Actions_ExportTableur
        '
        resources.ApplyResources(Me.btn_ts_Actions_ExportTableur, "btn_ts_Actions_ExportTableur")
        Me.btn_ts_Actions_ExportTableur.Name = "btn_ts_Actions_ExportTableur"
        '
        'btn_ts_Actions_Publi
        '
        Me.btn_ts_Actions_Publi.Image = resImages.word
        resources.ApplyResources(Me.btn_ts_Actions_Publi, "btn_ts_Actions_Publi")
        Me.btn_ts_Actions_Publi.Name = "btn_ts_Actions_Publi"
        '
        'mnu_Main
        '
        Me.mnu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Liste})
        resources.ApplyResources(Me.mnu_Main, "mnu_Main")
        Me.mnu_Main.Name = "mnu_Main"
        '
        'mnut_Fichier
        '
        Me.mnut_Fichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Nouveau, Me.mnu_Ouvrir, Me.mnu_Enregistrer, Me.mnu_EnregistrerSous, Me.mnu_Renommer, Me.mnu_Sep2, Me.mnu_ExportTableur, Me.mnu_Sep3, Me.mnu_ConfigImpression, Me.mnu_Apercu, Me.mnu_Imprimer, Me.mnu_Sep1, Me.mnu_Quitter})
        Me.mnut_Fichier.MergeIndex = 0
        Me.mnut_Fichier.Name = "mnut_Fichier"
        resources.ApplyResources(Me.mnut_Fichier, "mnut_Fichier")
        '
        'mnu_Nouveau
        '
        Me.mnu_Nouveau.Image = resImages.nouveau
        Me.mnu_Nouveau.MergeIndex = 0
        Me.mnu_Nouveau.Name = "mnu_Nouveau"
        resources.ApplyResources(Me.mnu_Nouveau, "mnu_Nouveau")
        '
        'mnu_Ouvrir
        '
        Me.mnu_Ouvrir.Image = resImages.charger
        Me.mnu_Ouvrir.MergeIndex = 1
        Me.mnu_Ouvrir.Name = "mnu_Ouvrir"
        resources.ApplyResources(Me.mnu_Ouvrir, "mnu_Ouvrir")
        '
        'mnu_Enregistrer
        '
        Me.mnu_Enregistrer.Image = resImages.enregistrer
        Me.mnu_Enregistrer.MergeIndex = 2
        Me.mnu_Enregistrer.Name = "mnu_Enregistrer"
        resources.ApplyResources(Me.mnu_Enregistrer, "mnu_Enregistrer")
        '
        'mnu_EnregistrerSous
        '
        Me.mnu_EnregistrerSous.MergeIndex = 3
        Me.mnu_EnregistrerSous.Name = "mnu_EnregistrerSous"
        resources.ApplyResources(Me.mnu_EnregistrerSous, "mnu_EnregistrerSous")
        '
        'mnu_Renommer
        '
        Me.mnu_Renommer.Name = "mnu_Renommer"
        resources.ApplyResources(Me.mnu_Renommer, "mnu_Renommer")
        '
        'mnu_Sep2
        '
        Me.mnu_Sep2.MergeIndex = 7
        Me.mnu_Sep2.Name = "mnu_Sep2"
        resources.ApplyResources(Me.mnu_Sep2, "mnu_Sep2")
        '
        'mnu_ExportTableur
        '
        resources.ApplyResources(Me.mnu_ExportTableur, "mnu_ExportTableur")
        Me.mnu_ExportTableur.MergeIndex = 8
        Me.mnu_ExportTableur.Name = "mnu_ExportTableur"
        '
        'mnu_Sep3
        '
        Me.mnu_Sep3.MergeIndex = 9
        Me.mnu_Sep3.Name = "mnu_Sep3"
        resources.ApplyResources(Me.mnu_Sep3, "mnu_Sep3")
        '
        'mnu_ConfigImpression
        '
        Me.mnu_ConfigImpression.MergeIndex = 10
        Me.mnu_ConfigImpression.Name = "mnu_ConfigImpression"
        resources.ApplyResources(Me.mnu_ConfigImpression, "mnu_ConfigImpression")
        '
        'mnu_Apercu
        '
        Me.mnu_Apercu.Image = resImages.apercu
        Me.mnu_Apercu.MergeIndex = 11
        Me.mnu_Apercu.Name = "mnu_Apercu"
        resources.ApplyResources(Me.mnu_Apercu, "mnu_Apercu")
        '
        'mnu_Imprimer
        '
        Me.mnu_Imprimer.Image = resImages.imprimer
        Me.mnu_Imprimer.MergeIndex = 12
        Me.mnu_Imprimer.Name = "mnu_Imprimer"
        resources.ApplyResources(Me.mnu_Imprimer, "mnu_Imprimer")
        '
        'mnu_Sep1
        '
        Me.mnu_Sep1.MergeIndex = 13
        Me.mnu_Sep1.Name = "mnu_Sep1"
        resources.ApplyResources(Me.mnu_Sep1, "mnu_Sep1")
        '
        'mnu_Quitter
        '
        Me.mnu_Quitter.Image = resImages.quitter
        Me.mnu_Quitter.MergeIndex = 14
        Me.mnu_Quitter.Name = "mnu_Quitter"
        resources.ApplyResources(Me.mnu_Quitter, "mnu_Quitter")
        '
        'mnut_Liste
        '
        Me.mnut_Liste.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_ListeAfficher})
        Me.mnut_Liste.MergeIndex = 2
        Me.mnut_Liste.Name = "mnut_Liste"
        resources.ApplyResources(Me.mnut_Liste, "mnut_Liste")
        '
        'mnu_ListeAfficher
        '
        Me.mnu_ListeAfficher.Image = resImages.etat_termine
        Me.mnu_ListeAfficher.MergeIndex = 0
        Me.mnu_ListeAfficher.Name = "mnu_ListeAfficher"
        resources.ApplyResources(Me.mnu_ListeAfficher, "mnu_ListeAfficher")
        '
        'ss_Liste
        '
        Me.ss_Liste.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ss_Liste_Texte})
        resources.ApplyResources(Me.ss_Liste, "ss_Liste")
        Me.ss_Liste.Name = "ss_Liste"
        '
        'ss_Liste_Texte
        '
        Me.ss_Liste_Texte.Name = "ss_Liste_Texte"
        resources.ApplyResources(Me.ss_Liste_Texte, "ss_Liste_Texte")
        '
        'ongr_Liste
        '
        Me.ongr_Liste.Controls.Add(Me.ong_Criteres)
        Me.ongr_Liste.Controls.Add(Me.ong_CriteresAvances)
        Me.ongr_Liste.Controls.Add(Me.ong_Options)
        Me.ongr_Liste.Controls.Add(Me.ong_Resultat)
        Me.ongr_Liste.Controls.Add(Me.ong_Publipostage)
        resources.ApplyResources(Me.ongr_Liste, "ongr_Liste")
        Me.ongr_Liste.Name = "ongr_Liste"
        Me.ongr_Liste.SelectedIndex = 0
        '
        'ong_Criteres
        '
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_Opport)
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_Action)
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_TypeRelation)
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_Contact)
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_Options)
        Me.ong_Criteres.Controls.Add(Me.grp_Selection_PrixRevient)
        Me.ong_Criteres.Controls.Add(Me.grp_Selection_Commande)
        Me.ong_Criteres.Controls.Add(Me.pan_Selection_Devis)
        Me.ong_Criteres.Controls.Add(Me.box_FiltreTemporel)
        Me.ong_Criteres.Controls.Add(Me.box_FiltreRestriction)
        Me.ong_Criteres.Controls.Add(Me.box_Selection)
        resources.ApplyResources(Me.ong_Criteres, "ong_Criteres")
        Me.ong_Criteres.Name = "ong_Criteres"
        Me.ong_Criteres.UseVisualStyleBackColor = True
        '
        'pan_Selection_Opport
        '
        Me.pan_Selection_Opport.Controls.Add(Me.lbl_Opport_Probabilite)
        Me.pan_Selection_Opport.Controls.Add(Me.lbl_Opport_100)
        Me.pan_Selection_Opport.Controls.Add(Me.lbl_Opport_0)
        Me.pan_Selection_Opport.Controls.Add(Me.lbl_Opport_50)
        Me.pan_Selection_Opport.Controls.Add(Me.trk_Opport_Probabilite)
        Me.pan_Selection_Opport.Controls.Add(Me.Label9)
        Me.pan_Selection_Opport.Controls.Add(Me.VsLine7)
        Me.pan_Selection_Opport.Controls.Add(Me.dat_Opport_Creation_Au)
        Me.pan_Selection_Opport.Controls.Add(Me.dat_Opport_Creation_Du)
        Me.pan_Selection_Opport.Controls.Add(Me.dat_Opport_Signature_Au)
        Me.pan_Selection_Opport.Controls.Add(Me.dat_Opport_Signature_Du)
        Me.pan_Selection_Opport.Controls.Add(Me.cbo_Opport_Etape)
        Me.pan_Selection_Opport.Controls.Add(Me.lbl_OpportPriorite)
        Me.pan_Selection_Opport.Controls.Add(Me.chk_FiltreOpport_Bas)
        Me.pan_Selection_Opport.Controls.Add(Me.chk_FiltreOpport_Cloture)
        Me.pan_Selection_Opport.Controls.Add(Me.chk_FiltreOpport_Haut)
        Me.pan_Selection_Opport.Controls.Add(Me.chk_FiltreOpport_Normal)
        Me.pan_Selection_Opport.Controls.Add(Me.Label8)
        Me.pan_Selection_Opport.Controls.Add(Me.VsLine6)
        resources.ApplyResources(Me.pan_Selection_Opport, "pan_Selection_Opport")
        Me.pan_Selection_Opport.Name = "pan_Selection_Opport"
        '
        'lbl_Opport_Probabilite
        '
        Me.lbl_Opport_Probabilite.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Opport_Probabilite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lbl_Opport_Probabilite, "lbl_Opport_Probabilite")
        Me.lbl_Opport_Probabilite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Opport_Probabilite.Name = "lbl_Opport_Probabilite"
        '
        'lbl_Opport_100
        '
        resources.ApplyResources(Me.lbl_Opport_100, "lbl_Opport_100")
        Me.lbl_Opport_100.Name = "lbl_Opport_100"
        '
        'lbl_Opport_0
        '
        resources.ApplyResources(Me.lbl_Opport_0, "lbl_Opport_0")
        Me.lbl_Opport_0.Name = "lbl_Opport_0"
        '
        'lbl_Opport_50
        '
        resources.ApplyResources(Me.lbl_Opport_50, "lbl_Opport_50")
        Me.lbl_Opport_50.Name = "lbl_Opport_50"
        '
        'trk_Opport_Probabilite
        '
        Me.trk_Opport_Probabilite.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.trk_Opport_Probabilite, "trk_Opport_Probabilite")
        Me.trk_Opport_Probabilite.LargeChange = 10
        Me.trk_Opport_Probabilite.Maximum = 100
        Me.trk_Opport_Probabilite.Name = "trk_Opport_Probabilite"
        Me.trk_Opport_Probabilite.SmallChange = 5
        Me.trk_Opport_Probabilite.TickFrequency = 10
        Me.trk_Opport_Probabilite.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'VsLine7
        '
        Me.VsLine7.BackColor = System.Drawing.Color.Transparent
        Me.VsLine7.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine7, "VsLine7")
        Me.VsLine7.Name = "VsLine7"
        Me.VsLine7.TabStop = False
        '
        'dat_Opport_Creation_Au
        '
        resources.ApplyResources(Me.dat_Opport_Creation_Au, "dat_Opport_Creation_Au")
        Me.dat_Opport_Creation_Au.LabelUnderLine = False
        Me.dat_Opport_Creation_Au.Name = "dat_Opport_Creation_Au"
        '
        'dat_Opport_Creation_Du
        '
        resources.ApplyResources(Me.dat_Opport_Creation_Du, "dat_Opport_Creation_Du")
        Me.dat_Opport_Creation_Du.LabelUnderLine = False
        Me.dat_Opport_Creation_Du.Name = "dat_Opport_Creation_Du"
        '
        'dat_Opport_Signature_Au
        '
        resources.ApplyResources(Me.dat_Opport_Signature_Au, "dat_Opport_Signature_Au")
        Me.dat_Opport_Signature_Au.LabelUnderLine = False
        Me.dat_Opport_Signature_Au.Name = "dat_Opport_Signature_Au"
        '
        'dat_Opport_Signature_Du
        '
        resources.ApplyResources(Me.dat_Opport_Signature_Du, "dat_Opport_Signature_Du")
        Me.dat_Opport_Signature_Du.LabelUnderLine = False
        Me.dat_Opport_Signature_Du.Name = "dat_Opport_Signature_Du"
        '
        'cbo_Opport_Etape
        '
        resources.ApplyResources(Me.cbo_Opport_Etape, "cbo_Opport_Etape")
        Me.cbo_Opport_Etape.ImageList = Nothing
        Me.cbo_Opport_Etape.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Opport_Etape.LbtnButtonEnabled = False
        Me.cbo_Opport_Etape.Name = "cbo_Opport_Etape"
        Me.cbo_Opport_Etape.RbtnButtonEnabled = False
        '
        'lbl_OpportPriorite
        '
        resources.ApplyResources(Me.lbl_OpportPriorite, "lbl_OpportPriorite")
        Me.lbl_OpportPriorite.Name = "lbl_OpportPriorite"
        '
        'chk_FiltreOpport_Bas
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Bas, "chk_FiltreOpport_Bas")
        Me.chk_FiltreOpport_Bas.Name = "chk_FiltreOpport_Bas"
        '
        'chk_FiltreOpport_Cloture
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Cloture, "chk_FiltreOpport_Cloture")
        Me.chk_FiltreOpport_Cloture.Name = "chk_FiltreOpport_Cloture"
        '
        'chk_FiltreOpport_Haut
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Haut, "chk_FiltreOpport_Haut")
        Me.chk_FiltreOpport_Haut.Name = "chk_FiltreOpport_Haut"
        '
        'chk_FiltreOpport_Normal
        '
        resources.ApplyResources(Me.chk_FiltreOpport_Normal, "chk_FiltreOpport_Normal")
        Me.chk_FiltreOpport_Normal.Name = "chk_FiltreOpport_Normal"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'VsLine6
        '
        Me.VsLine6.BackColor = System.Drawing.Color.Transparent
        Me.VsLine6.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine6, "VsLine6")
        Me.VsLine6.Name = "VsLine6"
        Me.VsLine6.TabStop = False
        '
        'pan_Selection_Action
        '
        Me.pan_Selection_Action.BackColor = System.Drawing.Color.Transparent
        Me.pan_Selection_Action.Controls.Add(Me.dat_DateEcheanceAction_au)
        Me.pan_Selection_Action.Controls.Add(Me.dat_DateAction_au)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Retard)
        Me.pan_Selection_Action.Controls.Add(Me.dat_DateAction_du)
        Me.pan_Selection_Action.Controls.Add(Me.dat_DateEcheanceAction_du)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox10)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox9)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox8)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox7)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox1)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille1)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Etat3)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Etat2)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Etat1)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Etat0)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox6)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox5)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox4)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille4)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille5)
        Me.pan_Selection_Action.Controls.Add(Me.Label6)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille6)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox2)
        Me.pan_Selection_Action.Controls.Add(Me.PictureBox3)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille3)
        Me.pan_Selection_Action.Controls.Add(Me.Label7)
        Me.pan_Selection_Action.Controls.Add(Me.chk_FiltreAction_Famille2)
        Me.pan_Selection_Action.Controls.Add(Me.Label5)
        Me.pan_Selection_Action.Controls.Add(Me.Label4)
        Me.pan_Selection_Action.Controls.Add(Me.VsLine1)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Clients)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Concurrents)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Partenaires)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Fournisseurs)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Suspects)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Prospects)
        Me.pan_Selection_Action.Controls.Add(Me.chk_Action_Sans_Societe)
        resources.ApplyResources(Me.pan_Selection_Action, "pan_Selection_Action")
        Me.pan_Selection_Action.Name = "pan_Selection_Action"
        '
        'dat_DateEcheanceAction_au
        '
        resources.ApplyResources(Me.dat_DateEcheanceAction_au, "dat_DateEcheanceAction_au")
        Me.dat_DateEcheanceAction_au.Name = "dat_DateEcheanceAction_au"
        '
        'dat_DateAction_au
        '
        resources.ApplyResources(Me.dat_DateAction_au, "dat_DateAction_au")
        Me.dat_DateAction_au.Name = "dat_DateAction_au"
        '
        'chk_FiltreAction_Retard
        '
        resources.ApplyResources(Me.chk_FiltreAction_Retard, "chk_FiltreAction_Retard")
        Me.chk_FiltreAction_Retard.Name = "chk_FiltreAction_Retard"
        '
        'dat_DateAction_du
        '
        resources.ApplyResources(Me.dat_DateAction_du, "dat_DateAction_du")
        Me.dat_DateAction_du.Name = "dat_DateAction_du"
        '
        'dat_DateEcheanceAction_du
        '
        resources.ApplyResources(Me.dat_DateEcheanceAction_du, "dat_DateEcheanceAction_du")
        Me.dat_DateEcheanceAction_du.Name = "dat_DateEcheanceAction_du"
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
        'chk_FiltreAction_Famille1
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille1, "chk_FiltreAction_Famille1")
        Me.chk_FiltreAction_Famille1.Name = "chk_FiltreAction_Famille1"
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
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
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
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'chk_FiltreAction_Famille2
        '
        resources.ApplyResources(Me.chk_FiltreAction_Famille2, "chk_FiltreAction_Famille2")
        Me.chk_FiltreAction_Famille2.Name = "chk_FiltreAction_Famille2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'VsLine1
        '
        Me.VsLine1.BackColor = System.Drawing.Color.Transparent
        Me.VsLine1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine1, "VsLine1")
        Me.VsLine1.Name = "VsLine1"
        Me.VsLine1.TabStop = False
        '
        'chk_Action_Clients
        '
        resources.ApplyResources(Me.chk_Action_Clients, "chk_Action_Clients")
        Me.chk_Action_Clients.Name = "chk_Action_Clients"
        Me.chk_Action_Clients.UseVisualStyleBackColor = True
        '
        'chk_Action_Concurrents
        '
        resources.ApplyResources(Me.chk_Action_Concurrents, "chk_Action_Concurrents")
        Me.chk_Action_Concurrents.Name = "chk_Action_Concurrents"
        Me.chk_Action_Concurrents.UseVisualStyleBackColor = True
        '
        'chk_Action_Partenaires
        '
        resources.ApplyResources(Me.chk_Action_Partenaires, "chk_Action_Partenaires")
        Me.chk_Action_Partenaires.Name = "chk_Action_Partenaires"
        Me.chk_Action_Partenaires.UseVisualStyleBackColor = True
        '
        'chk_Action_Fournisseurs
        '
        resources.ApplyResources(Me.chk_Action_Fournisseurs, "chk_Action_Fournisseurs")
        Me.chk_Action_Fournisseurs.Name = "chk_Action_Fournisseurs"
        Me.chk_Action_Fournisseurs.UseVisualStyleBackColor = True
        '
        'chk_Action_Suspects
        '
        resources.ApplyResources(Me.chk_Action_Suspects, "chk_Action_Suspects")
        Me.chk_Action_Suspects.Name = "chk_Action_Suspects"
        Me.chk_Action_Suspects.UseVisualStyleBackColor = True
        '
        'chk_Action_Prospects
        '
        resources.ApplyResources(Me.chk_Action_Prospects, "chk_Action_Prospects")
        Me.chk_Action_Prospects.Name = "chk_Action_Prospects"
        Me.chk_Action_Prospects.UseVisualStyleBackColor = True
        '
        'chk_Action_Sans_Societe
        '
        resources.ApplyResources(Me.chk_Action_Sans_Societe, "chk_Action_Sans_Societe")
        Me.chk_Action_Sans_Societe.Name = "chk_Action_Sans_Societe"
        '
        'pan_Selection_TypeRelation
        '
        Me.pan_Selection_TypeRelation.Controls.Add(Me.lbl_Uniquement)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.line_Uniquement)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Clients)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Concurrents)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Partenaires)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Fournisseurs)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Suspects)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Prospects)
        Me.pan_Selection_TypeRelation.Controls.Add(Me.chk_Sans_Societe)
        resources.ApplyResources(Me.pan_Selection_TypeRelation, "pan_Selection_TypeRelation")
        Me.pan_Selection_TypeRelation.Name = "pan_Selection_TypeRelation"
        '
        'lbl_Uniquement
        '
        resources.ApplyResources(Me.lbl_Uniquement, "lbl_Uniquement")
        Me.lbl_Uniquement.Name = "lbl_Uniquement"
        '
        'line_Uniquement
        '
        Me.line_Uniquement.BackColor = System.Drawing.Color.Transparent
        Me.line_Uniquement.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.line_Uniquement, "line_Uniquement")
        Me.line_Uniquement.Name = "line_Uniquement"
        Me.line_Uniquement.TabStop = False
        '
        'chk_Clients
        '
        resources.ApplyResources(Me.chk_Clients, "chk_Clients")
        Me.chk_Clients.Name = "chk_Clients"
        Me.chk_Clients.UseVisualStyleBackColor = True
        '
        'chk_Concurrents
        '
        resources.ApplyResources(Me.chk_Concurrents, "chk_Concurrents")
        Me.chk_Concurrents.Name = "chk_Concurrents"
        Me.chk_Concurrents.UseVisualStyleBackColor = True
        '
        'chk_Partenaires
        '
        resources.ApplyResources(Me.chk_Partenaires, "chk_Partenaires")
        Me.chk_Partenaires.Name = "chk_Partenaires"
        Me.chk_Partenaires.UseVisualStyleBackColor = True
        '
        'chk_Fournisseurs
        '
        resources.ApplyResources(Me.chk_Fournisseurs, "chk_Fournisseurs")
        Me.chk_Fournisseurs.Name = "chk_Fournisseurs"
        Me.chk_Fournisseurs.UseVisualStyleBackColor = True
        '
        'chk_Suspects
        '
        resources.ApplyResources(Me.chk_Suspects, "chk_Suspects")
        Me.chk_Suspects.Name = "chk_Suspects"
        Me.chk_Suspects.UseVisualStyleBackColor = True
        '
        'chk_Prospects
        '
        resources.ApplyResources(Me.chk_Prospects, "chk_Prospects")
        Me.chk_Prospects.Name = "chk_Prospects"
        Me.chk_Prospects.UseVisualStyleBackColor = True
        '
        'chk_Sans_Societe
        '
        resources.ApplyResources(Me.chk_Sans_Societe, "chk_Sans_Societe")
        Me.chk_Sans_Societe.Name = "chk_Sans_Societe"
        '
        'pan_Selection_Contact
        '
        Me.pan_Selection_Contact.Controls.Add(Me.chk_FiltreContact_Principal_Etablis)
        Me.pan_Selection_Contact.Controls.Add(Me.chk_FiltreContact_Principal)
        Me.pan_Selection_Contact.Controls.Add(Me.chk_FiltreContact_Signataires)
        Me.pan_Selection_Contact.Controls.Add(Me.chk_FiltreContact_Decideurs)
        resources.ApplyResources(Me.pan_Selection_Contact, "pan_Selection_Contact")
        Me.pan_Selection_Contact.Name = "pan_Selection_Contact"
        '
        'chk_FiltreContact_Principal_Etablis
        '
        resources.ApplyResources(Me.chk_FiltreContact_Principal_Etablis, "chk_FiltreContact_Principal_Etablis")
        Me.chk_FiltreContact_Principal_Etablis.Name = "chk_FiltreContact_Principal_Etablis"
        Me.chk_FiltreContact_Principal_Etablis.UseVisualStyleBackColor = True
        '
        'chk_FiltreContact_Principal
        '
        resources.ApplyResources(Me.chk_FiltreContact_Principal, "chk_FiltreContact_Principal")
        Me.chk_FiltreContact_Principal.Name = "chk_FiltreContact_Principal"
        Me.chk_FiltreContact_Principal.UseVisualStyleBackColor = True
        '
        'chk_FiltreContact_Signataires
        '
        resources.ApplyResources(Me.chk_FiltreContact_Signataires, "chk_FiltreContact_Signataires")
        Me.chk_FiltreContact_Signataires.Name = "chk_FiltreContact_Signataires"
        Me.chk_FiltreContact_Signataires.UseVisualStyleBackColor = True
        '
        'chk_FiltreContact_Decideurs
        '
        resources.ApplyResources(Me.chk_FiltreContact_Decideurs, "chk_FiltreContact_Decideurs")
        Me.chk_FiltreContact_Decideurs.Name = "chk_FiltreContact_Decideurs"
        Me.chk_FiltreContact_Decideurs.UseVisualStyleBackColor = True
        '
        'pan_Selection_Options
        '
        Me.pan_Selection_Options.Controls.Add(Me.lbl_options)
        Me.pan_Selection_Options.Controls.Add(Me.line_options)
        Me.pan_Selection_Options.Controls.Add(Me.chk_InclureAnnule)
        resources.ApplyResources(Me.pan_Selection_Options, "pan_Selection_Options")
        Me.pan_Selection_Options.Name = "pan_Selection_Options"
        '
        'lbl_options
        '
        resources.ApplyResources(Me.lbl_options, "lbl_options")
        Me.lbl_options.Name = "lbl_options"
        '
        'line_options
        '
        Me.line_options.BackColor = System.Drawing.Color.Transparent
        Me.line_options.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.line_options, "line_options")
        Me.line_options.Name = "line_options"
        Me.line_options.TabStop = False
        '
        'chk_InclureAnnule
        '
        resources.ApplyResources(Me.chk_InclureAnnule, "chk_InclureAnnule")
        Me.chk_InclureAnnule.Name = "chk_InclureAnnule"
        Me.chk_InclureAnnule.UseVisualStyleBackColor = True
        '
        'grp_Selection_PrixRevient
        '
        Me.grp_Selection_PrixRevient.BackColor = System.Drawing.Color.Transparent
        Me.grp_Selection_PrixRevient.Controls.Add(Me.chk_Cde_dossier_clos)
        Me.grp_Selection_PrixRevient.Controls.Add(Me.chk_Cde_dossier_histo)
        resources.ApplyResources(Me.grp_Selection_PrixRevient, "grp_Selection_PrixRevient")
        Me.grp_Selection_PrixRevient.Name = "grp_Selection_PrixRevient"
        Me.grp_Selection_PrixRevient.TabStop = False
        '
        'chk_Cde_dossier_clos
        '
        resources.ApplyResources(Me.chk_Cde_dossier_clos, "chk_Cde_dossier_clos")
        Me.chk_Cde_dossier_clos.Name = "chk_Cde_dossier_clos"
        '
        'chk_Cde_dossier_histo
        '
        resources.ApplyResources(Me.chk_Cde_dossier_histo, "chk_Cde_dossier_histo")
        Me.chk_Cde_dossier_histo.Name = "chk_Cde_dossier_histo"
        '
        'grp_Selection_Commande
        '
        Me.grp_Selection_Commande.BackColor = System.Drawing.Color.Transparent
        Me.grp_Selection_Commande.Controls.Add(Me.chk_Cde_Autre)
        Me.grp_Selection_Commande.Controls.Add(Me.chk_Cde_commerciale)
        Me.grp_Selection_Commande.Controls.Add(Me.chk_Cde_production)
        resources.ApplyResources(Me.grp_Selection_Commande, "grp_Selection_Commande")
        Me.grp_Selection_Commande.Name = "grp_Selection_Commande"
        Me.grp_Selection_Commande.TabStop = False
        '
        'chk_Cde_Autre
        '
        resources.ApplyResources(Me.chk_Cde_Autre, "chk_Cde_Autre")
        Me.chk_Cde_Autre.Name = "chk_Cde_Autre"
        '
        'chk_Cde_commerciale
        '
        resources.ApplyResources(Me.chk_Cde_commerciale, "chk_Cde_commerciale")
        Me.chk_Cde_commerciale.Name = "chk_Cde_commerciale"
        '
        'chk_Cde_production
        '
        resources.ApplyResources(Me.chk_Cde_production, "chk_Cde_production")
        Me.chk_Cde_production.Name = "chk_Cde_production"
        '
        'pan_Selection_Devis
        '
        Me.pan_Selection_Devis.Controls.Add(Me.lbl_Selection_Devis_Uniquement)
        Me.pan_Selection_Devis.Controls.Add(Me.VsLine5)
        Me.pan_Selection_Devis.Controls.Add(Me.chk_FiltreDevis_Renouvellement)
        Me.pan_Selection_Devis.Controls.Add(Me.chk_FiltreDevis_Accepte)
        Me.pan_Selection_Devis.Controls.Add(Me.chk_FiltreDevis_Representatif)
        resources.ApplyResources(Me.pan_Selection_Devis, "pan_Selection_Devis")
        Me.pan_Selection_Devis.Name = "pan_Selection_Devis"
        '
        'lbl_Selection_Devis_Uniquement
        '
        resources.ApplyResources(Me.lbl_Selection_Devis_Uniquement, "lbl_Selection_Devis_Uniquement")
        Me.lbl_Selection_Devis_Uniquement.Name = "lbl_Selection_Devis_Uniquement"
        '
        'VsLine5
        '
        Me.VsLine5.BackColor = System.Drawing.Color.Transparent
        Me.VsLine5.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine5, "VsLine5")
        Me.VsLine5.Name = "VsLine5"
        Me.VsLine5.TabStop = False
        '
        'chk_FiltreDevis_Renouvellement
        '
        resources.ApplyResources(Me.chk_FiltreDevis_Renouvellement, "chk_FiltreDevis_Renouvellement")
        Me.chk_FiltreDevis_Renouvellement.Name = "chk_FiltreDevis_Renouvellement"
        Me.chk_FiltreDevis_Renouvellement.UseVisualStyleBackColor = True
        '
        'chk_FiltreDevis_Accepte
        '
        resources.ApplyResources(Me.chk_FiltreDevis_Accepte, "chk_FiltreDevis_Accepte")
        Me.chk_FiltreDevis_Accepte.Name = "chk_FiltreDevis_Accepte"
        Me.chk_FiltreDevis_Accepte.UseVisualStyleBackColor = True
        '
        'chk_FiltreDevis_Representatif
        '
        resources.ApplyResources(Me.chk_FiltreDevis_Representatif, "chk_FiltreDevis_Representatif")
        Me.chk_FiltreDevis_Representatif.Name = "chk_FiltreDevis_Representatif"
        Me.chk_FiltreDevis_Representatif.UseVisualStyleBackColor = True
        '
        'box_FiltreTemporel
        '
        Me.box_FiltreTemporel.Controls.Add(Me.rad_AxeTemporel_Plage)
        Me.box_FiltreTemporel.Controls.Add(Me.dat_AxeTemporel_du)
        Me.box_FiltreTemporel.Controls.Add(Me.cbo_AxeTemporel)
        Me.box_FiltreTemporel.Controls.Add(Me.lbl_FiltrePeriodeComplet)
        Me.box_FiltreTemporel.Controls.Add(Me.cbo_AxeTemporel_Periode)
        Me.box_FiltreTemporel.Controls.Add(Me.lbl_FiltreNbPeriodes)
        Me.box_FiltreTemporel.Controls.Add(Me.chk_AxeTemporel_PeriodeEnCours)
        Me.box_FiltreTemporel.Controls.Add(Me.upd_AxeTemporel_NbPeriodes)
        Me.box_FiltreTemporel.Controls.Add(Me.dat_AxeTemporel_au)
        Me.box_FiltreTemporel.Controls.Add(Me.rad_AxeTemporel_cbo)
        Me.box_FiltreTemporel.Controls.Add(Me.rad_AxeTemporel_Tout)
        resources.ApplyResources(Me.box_FiltreTemporel, "box_FiltreTemporel")
        Me.box_FiltreTemporel.Name = "box_FiltreTemporel"
        Me.box_FiltreTemporel.TabStop = False
        '
        'rad_AxeTemporel_Plage
        '
        resources.ApplyResources(Me.rad_AxeTemporel_Plage, "rad_AxeTemporel_Plage")
        Me.rad_AxeTemporel_Plage.Name = "rad_AxeTemporel_Plage"
        Me.rad_AxeTemporel_Plage.TabStop = True
        Me.rad_AxeTemporel_Plage.UseVisualStyleBackColor = True
        '
        'dat_AxeTemporel_du
        '
        resources.ApplyResources(Me.dat_AxeTemporel_du, "dat_AxeTemporel_du")
        Me.dat_AxeTemporel_du.LabelAlignment = System.Drawing.StringAlignment.Center
        Me.dat_AxeTemporel_du.Name = "dat_AxeTemporel_du"
        '
        'cbo_AxeTemporel
        '
        resources.ApplyResources(Me.cbo_AxeTemporel, "cbo_AxeTemporel")
        Me.cbo_AxeTemporel.ImageList = Nothing
        Me.cbo_AxeTemporel.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_AxeTemporel.LabelUnderLine = False
        Me.cbo_AxeTemporel.Name = "cbo_AxeTemporel"
        '
        'lbl_FiltrePeriodeComplet
        '
        resources.ApplyResources(Me.lbl_FiltrePeriodeComplet, "lbl_FiltrePeriodeComplet")
        Me.lbl_FiltrePeriodeComplet.Name = "lbl_FiltrePeriodeComplet"
        '
        'cbo_AxeTemporel_Periode
        '
        resources.ApplyResources(Me.cbo_AxeTemporel_Periode, "cbo_AxeTemporel_Periode")
        Me.cbo_AxeTemporel_Periode.ImageList = Nothing
        Me.cbo_AxeTemporel_Periode.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_AxeTemporel_Periode.Name = "cbo_AxeTemporel_Periode"
        '
        'lbl_FiltreNbPeriodes
        '
        resources.ApplyResources(Me.lbl_FiltreNbPeriodes, "lbl_FiltreNbPeriodes")
        Me.lbl_FiltreNbPeriodes.Name = "lbl_FiltreNbPeriodes"
        '
        'chk_AxeTemporel_PeriodeEnCours
        '
        resources.ApplyResources(Me.chk_AxeTemporel_PeriodeEnCours, "chk_AxeTemporel_PeriodeEnCours")
        Me.chk_AxeTemporel_PeriodeEnCours.Name = "chk_AxeTemporel_PeriodeEnCours"
        '
        'upd_AxeTemporel_NbPeriodes
        '
        resources.ApplyResources(Me.upd_AxeTemporel_NbPeriodes, "upd_AxeTemporel_NbPeriodes")
        Me.upd_AxeTemporel_NbPeriodes.Name = "upd_AxeTemporel_NbPeriodes"
        Me.upd_AxeTemporel_NbPeriodes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'dat_AxeTemporel_au
        '
        resources.ApplyResources(Me.dat_AxeTemporel_au, "dat_AxeTemporel_au")
        Me.dat_AxeTemporel_au.LabelAlignment = System.Drawing.StringAlignment.Center
        Me.dat_AxeTemporel_au.Name = "dat_AxeTemporel_au"
        '
        'rad_AxeTemporel_cbo
        '
        resources.ApplyResources(Me.rad_AxeTemporel_cbo, "rad_AxeTemporel_cbo")
        Me.rad_AxeTemporel_cbo.Name = "rad_AxeTemporel_cbo"
        Me.rad_AxeTemporel_cbo.TabStop = True
        Me.rad_AxeTemporel_cbo.UseVisualStyleBackColor = True
        '
        'rad_AxeTemporel_Tout
        '
        resources.ApplyResources(Me.rad_AxeTemporel_Tout, "rad_AxeTemporel_Tout")
        Me.rad_AxeTemporel_Tout.Name = "rad_AxeTemporel_Tout"
        Me.rad_AxeTemporel_Tout.TabStop = True
        Me.rad_AxeTemporel_Tout.UseVisualStyleBackColor = True
        '
        'box_FiltreRestriction
        '
        Me.box_FiltreRestriction.BackColor = System.Drawing.Color.Transparent
        Me.box_FiltreRestriction.Controls.Add(Me.txt_FiltreCommerciauxAcheteurs)
        resources.ApplyResources(Me.box_FiltreRestriction, "box_FiltreRestriction")
        Me.box_FiltreRestriction.Name = "box_FiltreRestriction"
        Me.box_FiltreRestriction.TabStop = False
        '
        'txt_FiltreCommerciauxAcheteurs
        '
        Me.txt_FiltreCommerciauxAcheteurs.Autoscaling = True
        resources.ApplyResources(Me.txt_FiltreCommerciauxAcheteurs, "txt_FiltreCommerciauxAcheteurs")
        Me.txt_FiltreCommerciauxAcheteurs.MinValue = -2147483648
        Me.txt_FiltreCommerciauxAcheteurs.Name = "txt_FiltreCommerciauxAcheteurs"
        Me.txt_FiltreCommerciauxAcheteurs.ReadOnly = True
        '
        'box_Selection
        '
        Me.box_Selection.Controls.Add(Me.txt_Select9)
        Me.box_Selection.Controls.Add(Me.txt_Select8)
        Me.box_Selection.Controls.Add(Me.txt_Select7)
        Me.box_Selection.Controls.Add(Me.txt_Select6)
        Me.box_Selection.Controls.Add(Me.txt_Select5)
        Me.box_Selection.Controls.Add(Me.txt_Select4)
        Me.box_Selection.Controls.Add(Me.txt_Select3)
        Me.box_Selection.Controls.Add(Me.txt_Select2)
        Me.box_Selection.Controls.Add(Me.txt_Select1)
        Me.box_Selection.Controls.Add(Me.txt_Select0)
        resources.ApplyResources(Me.box_Selection, "box_Selection")
        Me.box_Selection.Name = "box_Selection"
        Me.box_Selection.TabStop = False
        '
        'txt_Select9
        '
        Me.txt_Select9.Autoscaling = True
        resources.ApplyResources(Me.txt_Select9, "txt_Select9")
        Me.txt_Select9.MaxLength = 256
        Me.txt_Select9.MinValue = -2147483648
        Me.txt_Select9.Name = "txt_Select9"
        Me.txt_Select9.Rbtn2Image = CType(resources.GetObject("txt_Select9.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select9.Rbtn2Visible = True
        Me.txt_Select9.RbtnImage = CType(resources.GetObject("txt_Select9.RbtnImage"), System.Drawing.Image)
        Me.txt_Select9.RbtnVisible = True
        '
        'txt_Select8
        '
        Me.txt_Select8.Autoscaling = True
        resources.ApplyResources(Me.txt_Select8, "txt_Select8")
        Me.txt_Select8.MaxLength = 256
        Me.txt_Select8.MinValue = -2147483648
        Me.txt_Select8.Name = "txt_Select8"
        Me.txt_Select8.Rbtn2Image = CType(resources.GetObject("txt_Select8.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select8.Rbtn2Visible = True
        Me.txt_Select8.RbtnImage = CType(resources.GetObject("txt_Select8.RbtnImage"), System.Drawing.Image)
        Me.txt_Select8.RbtnVisible = True
        '
        'txt_Select7
        '
        Me.txt_Select7.Autoscaling = True
        resources.ApplyResources(Me.txt_Select7, "txt_Select7")
        Me.txt_Select7.MaxLength = 256
        Me.txt_Select7.MinValue = -2147483648
        Me.txt_Select7.Name = "txt_Select7"
        Me.txt_Select7.Rbtn2Image = CType(resources.GetObject("txt_Select7.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select7.Rbtn2Visible = True
        Me.txt_Select7.RbtnImage = CType(resources.GetObject("txt_Select7.RbtnImage"), System.Drawing.Image)
        Me.txt_Select7.RbtnVisible = True
        '
        'txt_Select6
        '
        Me.txt_Select6.Autoscaling = True
        resources.ApplyResources(Me.txt_Select6, "txt_Select6")
        Me.txt_Select6.MaxLength = 256
        Me.txt_Select6.MinValue = -2147483648
        Me.txt_Select6.Name = "txt_Select6"
        Me.txt_Select6.Rbtn2Image = CType(resources.GetObject("txt_Select6.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select6.Rbtn2Visible = True
        Me.txt_Select6.RbtnImage = CType(resources.GetObject("txt_Select6.RbtnImage"), System.Drawing.Image)
        Me.txt_Select6.RbtnVisible = True
        '
        'txt_Select5
        '
        Me.txt_Select5.Autoscaling = True
        resources.ApplyResources(Me.txt_Select5, "txt_Select5")
        Me.txt_Select5.MaxLength = 256
        Me.txt_Select5.MinValue = -2147483648
        Me.txt_Select5.Name = "txt_Select5"
        Me.txt_Select5.Rbtn2Image = CType(resources.GetObject("txt_Select5.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select5.Rbtn2Visible = True
        Me.txt_Select5.RbtnImage = CType(resources.GetObject("txt_Select5.RbtnImage"), System.Drawing.Image)
        Me.txt_Select5.RbtnVisible = True
        '
        'txt_Select4
        '
        Me.txt_Select4.Autoscaling = True
        resources.ApplyResources(Me.txt_Select4, "txt_Select4")
        Me.txt_Select4.MaxLength = 256
        Me.txt_Select4.MinValue = -2147483648
        Me.txt_Select4.Name = "txt_Select4"
        Me.txt_Select4.Rbtn2Image = CType(resources.GetObject("txt_Select4.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select4.Rbtn2Visible = True
        Me.txt_Select4.RbtnImage = CType(resources.GetObject("txt_Select4.RbtnImage"), System.Drawing.Image)
        Me.txt_Select4.RbtnVisible = True
        '
        'txt_Select3
        '
        Me.txt_Select3.Autoscaling = True
        resources.ApplyResources(Me.txt_Select3, "txt_Select3")
        Me.txt_Select3.MaxLength = 256
        Me.txt_Select3.MinValue = -2147483648
        Me.txt_Select3.Name = "txt_Select3"
        Me.txt_Select3.Rbtn2Image = CType(resources.GetObject("txt_Select3.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select3.Rbtn2Visible = True
        Me.txt_Select3.RbtnImage = CType(resources.GetObject("txt_Select3.RbtnImage"), System.Drawing.Image)
        Me.txt_Select3.RbtnVisible = True
        '
        'txt_Select2
        '
        Me.txt_Select2.Autoscaling = True
        resources.ApplyResources(Me.txt_Select2, "txt_Select2")
        Me.txt_Select2.MaxLength = 256
        Me.txt_Select2.MinValue = -2147483648
        Me.txt_Select2.Name = "txt_Select2"
        Me.txt_Select2.Rbtn2Image = CType(resources.GetObject("txt_Select2.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select2.Rbtn2Visible = True
        Me.txt_Select2.RbtnImage = CType(resources.GetObject("txt_Select2.RbtnImage"), System.Drawing.Image)
        Me.txt_Select2.RbtnVisible = True
        '
        'txt_Select1
        '
        Me.txt_Select1.Autoscaling = True
        resources.ApplyResources(Me.txt_Select1, "txt_Select1")
        Me.txt_Select1.MaxLength = 256
        Me.txt_Select1.MinValue = -2147483648
        Me.txt_Select1.Name = "txt_Select1"
        Me.txt_Select1.Rbtn2Image = CType(resources.GetObject("txt_Select1.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select1.Rbtn2Visible = True
        Me.txt_Select1.RbtnImage = CType(resources.GetObject("txt_Select1.RbtnImage"), System.Drawing.Image)
        Me.txt_Select1.RbtnVisible = True
        '
        'txt_Select0
        '
        Me.txt_Select0.Autoscaling = True
        resources.ApplyResources(Me.txt_Select0, "txt_Select0")
        Me.txt_Select0.MaxLength = 256
        Me.txt_Select0.MinValue = -2147483648
        Me.txt_Select0.Name = "txt_Select0"
        Me.txt_Select0.Rbtn2Image = CType(resources.GetObject("txt_Select0.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Select0.Rbtn2Visible = True
        Me.txt_Select0.RbtnImage = CType(resources.GetObject("txt_Select0.RbtnImage"), System.Drawing.Image)
        Me.txt_Select0.RbtnVisible = True
        '
        'ong_CriteresAvances
        '
        Me.ong_CriteresAvances.Controls.Add(Me.btn_FiltreAvance)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre0)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre9)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre8)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre7)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre6)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre5)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre4)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre3)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre2)
        Me.ong_CriteresAvances.Controls.Add(Me.txt_Filtre1)
        resources.ApplyResources(Me.ong_CriteresAvances, "ong_CriteresAvances")
        Me.ong_CriteresAvances.Name = "ong_CriteresAvances"
        Me.ong_CriteresAvances.UseVisualStyleBackColor = True
        '
        'btn_FiltreAvance
        '
        resources.ApplyResources(Me.btn_FiltreAvance, "btn_FiltreAvance")
        Me.btn_FiltreAvance.Name = "btn_FiltreAvance"
        Me.btn_FiltreAvance.UseVisualStyleBackColor = True
        '
        'txt_Filtre0
        '
        Me.txt_Filtre0.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre0, "txt_Filtre0")
        Me.txt_Filtre0.LbtnImage = CType(resources.GetObject("txt_Filtre0.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre0.LbtnVisible = True
        Me.txt_Filtre0.MaxLength = 256
        Me.txt_Filtre0.MinValue = -2147483648
        Me.txt_Filtre0.Name = "txt_Filtre0"
        Me.txt_Filtre0.Rbtn2Image = CType(resources.GetObject("txt_Filtre0.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre0.Rbtn2Visible = True
        Me.txt_Filtre0.RbtnImage = CType(resources.GetObject("txt_Filtre0.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre0.RbtnVisible = True
        Me.txt_Filtre0.SizeBetweenRightButtons = 10
        '
        'txt_Filtre9
        '
        Me.txt_Filtre9.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre9, "txt_Filtre9")
        Me.txt_Filtre9.LbtnImage = CType(resources.GetObject("txt_Filtre9.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre9.LbtnVisible = True
        Me.txt_Filtre9.MaxLength = 256
        Me.txt_Filtre9.MinValue = -2147483648
        Me.txt_Filtre9.Name = "txt_Filtre9"
        Me.txt_Filtre9.Rbtn2Image = CType(resources.GetObject("txt_Filtre9.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre9.Rbtn2Visible = True
        Me.txt_Filtre9.RbtnImage = CType(resources.GetObject("txt_Filtre9.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre9.RbtnVisible = True
        Me.txt_Filtre9.SizeBetweenRightButtons = 10
        '
        'txt_Filtre8
        '
        Me.txt_Filtre8.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre8, "txt_Filtre8")
        Me.txt_Filtre8.LbtnImage = CType(resources.GetObject("txt_Filtre8.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre8.LbtnVisible = True
        Me.txt_Filtre8.MaxLength = 256
        Me.txt_Filtre8.MinValue = -2147483648
        Me.txt_Filtre8.Name = "txt_Filtre8"
        Me.txt_Filtre8.Rbtn2Image = CType(resources.GetObject("txt_Filtre8.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre8.Rbtn2Visible = True
        Me.txt_Filtre8.RbtnImage = CType(resources.GetObject("txt_Filtre8.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre8.RbtnVisible = True
        Me.txt_Filtre8.SizeBetweenRightButtons = 10
        '
        'txt_Filtre7
        '
        Me.txt_Filtre7.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre7, "txt_Filtre7")
        Me.txt_Filtre7.LbtnImage = CType(resources.GetObject("txt_Filtre7.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre7.LbtnVisible = True
        Me.txt_Filtre7.MaxLength = 256
        Me.txt_Filtre7.MinValue = -2147483648
        Me.txt_Filtre7.Name = "txt_Filtre7"
        Me.txt_Filtre7.Rbtn2Image = CType(resources.GetObject("txt_Filtre7.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre7.Rbtn2Visible = True
        Me.txt_Filtre7.RbtnImage = CType(resources.GetObject("txt_Filtre7.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre7.RbtnVisible = True
        Me.txt_Filtre7.SizeBetweenRightButtons = 10
        '
        'txt_Filtre6
        '
        Me.txt_Filtre6.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre6, "txt_Filtre6")
        Me.txt_Filtre6.LbtnImage = CType(resources.GetObject("txt_Filtre6.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre6.LbtnVisible = True
        Me.txt_Filtre6.MaxLength = 256
        Me.txt_Filtre6.MinValue = -2147483648
        Me.txt_Filtre6.Name = "txt_Filtre6"
        Me.txt_Filtre6.Rbtn2Image = CType(resources.GetObject("txt_Filtre6.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre6.Rbtn2Visible = True
        Me.txt_Filtre6.RbtnImage = CType(resources.GetObject("txt_Filtre6.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre6.RbtnVisible = True
        Me.txt_Filtre6.SizeBetweenRightButtons = 10
        '
        'txt_Filtre5
        '
        Me.txt_Filtre5.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre5, "txt_Filtre5")
        Me.txt_Filtre5.LbtnImage = CType(resources.GetObject("txt_Filtre5.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre5.LbtnVisible = True
        Me.txt_Filtre5.MaxLength = 256
        Me.txt_Filtre5.MinValue = -2147483648
        Me.txt_Filtre5.Name = "txt_Filtre5"
        Me.txt_Filtre5.Rbtn2Image = CType(resources.GetObject("txt_Filtre5.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre5.Rbtn2Visible = True
        Me.txt_Filtre5.RbtnImage = CType(resources.GetObject("txt_Filtre5.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre5.RbtnVisible = True
        Me.txt_Filtre5.SizeBetweenRightButtons = 10
        '
        'txt_Filtre4
        '
        Me.txt_Filtre4.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre4, "txt_Filtre4")
        Me.txt_Filtre4.LbtnImage = CType(resources.GetObject("txt_Filtre4.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre4.LbtnVisible = True
        Me.txt_Filtre4.MaxLength = 256
        Me.txt_Filtre4.MinValue = -2147483648
        Me.txt_Filtre4.Name = "txt_Filtre4"
        Me.txt_Filtre4.Rbtn2Image = CType(resources.GetObject("txt_Filtre4.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre4.Rbtn2Visible = True
        Me.txt_Filtre4.RbtnImage = CType(resources.GetObject("txt_Filtre4.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre4.RbtnVisible = True
        Me.txt_Filtre4.SizeBetweenRightButtons = 10
        '
        'txt_Filtre3
        '
        Me.txt_Filtre3.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre3, "txt_Filtre3")
        Me.txt_Filtre3.LbtnImage = CType(resources.GetObject("txt_Filtre3.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre3.LbtnVisible = True
        Me.txt_Filtre3.MaxLength = 256
        Me.txt_Filtre3.MinValue = -2147483648
        Me.txt_Filtre3.Name = "txt_Filtre3"
        Me.txt_Filtre3.Rbtn2Image = CType(resources.GetObject("txt_Filtre3.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre3.Rbtn2Visible = True
        Me.txt_Filtre3.RbtnImage = CType(resources.GetObject("txt_Filtre3.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre3.RbtnVisible = True
        Me.txt_Filtre3.SizeBetweenRightButtons = 10
        '
        'txt_Filtre2
        '
        Me.txt_Filtre2.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre2, "txt_Filtre2")
        Me.txt_Filtre2.LbtnImage = CType(resources.GetObject("txt_Filtre2.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre2.LbtnVisible = True
        Me.txt_Filtre2.MaxLength = 256
        Me.txt_Filtre2.MinValue = -2147483648
        Me.txt_Filtre2.Name = "txt_Filtre2"
        Me.txt_Filtre2.Rbtn2Image = CType(resources.GetObject("txt_Filtre2.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre2.Rbtn2Visible = True
        Me.txt_Filtre2.RbtnImage = CType(resources.GetObject("txt_Filtre2.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre2.RbtnVisible = True
        Me.txt_Filtre2.SizeBetweenRightButtons = 10
        '
        'txt_Filtre1
        '
        Me.txt_Filtre1.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre1, "txt_Filtre1")
        Me.txt_Filtre1.LbtnImage = CType(resources.GetObject("txt_Filtre1.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre1.LbtnVisible = True
        Me.txt_Filtre1.MaxLength = 256
        Me.txt_Filtre1.MinValue = -2147483648
        Me.txt_Filtre1.Name = "txt_Filtre1"
        Me.txt_Filtre1.Rbtn2Image = CType(resources.GetObject("txt_Filtre1.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre1.Rbtn2Visible = True
        Me.txt_Filtre1.RbtnImage = CType(resources.GetObject("txt_Filtre1.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre1.RbtnVisible = True
        Me.txt_Filtre1.SizeBetweenRightButtons = 10
        '
        'ong_Options
        '
        Me.ong_Options.Controls.Add(Me.box_Impression)
        Me.ong_Options.Controls.Add(Me.box_Tri)
        resources.ApplyResources(Me.ong_Options, "ong_Options")
        Me.ong_Options.Name = "ong_Options"
        Me.ong_Options.UseVisualStyleBackColor = True
        '
        'box_Impression
        '
        Me.box_Impression.Controls.Add(Me.chk_ReportSumPrinted)
        Me.box_Impression.Controls.Add(Me.chk_BreakSumPrinted)
        Me.box_Impression.Controls.Add(Me.chk_PageBreak)
        Me.box_Impression.Controls.Add(Me.cbo_PageBreak)
        resources.ApplyResources(Me.box_Impression, "box_Impression")
        Me.box_Impression.Name = "box_Impression"
        Me.box_Impression.TabStop = False
        '
        'chk_ReportSumPrinted
        '
        resources.ApplyResources(Me.chk_ReportSumPrinted, "chk_ReportSumPrinted")
        Me.chk_ReportSumPrinted.Name = "chk_ReportSumPrinted"
        Me.chk_ReportSumPrinted.UseVisualStyleBackColor = True
        '
        'chk_BreakSumPrinted
        '
        resources.ApplyResources(Me.chk_BreakSumPrinted, "chk_BreakSumPrinted")
        Me.chk_BreakSumPrinted.Name = "chk_BreakSumPrinted"
        Me.chk_BreakSumPrinted.UseVisualStyleBackColor = True
        '
        'chk_PageBreak
        '
        resources.ApplyResources(Me.chk_PageBreak, "chk_PageBreak")
        Me.chk_PageBreak.Name = "chk_PageBreak"
        Me.chk_PageBreak.UseVisualStyleBackColor = True
        '
        'cbo_PageBreak
        '
        resources.ApplyResources(Me.cbo_PageBreak, "cbo_PageBreak")
        Me.cbo_PageBreak.ImageList = Nothing
        Me.cbo_PageBreak.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_PageBreak.LabelUnderLine = False
        Me.cbo_PageBreak.Name = "cbo_PageBreak"
        '
        'box_Tri
        '
        Me.box_Tri.Controls.Add(Me.Label3)
        Me.box_Tri.Controls.Add(Me.VsLine4)
        Me.box_Tri.Controls.Add(Me.Label2)
        Me.box_Tri.Controls.Add(Me.VsLine3)
        Me.box_Tri.Controls.Add(Me.Label1)
        Me.box_Tri.Controls.Add(Me.pan_SortSens2)
        Me.box_Tri.Controls.Add(Me.pan_SortSens1)
        Me.box_Tri.Controls.Add(Me.VsLine2)
        Me.box_Tri.Controls.Add(Me.pan_SortSens0)
        Me.box_Tri.Controls.Add(Me.cbo_sort2)
        Me.box_Tri.Controls.Add(Me.cbo_sort1)
        Me.box_Tri.Controls.Add(Me.cbo_sort0)
        resources.ApplyResources(Me.box_Tri, "box_Tri")
        Me.box_Tri.Name = "box_Tri"
        Me.box_Tri.TabStop = False
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'VsLine4
        '
        Me.VsLine4.BackColor = System.Drawing.Color.Transparent
        Me.VsLine4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine4, "VsLine4")
        Me.VsLine4.Name = "VsLine4"
        Me.VsLine4.TabStop = False
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'VsLine3
        '
        Me.VsLine3.BackColor = System.Drawing.Color.Transparent
        Me.VsLine3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine3, "VsLine3")
        Me.VsLine3.Name = "VsLine3"
        Me.VsLine3.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'pan_SortSens2
        '
        Me.pan_SortSens2.Controls.Add(Me.rad_SortDesc2)
        Me.pan_SortSens2.Controls.Add(Me.rad_SortAsc2)
        resources.ApplyResources(Me.pan_SortSens2, "pan_SortSens2")
        Me.pan_SortSens2.Name = "pan_SortSens2"
        '
        'rad_SortDesc2
        '
        resources.ApplyResources(Me.rad_SortDesc2, "rad_SortDesc2")
        Me.rad_SortDesc2.Name = "rad_SortDesc2"
        Me.rad_SortDesc2.TabStop = True
        Me.rad_SortDesc2.UseVisualStyleBackColor = True
        '
        'rad_SortAsc2
        '
        resources.ApplyResources(Me.rad_SortAsc2, "rad_SortAsc2")
        Me.rad_SortAsc2.Name = "rad_SortAsc2"
        Me.rad_SortAsc2.TabStop = True
        Me.rad_SortAsc2.UseVisualStyleBackColor = True
        '
        'pan_SortSens1
        '
        Me.pan_SortSens1.Controls.Add(Me.rad_SortDesc1)
        Me.pan_SortSens1.Controls.Add(Me.rad_SortAsc1)
        resources.ApplyResources(Me.pan_SortSens1, "pan_SortSens1")
        Me.pan_SortSens1.Name = "pan_SortSens1"
        '
        'rad_SortDesc1
        '
        resources.ApplyResources(Me.rad_SortDesc1, "rad_SortDesc1")
        Me.rad_SortDesc1.Name = "rad_SortDesc1"
        Me.rad_SortDesc1.TabStop = True
        Me.rad_SortDesc1.UseVisualStyleBackColor = True
        '
        'rad_SortAsc1
        '
        resources.ApplyResources(Me.rad_SortAsc1, "rad_SortAsc1")
        Me.rad_SortAsc1.Name = "rad_SortAsc1"
        Me.rad_SortAsc1.TabStop = True
        Me.rad_SortAsc1.UseVisualStyleBackColor = True
        '
        'VsLine2
        '
        Me.VsLine2.BackColor = System.Drawing.Color.Transparent
        Me.VsLine2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.VsLine2, "VsLine2")
        Me.VsLine2.Name = "VsLine2"
        Me.VsLine2.TabStop = False
        '
        'pan_SortSens0
        '
        Me.pan_SortSens0.Controls.Add(Me.rad_SortDesc0)
        Me.pan_SortSens0.Controls.Add(Me.rad_SortAsc0)
        resources.ApplyResources(Me.pan_SortSens0, "pan_SortSens0")
        Me.pan_SortSens0.Name = "pan_SortSens0"
        '
        'rad_SortDesc0
        '
        resources.ApplyResources(Me.rad_SortDesc0, "rad_SortDesc0")
        Me.rad_SortDesc0.Name = "rad_SortDesc0"
        Me.rad_SortDesc0.TabStop = True
        Me.rad_SortDesc0.UseVisualStyleBackColor = True
        '
        'rad_SortAsc0
        '
        resources.ApplyResources(Me.rad_SortAsc0, "rad_SortAsc0")
        Me.rad_SortAsc0.Name = "rad_SortAsc0"
        Me.rad_SortAsc0.TabStop = True
        Me.rad_SortAsc0.UseVisualStyleBackColor = True
        '
        'cbo_sort2
        '
        resources.ApplyResources(Me.cbo_sort2, "cbo_sort2")
        Me.cbo_sort2.ImageList = Nothing
        Me.cbo_sort2.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_sort2.LabelUnderLine = False
        Me.cbo_sort2.MaxDropDownItems = 20
        Me.cbo_sort2.Name = "cbo_sort2"
        '
        'cbo_sort1
        '
        resources.ApplyResources(Me.cbo_sort1, "cbo_sort1")
        Me.cbo_sort1.ImageList = Nothing
        Me.cbo_sort1.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_sort1.LabelUnderLine = False
        Me.cbo_sort1.MaxDropDownItems = 20
        Me.cbo_sort1.Name = "cbo_sort1"
        '
        'cbo_sort0
        '
        resources.ApplyResources(Me.cbo_sort0, "cbo_sort0")
        Me.cbo_sort0.ImageList = Nothing
        Me.cbo_sort0.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_sort0.LabelUnderLine = False
        Me.cbo_sort0.MaxDropDownItems = 20
        Me.cbo_sort0.Name = "cbo_sort0"
        '
        'ong_Resultat
        '
        Me.ong_Resultat.Controls.Add(Me.gri_Liste)
        Me.ong_Resultat.Controls.Add(Me.grs_Liste)
        Me.ong_Resultat.Controls.Add(Me.grf_Liste)
        resources.ApplyResources(Me.ong_Resultat, "ong_Resultat")
        Me.ong_Resultat.Name = "ong_Resultat"
        Me.ong_Resultat.UseVisualStyleBackColor = True
        '
        'gri_Liste
        '
        Me.gri_Liste.BackgroundColor = System.Drawing.Color.White
        Me.gri_Liste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.gri_Liste.CaptionVisible = False
        Me.gri_Liste.DataMember = My.Resources.Champs.LIST_GRID_DATAMEMBER
        resources.ApplyResources(Me.gri_Liste, "gri_Liste")
        Me.gri_Liste.ExportLinesStepMessage = "Transfert des lignes #1 à #2"
        Me.gri_Liste.ExportStartStepMessage = "Ouverture du tableur"
        Me.gri_Liste.ExportWriteStepMessage = "Enregistrement du fichier sur disque dur"
        Me.gri_Liste.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.gri_Liste.Name = "gri_Liste"
        Me.gri_Liste.PreferredColumnWidth = 50
        Me.gri_Liste.PreferredRowHeight = 15
        Me.gri_Liste.ReadOnly = True
        '
        'grs_Liste
        '
        Me.grs_Liste.BackColor = System.Drawing.Color.LightSkyBlue
        resources.ApplyResources(Me.grs_Liste, "grs_Liste")
        Me.grs_Liste.Name = "grs_Liste"
        '
        'grf_Liste
        '
        Me.grf_Liste.BackColor = System.Drawing.Color.LightSkyBlue
        Me.grf_Liste.BtnBackColor = System.Drawing.Color.LightSkyBlue
        Me.grf_Liste.BtnVisible = False
        resources.ApplyResources(Me.grf_Liste, "grf_Liste")
        Me.grf_Liste.Name = "grf_Liste"
        '
        'ong_Publipostage
        '
        Me.ong_Publipostage.Controls.Add(Me.chk_ActiverPublipostage)
        Me.ong_Publipostage.Controls.Add(Me.box_Publipostage)
        resources.ApplyResources(Me.ong_Publipostage, "ong_Publipostage")
        Me.ong_Publipostage.Name = "ong_Publipostage"
        Me.ong_Publipostage.UseVisualStyleBackColor = True
        '
        'chk_ActiverPublipostage
        '
        resources.ApplyResources(Me.chk_ActiverPublipostage, "chk_ActiverPublipostage")
        Me.chk_ActiverPublipostage.Name = "chk_ActiverPublipostage"
        Me.chk_ActiverPublipostage.UseVisualStyleBackColor = True
        '
        'box_Publipostage
        '
        resources.ApplyResources(Me.box_Publipostage, "box_Publipostage")
        Me.box_Publipostage.Controls.Add(Me.Pan_MessageAttente)
        Me.box_Publipostage.Controls.Add(Me.chk_ActuAutoPublipostage)
        Me.box_Publipostage.Controls.Add(Me.btn_Publi_3Actualiser)
        Me.box_Publipostage.Controls.Add(Me.btn_Publi_5Generer)
        Me.box_Publipostage.Controls.Add(Me.btn_Publi_4Word)
        Me.box_Publipostage.Controls.Add(Me.btn_Publi_2Word)
        Me.box_Publipostage.Controls.Add(Me.txt_ModelePublipostage)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi5desc)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi4desc)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi3desc)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi2desc)
        Me.box_Publipostage.Controls.Add(Me.btn_Publi_1Word)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi1desc)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi2)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi5)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi4)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi3)
        Me.box_Publipostage.Controls.Add(Me.lbl_Publi1)
        Me.box_Publipostage.Name = "box_Publipostage"
        Me.box_Publipostage.TabStop = False
        '
        'Pan_MessageAttente
        '
        Me.Pan_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        Me.Pan_MessageAttente.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pan_MessageAttente.Controls.Add(Me.lbl_MessageAttente)
        resources.ApplyResources(Me.Pan_MessageAttente, "Pan_MessageAttente")
        Me.Pan_MessageAttente.Name = "Pan_MessageAttente"
        '
        'lbl_MessageAttente
        '
        Me.lbl_MessageAttente.BackColor = System.Drawing.Color.LemonChiffon
        resources.ApplyResources(Me.lbl_MessageAttente, "lbl_MessageAttente")
        Me.lbl_MessageAttente.Name = "lbl_MessageAttente"
        '
        'chk_ActuAutoPublipostage
        '
        resources.ApplyResources(Me.chk_ActuAutoPublipostage, "chk_ActuAutoPublipostage")
        Me.chk_ActuAutoPublipostage.Name = "chk_ActuAutoPublipostage"
        Me.chk_ActuAutoPublipostage.UseVisualStyleBackColor = True
        '
        'btn_Publi_3Actualiser
        '
        resources.ApplyResources(Me.btn_Publi_3Actualiser, "btn_Publi_3Actualiser")
        Me.btn_Publi_3Actualiser.Name = "btn_Publi_3Actualiser"
        Me.btn_Publi_3Actualiser.UseVisualStyleBackColor = True
        '
        'btn_Publi_5Generer
        '
        resources.ApplyResources(Me.btn_Publi_5Generer, "btn_Publi_5Generer")
        Me.btn_Publi_5Generer.Name = "btn_Publi_5Generer"
        Me.btn_Publi_5Generer.UseVisualStyleBackColor = True
        '
        'btn_Publi_4Word
        '
        resources.ApplyResources(Me.btn_Publi_4Word, "btn_Publi_4Word")
        Me.btn_Publi_4Word.Name = "btn_Publi_4Word"
        Me.btn_Publi_4Word.UseVisualStyleBackColor = True
        '
        'btn_Publi_2Word
        '
        resources.ApplyResources(Me.btn_Publi_2Word, "btn_Publi_2Word")
        Me.btn_Publi_2Word.Name = "btn_Publi_2Word"
        Me.btn_Publi_2Word.UseVisualStyleBackColor = True
        '
        'txt_ModelePublipostage
        '
        Me.txt_ModelePublipostage.Autoscaling = True
        resources.ApplyResources(Me.txt_ModelePublipostage, "txt_ModelePublipostage")
        Me.txt_ModelePublipostage.LabelUnderLine = False
        Me.txt_ModelePublipostage.MinValue = -2147483648
        Me.txt_ModelePublipostage.Name = "txt_ModelePublipostage"
        Me.txt_ModelePublipostage.RbtnImage = CType(resources.GetObject("txt_ModelePublipostage.RbtnImage"), System.Drawing.Image)
        Me.txt_ModelePublipostage.RbtnVisible = True
        Me.txt_ModelePublipostage.ReadOnly = True
        '
        'lbl_Publi5desc
        '
        resources.ApplyResources(Me.lbl_Publi5desc, "lbl_Publi5desc")
        Me.lbl_Publi5desc.Name = "lbl_Publi5desc"
        '
        'lbl_Publi4desc
        '
        resources.ApplyResources(Me.lbl_Publi4desc, "lbl_Publi4desc")
        Me.lbl_Publi4desc.Name = "lbl_Publi4desc"
        '
        'lbl_Publi3desc
        '
        resources.ApplyResources(Me.lbl_Publi3desc, "lbl_Publi3desc")
        Me.lbl_Publi3desc.Name = "lbl_Publi3desc"
        '
        'lbl_Publi2desc
        '
        resources.ApplyResources(Me.lbl_Publi2desc, "lbl_Publi2desc")
        Me.lbl_Publi2desc.Name = "lbl_Publi2desc"
        '
        'btn_Publi_1Word
        '
        resources.ApplyResources(Me.btn_Publi_1Word, "btn_Publi_1Word")
        Me.btn_Publi_1Word.Name = "btn_Publi_1Word"
        Me.btn_Publi_1Word.UseVisualStyleBackColor = True
        '
        'lbl_Publi1desc
        '
        resources.ApplyResources(Me.lbl_Publi1desc, "lbl_Publi1desc")
        Me.lbl_Publi1desc.Name = "lbl_Publi1desc"
        '
        'lbl_Publi2
        '
        resources.ApplyResources(Me.lbl_Publi2, "lbl_Publi2")
        Me.lbl_Publi2.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Publi2.Name = "lbl_Publi2"
        '
        'lbl_Publi5
        '
        resources.ApplyResources(Me.lbl_Publi5, "lbl_Publi5")
        Me.lbl_Publi5.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Publi5.Name = "lbl_Publi5"
        '
        'lbl_Publi4
        '
        resources.ApplyResources(Me.lbl_Publi4, "lbl_Publi4")
        Me.lbl_Publi4.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Publi4.Name = "lbl_Publi4"
        '
        'lbl_Publi3
        '
        resources.ApplyResources(Me.lbl_Publi3, "lbl_Publi3")
        Me.lbl_Publi3.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Publi3.Name = "lbl_Publi3"
        '
        'lbl_Publi1
        '
        resources.ApplyResources(Me.lbl_Publi1, "lbl_Publi1")
        Me.lbl_Publi1.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Publi1.Name = "lbl_Publi1"
        '
        'iml_Textbox
        '
        Me.iml_Textbox.ImageStream = CType(resources.GetObject("iml_Textbox.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Textbox.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Textbox.Images.SetKeyName(0, "popup_liste16.ico")
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmListe
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ongr_Liste)
        Me.Controls.Add(Me.ss_Liste)
        Me.Controls.Add(Me.ts_Actions)
        Me.Controls.Add(Me.mnu_Main)
        Me.KeyPreview = True
        Me.Name = "frmListe"
        Me.ts_Actions.ResumeLayout(False)
        Me.ts_Actions.PerformLayout()
        Me.mnu_Main.ResumeLayout(False)
        Me.mnu_Main.PerformLayout()
        Me.ss_Liste.ResumeLayout(False)
        Me.ss_Liste.PerformLayout()
        Me.ongr_Liste.ResumeLayout(False)
        Me.ong_Criteres.ResumeLayout(False)
        Me.pan_Selection_Opport.ResumeLayout(False)
        Me.pan_Selection_Opport.PerformLayout()
        CType(Me.trk_Opport_Probabilite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Selection_Action.ResumeLayout(False)
        Me.pan_Selection_Action.PerformLayout()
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
        Me.pan_Selection_TypeRelation.ResumeLayout(False)
        Me.pan_Selection_TypeRelation.PerformLayout()
        Me.pan_Selection_Contact.ResumeLayout(False)
        Me.pan_Selection_Contact.PerformLayout()
        Me.pan_Selection_Options.ResumeLayout(False)
        Me.pan_Selection_Options.PerformLayout()
        Me.grp_Selection_PrixRevient.ResumeLayout(False)
        Me.grp_Selection_PrixRevient.PerformLayout()
        Me.grp_Selection_Commande.ResumeLayout(False)
        Me.grp_Selection_Commande.PerformLayout()
        Me.pan_Selection_Devis.ResumeLayout(False)
        Me.pan_Selection_Devis.PerformLayout()
        Me.box_FiltreTemporel.ResumeLayout(False)
        Me.box_FiltreTemporel.PerformLayout()
        CType(Me.upd_AxeTemporel_NbPeriodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.box_FiltreRestriction.ResumeLayout(False)
        Me.box_Selection.ResumeLayout(False)
        Me.ong_CriteresAvances.ResumeLayout(False)
        Me.ong_Options.ResumeLayout(False)
        Me.box_Impression.ResumeLayout(False)
        Me.box_Impression.PerformLayout()
        Me.box_Tri.ResumeLayout(False)
        Me.box_Tri.PerformLayout()
        Me.pan_SortSens2.ResumeLayout(False)
        Me.pan_SortSens2.PerformLayout()
        Me.pan_SortSens1.ResumeLayout(False)
        Me.pan_SortSens1.PerformLayout()
        Me.pan_SortSens0.ResumeLayout(False)
        Me.pan_SortSens0.PerformLayout()
        Me.ong_Resultat.ResumeLayout(False)
        CType(Me.gri_Liste, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ong_Publipostage.ResumeLayout(False)
        Me.ong_Publipostage.PerformLayout()
        Me.box_Publipostage.ResumeLayout(False)
        Me.box_Publipostage.PerformLayout()
        Me.Pan_MessageAttente.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
