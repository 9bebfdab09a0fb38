Partial Public Class frmCube
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCube))
        Dim VsCubeScore1 As CalreVo.Controls.VSCubeScore = New CalreVo.Controls.VSCubeScore
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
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
        Me.mnut_Affichage = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerA = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerTableau = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_AllerGraphique = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Sep6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_PanConstruction = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_PanSelection1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_PanSelection2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_Sep4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnu_PanGraphique = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Tableau = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_TableauCalculer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_TableauConfigurer = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_TableauMesures = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_TableauRAZ = New System.Windows.Forms.ToolStripMenuItem
        Me.mnut_Graphique = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu_GraphiqueActualiser = New System.Windows.Forms.ToolStripMenuItem
        Me.tab_Principal = New System.Windows.Forms.TabControl
        Me.ong_Tableau = New System.Windows.Forms.TabPage
        Me.pan_Selection1 = New System.Windows.Forms.Panel
        Me.grp_Opport_Probabilite = New System.Windows.Forms.GroupBox
        Me.lbl_Opport_Probabilite = New System.Windows.Forms.Label
        Me.lbl_Opport_0 = New System.Windows.Forms.Label
        Me.lbl_Opport_50 = New System.Windows.Forms.Label
        Me.lbl_Opport_100 = New System.Windows.Forms.Label
        Me.trk_Opport_Probabilite = New System.Windows.Forms.TrackBar
        Me.grp_Opport = New System.Windows.Forms.GroupBox
        Me.cbo_Opport_Etape = New CalreVo.Controls.VSComboBox
        Me.chk_Opport_Abandon = New System.Windows.Forms.CheckBox
        Me.chk_Opport_Perdu = New System.Windows.Forms.CheckBox
        Me.chk_Opport_Ouvert = New System.Windows.Forms.CheckBox
        Me.chk_Opport_Gagne = New System.Windows.Forms.CheckBox
        Me.grp_Devis = New System.Windows.Forms.GroupBox
        Me.chk_Devis_accepte = New System.Windows.Forms.CheckBox
        Me.chk_Devis_renouvellement = New System.Windows.Forms.CheckBox
        Me.btn_FiltreAvance = New System.Windows.Forms.Button
        Me.grp_Commande = New System.Windows.Forms.GroupBox
        Me.chk_Cde_Autre = New System.Windows.Forms.CheckBox
        Me.chk_Cde_commerciale = New System.Windows.Forms.CheckBox
        Me.chk_Cde_production = New System.Windows.Forms.CheckBox
        Me.grp_Filtres = New System.Windows.Forms.GroupBox
        Me.txt_Filtre9 = New CalreVo.Controls.VSFilterTextBox
        Me.grp_PrixRevient = New System.Windows.Forms.GroupBox
        Me.chk_Cde_dossier_clos = New System.Windows.Forms.CheckBox
        Me.chk_Cde_dossier_histo = New System.Windows.Forms.CheckBox
        Me.txt_Filtre8 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre7 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre6 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre5 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre4 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre3 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre2 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre1 = New CalreVo.Controls.VSFilterTextBox
        Me.txt_Filtre0 = New CalreVo.Controls.VSFilterTextBox
        Me.grp_FiltreRestriction = New System.Windows.Forms.GroupBox
        Me.txt_FiltreCommerciauxAcheteurs = New CalreVo.Controls.VSTextBox
        Me.pan_Selection2 = New System.Windows.Forms.Panel
        Me.grp_RefDates = New System.Windows.Forms.GroupBox
        Me.rad_AnneeRef_Encours = New System.Windows.Forms.RadioButton
        Me.lbl_AnneeRef = New System.Windows.Forms.Label
        Me.txt_AnneeRef = New CalreVo.Controls.VSTextBox
        Me.rad_AnneeRef_Forcee = New System.Windows.Forms.RadioButton
        Me.chk_AnneeACeJourAuto = New System.Windows.Forms.CheckBox
        Me.dat_AnneeACeJour = New CalreVo.Controls.VSDateTimeBox
        Me.chk_AnneeACeJour = New System.Windows.Forms.CheckBox
        Me.grp_FiltreDates = New System.Windows.Forms.GroupBox
        Me.lbl_MoisFin = New System.Windows.Forms.Label
        Me.lbl_MoisDeb = New System.Windows.Forms.Label
        Me.txt_FiltreJourFin = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreJourDeb = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreSemFin = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreSemDeb = New CalreVo.Controls.VSTextBox
        Me.lbl_FiltrePeriodeComplet = New System.Windows.Forms.Label
        Me.cbo_FiltreNbPeriodes = New CalreVo.Controls.VSComboBox
        Me.lbl_FiltreNbPeriodes = New System.Windows.Forms.Label
        Me.chk_FiltrePeriodeEnCours = New System.Windows.Forms.CheckBox
        Me.chk_FiltreNbPeriodes = New System.Windows.Forms.CheckBox
        Me.upd_FiltreNbPeriodes = New System.Windows.Forms.NumericUpDown
        Me.dat_FiltreDateAu = New CalreVo.Controls.VSDateTimeBox
        Me.dat_FiltreDateDu = New CalreVo.Controls.VSDateTimeBox
        Me.txt_FiltreTrimestreDeb = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreAnneeFin = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreAnneeDeb = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreMoisFin = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreMoisDeb = New CalreVo.Controls.VSTextBox
        Me.txt_FiltreTrimestreFin = New CalreVo.Controls.VSTextBox
        Me.lbl_AideFiltreJour = New System.Windows.Forms.Label
        Me.pan_Construction = New System.Windows.Forms.Panel
        Me.chk_RepartitionCum_C_Report = New System.Windows.Forms.CheckBox
        Me.Chk_Cum_C_Report = New System.Windows.Forms.CheckBox
        Me.tvw_Disponible = New System.Windows.Forms.TreeView
        Me.btn_RAZ_C2 = New System.Windows.Forms.Button
        Me.btn_RAZ_C1 = New System.Windows.Forms.Button
        Me.btn_RAZ_C0 = New System.Windows.Forms.Button
        Me.btn_RAZ_R2 = New System.Windows.Forms.Button
        Me.btn_RAZ_R0 = New System.Windows.Forms.Button
        Me.btn_RAZ_R1 = New System.Windows.Forms.Button
        Me.lbl_Message_Cube = New System.Windows.Forms.Label
        Me.btn_Construction_Calculer = New System.Windows.Forms.Button
        Me.chk_Score_R_Report = New System.Windows.Forms.CheckBox
        Me.Chk_Sum_R_Report = New System.Windows.Forms.CheckBox
        Me.pan_C1 = New System.Windows.Forms.Panel
        Me.cbo_SortOrder_C1 = New CalreVo.Controls.VSComboBox
        Me.lbl_SortName_C1 = New System.Windows.Forms.Label
        Me.lbl_FieldName_C1 = New System.Windows.Forms.Label
        Me.Chk_Sum_C1 = New System.Windows.Forms.CheckBox
        Me.pan_C0 = New System.Windows.Forms.Panel
        Me.cbo_SortOrder_C0 = New CalreVo.Controls.VSComboBox
        Me.lbl_SortName_C0 = New System.Windows.Forms.Label
        Me.lbl_FieldName_C0 = New System.Windows.Forms.Label
        Me.Chk_Sum_C0 = New System.Windows.Forms.CheckBox
        Me.pan_C2 = New System.Windows.Forms.Panel
        Me.cbo_SortOrder_C2 = New CalreVo.Controls.VSComboBox
        Me.lbl_SortName_C2 = New System.Windows.Forms.Label
        Me.lbl_FieldName_C2 = New System.Windows.Forms.Label
        Me.pan_R1 = New System.Windows.Forms.Panel
        Me.chk_Barre_R1 = New System.Windows.Forms.CheckBox
        Me.cbo_SortOrder_R1 = New CalreVo.Controls.VSComboBox
        Me.cbo_SortName_R1 = New CalreVo.Controls.VSComboBox
        Me.lbl_FieldName_R1 = New System.Windows.Forms.Label
        Me.Chk_Sum_R1 = New System.Windows.Forms.CheckBox
        Me.chk_Score_R1 = New System.Windows.Forms.CheckBox
        Me.pan_R0 = New System.Windows.Forms.Panel
        Me.cbo_SortOrder_R0 = New CalreVo.Controls.VSComboBox
        Me.cbo_SortName_R0 = New CalreVo.Controls.VSComboBox
        Me.lbl_FieldName_R0 = New System.Windows.Forms.Label
        Me.chk_Barre_R0 = New System.Windows.Forms.CheckBox
        Me.Chk_Sum_R0 = New System.Windows.Forms.CheckBox
        Me.chk_Score_R0 = New System.Windows.Forms.CheckBox
        Me.lbl_Disponible = New System.Windows.Forms.Label
        Me.pan_R2 = New System.Windows.Forms.Panel
        Me.chk_Barre_R2 = New System.Windows.Forms.CheckBox
        Me.cbo_SortOrder_R2 = New CalreVo.Controls.VSComboBox
        Me.cbo_SortName_R2 = New CalreVo.Controls.VSComboBox
        Me.lbl_FieldName_R2 = New System.Windows.Forms.Label
        Me.chk_Score_R2 = New System.Windows.Forms.CheckBox
        Me.lbl_Ligne = New System.Windows.Forms.Label
        Me.lbl_Colonne = New System.Windows.Forms.Label
        Me.chk_Repartition_C_Report = New System.Windows.Forms.CheckBox
        Me.Chk_Sum_C_Report = New System.Windows.Forms.CheckBox
        Me.ts_ChoixPanelTableau = New System.Windows.Forms.ToolStrip
        Me.btn_ts_ChoixPanel_Construction = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ChoixPanel_Selection = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_ChoixPanel_FiltresTemporels = New System.Windows.Forms.ToolStripButton
        Me.pan_Cube = New System.Windows.Forms.Panel
        Me.vs_Cube = New CalreVo.Controls.VSCube
        Me.ong_Graphique = New System.Windows.Forms.TabPage
        Me.pan_Zedgraph = New System.Windows.Forms.Panel
        Me.pan_Graphic = New System.Windows.Forms.Panel
        Me.grp_GraphicOptionsCam = New System.Windows.Forms.GroupBox
        Me.chk_CamInverser = New System.Windows.Forms.CheckBox
        Me.tvw_Graphic = New System.Windows.Forms.TreeView
        Me.iml_Treeview = New System.Windows.Forms.ImageList(Me.components)
        Me.grp_GraphicOptionshisto = New System.Windows.Forms.GroupBox
        Me.chk_HistoInverser = New System.Windows.Forms.CheckBox
        Me.chk_HistoTotal = New System.Windows.Forms.CheckBox
        Me.btn_Graphic = New System.Windows.Forms.Button
        Me.lbl_Graphic_Message = New System.Windows.Forms.Label
        Me.ts_ChoixPanelGraphique = New System.Windows.Forms.ToolStrip
        Me.btn_ts_ChoixPanelGraphique_Construction = New System.Windows.Forms.ToolStripButton
        Me.iml_Textbox = New System.Windows.Forms.ImageList(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.iml_Scorecards = New System.Windows.Forms.ImageList(Me.components)
        Me.ts_Actions = New System.Windows.Forms.ToolStrip
        Me.btn_ts_Actions_Nouveau = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Ouvrir = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Enregistrer = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions_Sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_Apercu = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Imprimer = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions_Sep2 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_SynchoniserCube = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Configurer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Mesures = New System.Windows.Forms.ToolStripButton
        Me.ts_Actions_Sep3 = New System.Windows.Forms.ToolStripSeparator
        Me.btn_ts_Actions_EffacerSelection = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Calculer = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_Graphique = New System.Windows.Forms.ToolStripButton
        Me.btn_ts_Actions_ExportTableur = New System.Windows.Forms.ToolStripButton
        Me.bar_Status = New System.Windows.Forms.StatusStrip
        Me.bar_Status_Label1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.cms_Cube = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnu_Main.SuspendLayout()
        Me.tab_Principal.SuspendLayout()
        Me.ong_Tableau.SuspendLayout()
        Me.pan_Selection1.SuspendLayout()
        Me.grp_Opport_Probabilite.SuspendLayout()
        CType(Me.trk_Opport_Probabilite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_Opport.SuspendLayout()
        Me.grp_Devis.SuspendLayout()
        Me.grp_Commande.SuspendLayout()
        Me.grp_Filtres.SuspendLayout()
        Me.grp_PrixRevient.SuspendLayout()
        Me.grp_FiltreRestriction.SuspendLayout()
        Me.pan_Selection2.SuspendLayout()
        Me.grp_RefDates.SuspendLayout()
        Me.grp_FiltreDates.SuspendLayout()
        CType(Me.upd_FiltreNbPeriodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pan_Construction.SuspendLayout()
        Me.pan_C1.SuspendLayout()
        Me.pan_C0.SuspendLayout()
        Me.pan_C2.SuspendLayout()
        Me.pan_R1.SuspendLayout()
        Me.pan_R0.SuspendLayout()
        Me.pan_R2.SuspendLayout()
        Me.ts_ChoixPanelTableau.SuspendLayout()
        Me.pan_Cube.SuspendLayout()
        Me.ong_Graphique.SuspendLayout()
        Me.pan_Graphic.SuspendLayout()
        Me.grp_GraphicOptionsCam.SuspendLayout()
        Me.grp_GraphicOptionshisto.SuspendLayout()
        Me.ts_ChoixPanelGraphique.SuspendLayout()
        Me.ts_Actions.SuspendLayout()
        Me.bar_Status.SuspendLayout()
        Me.SuspendLayout()
        'mnu_Main
        Me.mnu_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnut_Fichier, Me.mnut_Affichage, Me.mnut_Tableau, Me.mnut_Graphique})
        resources.ApplyResources(Me.mnu_Main, "mnu_Main")
        Me.mnu_Main.Name = "mnu_Main"
        'mnut_Fichier
        Me.mnut_Fichier.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_Nouveau, Me.mnu_Ouvrir, Me.mnu_Enregistrer, Me.mnu_EnregistrerSous, Me.mnu_Renommer, Me.mnu_Sep2, Me.mnu_ExportTableur, Me.mnu_Sep3, Me.mnu_ConfigImpression, Me.mnu_Apercu, Me.mnu_Imprimer, Me.mnu_Sep1, Me.mnu_Quitter})
        Me.mnut_Fichier.MergeIndex = 0
        Me.mnut_Fichier.Name = "mnut_Fichier"
        resources.ApplyResources(Me.mnut_Fichier, "mnut_Fichier")
        'mnu_Nouveau
        Me.mnu_Nouveau.Image = resImages.nouveau
        Me.mnu_Nouveau.MergeIndex = 0
        Me.mnu_Nouveau.Name = "mnu_Nouveau"
        resources.ApplyResources(Me.mnu_Nouveau, "mnu_Nouveau")
        'mnu_Ouvrir
        Me.mnu_Ouvrir.Image = resImages.charger
        Me.mnu_Ouvrir.MergeIndex = 1
        Me.mnu_Ouvrir.Name = "mnu_Ouvrir"
        resources.ApplyResources(Me.mnu_Ouvrir, "mnu_Ouvrir")
        'mnu_Enregistrer
        Me.mnu_Enregistrer.Image = resImages.enregistrer
        Me.mnu_Enregistrer.MergeIndex = 2
        Me.mnu_Enregistrer.Name = "mnu_Enregistrer"
        resources.ApplyResources(Me.mnu_Enregistrer, "mnu_Enregistrer")
        'mnu_EnregistrerSous
        Me.mnu_EnregistrerSous.MergeIndex = 3
        Me.mnu_EnregistrerSous.Name = "mnu_EnregistrerSous"
        resources.ApplyResources(Me.mnu_EnregistrerSous, "mnu_EnregistrerSous")
        'mnu_Renommer
        Me.mnu_Renommer.Name = "mnu_Renommer"
        resources.ApplyResources(Me.mnu_Renommer, "mnu_Renommer")
        'mnu_Sep2
        Me.mnu_Sep2.MergeIndex = 7
        Me.mnu_Sep2.Name = "mnu_Sep2"
        resources.ApplyResources(Me.mnu_Sep2, "mnu_Sep2")
        'mnu_ExportTableur
        Me.mnu_ExportTableur.Image = resImages.excel
        Me.mnu_ExportTableur.MergeIndex = 8
        Me.mnu_ExportTableur.Name = "mnu_ExportTableur"
        resources.ApplyResources(Me.mnu_ExportTableur, "mnu_ExportTableur")
        'mnu_Sep3
        Me.mnu_Sep3.MergeIndex = 9
        Me.mnu_Sep3.Name = "mnu_Sep3"
        resources.ApplyResources(Me.mnu_Sep3, "mnu_Sep3")
        'mnu_ConfigImpression
        Me.mnu_ConfigImpression.MergeIndex = 10
        Me.mnu_ConfigImpression.Name = "mnu_ConfigImpression"
        resources.ApplyResources(Me.mnu_ConfigImpression, "mnu_ConfigImpression")
        'mnu_Apercu
        Me.mnu_Apercu.Image = resImages.apercu
        Me.mnu_Apercu.MergeIndex = 11
        Me.mnu_Apercu.Name = "mnu_Apercu"
        resources.ApplyResources(Me.mnu_Apercu, "mnu_Apercu")
        'mnu_Imprimer
        Me.mnu_Imprimer.Image = resImages.imprimer
        Me.mnu_Imprimer.MergeIndex = 12
        Me.mnu_Imprimer.Name = "mnu_Imprimer"
        resources.ApplyResources(Me.mnu_Imprimer, "mnu_Imprimer")
        'mnu_Sep1
        Me.mnu_Sep1.MergeIndex = 13
        Me.mnu_Sep1.Name = "mnu_Sep1"
        resources.ApplyResources(Me.mnu_Sep1, "mnu_Sep1")
        'mnu_Quitter
        Me.mnu_Quitter.Image = resImages.quitter
        Me.mnu_Quitter.MergeIndex = 14
        Me.mnu_Quitter.Name = "mnu_Quitter"
        resources.ApplyResources(Me.mnu_Quitter, "mnu_Quitter")
        'mnut_Affichage
        Me.mnut_Affichage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerA, Me.mnu_Sep6, Me.mnu_PanConstruction, Me.mnu_PanSelection1, Me.mnu_PanSelection2, Me.mnu_Sep4, Me.mnu_PanGraphique})
        Me.mnut_Affichage.MergeIndex = 1
        Me.mnut_Affichage.Name = "mnut_Affichage"
        resources.ApplyResources(Me.mnut_Affichage, "mnut_Affichage")
        'mnu_AllerA
        Me.mnu_AllerA.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_AllerTableau, Me.mnu_AllerGraphique})
        Me.mnu_AllerA.MergeIndex = 0
        Me.mnu_AllerA.Name = "mnu_AllerA"
        resources.ApplyResources(Me.mnu_AllerA, "mnu_AllerA")
        'mnu_AllerTableau
        Me.mnu_AllerTableau.MergeIndex = 0
        Me.mnu_AllerTableau.Name = "mnu_AllerTableau"
        resources.ApplyResources(Me.mnu_AllerTableau, "mnu_AllerTableau")
        'mnu_AllerGraphique
        Me.mnu_AllerGraphique.MergeIndex = 1
        Me.mnu_AllerGraphique.Name = "mnu_AllerGraphique"
        resources.ApplyResources(Me.mnu_AllerGraphique, "mnu_AllerGraphique")
        'mnu_Sep6
        Me.mnu_Sep6.MergeIndex = 1
        Me.mnu_Sep6.Name = "mnu_Sep6"
        resources.ApplyResources(Me.mnu_Sep6, "mnu_Sep6")
        'mnu_PanConstruction
        Me.mnu_PanConstruction.MergeIndex = 3
        Me.mnu_PanConstruction.Name = "mnu_PanConstruction"
        resources.ApplyResources(Me.mnu_PanConstruction, "mnu_PanConstruction")
        'mnu_PanSelection1
        Me.mnu_PanSelection1.MergeIndex = 2
        Me.mnu_PanSelection1.Name = "mnu_PanSelection1"
        resources.ApplyResources(Me.mnu_PanSelection1, "mnu_PanSelection1")
        'mnu_PanSelection2
        Me.mnu_PanSelection2.Name = "mnu_PanSelection2"
        resources.ApplyResources(Me.mnu_PanSelection2, "mnu_PanSelection2")
        'mnu_Sep4
        Me.mnu_Sep4.MergeIndex = 4
        Me.mnu_Sep4.Name = "mnu_Sep4"
        resources.ApplyResources(Me.mnu_Sep4, "mnu_Sep4")
        'mnu_PanGraphique
        Me.mnu_PanGraphique.MergeIndex = 5
        Me.mnu_PanGraphique.Name = "mnu_PanGraphique"
        resources.ApplyResources(Me.mnu_PanGraphique, "mnu_PanGraphique")
        'mnut_Tableau
        Me.mnut_Tableau.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_TableauCalculer, Me.mnu_TableauConfigurer, Me.mnu_TableauMesures, Me.mnu_TableauRAZ})
        Me.mnut_Tableau.MergeIndex = 2
        Me.mnut_Tableau.Name = "mnut_Tableau"
        resources.ApplyResources(Me.mnut_Tableau, "mnut_Tableau")
        'mnu_TableauCalculer
        Me.mnu_TableauCalculer.Image = resImages.cube_calcul
        Me.mnu_TableauCalculer.MergeIndex = 0
        Me.mnu_TableauCalculer.Name = "mnu_TableauCalculer"
        resources.ApplyResources(Me.mnu_TableauCalculer, "mnu_TableauCalculer")
        'mnu_TableauConfigurer
        Me.mnu_TableauConfigurer.Name = "mnu_TableauConfigurer"
        resources.ApplyResources(Me.mnu_TableauConfigurer, "mnu_TableauConfigurer")
        'mnu_TableauMesures
        Me.mnu_TableauMesures.Name = "mnu_TableauMesures"
        resources.ApplyResources(Me.mnu_TableauMesures, "mnu_TableauMesures")
        'mnu_TableauRAZ
        Me.mnu_TableauRAZ.MergeIndex = 1
        Me.mnu_TableauRAZ.Name = "mnu_TableauRAZ"
        resources.ApplyResources(Me.mnu_TableauRAZ, "mnu_TableauRAZ")
        'mnut_Graphique
        Me.mnut_Graphique.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_GraphiqueActualiser})
        Me.mnut_Graphique.MergeIndex = 3
        Me.mnut_Graphique.Name = "mnut_Graphique"
        resources.ApplyResources(Me.mnut_Graphique, "mnut_Graphique")
        'mnu_GraphiqueActualiser
        Me.mnu_GraphiqueActualiser.Image = resImages.graphique
        Me.mnu_GraphiqueActualiser.MergeIndex = 0
        Me.mnu_GraphiqueActualiser.Name = "mnu_GraphiqueActualiser"
        resources.ApplyResources(Me.mnu_GraphiqueActualiser, "mnu_GraphiqueActualiser")
        'tab_Principal
        Me.tab_Principal.Controls.Add(Me.ong_Tableau)
        Me.tab_Principal.Controls.Add(Me.ong_Graphique)
        resources.ApplyResources(Me.tab_Principal, "tab_Principal")
        Me.tab_Principal.Name = "tab_Principal"
        Me.tab_Principal.SelectedIndex = 0
        'ong_Tableau
        Me.ong_Tableau.Controls.Add(Me.pan_Selection1)
        Me.ong_Tableau.Controls.Add(Me.pan_Selection2)
        Me.ong_Tableau.Controls.Add(Me.pan_Construction)
        Me.ong_Tableau.Controls.Add(Me.ts_ChoixPanelTableau)
        Me.ong_Tableau.Controls.Add(Me.pan_Cube)
        resources.ApplyResources(Me.ong_Tableau, "ong_Tableau")
        Me.ong_Tableau.Name = "ong_Tableau"
        Me.ong_Tableau.UseVisualStyleBackColor = True
        'pan_Selection1
        Me.pan_Selection1.BackColor = System.Drawing.Color.LightSkyBlue
        Me.pan_Selection1.BackgroundImage = resImages.fond_bleu_cube
        resources.ApplyResources(Me.pan_Selection1, "pan_Selection1")
        Me.pan_Selection1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Selection1.Controls.Add(Me.grp_Opport_Probabilite)
        Me.pan_Selection1.Controls.Add(Me.grp_Opport)
        Me.pan_Selection1.Controls.Add(Me.grp_Devis)
        Me.pan_Selection1.Controls.Add(Me.btn_FiltreAvance)
        Me.pan_Selection1.Controls.Add(Me.grp_Commande)
        Me.pan_Selection1.Controls.Add(Me.grp_Filtres)
        Me.pan_Selection1.Controls.Add(Me.grp_FiltreRestriction)
        Me.pan_Selection1.Name = "pan_Selection1"
        'grp_Opport_Probabilite
        Me.grp_Opport_Probabilite.BackColor = System.Drawing.Color.Transparent
        Me.grp_Opport_Probabilite.Controls.Add(Me.lbl_Opport_Probabilite)
        Me.grp_Opport_Probabilite.Controls.Add(Me.lbl_Opport_0)
        Me.grp_Opport_Probabilite.Controls.Add(Me.lbl_Opport_50)
        Me.grp_Opport_Probabilite.Controls.Add(Me.lbl_Opport_100)
        Me.grp_Opport_Probabilite.Controls.Add(Me.trk_Opport_Probabilite)
        resources.ApplyResources(Me.grp_Opport_Probabilite, "grp_Opport_Probabilite")
        Me.grp_Opport_Probabilite.Name = "grp_Opport_Probabilite"
        Me.grp_Opport_Probabilite.TabStop = False
        'lbl_Opport_Probabilite
        Me.lbl_Opport_Probabilite.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Opport_Probabilite.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.lbl_Opport_Probabilite, "lbl_Opport_Probabilite")
        Me.lbl_Opport_Probabilite.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_Opport_Probabilite.Name = "lbl_Opport_Probabilite"
        'lbl_Opport_0
        resources.ApplyResources(Me.lbl_Opport_0, "lbl_Opport_0")
        Me.lbl_Opport_0.Name = "lbl_Opport_0"
        'lbl_Opport_50
        resources.ApplyResources(Me.lbl_Opport_50, "lbl_Opport_50")
        Me.lbl_Opport_50.Name = "lbl_Opport_50"
        'lbl_Opport_100
        resources.ApplyResources(Me.lbl_Opport_100, "lbl_Opport_100")
        Me.lbl_Opport_100.Name = "lbl_Opport_100"
        'trk_Opport_Probabilite
        Me.trk_Opport_Probabilite.BackColor = System.Drawing.Color.LightSkyBlue
        Me.trk_Opport_Probabilite.LargeChange = 10
        resources.ApplyResources(Me.trk_Opport_Probabilite, "trk_Opport_Probabilite")
        Me.trk_Opport_Probabilite.Maximum = 100
        Me.trk_Opport_Probabilite.Name = "trk_Opport_Probabilite"
        Me.trk_Opport_Probabilite.SmallChange = 5
        Me.trk_Opport_Probabilite.TickFrequency = 10
        Me.trk_Opport_Probabilite.TickStyle = System.Windows.Forms.TickStyle.Both
        'grp_Opport
        Me.grp_Opport.BackColor = System.Drawing.Color.Transparent
        Me.grp_Opport.Controls.Add(Me.cbo_Opport_Etape)
        Me.grp_Opport.Controls.Add(Me.chk_Opport_Abandon)
        Me.grp_Opport.Controls.Add(Me.chk_Opport_Perdu)
        Me.grp_Opport.Controls.Add(Me.chk_Opport_Ouvert)
        Me.grp_Opport.Controls.Add(Me.chk_Opport_Gagne)
        resources.ApplyResources(Me.grp_Opport, "grp_Opport")
        Me.grp_Opport.Name = "grp_Opport"
        Me.grp_Opport.TabStop = False
        'cbo_Opport_Etape
        resources.ApplyResources(Me.cbo_Opport_Etape, "cbo_Opport_Etape")
        Me.cbo_Opport_Etape.ImageList = Nothing
        Me.cbo_Opport_Etape.Item0ForeColor = System.Drawing.Color.Blue
        Me.cbo_Opport_Etape.LbtnButtonEnabled = False
        Me.cbo_Opport_Etape.Name = "cbo_Opport_Etape"
        Me.cbo_Opport_Etape.RbtnButtonEnabled = False
        'chk_Opport_Abandon
        resources.ApplyResources(Me.chk_Opport_Abandon, "chk_Opport_Abandon")
        Me.chk_Opport_Abandon.Name = "chk_Opport_Abandon"
        'chk_Opport_Perdu
        resources.ApplyResources(Me.chk_Opport_Perdu, "chk_Opport_Perdu")
        Me.chk_Opport_Perdu.Name = "chk_Opport_Perdu"
        'chk_Opport_Ouvert
        resources.ApplyResources(Me.chk_Opport_Ouvert, "chk_Opport_Ouvert")
        Me.chk_Opport_Ouvert.Name = "chk_Opport_Ouvert"
        'chk_Opport_Gagne
        resources.ApplyResources(Me.chk_Opport_Gagne, "chk_Opport_Gagne")
        Me.chk_Opport_Gagne.Name = "chk_Opport_Gagne"
        'grp_Devis
        Me.grp_Devis.BackColor = System.Drawing.Color.Transparent
        Me.grp_Devis.Controls.Add(Me.chk_Devis_accepte)
        Me.grp_Devis.Controls.Add(Me.chk_Devis_renouvellement)
        resources.ApplyResources(Me.grp_Devis, "grp_Devis")
        Me.grp_Devis.Name = "grp_Devis"
        Me.grp_Devis.TabStop = False
        'chk_Devis_accepte
        resources.ApplyResources(Me.chk_Devis_accepte, "chk_Devis_accepte")
        Me.chk_Devis_accepte.Name = "chk_Devis_accepte"
        'chk_Devis_renouvellement
        resources.ApplyResources(Me.chk_Devis_renouvellement, "chk_Devis_renouvellement")
        Me.chk_Devis_renouvellement.Name = "chk_Devis_renouvellement"
        'btn_FiltreAvance
        resources.ApplyResources(Me.btn_FiltreAvance, "btn_FiltreAvance")
        Me.btn_FiltreAvance.Name = "btn_FiltreAvance"
        Me.btn_FiltreAvance.UseVisualStyleBackColor = True
        'grp_Commande
        Me.grp_Commande.BackColor = System.Drawing.Color.Transparent
        Me.grp_Commande.Controls.Add(Me.chk_Cde_Autre)
        Me.grp_Commande.Controls.Add(Me.chk_Cde_commerciale)
        Me.grp_Commande.Controls.Add(Me.chk_Cde_production)
        resources.ApplyResources(Me.grp_Commande, "grp_Commande")
        Me.grp_Commande.Name = "grp_Commande"
        Me.grp_Commande.TabStop = False
        'chk_Cde_Autre
        resources.ApplyResources(Me.chk_Cde_Autre, "chk_Cde_Autre")
        Me.chk_Cde_Autre.Name = "chk_Cde_Autre"
        'chk_Cde_commerciale
        resources.ApplyResources(Me.chk_Cde_commerciale, "chk_Cde_commerciale")
        Me.chk_Cde_commerciale.Name = "chk_Cde_commerciale"
        'chk_Cde_production
        resources.ApplyResources(Me.chk_Cde_production, "chk_Cde_production")
        Me.chk_Cde_production.Name = "chk_Cde_production"
        'grp_Filtres
        Me.grp_Filtres.BackColor = System.Drawing.Color.Transparent
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre9)
        Me.grp_Filtres.Controls.Add(Me.grp_PrixRevient)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre8)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre7)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre6)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre5)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre4)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre3)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre2)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre1)
        Me.grp_Filtres.Controls.Add(Me.txt_Filtre0)
        resources.ApplyResources(Me.grp_Filtres, "grp_Filtres")
        Me.grp_Filtres.Name = "grp_Filtres"
        Me.grp_Filtres.TabStop = False
        'txt_Filtre9
        Me.txt_Filtre9.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre9, "txt_Filtre9")
        Me.txt_Filtre9.DefaultOperatorIsEqual = True
        Me.txt_Filtre9.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre9.LbtnImage = CType(resources.GetObject("txt_Filtre9.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre9.LbtnVisible = True
        Me.txt_Filtre9.MaxLength = 256
        Me.txt_Filtre9.MinValue = -2147483648
        Me.txt_Filtre9.Name = "txt_Filtre9"
        Me.txt_Filtre9.Rbtn2Image = CType(resources.GetObject("txt_Filtre9.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre9.Rbtn2Visible = True
        Me.txt_Filtre9.RbtnImage = CType(resources.GetObject("txt_Filtre9.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre9.RbtnVisible = True
        'grp_PrixRevient
        Me.grp_PrixRevient.BackColor = System.Drawing.Color.Transparent
        Me.grp_PrixRevient.Controls.Add(Me.chk_Cde_dossier_clos)
        Me.grp_PrixRevient.Controls.Add(Me.chk_Cde_dossier_histo)
        resources.ApplyResources(Me.grp_PrixRevient, "grp_PrixRevient")
        Me.grp_PrixRevient.Name = "grp_PrixRevient"
        Me.grp_PrixRevient.TabStop = False
        'chk_Cde_dossier_clos
        resources.ApplyResources(Me.chk_Cde_dossier_clos, "chk_Cde_dossier_clos")
        Me.chk_Cde_dossier_clos.Name = "chk_Cde_dossier_clos"
        'chk_Cde_dossier_histo
        resources.ApplyResources(Me.chk_Cde_dossier_histo, "chk_Cde_dossier_histo")
        Me.chk_Cde_dossier_histo.Name = "chk_Cde_dossier_histo"
        'txt_Filtre8
        Me.txt_Filtre8.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre8, "txt_Filtre8")
        Me.txt_Filtre8.DefaultOperatorIsEqual = True
        Me.txt_Filtre8.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre8.LbtnImage = CType(resources.GetObject("txt_Filtre8.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre8.LbtnVisible = True
        Me.txt_Filtre8.MaxLength = 256
        Me.txt_Filtre8.MinValue = -2147483648
        Me.txt_Filtre8.Name = "txt_Filtre8"
        Me.txt_Filtre8.Rbtn2Image = CType(resources.GetObject("txt_Filtre8.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre8.Rbtn2Visible = True
        Me.txt_Filtre8.RbtnImage = CType(resources.GetObject("txt_Filtre8.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre8.RbtnVisible = True
        'txt_Filtre7
        Me.txt_Filtre7.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre7, "txt_Filtre7")
        Me.txt_Filtre7.DefaultOperatorIsEqual = True
        Me.txt_Filtre7.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre7.LbtnImage = CType(resources.GetObject("txt_Filtre7.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre7.LbtnVisible = True
        Me.txt_Filtre7.MaxLength = 256
        Me.txt_Filtre7.MinValue = -2147483648
        Me.txt_Filtre7.Name = "txt_Filtre7"
        Me.txt_Filtre7.Rbtn2Image = CType(resources.GetObject("txt_Filtre7.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre7.Rbtn2Visible = True
        Me.txt_Filtre7.RbtnImage = CType(resources.GetObject("txt_Filtre7.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre7.RbtnVisible = True
        'txt_Filtre6
        Me.txt_Filtre6.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre6, "txt_Filtre6")
        Me.txt_Filtre6.DefaultOperatorIsEqual = True
        Me.txt_Filtre6.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre6.LbtnImage = CType(resources.GetObject("txt_Filtre6.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre6.LbtnVisible = True
        Me.txt_Filtre6.MaxLength = 256
        Me.txt_Filtre6.MinValue = -2147483648
        Me.txt_Filtre6.Name = "txt_Filtre6"
        Me.txt_Filtre6.Rbtn2Image = CType(resources.GetObject("txt_Filtre6.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre6.Rbtn2Visible = True
        Me.txt_Filtre6.RbtnImage = CType(resources.GetObject("txt_Filtre6.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre6.RbtnVisible = True
        'txt_Filtre5
        Me.txt_Filtre5.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre5, "txt_Filtre5")
        Me.txt_Filtre5.DefaultOperatorIsEqual = True
        Me.txt_Filtre5.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre5.LbtnImage = CType(resources.GetObject("txt_Filtre5.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre5.LbtnVisible = True
        Me.txt_Filtre5.MaxLength = 256
        Me.txt_Filtre5.MinValue = -2147483648
        Me.txt_Filtre5.Name = "txt_Filtre5"
        Me.txt_Filtre5.Rbtn2Image = CType(resources.GetObject("txt_Filtre5.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre5.Rbtn2Visible = True
        Me.txt_Filtre5.RbtnImage = CType(resources.GetObject("txt_Filtre5.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre5.RbtnVisible = True
        'txt_Filtre4
        Me.txt_Filtre4.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre4, "txt_Filtre4")
        Me.txt_Filtre4.DefaultOperatorIsEqual = True
        Me.txt_Filtre4.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre4.LbtnImage = CType(resources.GetObject("txt_Filtre4.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre4.LbtnVisible = True
        Me.txt_Filtre4.MaxLength = 256
        Me.txt_Filtre4.MinValue = -2147483648
        Me.txt_Filtre4.Name = "txt_Filtre4"
        Me.txt_Filtre4.Rbtn2Image = CType(resources.GetObject("txt_Filtre4.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre4.Rbtn2Visible = True
        Me.txt_Filtre4.RbtnImage = CType(resources.GetObject("txt_Filtre4.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre4.RbtnVisible = True
        'txt_Filtre3
        Me.txt_Filtre3.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre3, "txt_Filtre3")
        Me.txt_Filtre3.DefaultOperatorIsEqual = True
        Me.txt_Filtre3.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre3.LbtnImage = CType(resources.GetObject("txt_Filtre3.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre3.LbtnVisible = True
        Me.txt_Filtre3.MaxLength = 256
        Me.txt_Filtre3.MinValue = -2147483648
        Me.txt_Filtre3.Name = "txt_Filtre3"
        Me.txt_Filtre3.Rbtn2Image = CType(resources.GetObject("txt_Filtre3.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre3.Rbtn2Visible = True
        Me.txt_Filtre3.RbtnImage = CType(resources.GetObject("txt_Filtre3.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre3.RbtnVisible = True
        'txt_Filtre2
        Me.txt_Filtre2.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre2, "txt_Filtre2")
        Me.txt_Filtre2.DefaultOperatorIsEqual = True
        Me.txt_Filtre2.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre2.LbtnImage = CType(resources.GetObject("txt_Filtre2.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre2.LbtnVisible = True
        Me.txt_Filtre2.MaxLength = 256
        Me.txt_Filtre2.MinValue = -2147483648
        Me.txt_Filtre2.Name = "txt_Filtre2"
        Me.txt_Filtre2.Rbtn2Image = CType(resources.GetObject("txt_Filtre2.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre2.Rbtn2Visible = True
        Me.txt_Filtre2.RbtnImage = CType(resources.GetObject("txt_Filtre2.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre2.RbtnVisible = True
        'txt_Filtre1
        Me.txt_Filtre1.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre1, "txt_Filtre1")
        Me.txt_Filtre1.DefaultOperatorIsEqual = True
        Me.txt_Filtre1.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre1.LbtnImage = CType(resources.GetObject("txt_Filtre1.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre1.LbtnVisible = True
        Me.txt_Filtre1.MaxLength = 256
        Me.txt_Filtre1.MinValue = -2147483648
        Me.txt_Filtre1.Name = "txt_Filtre1"
        Me.txt_Filtre1.Rbtn2Image = CType(resources.GetObject("txt_Filtre1.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre1.Rbtn2Visible = True
        Me.txt_Filtre1.RbtnImage = CType(resources.GetObject("txt_Filtre1.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre1.RbtnVisible = True
        'txt_Filtre0
        Me.txt_Filtre0.Autoscaling = True
        resources.ApplyResources(Me.txt_Filtre0, "txt_Filtre0")
        Me.txt_Filtre0.DefaultOperatorIsEqual = True
        Me.txt_Filtre0.Engine = CalreVo.Controls.eFilterTextBoxEngine.Standard
        Me.txt_Filtre0.LbtnImage = CType(resources.GetObject("txt_Filtre0.LbtnImage"), System.Drawing.Image)
        Me.txt_Filtre0.LbtnVisible = True
        Me.txt_Filtre0.MaxLength = 256
        Me.txt_Filtre0.MinValue = -2147483648
        Me.txt_Filtre0.Name = "txt_Filtre0"
        Me.txt_Filtre0.Rbtn2Image = CType(resources.GetObject("txt_Filtre0.Rbtn2Image"), System.Drawing.Image)
        Me.txt_Filtre0.Rbtn2Visible = True
        Me.txt_Filtre0.RbtnImage = CType(resources.GetObject("txt_Filtre0.RbtnImage"), System.Drawing.Image)
        Me.txt_Filtre0.RbtnVisible = True
        'grp_FiltreRestriction
        Me.grp_FiltreRestriction.BackColor = System.Drawing.Color.Transparent
        Me.grp_FiltreRestriction.Controls.Add(Me.txt_FiltreCommerciauxAcheteurs)
        resources.ApplyResources(Me.grp_FiltreRestriction, "grp_FiltreRestriction")
        Me.grp_FiltreRestriction.Name = "grp_FiltreRestriction"
        Me.grp_FiltreRestriction.TabStop = False
        'txt_FiltreCommerciauxAcheteurs
        Me.txt_FiltreCommerciauxAcheteurs.Autoscaling = True
        resources.ApplyResources(Me.txt_FiltreCommerciauxAcheteurs, "txt_FiltreCommerciauxAcheteurs")
        Me.txt_FiltreCommerciauxAcheteurs.MinValue = -2147483648
        Me.txt_FiltreCommerciauxAcheteurs.Name = "txt_FiltreCommerciauxAcheteurs"
        Me.txt_FiltreCommerciauxAcheteurs.ReadOnly = True
        'pan_Selection2
        Me.pan_Selection2.BackColor = System.Drawing.Color.PowderBlue
        Me.pan_Selection2.BackgroundImage = resImages.fond_bleu_vert_cube
        resources.ApplyResources(Me.pan_Selection2, "pan_Selection2")
        Me.pan_Selection2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Selection2.Controls.Add(Me.grp_RefDates)
        Me.pan_Selection2.Controls.Add(Me.grp_FiltreDates)
        Me.pan_Selection2.Name = "pan_Selection2"
        'grp_RefDates
        Me.grp_RefDates.BackColor = System.Drawing.Color.Transparent
        Me.grp_RefDates.Controls.Add(Me.rad_AnneeRef_Encours)
        Me.grp_RefDates.Controls.Add(Me.lbl_AnneeRef)
        Me.grp_RefDates.Controls.Add(Me.txt_AnneeRef)
        Me.grp_RefDates.Controls.Add(Me.rad_AnneeRef_Forcee)
        Me.grp_RefDates.Controls.Add(Me.chk_AnneeACeJourAuto)
        Me.grp_RefDates.Controls.Add(Me.dat_AnneeACeJour)
        Me.grp_RefDates.Controls.Add(Me.chk_AnneeACeJour)
        resources.ApplyResources(Me.grp_RefDates, "grp_RefDates")
        Me.grp_RefDates.Name = "grp_RefDates"
        Me.grp_RefDates.TabStop = False
        'rad_AnneeRef_Encours
        resources.ApplyResources(Me.rad_AnneeRef_Encours, "rad_AnneeRef_Encours")
        Me.rad_AnneeRef_Encours.Name = "rad_AnneeRef_Encours"
        'lbl_AnneeRef
        resources.ApplyResources(Me.lbl_AnneeRef, "lbl_AnneeRef")
        Me.lbl_AnneeRef.Name = "lbl_AnneeRef"
        'txt_AnneeRef
        Me.txt_AnneeRef.Autoscaling = True
        Me.txt_AnneeRef.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_AnneeRef, "txt_AnneeRef")
        Me.txt_AnneeRef.LabelUnderLine = False
        Me.txt_AnneeRef.MaxLength = 10
        Me.txt_AnneeRef.MaxValue = 2999
        Me.txt_AnneeRef.MinValue = 1980
        Me.txt_AnneeRef.Name = "txt_AnneeRef"
        Me.txt_AnneeRef.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'rad_AnneeRef_Forcee
        resources.ApplyResources(Me.rad_AnneeRef_Forcee, "rad_AnneeRef_Forcee")
        Me.rad_AnneeRef_Forcee.Name = "rad_AnneeRef_Forcee"
        'chk_AnneeACeJourAuto
        resources.ApplyResources(Me.chk_AnneeACeJourAuto, "chk_AnneeACeJourAuto")
        Me.chk_AnneeACeJourAuto.Name = "chk_AnneeACeJourAuto"
        'dat_AnneeACeJour
        resources.ApplyResources(Me.dat_AnneeACeJour, "dat_AnneeACeJour")
        Me.dat_AnneeACeJour.Name = "dat_AnneeACeJour"
        Me.dat_AnneeACeJour.Tag = ""
        'chk_AnneeACeJour
        resources.ApplyResources(Me.chk_AnneeACeJour, "chk_AnneeACeJour")
        Me.chk_AnneeACeJour.Name = "chk_AnneeACeJour"
        'grp_FiltreDates
        Me.grp_FiltreDates.BackColor = System.Drawing.Color.Transparent
        Me.grp_FiltreDates.Controls.Add(Me.lbl_MoisFin)
        Me.grp_FiltreDates.Controls.Add(Me.lbl_MoisDeb)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreJourFin)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreJourDeb)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreSemFin)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreSemDeb)
        Me.grp_FiltreDates.Controls.Add(Me.lbl_FiltrePeriodeComplet)
        Me.grp_FiltreDates.Controls.Add(Me.cbo_FiltreNbPeriodes)
        Me.grp_FiltreDates.Controls.Add(Me.lbl_FiltreNbPeriodes)
        Me.grp_FiltreDates.Controls.Add(Me.chk_FiltrePeriodeEnCours)
        Me.grp_FiltreDates.Controls.Add(Me.chk_FiltreNbPeriodes)
        Me.grp_FiltreDates.Controls.Add(Me.upd_FiltreNbPeriodes)
        Me.grp_FiltreDates.Controls.Add(Me.dat_FiltreDateAu)
        Me.grp_FiltreDates.Controls.Add(Me.dat_FiltreDateDu)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreTrimestreDeb)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreAnneeFin)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreAnneeDeb)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreMoisFin)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreMoisDeb)
        Me.grp_FiltreDates.Controls.Add(Me.txt_FiltreTrimestreFin)
        Me.grp_FiltreDates.Controls.Add(Me.lbl_AideFiltreJour)
        resources.ApplyResources(Me.grp_FiltreDates, "grp_FiltreDates")
        Me.grp_FiltreDates.Name = "grp_FiltreDates"
        Me.grp_FiltreDates.TabStop = False
        'lbl_MoisFin
        resources.ApplyResources(Me.lbl_MoisFin, "lbl_MoisFin")
        Me.lbl_MoisFin.ForeColor = System.Drawing.Color.Blue
        Me.lbl_MoisFin.Name = "lbl_MoisFin"
        'lbl_MoisDeb
        resources.ApplyResources(Me.lbl_MoisDeb, "lbl_MoisDeb")
        Me.lbl_MoisDeb.ForeColor = System.Drawing.Color.Blue
        Me.lbl_MoisDeb.Name = "lbl_MoisDeb"
        'txt_FiltreJourFin
        Me.txt_FiltreJourFin.Autoscaling = True
        Me.txt_FiltreJourFin.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreJourFin, "txt_FiltreJourFin")
        Me.txt_FiltreJourFin.MaxValue = 31
        Me.txt_FiltreJourFin.MinValue = 1
        Me.txt_FiltreJourFin.Name = "txt_FiltreJourFin"
        Me.txt_FiltreJourFin.RbtnImage = CType(resources.GetObject("txt_FiltreJourFin.RbtnImage"), System.Drawing.Image)
        Me.txt_FiltreJourFin.RbtnVisible = True
        Me.txt_FiltreJourFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreJourDeb
        Me.txt_FiltreJourDeb.Autoscaling = True
        Me.txt_FiltreJourDeb.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreJourDeb, "txt_FiltreJourDeb")
        Me.txt_FiltreJourDeb.MaxValue = 31
        Me.txt_FiltreJourDeb.MinValue = 1
        Me.txt_FiltreJourDeb.Name = "txt_FiltreJourDeb"
        Me.txt_FiltreJourDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreSemFin
        Me.txt_FiltreSemFin.Autoscaling = True
        Me.txt_FiltreSemFin.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreSemFin, "txt_FiltreSemFin")
        Me.txt_FiltreSemFin.MaxValue = 53
        Me.txt_FiltreSemFin.Name = "txt_FiltreSemFin"
        Me.txt_FiltreSemFin.RbtnImage = CType(resources.GetObject("txt_FiltreSemFin.RbtnImage"), System.Drawing.Image)
        Me.txt_FiltreSemFin.RbtnVisible = True
        Me.txt_FiltreSemFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreSemDeb
        Me.txt_FiltreSemDeb.Autoscaling = True
        Me.txt_FiltreSemDeb.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreSemDeb, "txt_FiltreSemDeb")
        Me.txt_FiltreSemDeb.MaxValue = 53
        Me.txt_FiltreSemDeb.Name = "txt_FiltreSemDeb"
        Me.txt_FiltreSemDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl_FiltrePeriodeComplet
        resources.ApplyResources(Me.lbl_FiltrePeriodeComplet, "lbl_FiltrePeriodeComplet")
        Me.lbl_FiltrePeriodeComplet.Name = "lbl_FiltrePeriodeComplet"
        'cbo_FiltreNbPeriodes
        resources.ApplyResources(Me.cbo_FiltreNbPeriodes, "cbo_FiltreNbPeriodes")
        Me.cbo_FiltreNbPeriodes.ImageList = Nothing
        Me.cbo_FiltreNbPeriodes.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_FiltreNbPeriodes.LabelUnderLine = False
        Me.cbo_FiltreNbPeriodes.Name = "cbo_FiltreNbPeriodes"
        'lbl_FiltreNbPeriodes
        resources.ApplyResources(Me.lbl_FiltreNbPeriodes, "lbl_FiltreNbPeriodes")
        Me.lbl_FiltreNbPeriodes.Name = "lbl_FiltreNbPeriodes"
        'chk_FiltrePeriodeEnCours
        resources.ApplyResources(Me.chk_FiltrePeriodeEnCours, "chk_FiltrePeriodeEnCours")
        Me.chk_FiltrePeriodeEnCours.Name = "chk_FiltrePeriodeEnCours"
        'chk_FiltreNbPeriodes
        resources.ApplyResources(Me.chk_FiltreNbPeriodes, "chk_FiltreNbPeriodes")
        Me.chk_FiltreNbPeriodes.Name = "chk_FiltreNbPeriodes"
        'upd_FiltreNbPeriodes
        resources.ApplyResources(Me.upd_FiltreNbPeriodes, "upd_FiltreNbPeriodes")
        Me.upd_FiltreNbPeriodes.Name = "upd_FiltreNbPeriodes"
        Me.upd_FiltreNbPeriodes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'dat_FiltreDateAu
        resources.ApplyResources(Me.dat_FiltreDateAu, "dat_FiltreDateAu")
        Me.dat_FiltreDateAu.Name = "dat_FiltreDateAu"
        'dat_FiltreDateDu
        resources.ApplyResources(Me.dat_FiltreDateDu, "dat_FiltreDateDu")
        Me.dat_FiltreDateDu.Name = "dat_FiltreDateDu"
        'txt_FiltreTrimestreDeb
        Me.txt_FiltreTrimestreDeb.Autoscaling = True
        Me.txt_FiltreTrimestreDeb.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreTrimestreDeb, "txt_FiltreTrimestreDeb")
        Me.txt_FiltreTrimestreDeb.MaxValue = 4
        Me.txt_FiltreTrimestreDeb.MinValue = 1
        Me.txt_FiltreTrimestreDeb.Name = "txt_FiltreTrimestreDeb"
        Me.txt_FiltreTrimestreDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreAnneeFin
        Me.txt_FiltreAnneeFin.Autoscaling = True
        Me.txt_FiltreAnneeFin.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreAnneeFin, "txt_FiltreAnneeFin")
        Me.txt_FiltreAnneeFin.MaxValue = 2999
        Me.txt_FiltreAnneeFin.MinValue = 1900
        Me.txt_FiltreAnneeFin.Name = "txt_FiltreAnneeFin"
        Me.txt_FiltreAnneeFin.RbtnImage = CType(resources.GetObject("txt_FiltreAnneeFin.RbtnImage"), System.Drawing.Image)
        Me.txt_FiltreAnneeFin.RbtnVisible = True
        Me.txt_FiltreAnneeFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreAnneeDeb
        Me.txt_FiltreAnneeDeb.Autoscaling = True
        Me.txt_FiltreAnneeDeb.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreAnneeDeb, "txt_FiltreAnneeDeb")
        Me.txt_FiltreAnneeDeb.MaxValue = 2999
        Me.txt_FiltreAnneeDeb.MinValue = 1900
        Me.txt_FiltreAnneeDeb.Name = "txt_FiltreAnneeDeb"
        Me.txt_FiltreAnneeDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreMoisFin
        Me.txt_FiltreMoisFin.Autoscaling = True
        Me.txt_FiltreMoisFin.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreMoisFin, "txt_FiltreMoisFin")
        Me.txt_FiltreMoisFin.MaxValue = 12
        Me.txt_FiltreMoisFin.MinValue = 1
        Me.txt_FiltreMoisFin.Name = "txt_FiltreMoisFin"
        Me.txt_FiltreMoisFin.RbtnImage = CType(resources.GetObject("txt_FiltreMoisFin.RbtnImage"), System.Drawing.Image)
        Me.txt_FiltreMoisFin.RbtnVisible = True
        Me.txt_FiltreMoisFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreMoisDeb
        Me.txt_FiltreMoisDeb.Autoscaling = True
        Me.txt_FiltreMoisDeb.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreMoisDeb, "txt_FiltreMoisDeb")
        Me.txt_FiltreMoisDeb.MaxValue = 12
        Me.txt_FiltreMoisDeb.MinValue = 1
        Me.txt_FiltreMoisDeb.Name = "txt_FiltreMoisDeb"
        Me.txt_FiltreMoisDeb.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txt_FiltreTrimestreFin
        Me.txt_FiltreTrimestreFin.Autoscaling = True
        Me.txt_FiltreTrimestreFin.BoxDataType = CalreVo.Controls.eTextBoxDataType.Integer
        resources.ApplyResources(Me.txt_FiltreTrimestreFin, "txt_FiltreTrimestreFin")
        Me.txt_FiltreTrimestreFin.MaxValue = 4
        Me.txt_FiltreTrimestreFin.MinValue = 1
        Me.txt_FiltreTrimestreFin.Name = "txt_FiltreTrimestreFin"
        Me.txt_FiltreTrimestreFin.RbtnImage = CType(resources.GetObject("txt_FiltreTrimestreFin.RbtnImage"), System.Drawing.Image)
        Me.txt_FiltreTrimestreFin.RbtnVisible = True
        Me.txt_FiltreTrimestreFin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl_AideFiltreJour
        resources.ApplyResources(Me.lbl_AideFiltreJour, "lbl_AideFiltreJour")
        Me.lbl_AideFiltreJour.ForeColor = System.Drawing.Color.Blue
        Me.lbl_AideFiltreJour.Name = "lbl_AideFiltreJour"
        'pan_Construction
        Me.pan_Construction.BackColor = System.Drawing.Color.LemonChiffon
        Me.pan_Construction.BackgroundImage = resImages.fond_jaune_cube
        resources.ApplyResources(Me.pan_Construction, "pan_Construction")
        Me.pan_Construction.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Construction.Controls.Add(Me.chk_RepartitionCum_C_Report)
        Me.pan_Construction.Controls.Add(Me.Chk_Cum_C_Report)
        Me.pan_Construction.Controls.Add(Me.tvw_Disponible)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_C2)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_C1)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_C0)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_R2)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_R0)
        Me.pan_Construction.Controls.Add(Me.btn_RAZ_R1)
        Me.pan_Construction.Controls.Add(Me.lbl_Message_Cube)
        Me.pan_Construction.Controls.Add(Me.btn_Construction_Calculer)
        Me.pan_Construction.Controls.Add(Me.chk_Score_R_Report)
        Me.pan_Construction.Controls.Add(Me.Chk_Sum_R_Report)
        Me.pan_Construction.Controls.Add(Me.pan_C1)
        Me.pan_Construction.Controls.Add(Me.pan_C0)
        Me.pan_Construction.Controls.Add(Me.pan_C2)
        Me.pan_Construction.Controls.Add(Me.pan_R1)
        Me.pan_Construction.Controls.Add(Me.pan_R0)
        Me.pan_Construction.Controls.Add(Me.lbl_Disponible)
        Me.pan_Construction.Controls.Add(Me.pan_R2)
        Me.pan_Construction.Controls.Add(Me.lbl_Ligne)
        Me.pan_Construction.Controls.Add(Me.lbl_Colonne)
        Me.pan_Construction.Controls.Add(Me.chk_Repartition_C_Report)
        Me.pan_Construction.Controls.Add(Me.Chk_Sum_C_Report)
        Me.pan_Construction.Name = "pan_Construction"
        'chk_RepartitionCum_C_Report
        Me.chk_RepartitionCum_C_Report.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chk_RepartitionCum_C_Report, "chk_RepartitionCum_C_Report")
        Me.chk_RepartitionCum_C_Report.Name = "chk_RepartitionCum_C_Report"
        Me.chk_RepartitionCum_C_Report.UseVisualStyleBackColor = False
        'Chk_Cum_C_Report
        Me.Chk_Cum_C_Report.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Chk_Cum_C_Report, "Chk_Cum_C_Report")
        Me.Chk_Cum_C_Report.Name = "Chk_Cum_C_Report"
        Me.Chk_Cum_C_Report.UseVisualStyleBackColor = False
        'tvw_Disponible
        Me.tvw_Disponible.AllowDrop = True
        Me.tvw_Disponible.BackColor = System.Drawing.SystemColors.Window
        resources.ApplyResources(Me.tvw_Disponible, "tvw_Disponible")
        Me.tvw_Disponible.Name = "tvw_Disponible"
        'btn_RAZ_C2
        Me.btn_RAZ_C2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_C2, "btn_RAZ_C2")
        Me.btn_RAZ_C2.Name = "btn_RAZ_C2"
        Me.btn_RAZ_C2.UseVisualStyleBackColor = False
        'btn_RAZ_C1
        Me.btn_RAZ_C1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_C1, "btn_RAZ_C1")
        Me.btn_RAZ_C1.Name = "btn_RAZ_C1"
        Me.btn_RAZ_C1.UseVisualStyleBackColor = False
        'btn_RAZ_C0
        Me.btn_RAZ_C0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_C0, "btn_RAZ_C0")
        Me.btn_RAZ_C0.Name = "btn_RAZ_C0"
        Me.btn_RAZ_C0.UseVisualStyleBackColor = False
        'btn_RAZ_R2
        Me.btn_RAZ_R2.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_R2, "btn_RAZ_R2")
        Me.btn_RAZ_R2.Name = "btn_RAZ_R2"
        Me.btn_RAZ_R2.UseVisualStyleBackColor = False
        'btn_RAZ_R0
        Me.btn_RAZ_R0.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_R0, "btn_RAZ_R0")
        Me.btn_RAZ_R0.Name = "btn_RAZ_R0"
        Me.btn_RAZ_R0.UseVisualStyleBackColor = False
        'btn_RAZ_R1
        Me.btn_RAZ_R1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btn_RAZ_R1, "btn_RAZ_R1")
        Me.btn_RAZ_R1.Name = "btn_RAZ_R1"
        Me.btn_RAZ_R1.UseVisualStyleBackColor = False
        'lbl_Message_Cube
        resources.ApplyResources(Me.lbl_Message_Cube, "lbl_Message_Cube")
        Me.lbl_Message_Cube.BackColor = System.Drawing.Color.Aqua
        Me.lbl_Message_Cube.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbl_Message_Cube.Name = "lbl_Message_Cube"
        'btn_Construction_Calculer
        Me.btn_Construction_Calculer.BackColor = System.Drawing.SystemColors.Control
        Me.btn_Construction_Calculer.Image = resImages.cube_calcul
        resources.ApplyResources(Me.btn_Construction_Calculer, "btn_Construction_Calculer")
        Me.btn_Construction_Calculer.Name = "btn_Construction_Calculer"
        Me.btn_Construction_Calculer.UseVisualStyleBackColor = True
        'chk_Score_R_Report
        resources.ApplyResources(Me.chk_Score_R_Report, "chk_Score_R_Report")
        Me.chk_Score_R_Report.Name = "chk_Score_R_Report"
        'Chk_Sum_R_Report
        resources.ApplyResources(Me.Chk_Sum_R_Report, "Chk_Sum_R_Report")
        Me.Chk_Sum_R_Report.Name = "Chk_Sum_R_Report"
        'pan_C1
        Me.pan_C1.AllowDrop = True
        Me.pan_C1.BackColor = System.Drawing.Color.White
        Me.pan_C1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_C1.Controls.Add(Me.cbo_SortOrder_C1)
        Me.pan_C1.Controls.Add(Me.lbl_SortName_C1)
        Me.pan_C1.Controls.Add(Me.lbl_FieldName_C1)
        Me.pan_C1.Controls.Add(Me.Chk_Sum_C1)
        resources.ApplyResources(Me.pan_C1, "pan_C1")
        Me.pan_C1.Name = "pan_C1"
        'cbo_SortOrder_C1
        resources.ApplyResources(Me.cbo_SortOrder_C1, "cbo_SortOrder_C1")
        Me.cbo_SortOrder_C1.ImageList = Nothing
        Me.cbo_SortOrder_C1.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_C1.Name = "cbo_SortOrder_C1"
        'lbl_SortName_C1
        resources.ApplyResources(Me.lbl_SortName_C1, "lbl_SortName_C1")
        Me.lbl_SortName_C1.Name = "lbl_SortName_C1"
        'lbl_FieldName_C1
        Me.lbl_FieldName_C1.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_C1, "lbl_FieldName_C1")
        Me.lbl_FieldName_C1.Name = "lbl_FieldName_C1"
        'Chk_Sum_C1
        resources.ApplyResources(Me.Chk_Sum_C1, "Chk_Sum_C1")
        Me.Chk_Sum_C1.Name = "Chk_Sum_C1"
        'pan_C0
        Me.pan_C0.AllowDrop = True
        Me.pan_C0.BackColor = System.Drawing.Color.White
        Me.pan_C0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_C0.Controls.Add(Me.cbo_SortOrder_C0)
        Me.pan_C0.Controls.Add(Me.lbl_SortName_C0)
        Me.pan_C0.Controls.Add(Me.lbl_FieldName_C0)
        Me.pan_C0.Controls.Add(Me.Chk_Sum_C0)
        resources.ApplyResources(Me.pan_C0, "pan_C0")
        Me.pan_C0.Name = "pan_C0"
        'cbo_SortOrder_C0
        resources.ApplyResources(Me.cbo_SortOrder_C0, "cbo_SortOrder_C0")
        Me.cbo_SortOrder_C0.ImageList = Nothing
        Me.cbo_SortOrder_C0.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_C0.Name = "cbo_SortOrder_C0"
        'lbl_SortName_C0
        resources.ApplyResources(Me.lbl_SortName_C0, "lbl_SortName_C0")
        Me.lbl_SortName_C0.Name = "lbl_SortName_C0"
        'lbl_FieldName_C0
        Me.lbl_FieldName_C0.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_C0, "lbl_FieldName_C0")
        Me.lbl_FieldName_C0.Name = "lbl_FieldName_C0"
        'Chk_Sum_C0
        resources.ApplyResources(Me.Chk_Sum_C0, "Chk_Sum_C0")
        Me.Chk_Sum_C0.Name = "Chk_Sum_C0"
        'pan_C2
        Me.pan_C2.AllowDrop = True
        Me.pan_C2.BackColor = System.Drawing.Color.White
        Me.pan_C2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_C2.Controls.Add(Me.cbo_SortOrder_C2)
        Me.pan_C2.Controls.Add(Me.lbl_SortName_C2)
        Me.pan_C2.Controls.Add(Me.lbl_FieldName_C2)
        resources.ApplyResources(Me.pan_C2, "pan_C2")
        Me.pan_C2.Name = "pan_C2"
        'cbo_SortOrder_C2
        resources.ApplyResources(Me.cbo_SortOrder_C2, "cbo_SortOrder_C2")
        Me.cbo_SortOrder_C2.ImageList = Nothing
        Me.cbo_SortOrder_C2.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_C2.Name = "cbo_SortOrder_C2"
        'lbl_SortName_C2
        resources.ApplyResources(Me.lbl_SortName_C2, "lbl_SortName_C2")
        Me.lbl_SortName_C2.Name = "lbl_SortName_C2"
        'lbl_FieldName_C2
        Me.lbl_FieldName_C2.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_C2, "lbl_FieldName_C2")
        Me.lbl_FieldName_C2.Name = "lbl_FieldName_C2"
        'pan_R1
        Me.pan_R1.AllowDrop = True
        Me.pan_R1.BackColor = System.Drawing.Color.White
        Me.pan_R1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_R1.Controls.Add(Me.chk_Barre_R1)
        Me.pan_R1.Controls.Add(Me.cbo_SortOrder_R1)
        Me.pan_R1.Controls.Add(Me.cbo_SortName_R1)
        Me.pan_R1.Controls.Add(Me.lbl_FieldName_R1)
        Me.pan_R1.Controls.Add(Me.Chk_Sum_R1)
        Me.pan_R1.Controls.Add(Me.chk_Score_R1)
        resources.ApplyResources(Me.pan_R1, "pan_R1")
        Me.pan_R1.Name = "pan_R1"
        'chk_Barre_R1
        resources.ApplyResources(Me.chk_Barre_R1, "chk_Barre_R1")
        Me.chk_Barre_R1.Name = "chk_Barre_R1"
        'cbo_SortOrder_R1
        resources.ApplyResources(Me.cbo_SortOrder_R1, "cbo_SortOrder_R1")
        Me.cbo_SortOrder_R1.ImageList = Nothing
        Me.cbo_SortOrder_R1.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_R1.Name = "cbo_SortOrder_R1"
        'cbo_SortName_R1
        resources.ApplyResources(Me.cbo_SortName_R1, "cbo_SortName_R1")
        Me.cbo_SortName_R1.ImageList = Nothing
        Me.cbo_SortName_R1.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortName_R1.Name = "cbo_SortName_R1"
        'lbl_FieldName_R1
        Me.lbl_FieldName_R1.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_R1, "lbl_FieldName_R1")
        Me.lbl_FieldName_R1.Name = "lbl_FieldName_R1"
        'Chk_Sum_R1
        resources.ApplyResources(Me.Chk_Sum_R1, "Chk_Sum_R1")
        Me.Chk_Sum_R1.Name = "Chk_Sum_R1"
        'chk_Score_R1
        resources.ApplyResources(Me.chk_Score_R1, "chk_Score_R1")
        Me.chk_Score_R1.Name = "chk_Score_R1"
        'pan_R0
        Me.pan_R0.AllowDrop = True
        Me.pan_R0.BackColor = System.Drawing.Color.White
        Me.pan_R0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_R0.Controls.Add(Me.cbo_SortOrder_R0)
        Me.pan_R0.Controls.Add(Me.cbo_SortName_R0)
        Me.pan_R0.Controls.Add(Me.lbl_FieldName_R0)
        Me.pan_R0.Controls.Add(Me.chk_Barre_R0)
        Me.pan_R0.Controls.Add(Me.Chk_Sum_R0)
        Me.pan_R0.Controls.Add(Me.chk_Score_R0)
        resources.ApplyResources(Me.pan_R0, "pan_R0")
        Me.pan_R0.Name = "pan_R0"
        'cbo_SortOrder_R0
        resources.ApplyResources(Me.cbo_SortOrder_R0, "cbo_SortOrder_R0")
        Me.cbo_SortOrder_R0.ImageList = Nothing
        Me.cbo_SortOrder_R0.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_R0.Name = "cbo_SortOrder_R0"
        'cbo_SortName_R0
        resources.ApplyResources(Me.cbo_SortName_R0, "cbo_SortName_R0")
        Me.cbo_SortName_R0.ImageList = Nothing
        Me.cbo_SortName_R0.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortName_R0.Name = "cbo_SortName_R0"
        'lbl_FieldName_R0
        Me.lbl_FieldName_R0.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_R0, "lbl_FieldName_R0")
        Me.lbl_FieldName_R0.Name = "lbl_FieldName_R0"
        'chk_Barre_R0
        resources.ApplyResources(Me.chk_Barre_R0, "chk_Barre_R0")
        Me.chk_Barre_R0.Name = "chk_Barre_R0"
        'Chk_Sum_R0
        resources.ApplyResources(Me.Chk_Sum_R0, "Chk_Sum_R0")
        Me.Chk_Sum_R0.Name = "Chk_Sum_R0"
        'chk_Score_R0
        resources.ApplyResources(Me.chk_Score_R0, "chk_Score_R0")
        Me.chk_Score_R0.Name = "chk_Score_R0"
        'lbl_Disponible
        Me.lbl_Disponible.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbl_Disponible, "lbl_Disponible")
        Me.lbl_Disponible.Name = "lbl_Disponible"
        'pan_R2
        Me.pan_R2.AllowDrop = True
        Me.pan_R2.BackColor = System.Drawing.Color.White
        Me.pan_R2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_R2.Controls.Add(Me.chk_Barre_R2)
        Me.pan_R2.Controls.Add(Me.cbo_SortOrder_R2)
        Me.pan_R2.Controls.Add(Me.cbo_SortName_R2)
        Me.pan_R2.Controls.Add(Me.lbl_FieldName_R2)
        Me.pan_R2.Controls.Add(Me.chk_Score_R2)
        resources.ApplyResources(Me.pan_R2, "pan_R2")
        Me.pan_R2.Name = "pan_R2"
        'chk_Barre_R2
        resources.ApplyResources(Me.chk_Barre_R2, "chk_Barre_R2")
        Me.chk_Barre_R2.Name = "chk_Barre_R2"
        'cbo_SortOrder_R2
        resources.ApplyResources(Me.cbo_SortOrder_R2, "cbo_SortOrder_R2")
        Me.cbo_SortOrder_R2.ImageList = Nothing
        Me.cbo_SortOrder_R2.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortOrder_R2.Name = "cbo_SortOrder_R2"
        'cbo_SortName_R2
        resources.ApplyResources(Me.cbo_SortName_R2, "cbo_SortName_R2")
        Me.cbo_SortName_R2.ImageList = Nothing
        Me.cbo_SortName_R2.Item0ForeColor = System.Drawing.Color.White
        Me.cbo_SortName_R2.Name = "cbo_SortName_R2"
        'lbl_FieldName_R2
        Me.lbl_FieldName_R2.AutoEllipsis = True
        resources.ApplyResources(Me.lbl_FieldName_R2, "lbl_FieldName_R2")
        Me.lbl_FieldName_R2.Name = "lbl_FieldName_R2"
        'chk_Score_R2
        resources.ApplyResources(Me.chk_Score_R2, "chk_Score_R2")
        Me.chk_Score_R2.Name = "chk_Score_R2"
        'lbl_Ligne
        Me.lbl_Ligne.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbl_Ligne, "lbl_Ligne")
        Me.lbl_Ligne.Name = "lbl_Ligne"
        'lbl_Colonne
        Me.lbl_Colonne.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lbl_Colonne, "lbl_Colonne")
        Me.lbl_Colonne.Name = "lbl_Colonne"
        'chk_Repartition_C_Report
        Me.chk_Repartition_C_Report.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.chk_Repartition_C_Report, "chk_Repartition_C_Report")
        Me.chk_Repartition_C_Report.Name = "chk_Repartition_C_Report"
        Me.chk_Repartition_C_Report.UseVisualStyleBackColor = False
        'Chk_Sum_C_Report
        Me.Chk_Sum_C_Report.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Chk_Sum_C_Report, "Chk_Sum_C_Report")
        Me.Chk_Sum_C_Report.Name = "Chk_Sum_C_Report"
        Me.Chk_Sum_C_Report.UseVisualStyleBackColor = False
        'ts_ChoixPanelTableau
        resources.ApplyResources(Me.ts_ChoixPanelTableau, "ts_ChoixPanelTableau")
        Me.ts_ChoixPanelTableau.BackColor = System.Drawing.Color.Transparent
        Me.ts_ChoixPanelTableau.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_ChoixPanel_Construction, Me.btn_ts_ChoixPanel_Selection, Me.btn_ts_ChoixPanel_FiltresTemporels})
        Me.ts_ChoixPanelTableau.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_ChoixPanelTableau.Name = "ts_ChoixPanelTableau"
        'btn_ts_ChoixPanel_Construction
        resources.ApplyResources(Me.btn_ts_ChoixPanel_Construction, "btn_ts_ChoixPanel_Construction")
        Me.btn_ts_ChoixPanel_Construction.BackColor = System.Drawing.Color.LemonChiffon
        Me.btn_ts_ChoixPanel_Construction.CheckOnClick = True
        Me.btn_ts_ChoixPanel_Construction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_ts_ChoixPanel_Construction.Name = "btn_ts_ChoixPanel_Construction"
        Me.btn_ts_ChoixPanel_Construction.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        'btn_ts_ChoixPanel_Selection
        resources.ApplyResources(Me.btn_ts_ChoixPanel_Selection, "btn_ts_ChoixPanel_Selection")
        Me.btn_ts_ChoixPanel_Selection.BackColor = System.Drawing.Color.LightSkyBlue
        Me.btn_ts_ChoixPanel_Selection.CheckOnClick = True
        Me.btn_ts_ChoixPanel_Selection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_ts_ChoixPanel_Selection.Name = "btn_ts_ChoixPanel_Selection"
        Me.btn_ts_ChoixPanel_Selection.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        'btn_ts_ChoixPanel_FiltresTemporels
        resources.ApplyResources(Me.btn_ts_ChoixPanel_FiltresTemporels, "btn_ts_ChoixPanel_FiltresTemporels")
        Me.btn_ts_ChoixPanel_FiltresTemporels.BackColor = System.Drawing.Color.PowderBlue
        Me.btn_ts_ChoixPanel_FiltresTemporels.CheckOnClick = True
        Me.btn_ts_ChoixPanel_FiltresTemporels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_ts_ChoixPanel_FiltresTemporels.Name = "btn_ts_ChoixPanel_FiltresTemporels"
        Me.btn_ts_ChoixPanel_FiltresTemporels.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        'pan_Cube
        resources.ApplyResources(Me.pan_Cube, "pan_Cube")
        Me.pan_Cube.BackColor = System.Drawing.Color.White
        Me.pan_Cube.Controls.Add(Me.vs_Cube)
        Me.pan_Cube.Name = "pan_Cube"
        'vs_Cube
        Me.vs_Cube.AxesStepMessage = "Calcul des axes"
        Me.vs_Cube.BackColor = System.Drawing.Color.White
        Me.vs_Cube.CalcStepMessage = "Calculs complexes"
        Me.vs_Cube.CellHeight = 18
        Me.vs_Cube.CellWidth = 100
        Me.vs_Cube.ColorOrderDimension = CalreVo.Controls.eCubeDimension.ColumnAxis
        Me.vs_Cube.CubeStepMessage = "Calcul du cube"
        Me.vs_Cube.CubeTable = Nothing
        Me.vs_Cube.DateFieldName = "Date"
        Me.vs_Cube.DateRef = New Date(2005, 5, 17, 0, 0, 0, 0)
        Me.vs_Cube.DayNumbering = CalreVo.Controls.eCubeDayNumbering.Absolute
        Me.vs_Cube.EmptyCubeText = Nothing
        resources.ApplyResources(Me.vs_Cube, "vs_Cube")
        Me.vs_Cube.Highlight = False
        Me.vs_Cube.HighlightType = CalreVo.Controls.eCubeHighlightType.NoZeroColumn
        Me.vs_Cube.HorizontalMargin = 7
        Me.vs_Cube.ImageList = Nothing
        Me.vs_Cube.InitStepMessage = "Initialisation du cube"
        Me.vs_Cube.MonthLag = 0
        Me.vs_Cube.Name = "vs_Cube"
        Me.vs_Cube.PrimaryMeasureFieldName = ""
        VsCubeScore1.BaseImageIndex = -1
        VsCubeScore1.ScoreType = CalreVo.Controls.eCubeScoreType.None
        Me.vs_Cube.Score = VsCubeScore1
        Me.vs_Cube.ScoreDimension = CalreVo.Controls.eCubeDimension.ColumnAxis
        Me.vs_Cube.ScoreVisible = False
        Me.vs_Cube.SortStepMessage = "Tri du cube"
        Me.vs_Cube.SubTitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vs_Cube.SumBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(91, Byte), Integer))
        Me.vs_Cube.SumForeColor = System.Drawing.Color.Black
        Me.vs_Cube.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vs_Cube.TopRows = 0
        Me.vs_Cube.VerticalMargin = 7
        'ong_Graphique
        Me.ong_Graphique.Controls.Add(Me.pan_Zedgraph)
        Me.ong_Graphique.Controls.Add(Me.pan_Graphic)
        Me.ong_Graphique.Controls.Add(Me.ts_ChoixPanelGraphique)
        resources.ApplyResources(Me.ong_Graphique, "ong_Graphique")
        Me.ong_Graphique.Name = "ong_Graphique"
        Me.ong_Graphique.UseVisualStyleBackColor = True
        'pan_Zedgraph
        resources.ApplyResources(Me.pan_Zedgraph, "pan_Zedgraph")
        Me.pan_Zedgraph.BackColor = System.Drawing.Color.White
        Me.pan_Zedgraph.Name = "pan_Zedgraph"
        'pan_Graphic
        Me.pan_Graphic.BackColor = System.Drawing.Color.PeachPuff
        Me.pan_Graphic.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pan_Graphic.Controls.Add(Me.grp_GraphicOptionsCam)
        Me.pan_Graphic.Controls.Add(Me.tvw_Graphic)
        Me.pan_Graphic.Controls.Add(Me.grp_GraphicOptionshisto)
        Me.pan_Graphic.Controls.Add(Me.btn_Graphic)
        Me.pan_Graphic.Controls.Add(Me.lbl_Graphic_Message)
        resources.ApplyResources(Me.pan_Graphic, "pan_Graphic")
        Me.pan_Graphic.Name = "pan_Graphic"
        'grp_GraphicOptionsCam
        Me.grp_GraphicOptionsCam.Controls.Add(Me.chk_CamInverser)
        resources.ApplyResources(Me.grp_GraphicOptionsCam, "grp_GraphicOptionsCam")
        Me.grp_GraphicOptionsCam.Name = "grp_GraphicOptionsCam"
        Me.grp_GraphicOptionsCam.TabStop = False
        'chk_CamInverser
        resources.ApplyResources(Me.chk_CamInverser, "chk_CamInverser")
        Me.chk_CamInverser.Name = "chk_CamInverser"
        'tvw_Graphic
        Me.tvw_Graphic.AllowDrop = True
        Me.tvw_Graphic.HideSelection = False
        resources.ApplyResources(Me.tvw_Graphic, "tvw_Graphic")
        Me.tvw_Graphic.ImageList = Me.iml_Treeview
        Me.tvw_Graphic.Name = "tvw_Graphic"
        Me.tvw_Graphic.Sorted = True
        'iml_Treeview
        Me.iml_Treeview.ImageStream = CType(resources.GetObject("iml_Treeview.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Treeview.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Treeview.Images.SetKeyName(0, "")
        Me.iml_Treeview.Images.SetKeyName(1, "")
        Me.iml_Treeview.Images.SetKeyName(2, "")
        Me.iml_Treeview.Images.SetKeyName(3, "")
        'grp_GraphicOptionshisto
        Me.grp_GraphicOptionshisto.Controls.Add(Me.chk_HistoInverser)
        Me.grp_GraphicOptionshisto.Controls.Add(Me.chk_HistoTotal)
        resources.ApplyResources(Me.grp_GraphicOptionshisto, "grp_GraphicOptionshisto")
        Me.grp_GraphicOptionshisto.Name = "grp_GraphicOptionshisto"
        Me.grp_GraphicOptionshisto.TabStop = False
        'chk_HistoInverser
        resources.ApplyResources(Me.chk_HistoInverser, "chk_HistoInverser")
        Me.chk_HistoInverser.Name = "chk_HistoInverser"
        'chk_HistoTotal
        resources.ApplyResources(Me.chk_HistoTotal, "chk_HistoTotal")
        Me.chk_HistoTotal.Name = "chk_HistoTotal"
        'btn_Graphic
        Me.btn_Graphic.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btn_Graphic, "btn_Graphic")
        Me.btn_Graphic.Name = "btn_Graphic"
        Me.btn_Graphic.UseVisualStyleBackColor = False
        'lbl_Graphic_Message
        Me.lbl_Graphic_Message.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.lbl_Graphic_Message, "lbl_Graphic_Message")
        Me.lbl_Graphic_Message.Name = "lbl_Graphic_Message"
        'ts_ChoixPanelGraphique
        resources.ApplyResources(Me.ts_ChoixPanelGraphique, "ts_ChoixPanelGraphique")
        Me.ts_ChoixPanelGraphique.BackColor = System.Drawing.Color.Transparent
        Me.ts_ChoixPanelGraphique.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_ChoixPanelGraphique_Construction})
        Me.ts_ChoixPanelGraphique.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ts_ChoixPanelGraphique.Name = "ts_ChoixPanelGraphique"
        'btn_ts_ChoixPanelGraphique_Construction
        resources.ApplyResources(Me.btn_ts_ChoixPanelGraphique_Construction, "btn_ts_ChoixPanelGraphique_Construction")
        Me.btn_ts_ChoixPanelGraphique_Construction.BackColor = System.Drawing.Color.PeachPuff
        Me.btn_ts_ChoixPanelGraphique_Construction.CheckOnClick = True
        Me.btn_ts_ChoixPanelGraphique_Construction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_ts_ChoixPanelGraphique_Construction.Name = "btn_ts_ChoixPanelGraphique_Construction"
        Me.btn_ts_ChoixPanelGraphique_Construction.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical270
        'iml_Textbox
        Me.iml_Textbox.ImageStream = CType(resources.GetObject("iml_Textbox.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Textbox.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Textbox.Images.SetKeyName(0, "vs_effacer_selection.ico")
        Me.iml_Textbox.Images.SetKeyName(1, "popup_liste16.ico")
        'iml_Scorecards
        Me.iml_Scorecards.ImageStream = CType(resources.GetObject("iml_Scorecards.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.iml_Scorecards.TransparentColor = System.Drawing.Color.Transparent
        Me.iml_Scorecards.Images.SetKeyName(0, "boule2.ico")
        Me.iml_Scorecards.Images.SetKeyName(1, "bas90.ico")
        Me.iml_Scorecards.Images.SetKeyName(2, "bas45.ico")
        Me.iml_Scorecards.Images.SetKeyName(3, "plat.ico")
        Me.iml_Scorecards.Images.SetKeyName(4, "haut45.ico")
        Me.iml_Scorecards.Images.SetKeyName(5, "haut90.ico")
        'ts_Actions
        Me.ts_Actions.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_ts_Actions_Nouveau, Me.btn_ts_Actions_Ouvrir, Me.btn_ts_Actions_Enregistrer, Me.ts_Actions_Sep1, Me.btn_ts_Actions_Apercu, Me.btn_ts_Actions_Imprimer, Me.ts_Actions_Sep2, Me.btn_ts_Actions_SynchoniserCube, Me.btn_ts_Actions_Configurer, Me.btn_ts_Actions_Mesures, Me.ts_Actions_Sep3, Me.btn_ts_Actions_EffacerSelection, Me.btn_ts_Actions_Calculer, Me.btn_ts_Actions_Graphique, Me.btn_ts_Actions_ExportTableur})
        resources.ApplyResources(Me.ts_Actions, "ts_Actions")
        Me.ts_Actions.Name = "ts_Actions"
        'btn_ts_Actions_Nouveau
        Me.btn_ts_Actions_Nouveau.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Nouveau.Image = resImages.nouveau
        resources.ApplyResources(Me.btn_ts_Actions_Nouveau, "btn_ts_Actions_Nouveau")
        Me.btn_ts_Actions_Nouveau.Name = "btn_ts_Actions_Nouveau"
        'btn_ts_Actions_Ouvrir
        Me.btn_ts_Actions_Ouvrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Ouvrir.Image = resImages.charger
        resources.ApplyResources(Me.btn_ts_Actions_Ouvrir, "btn_ts_Actions_Ouvrir")
        Me.btn_ts_Actions_Ouvrir.Name = "btn_ts_Actions_Ouvrir"
        'btn_ts_Actions_Enregistrer
        Me.btn_ts_Actions_Enregistrer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Enregistrer.Image = resImages.enregistrer
        resources.ApplyResources(Me.btn_ts_Actions_Enregistrer, "btn_ts_Actions_Enregistrer")
        Me.btn_ts_Actions_Enregistrer.Name = "btn_ts_Actions_Enregistrer"
        'ts_Actions_Sep1
        Me.ts_Actions_Sep1.Name = "ts_Actions_Sep1"
        resources.ApplyResources(Me.ts_Actions_Sep1, "ts_Actions_Sep1")
        'btn_ts_Actions_Apercu
        Me.btn_ts_Actions_Apercu.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Apercu.Image = resImages.apercu
        resources.ApplyResources(Me.btn_ts_Actions_Apercu, "btn_ts_Actions_Apercu")
        Me.btn_ts_Actions_Apercu.Name = "btn_ts_Actions_Apercu"
        'btn_ts_Actions_Imprimer
        Me.btn_ts_Actions_Imprimer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_ts_Actions_Imprimer.Image = resImages.imprimer
        resources.ApplyResources(Me.btn_ts_Actions_Imprimer, "btn_ts_Actions_Imprimer")
        Me.btn_ts_Actions_Imprimer.Name = "btn_ts_Actions_Imprimer"
        'ts_Actions_Sep2
        Me.ts_Actions_Sep2.Name = "ts_Actions_Sep2"
        resources.ApplyResources(Me.ts_Actions_Sep2, "ts_Actions_Sep2")
        'btn_ts_Actions_SynchoniserCube
        Me.btn_ts_Actions_SynchoniserCube.Image = resImages.synchroniser
        resources.ApplyResources(Me.btn_ts_Actions_SynchoniserCube, "btn_ts_Actions_SynchoniserCube")
        Me.btn_ts_Actions_SynchoniserCube.Name = "btn_ts_Actions_SynchoniserCube"
        'btn_ts_Actions_Configurer
        Me.btn_ts_Actions_Configurer.Image = resImages.preferences
        resources.ApplyResources(Me.btn_ts_Actions_Configurer, "btn_ts_Actions_Configurer")
        Me.btn_ts_Actions_Configurer.Name = "btn_ts_Actions_Configurer"
        'btn_ts_Actions_Mesures
        Me.btn_ts_Actions_Mesures.Image = resImages.mesure_std
        resources.ApplyResources(Me.btn_ts_Actions_Mesures, "btn_ts_Actions_Mesures")
        Me.btn_ts_Actions_Mesures.Name = "btn_ts_Actions_Mesures"
        'ts_Actions_Sep3
        Me.ts_Actions_Sep3.Name = "ts_Actions_Sep3"
        resources.ApplyResources(Me.ts_Actions_Sep3, "ts_Actions_Sep3")
        'btn_ts_Actions_EffacerSelection
        Me.btn_ts_Actions_EffacerSelection.Image = resImages.filtrer
        resources.ApplyResources(Me.btn_ts_Actions_EffacerSelection, "btn_ts_Actions_EffacerSelection")
        Me.btn_ts_Actions_EffacerSelection.Name = "btn_ts_Actions_EffacerSelection"
        'btn_ts_Actions_Calculer
        resources.ApplyResources(Me.btn_ts_Actions_Calculer, "btn_ts_Actions_Calculer")
        Me.btn_ts_Actions_Calculer.Image = resImages.cube_calcul
        Me.btn_ts_Actions_Calculer.Name = "btn_ts_Actions_Calculer"
        'btn_ts_Actions_Graphique
        Me.btn_ts_Actions_Graphique.Image = resImages.graphique
        resources.ApplyResources(Me.btn_ts_Actions_Graphique, "btn_ts_Actions_Graphique")
        Me.btn_ts_Actions_Graphique.Name = "btn_ts_Actions_Graphique"
        'btn_ts_Actions_ExportTableur
        Me.btn_ts_Actions_ExportTableur.Image = resImages.excel
        resources.ApplyResources(Me.btn_ts_Actions_ExportTableur, "btn_ts_Actions_ExportTableur")
        Me.btn_ts_Actions_ExportTableur.Name = "btn_ts_Actions_ExportTableur"
        'bar_Status
        Me.bar_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bar_Status_Label1})
        resources.ApplyResources(Me.bar_Status, "bar_Status")
        Me.bar_Status.Name = "bar_Status"
        'bar_Status_Label1
        Me.bar_Status_Label1.Name = "bar_Status_Label1"
        resources.ApplyResources(Me.bar_Status_Label1, "bar_Status_Label1")
        'cms_Cube
        Me.cms_Cube.Name = "ContextMenuStrip1"
        resources.ApplyResources(Me.cms_Cube, "cms_Cube")
        'frmCube
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tab_Principal)
        Me.Controls.Add(Me.bar_Status)
        Me.Controls.Add(Me.ts_Actions)
        Me.Controls.Add(Me.mnu_Main)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnu_Main
        Me.Name = "frmCube"
        Me.mnu_Main.ResumeLayout(False)
        Me.mnu_Main.PerformLayout()
        Me.tab_Principal.ResumeLayout(False)
        Me.ong_Tableau.ResumeLayout(False)
        Me.pan_Selection1.ResumeLayout(False)
        Me.grp_Opport_Probabilite.ResumeLayout(False)
        Me.grp_Opport_Probabilite.PerformLayout()
        CType(Me.trk_Opport_Probabilite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_Opport.ResumeLayout(False)
        Me.grp_Opport.PerformLayout()
        Me.grp_Devis.ResumeLayout(False)
        Me.grp_Devis.PerformLayout()
        Me.grp_Commande.ResumeLayout(False)
        Me.grp_Commande.PerformLayout()
        Me.grp_Filtres.ResumeLayout(False)
        Me.grp_PrixRevient.ResumeLayout(False)
        Me.grp_PrixRevient.PerformLayout()
        Me.grp_FiltreRestriction.ResumeLayout(False)
        Me.pan_Selection2.ResumeLayout(False)
        Me.grp_RefDates.ResumeLayout(False)
        Me.grp_FiltreDates.ResumeLayout(False)
        Me.grp_FiltreDates.PerformLayout()
        CType(Me.upd_FiltreNbPeriodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pan_Construction.ResumeLayout(False)
        Me.pan_C1.ResumeLayout(False)
        Me.pan_C0.ResumeLayout(False)
        Me.pan_C2.ResumeLayout(False)
        Me.pan_R1.ResumeLayout(False)
        Me.pan_R0.ResumeLayout(False)
        Me.pan_R2.ResumeLayout(False)
        Me.ts_ChoixPanelTableau.ResumeLayout(False)
        Me.ts_ChoixPanelTableau.PerformLayout()
        Me.pan_Cube.ResumeLayout(False)
        Me.ong_Graphique.ResumeLayout(False)
        Me.pan_Graphic.ResumeLayout(False)
        Me.grp_GraphicOptionsCam.ResumeLayout(False)
        Me.grp_GraphicOptionshisto.ResumeLayout(False)
        Me.ts_ChoixPanelGraphique.ResumeLayout(False)
        Me.ts_ChoixPanelGraphique.PerformLayout()
        Me.ts_Actions.ResumeLayout(False)
        Me.ts_Actions.PerformLayout()
        Me.bar_Status.ResumeLayout(False)
        Me.bar_Status.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region
End Class
