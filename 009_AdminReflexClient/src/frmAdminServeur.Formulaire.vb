Option Strict Off
Option Explicit On 

Imports ReflexClient
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Attributes et Properties "

    ' Nom de la base à dropper
    Private _NomBase_Client As String = ""
    ''' <summary>
    ''' Name of the client database to drop.
    ''' </summary>
    Public Property NomBase_Client() As String
        Get
            Return _NomBase_Client
        End Get
        Set(ByVal Value As String)
            _NomBase_Client = Value
        End Set
    End Property

    ' Nom de l'hôte serveur local
    Private _Host_ServeurLocal As String = ""
    Public Property Host_ServeurLocal() As String
        Get
            Return _Host_ServeurLocal
        End Get
        Set(ByVal Value As String)
            _Host_ServeurLocal = Value
        End Set
    End Property

    ' Nom de la base de données serveur local
    Private _NomBase_ServeurLocal As String = ""
    ''' <summary>
    ''' Name of the local server database, read when Formulaire_Configurer initialises a local
    ''' server.
    ''' </summary>
    Public Property NomBase_ServeurLocal() As String
        Get
            Return _NomBase_ServeurLocal
        End Get
        Set(ByVal Value As String)
            _NomBase_ServeurLocal = Value
        End Set
    End Property

    ' Flag de base droppée
    Private _flag_Base_droppee As Boolean = False
    ''' <summary>
    ''' Records that the base has been dropped.
    ''' </summary>
    Public Property Flag_Base_droppee() As Boolean
        Get
            Return _flag_Base_droppee
        End Get
        Set(ByVal Value As Boolean)
            _flag_Base_droppee = Value
        End Set
    End Property

    ' Dataset contenant toutes les bases
    ' Dataset contenant toutes les sessions
    ' Dataset contenant tous les changements d'historique
    ' Dataset contenant toutes les tables de reflexClient-Serveur
    ' Dataset contenant tous les fichiers de la base ERP
    ' Dataset contenant tous les traitements de Reflex-Serveur


    ''' <summary>
    ''' Source table for the opportunity unit combo, filled once by Formulaire_Charger_Combo_Unites.
    ''' </summary>
    Private dt_Opport_Unite As New DataTable

    ' Definition du soundex que l'on va utiliser partout dans le formulaire

    ' Bag principal

    ' Flag indiquant si le serveur actuel est local ou distant
    Private _Flag_ServeurLocal As Boolean = False

    ' Objet central pour la gestion des CTL
    Private _oVSCtlManager As New VSCtlManager

    ' objet pour imprimer

    ' object securite
    Private _Securite As claSecurite

    ' Intercepter les change

    ' Flag indiquant si la base ERP est declaree
    Private _Flag_Base_ERP_declaree As Boolean = False

    Private _FormulaireCharge As Boolean = False
    Private _FormulaireResize As Boolean = False
    ''' <summary>
    ''' Label used in place of a machine name to mean every machine.
    ''' </summary>
    Private _ctToutesMachines As String = "< Toutes les machines >"

#End Region

#Region " Methodes privées d'affichage "

    ' Créer une nouvelle instance du formulaire
    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur Windows Form.
        InitializeComponent()

        'Ajoutez une initialisation quelconque après l'appel InitializeComponent()
        Formulaire_Initialiser()

    End Sub

    ' Initialiser le formulaire
    Private Sub Formulaire_Initialiser()
        ' Copier les images de la listeimage dans les boutons du pop-up
        pop_ts_NouveauBase.Image = ListImage_boutons.Images.Item(0)
        pop_ts_ModifierBase.Image = ListImage_boutons.Images.Item(1)
        pop_ts_ModifierSession.Image = ListImage_boutons.Images.Item(1)
        pop_ts_ZoomBase.Image = ListImage_boutons.Images.Item(2)
        pop_ts_ZoomSession.Image = ListImage_boutons.Images.Item(2)
        ' Instancier un dataset base et sessions
        ds_ListeBase = New ReflexClient.StorageArea.dsBase0
        ' Nothing marks the list as not yet loaded. The tab click handler tests for it before
        ' loading.
        ds_ListeSession = Nothing                       ' Car chargee uniquement quand on clique sur l'onglet
        ds_ListeModifHisto = Nothing                    ' Car chargee uniquement quand on clique sur l'onglet
        ' Instancier un dataset pour récupérer la liste des tables du serveur
        ds_ListeTable = New DataSet
        ' Dataset contenant tous les fichiers de la base ERP
        ds_ListeFichier = New DataSet
        ' Dataset contenant tous les traitements de Reflex-Serveur
        ds_ListeTraitement = New ReflexClient.StorageArea.dsTraitement0
        ' Instancier le soundex
        _oSoundex = New claSoundex
        ' Charger le combo Unité d'opportunités
        Formulaire_Charger_Combo_Unites()

        ' Initialiser la zone de filtre des bases
        txt_FiltreBaseMachine.BoxText = ""
        chk_FiltreBaseInactive.Checked = False

        ' Initialiser la zone de filtre des sessions
        txt_FiltreSessionId.BoxText = ""
        txt_FiltreSessionBase.BoxText = ""
        dat_FiltreSessionDebut.SetNullDate()
        dat_FiltreSessionFin.SetNullDate()
        chk_FiltreSessionErreur.Checked = False
        ' Sessions are filtered on "to process" by default, while all other filters start empty or
        ' unchecked.
        chk_FiltreSessionDoc.Checked = True ' Flaguer le filtre de session A traiter par defaut
        ' Initialiser la zone de filtre des historiques
        txt_FiltreModifHistoBase.BoxText = ""
        txt_FiltreModifHistoSession.BoxText = ""
        txt_FiltreModifHistoCleTable.BoxText = ""
        ' Initialiser la zone de filtre des tables
        chk_FiltreTableData.Checked = True
        chk_FiltreTableParam.Checked = True
        Chk_FiltreTableCube.Checked = False
        chk_FiltreTableTech.Checked = True
        chk_FiltreTableSys.Checked = False
        ' Enlever le bouton dégager le verrou, sauf si un verrou est posé
        btn_SupprLock.Enabled = False
        btn_PurgeHisto.Enabled = False
        btn_InitBaseServeur.Enabled = False
        btn_DropBase.Enabled = False
    End Sub

    ''' <summary>
    ''' Returns False when server initialisation fails or the database version differs from
    ''' claDataBaseScripts.VersionBaseActuelle. The form is then not fully loaded and should not be
    ''' shown.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As claBag, ByVal p_Flag_ServeurLocal As Boolean) As Boolean
        ' Enregistrer le bag
        _oBag = p_oBag
        _Flag_ServeurLocal = p_Flag_ServeurLocal

        ' Initialiser la grille des bases et des sessions
        Base_Init_Grille()
        Session_Init_Grille()
        ModifHisto_Init_Grille()
        Table_Init_Grille()
        Fichier_Init_Grille()
        Traitement_Init_Grille()

        ' Préparer l'impression
        _Win_Print = New claWin2Print(PrintDocument1)


        ' Construire la couche application
        _App_Modif = New claAppModif

        Init_Combobox_FiltreModifHistoTable()
        Init_Combobox_FiltreModifHistoColonne()

        ' Either way a False from initialisation returns before the version check, leaving
        ' _App_Serveur assigned but unusable.
        If p_Flag_ServeurLocal Then
            ' Si serveur local, initializer celui-ci sans tenir compte de sa version de BD
            _App_Serveur = New claAppServeur(_oBag)
            ' For a local server, NomBase_ServeurLocal must be set before Formulaire_Configurer is
            ' called, since its value is passed here.
            If _App_Serveur.Initialize_ServeurLocal(_NomBase_ServeurLocal) = False Then
                Return False
            End If
        Else
            ' Si serveur distant, verifier que sa version de BD est compatible avec celle du poste client
            _App_Serveur = New claAppServeur(_oBag)
            ' Pas de check de version, sauf a mettre a jour
            If _App_Serveur.Initialize_Depuis_ClientDistant(False) = False Then
                Return False
            End If
        End If

        ' Only an equal version lets configuration continue. A result of 1 shows the message
        ' asking for the SERVER base update and -1 a plain mismatch message; both return False.
        ' This check runs after both branches, so a local server is refused on a mismatch too.
        If StringTools.Comparer_Versions(_App_Serveur.Version_Base, claDataBaseScripts.VersionBaseActuelle) = 1 Then
            MsgBox(g_Local.GetText("_#0239", "La version de la base de données SERVEUR n'est pas en accord avec votre version de ReflexClient.%/La base SERVEUR doit être mise à jour."), MsgBoxStyle.Critical)
            Return False
        ElseIf StringTools.Comparer_Versions(_App_Serveur.Version_Base, claDataBaseScripts.VersionBaseActuelle) = -1 Then
            MsgBox(g_Local.GetText("_#0243", "La version de la base de données SERVEUR n'est pas en accord avec votre version de ReflexClient."), MsgBoxStyle.Critical)
            Return False
        End If


        ' Importer les données du serveur dans la saisie
        Serveur_Saisie_Charger()
        ' Initialiser Propriétés de la page Réinitialiser le serveur fille
        lbl_InitBaseServeur.Text = g_Local.GetText("_#0034", "Effacement de toutes les données du serveur, puis reconstruction de celui-ci à partir du poste client : %1", g_AppLayer.Nom_BaseClient)
        ' Reinitialising the server is offered only from a remote client, and dropping the base
        ' only on a local server. The two check boxes therefore always have opposite visibility.
        chk_InitBaseServeur.Visible = Not _Flag_ServeurLocal
        If _Flag_ServeurLocal Then
            lbl_InitBaseServeur.Text = g_Local.GetText("_#0146", "Cette opération ne peut être effectuée qu'à partir d'un poste client")
            pic_InitBaseServeur.Visible = False
        Else
            lbl_InitBaseServeur.Text = g_Local.GetText("_#0149", "Effacement de toutes les données du serveur, puis Reconstruction de celui-ci à partir du poste client")
            pic_InitBaseServeur.Visible = True
        End If
        ' Propriétés de la page Drop base
        chk_DropBase.Visible = _Flag_ServeurLocal
        If _Flag_ServeurLocal Then
            lbl_DropBase.Text = g_Local.GetText("_#0150", "Suppression du serveur et de toutes ses données")
            pic_DropBase.Visible = True
        Else
            lbl_DropBase.Text = g_Local.GetText("_#0151", "Cette opération ne peut être effectuée que sur un serveur local.")
            pic_DropBase.Visible = False
        End If

        ' Rafraichir le formulaire
        Me.Text = g_Local.GetText("_#0035", "Administration du serveur %1", _App_Serveur.Srv_DataBaseName)

        ' Boutons pour action disponible à distance
        ' Export XML disponible sur version locale seulement
        If _Flag_ServeurLocal Then
            btn_Export_XML.Enabled = True
            lbl_Export_XML.Text = g_Local.GetText("_#0182", "Export de toutes les données au format XML.")
        Else
            btn_Export_XML.Enabled = False
            lbl_Export_XML.Text = g_Local.GetText("_#0151", "Cette opération ne peut être effectuée que sur un serveur local.")
        End If

        Return True

    End Function

    ''' <summary>
    ''' Must run only once: adding the "Id" and "Libelle" columns a second time to the same
    ''' DataTable throws a duplicate name exception.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Unites()

        dt_Opport_Unite.Columns.Add("Id", System.Type.GetType("System.Int32"))
        dt_Opport_Unite.Columns.Add("Libelle", System.Type.GetType("System.String"))

        Dim row As DataRow
        row = dt_Opport_Unite.NewRow()
        ' Format "d" gives the enum's numeric value as a decimal string, which the Int32 column
        ' converts on assignment. The combo therefore holds the enum numbers as values.
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_poids_kg, "d")
        row.Item("Libelle") = g_Local.GetText("_#0252", "Poids (en Kg)")
        dt_Opport_Unite.Rows.Add(row)

        row = dt_Opport_Unite.NewRow()
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_poids_tonnes, "d")
        row.Item("Libelle") = g_Local.GetText("_#0253", "Poids (en Tonnes)")
        dt_Opport_Unite.Rows.Add(row)

        row = dt_Opport_Unite.NewRow()
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_surface, "d")
        row.Item("Libelle") = g_Local.GetText("_#0254", "Surface")
        dt_Opport_Unite.Rows.Add(row)

        row = dt_Opport_Unite.NewRow()
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_heures, "d")
        row.Item("Libelle") = g_Local.GetText("_#0166", "Heures")
        dt_Opport_Unite.Rows.Add(row)

        row = dt_Opport_Unite.NewRow()
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_jours, "d")
        row.Item("Libelle") = g_Local.GetText("_#0255", "Jours")
        dt_Opport_Unite.Rows.Add(row)

        row = dt_Opport_Unite.NewRow()
        row.Item("Id") = System.Enum.Format(GetType(eCubeStyleMesure), eCubeStyleMesure.mesure_quantite, "d")
        row.Item("Libelle") = g_Local.GetText("_#0000", "Quantité (pas d'unité)")
        dt_Opport_Unite.Rows.Add(row)

        ' The DataSource is bound before ValueMember and DisplayMember are set, so both names must
        ' match the columns added above.
        cbo_pref_opport_indic_unite.DataSource = dt_Opport_Unite
        cbo_pref_opport_indic_unite.ValueMember = "Id"
        cbo_pref_opport_indic_unite.DisplayMember = "Libelle"


    End Sub


    ''' <summary>
    ''' Nothing runs until _FormulaireCharge is True. Sessions and history are loaded only on the
    ''' first visit to their tab, and later clicks reuse the same datasets.
    ''' </summary>
    Private Sub Ongr_AdminServeur_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ongr_AdminServeur.Click
        If _FormulaireCharge Then

            If Ongr_AdminServeur.SelectedTab Is ong_Sessions Then
                ' Charger la liste des sessions si elle n'est pas encore definie
                If ds_ListeSession Is Nothing Then
                    Cursor.Current = Cursors.WaitCursor
                    Me.SuspendLayout()
                    ' Creating the dataset before loading also marks the tab as loaded, so a
                    ' second click does not reload it.
                    ds_ListeSession = New ReflexClient.StorageArea.dsSession1
                    ' List tous les enregistrement sauf ceux qui sont en cours d'exécution
                    Session_Charger_liste()
                    Me.ResumeLayout()
                    Cursor.Current = Cursors.Default
                End If
            ElseIf Ongr_AdminServeur.SelectedTab Is ong_Histo Then
                ' Charger la liste des historiques si elle n'est pas encore definie
                If ds_ListeModifHisto Is Nothing Then
                    Cursor.Current = Cursors.WaitCursor
                    Me.SuspendLayout()
                    ds_ListeModifHisto = New ReflexClient.StorageArea.dsModifHisto2()
                    ' List tous les enregistrement sauf ceux qui sont en cours d'exécution
                    ModifHisto_Charger_liste()
                    Me.ResumeLayout()
                    Cursor.Current = Cursors.Default
                End If
            End If
            ' The status is computed after the lazy load, because the sessions and history
            ' branches read datasets that are Nothing until their tab is first opened.
            Formulaire_afficher_statut()
            gri_ListeBases.Refresh()
            gri_ListeSession.Refresh()
            gri_ListeModifHisto.Refresh()
            gri_ListeTables.Refresh()
            gri_ListeFichiers.Refresh()
            gri_ListeTraitement.Refresh()
        End If

    End Sub

    Private Sub Formulaire_afficher_statut()
        If Ongr_AdminServeur.SelectedTab Is ong_Bases Then
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", dv_ListeBase.Count)
        ElseIf Ongr_AdminServeur.SelectedTab Is ong_Sessions Then
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", dv_ListeSession.Count)
            ' Exactly 1000 loaded rows is taken as reaching the read limit, and the note is added.
            ' With 999 or 1001 rows no note is shown.
            If ds_ListeSession.crmx_session.Rows.Count = 1000 Then
                bar_Statut.Text = bar_Statut.Text & "  (" & g_Local.GetText("_#0004", "Lecture limitée à %1 enregistrements !", 1000) & ")"
            End If
        ElseIf Ongr_AdminServeur.SelectedTab Is ong_Histo Then
            ' This counts the rows of the history table itself, not a view like the other tabs.
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", ds_ListeModifHisto.crmx_modif_histo_e.Count)
        ElseIf Ongr_AdminServeur.SelectedTab Is ong_Traitement Then
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", dv_ListeTraitement.Count)
        Else
            bar_Statut.Text = ""
        End If
    End Sub

    Private Sub Formulaire_Agencer_Maintenance_Lock()
        ' Definition de l'etat de maintenance
        lbl_ComMaintenance.Text = ""
        If _App_Serveur.Srv_Enabled Then
            ' Label etat maintenance
            lbl_Maintenance.Text = g_Local.GetText("_#0192", "Serveur en service")
            lbl_Maintenance.BackColor = Color.PaleGreen
            lbl_Maintenance.ForeColor = Color.Black
            ' Bouton action maintenance
            btn_BasculerMaintenance.Text = g_Local.GetText("_#0037", "Mettre le serveur en maintenance")
        Else
            ' Label etat maintenance
            lbl_Maintenance.Text = g_Local.GetText("_#0193", "Serveur en maintenance")
            lbl_Maintenance.BackColor = Color.Red
            lbl_Maintenance.ForeColor = Color.White
            lbl_ComMaintenance.Text = g_Local.GetText("_#0038", "Aucune synchronisation n'est possible.")
            ' Bouton action maintenance
            btn_BasculerMaintenance.Text = g_Local.GetText("_#0039", "Rendre disponible le serveur")

        End If
        ' Definition de l'etat du lock
        If _App_Serveur.Read_Lock = True Then
            lbl_Lock.Text = g_Local.GetText("_#0194", "Pas de verrou de synchronisation")
            lbl_Lock.BackColor = Color.PaleGreen
            lbl_Lock.ForeColor = Color.Black
        Else
            lbl_Lock.Text = g_Local.GetText("_#0195", "Verrou de synchronisation posé")
            lbl_Lock.BackColor = Color.Red
            lbl_Lock.ForeColor = Color.White
            ' The "no synchronisation possible" line is added only if maintenance has not already
            ' written it, so it never appears twice. The lock details are then appended after it.
            If lbl_ComMaintenance.Text.Length = 0 Then lbl_ComMaintenance.Text = g_Local.GetText("_#0038", "Aucune synchronisation n'est possible.")
            lbl_ComMaintenance.Text += vbCrLf & g_Local.GetText("_#0196", "Date de pose du verrou : ") & vbTab & _
                                                _App_Serveur.Lock_date & vbCrLf & _
                                                g_Local.GetText("_#0116", "Nom de la machine") & " : " & vbTab & _
                                                _App_Serveur.Lock_NomMachine & vbCrLf & _
                                                g_Local.GetText("_#0197", "Nom du propriétaire : ") & vbTab & _
                                                _App_Serveur.Lock_NomProprietaire & vbCrLf
        End If
    End Sub

    Private Sub ong_ListeX_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ong_Bases.Resize, _
                    ong_Sessions.Resize, ong_Histo.Resize, ong_Traitement.Resize, ong_Maintenance.Resize, ong_General.Resize, _
                    ong_Stats.Resize
        ' Setting the size of the other tab pages raises their own Resize events. While this flag
        ' is True those nested calls return at once instead of recursing.
        If Not _FormulaireResize Then
            _FormulaireResize = True
            ' Every tab page takes the size of the page that raised the event. ong_Tables is
            ' resized here, but its own Resize is not handled.
            ong_General.Size = CType(sender, TabPage).Size
            ong_Stats.Size = CType(sender, TabPage).Size
            ong_Tables.Size = CType(sender, TabPage).Size
            ong_Bases.Size = CType(sender, TabPage).Size
            ong_Sessions.Size = CType(sender, TabPage).Size
            ong_Histo.Size = CType(sender, TabPage).Size
            ong_Traitement.Size = CType(sender, TabPage).Size
            ong_Maintenance.Size = CType(sender, TabPage).Size

            gri_ListeBases.CalcAutosize()
            gri_ListeModifHisto.CalcAutosize()
            gri_ListeSession.CalcAutosize()
            gri_ListeTables.CalcAutosize()
            gri_ListeFichiers.CalcAutosize()
            gri_ListeTraitement.CalcAutosize()

            gri_ListeBases.Refresh()
            gri_ListeModifHisto.Refresh()
            gri_ListeSession.Refresh()
            gri_ListeTables.Refresh()
            gri_ListeFichiers.Refresh()
            gri_ListeTraitement.Refresh()
            _FormulaireResize = False
        End If
    End Sub

#End Region


End Class
