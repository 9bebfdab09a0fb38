Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel
Imports CalreVo.Bsn
Imports CalreVo.Controls
Imports System.Windows.Forms
Imports System.Drawing.SystemColors


'<CLASS> ==========================================================================
Public Class frmAdminParam

#Region " DECLARATIONS "

    ''' <summary>
    ''' Context bag received in Formulaire_Configurer. It supplies the user profile whose privileges
    ''' decide whether the maintenance tab is shown, and it is handed to the synchronisation layer
    ''' when the server session opens.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' Dataset currently bound to the grid. Its first table drives column layout, deletion and
    ''' ordering. The same reference is handed to the entry and replacement dialogs, so their edits
    ''' land directly in the rows the grid shows.
    ''' </summary>
    Private ds_ListeParam As DataSet
    ''' <summary>
    ''' Environment list used as grid data when the environment table is selected. It is also the
    ''' lookup for the selected environment's ERP code.
    ''' </summary>
    Private ds_ListeEnv As dsEnv0
    ''' <summary>
    ''' Separate copy of ds_ListeEnv feeding cbo_env, so reloading or editing the environment grid
    ''' does not disturb the combo's rows or its selection.
    ''' </summary>
    Private ds_CboEnv As dsEnv0
    ''' <summary>
    ''' Parent list feeding cbo_Filtre for the tables that are shown one parent at a time.
    ''' </summary>
    Private ds_Filtre As DataSet
    ''' <summary>
    ''' Treatments loaded from the synchronisation layer for the maintenance tab. They are read only
    ''' through dv_ListeTraitement.
    ''' </summary>
    Private ds_ListeTraitement As dsTraitement0
    ''' <summary>
    ''' Entries of the first list (environment-independent tables). Each row pairs an eSchemaTable
    ''' value with its localized label; dt_TableParam2 does the same for per-environment tables.
    ''' </summary>
    Private dt_TableParam1 As DataTable
    Private dt_TableParam2 As DataTable
    ''' <summary>
    ''' Filtered and sorted view of the treatments. The maintenance grid is bound to this view, so
    ''' grid row indexes are view positions, not positions in the underlying table.
    ''' </summary>
    Private dv_ListeTraitement As DataView
    ''' <summary>
    ''' Business layers bound to one environment id. Every layer except _App_Env is rebuilt when the
    ''' selected environment changes, and none may be used before Param_Charger_Environnement has
    ''' run.
    ''' </summary>
    Private _App_Cache As claAppCache
    Private _App_Generique As claAppGenerique
    Private _App_Geo As claAppGeo
    Private _App_Meta As claAppMeta
    Private _App_OpportEtape As claAppOpportEtape
    Private _App_Env As claAppEnv
    Private _App_ERP As claAppERP
    ''' <summary>
    ''' Table whose rows are shown in the grid. It is updated only when its filter combo could be
    ''' configured, so a failed switch leaves the previous table in place.
    ''' </summary>
    Private _Id_Table_Grille As eSchemaTable
    ''' <summary>
    ''' True when the shown table has a user-ordered num_ordre column. This enables the up, down and
    ''' reorder buttons and the num_ordre shift after a deletion.
    ''' </summary>
    Private _Flag_Table_Ordonnee As Boolean = False
    ''' <summary>
    ''' Name of the parent key column that filters the shown table, or empty when no filter applies.
    ''' It is passed on to the entry dialog.
    ''' </summary>
    Private _Column_Filtre As String = ""
    ''' <summary>
    ''' First visible column whose name starts with lib_ or objet. Deletion messages and the
    ''' replacement picker use it as the row label; it stays empty when the table has no such
    ''' column.
    ''' </summary>
    Private _ColumnName_Libelle As String
    ''' <summary>
    ''' Starting num_ordre for Param_Deplacer_Ordre; -1 means no original position is recorded.
    ''' </summary>
    Private _Num_Ordre_Original As Integer = -1
    ''' <summary>
    ''' Set after any saved change. It is sent to the server when the session ends, so the server
    ''' knows whether parameters were modified.
    ''' </summary>
    Private _Flag_Modification_Effectuee As Boolean
    ''' <summary>
    ''' Per-table deletion rules set by Param_Definir_Si_Suppression_Autorisee: whether deletion is
    ''' allowed, whether references move to a user-chosen replacement row, and whether the id-0 row
    ''' may be that replacement.
    ''' </summary>
    Private _Flag_Suppression_Autorisee As Boolean
    Private _Flag_Remplacement_Autre_Id As Boolean
    Private _Flag_Remplacement_Id_0_Autorise As Boolean
    ''' <summary>
    ''' True when the shown table has a row whose first column reads "0". Such a row is never
    ''' deleted or moved, and it is left out when checking that a replacement row would remain.
    ''' </summary>
    Private _Flag_Id_0_Existe As Boolean
    ''' <summary>
    ''' Set once a manual treatment has been added in this window. Until then the maintenance tab
    ''' keeps the modify and delete buttons disabled for manual treatments.
    ''' </summary>
    Private _Flag_Traitement_Manuel_Cree As Boolean
    ''' <summary>
    ''' True only when the selected environment has an ERP code, a remote ERP base is listed and the
    ''' ERP layer initialized. Whenever it is False, _App_ERP is Nothing.
    ''' </summary>
    Private _Flag_Env_Importable_ERP As Boolean
    ''' <summary>
    ''' Guard read by the list, combo and tab change handlers. While it is False, programmatic
    ''' selection changes made during loading do not trigger grid reloads.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ToolTip As New ToolTip
    ''' <summary>
    ''' True once the server session has been requested, so that closing the form ends it. It is
    ''' cleared when opening fails, so the Close call inside Formulaire_Configurer does not try to
    ''' end a session that never started.
    ''' </summary>
    Private _Debute_Administration_Parametres_OK As Boolean

    ' Déclarations pour synchro
    Private WithEvents _App_Synchro As claAppSynchro
    ''' <summary>
    ''' Progress window shown while the synchronisation layer exchanges with the server. It stays
    ''' open after a successful start and is reused when the session ends.
    ''' </summary>
    Private _frmSynchro As frmSynchro

#End Region

#Region " FORMULAIRE AVEC LISTE D'ADMINISTRATION DES PARAMETRES "

    ''' <summary>
    ''' Only local objects are prepared here. Everything that needs the context bag or the server
    ''' waits for Formulaire_Configurer, which callers must invoke before showing the form.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Formulaire_Initialiser()

    End Sub

    ''' <summary>
    ''' Every close goes through here, whether from Escape, the finish button or the window frame.
    ''' It ends the server session and sends the modification flag.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        If _Debute_Administration_Parametres_OK Then
            Termine_Administration_Parametres()
        End If

    End Sub

    ''' <summary>
    ''' Escape goes through Close, so it reaches OnClosing and ends the server session just like the
    ''' finish button.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then
            Close()
        End If

    End Sub

    ''' <summary>
    ''' Sets up the tooltip used for cell text and creates the environment layer and list, which
    ''' need no environment id. The other layers stay Nothing until an environment is chosen.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        _App_Cache = Nothing
        _App_Generique = Nothing
        _App_Geo = Nothing
        _App_Meta = Nothing
        _App_OpportEtape = Nothing
        _App_Env = New claAppEnv
        ds_ListeEnv = New dsEnv0

    End Sub

    ''' <summary>
    ''' Order matters here. The server session opens first because
    ''' Param_Definir_Si_Env_importable_ERP, reached through Param_Charger_Environnement, uses
    ''' _App_Synchro. The environment layers must exist before Param_Charger_grille_1 reads data.
    ''' _FormulaireCharge stays False until the end, so the SelectedIndex assignments in
    ''' Param_Charger_Listes load nothing early. Returns False, after closing the form, when the
    ''' session cannot start.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As claBag) As Boolean

        Dim result As Boolean = True

        _oBag = p_oBag

        _Debute_Administration_Parametres_OK = True

        Formulaire_Localiser()

        ' On failure the flag is cleared first, so that Close, which runs OnClosing, skips
        ' Termine_Administration_Parametres.
        If Not Debute_Administration_Parametres() Then
            _Debute_Administration_Parametres_OK = False
            Me.Close()
            Return False
        End If

        ' Affichage des onglets selon le privilege
        With ongr_Param
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' The pages are rebuilt on each configuration, so the maintenance page appears only
            ' for super users while the other two are always present.
            .TabPages.Clear()
            .TabPages.Add(ong_Param1)
            .TabPages.Add(ong_Param2)
            If _oBag.UserProfile.Privilege.Get(ePrivilege.SuperUser) Then
                .TabPages.Add(ong_Param3)
            End If
            .SelectedTab = ong_Param1
            .ResumeLayout()
        End With

        Param_Charger_Listes()

        ' Environments are loaded after the lists and before the first grid, because the grid load
        ' reads through _App_Cache, _App_Geo and _App_Meta.
        Param_Charger_Environnement()

        Param_Charger_grille_1()

        _FormulaireCharge = True

        Return result

    End Function

    ''' <summary>
    ''' Each text comes from g_Local by key, with the French text as fallback.
    ''' </summary>
    Private Sub Formulaire_Localiser()

        Me.Text = g_Local.GetText("_#0300", "Administration des listes de paramètres")

        '-- Modif le 12/09/06 (PB #0051)
        ong_Param1.Text = g_Local.GetText("_#0427", "Général")
        ong_Param2.Text = g_Local.GetText("_#0480", "Par environnement")
        '-- Modif le 06/09/2007 - nouveauté DMP v2.5
        ong_Param3.Text = g_Local.GetText("_#0486", "Maintenance")
        lbl_Titre_Param1.Text = g_Local.GetText("_#0428", "Paramètres généraux indépendants de l'environnement.") & " :"
        lbl_Titre_Param2.Text = g_Local.GetText("_#0429", "Paramètres pour l'environnement") & " :"
        lbl_Titre_Param3.Text = g_Local.GetText("_#1387", "Actions de maintenance") & " :"

        btn_OK.Text = g_Local.GetText("_#0409", "Terminer")
        btn_EquipeCom.Text = g_Local.GetText("_#0481", "Gérer les équipes") & " ..."
        btn_ImportERP_2.Text = g_Local.GetText("_#0482", "Importer depuis l'ERP") & " ..."

    End Sub

    ''' <summary>
    ''' Shared, so other forms can build the same headers without an instance. Explicit names are
    ''' handled first; others fall back by prefix. For example, "id_env" gives "Identifiant",
    ''' "lib_env" gives "Libellé", and "soundex_ville" comes back unchanged. p_FormDetail picks the
    ''' entry-form label over the grid's "Id ..." label for key columns.
    ''' </summary>
    Public Shared Function Formulaire_Get_Lib_Colonne(ByVal p_ColumnName As String, _
                                                      ByVal p_FormDetail As Boolean) As String

        '-- Modif le 18/09/06 (PB #0129)

        Select Case p_ColumnName

            ' Général
            Case "num_ordre"
                Return g_Local.GetText("_#0483", "Ordre")
            Case "cod_erp"
                Return g_Local.GetText("_#0484", "Code ERP")
            Case "id_service"
                ' Example: "id_service" yields "Service" in the entry form but "Id Service" as the
                ' grid header.
                If p_FormDetail Then
                    Return g_Local.GetText("_#0237", "Service")
                Else
                    Return g_Local.GetText("_#0485", "Id Service")
                End If

                ' Géographique
            Case "cod_naf_division"
                Return g_Local.GetText("_#0228", "Division NAF")
            Case "cod_naf"
                Return g_Local.GetText("_#0487", "Code NAF")
            Case "cod_pays"
                Return g_Local.GetText("_#0488", "Code pays")
            Case "code_postal"
                Return g_Local.GetText("_#0489", "Code postal")
            Case "ville"
                Return g_Local.GetText("_#0022", "Ville")

                ' Actions et commerce
            Case "nb_jours_echeance"
                Return g_Local.GetText("_#0490", "Nb jours avant échéance")
            Case "id_etat_action"
                If p_FormDetail Then
                    Return g_Local.GetText("_#0491", "Etat action")
                Else
                    Return g_Local.GetText("_#0492", "Id Etat action")
                End If
            Case "recu"
                Return g_Local.GetText("_#0493", "Reçu")
            Case "id_priorite"
                If p_FormDetail Then
                    Return g_Local.GetText("_#0494", "Priorité")
                Else
                    Return g_Local.GetText("_#0495", "Id Priorité")
                End If
            Case "objet"
                Return g_Local.GetText("_#0129", "Objet")
            Case "categorie"
                Return g_Local.GetText("_#0277", "Catégorie")
            Case "sous_categorie"
                Return g_Local.GetText("_#0496", "Sous-catégorie")
            Case "nb_jour_action"
                Return g_Local.GetText("_#0497", "Nb jours avant réalisation")
            Case "code_couleur"
                Return g_Local.GetText("_#0498", "Code couleur")

                ' Vente
            Case "id_etape_vente"
                If p_FormDetail Then
                    Return g_Local.GetText("_#0128", "Etape de vente")
                Else
                    ' As a grid header, the sales step key reads the same as any other id column.
                    Return g_Local.GetText("_#0499", "Identifiant")
                End If

            Case "num_icone"
                Return g_Local.GetText("_#0727", "Icone")


        End Select

        ' Traitement des libellés par défaut
        If p_ColumnName.StartsWith("id_") Then
            ' Reached only when no Case above returned, so an explicit entry always wins over
            ' these prefix rules.
            Return g_Local.GetText("_#0499", "Identifiant")
        ElseIf p_ColumnName.StartsWith("lib_") Then
            Return g_Local.GetText("_#0092", "Libellé")
        Else
            Return p_ColumnName
        End If

    End Function


    ''' <summary>
    ''' The combo's SelectedIndexChanged handler also rebuilds layers, so _FormulaireCharge is
    ''' lowered first to keep binding and selecting in cbo_env from running it. With no environment,
    ''' the per-environment tab is disabled and the layers use id 0 without the opportunity layer.
    ''' Otherwise the first environment is selected and every layer is built for its id.
    ''' </summary>
    Private Sub Param_Charger_Environnement()

        _FormulaireCharge = False

        ' Charger la liste des environnements
        _App_Env.Fill_Liste_Env(ds_ListeEnv)

        'Charger le Combo des environnements
        ds_CboEnv = CType(ds_ListeEnv.Copy, dsEnv0)

        ' The combo is bound to the copy, so refilling ds_ListeEnv after an environment edit
        ' leaves its binding untouched.
        With cbo_env
            .DataSource = ds_CboEnv.crmp_env
            .DisplayMember = "lib_env"
            .ValueMember = "id_env"
        End With

        ' An empty list also means no ERP exchange and no opportunity layer, so scenario details
        ' cannot be loaded until an environment exists.
        If ds_CboEnv.crmp_env.Rows.Count = 0 Then
            Me.ong_Param2.Enabled = False
            _App_Generique = New claAppGenerique(0, g_WinUser.ID_User)
            _App_Cache = New claAppCache(0, g_WinUser.ID_User, True)
            _App_Geo = New claAppGeo(0)
            _App_Meta = New claAppMeta(0, g_WinUser.ID_User, Nothing)
            _App_OpportEtape = Nothing
            _Flag_Env_Importable_ERP = False
        Else
            Me.ong_Param2.Enabled = True
            ' The layers below read SelectedValueMember, so the selection must be set before they
            ' are built.
            cbo_env.SelectedIndex = 0
            _App_Generique = New claAppGenerique(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User)
            _App_Cache = New claAppCache(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User, True)
            _App_Geo = New claAppGeo(CInt(cbo_env.SelectedValueMember))
            _App_Meta = New claAppMeta(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User, Nothing)
            _App_OpportEtape = New claAppOpportEtape(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User)
            ' The ERP check looks up the environment selected in cbo_env and calls _App_Synchro,
            ' so it must follow the selection and the opening of the server session.
            Param_Definir_Si_Env_importable_ERP()
        End If

        ' These settings go on the freshly created instances. Both branches above create new ones,
        ' so the settings are applied again after each rebuild.
        _App_Cache.VoirAnnules = False
        _App_Meta.VoirAnnules = False
        _App_Geo.VoirAnnules = False

        _FormulaireCharge = True

    End Sub

    ''' <summary>
    ''' Builds the two lists of editable tables. Each row stores an eSchemaTable value in a Byte
    ''' column, so those enum values must stay within 0 to 255. Most entries appear only with CRM
    ''' access. Without it, the first list holds just the environment table and the second just
    ''' sales staff, internal correspondent and memo category. Labels starting with "&gt; " mark
    ''' tables shown one parent at a time, placed right after their parent table.
    ''' </summary>
    Private Sub Param_Charger_Listes()

        Dim ligneList1 As DataRow
        Dim ligneList2 As DataRow

        ' Créer une table en mémoire
        dt_TableParam1 = New DataTable
        dt_TableParam2 = New DataTable
        dt_TableParam1.Columns.Add("id", Type.GetType("System.Byte"))
        dt_TableParam1.Columns.Add("libelle", Type.GetType("System.String"))
        dt_TableParam2.Columns.Add("id", Type.GetType("System.Byte"))
        dt_TableParam2.Columns.Add("libelle", Type.GetType("System.String"))

        With dt_TableParam1

            ' Charger les libellés à afficher dans tableau1
            .Clear()
            '-- Modif le 18/09/06 (PB #0129)
            ' Générique
            ligneList1 = .NewRow
            ligneList1("id") = eSchemaTable.crmp_env
            ligneList1("libelle") = g_Local.GetText("_#0220", "Environnement")
            .Rows.Add(ligneList1)
            If g_WinUser.Option_CRM_Acceder Then
                '-- Modif le 14/08/07 (synchro)
                ' Contact
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_civilite
                ligneList1("libelle") = g_Local.GetText("_#0052", "Civilité")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_service
                ligneList1("libelle") = g_Local.GetText("_#0237", "Service")
                .Rows.Add(ligneList1)
                '-- Modif le 28/08/03 (demande #00144)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_titre
                ligneList1("libelle") = g_Local.GetText("_#0028", "Titre")
                .Rows.Add(ligneList1)
                ' Société
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_forme_juridi
                ligneList1("libelle") = g_Local.GetText("_#0234", "Forme juridique")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_relation
                ligneList1("libelle") = g_Local.GetText("_#0017", "Relation")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_ambiance
                ligneList1("libelle") = g_Local.GetText("_#0221", "Ambiance")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_score
                ligneList1("libelle") = g_Local.GetText("_#0222", "Score financier")
                .Rows.Add(ligneList1)
                '-- Modif le 03/02/03 (B2C)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_type_etablis
                ligneList1("libelle") = g_Local.GetText("_#0081", "Type d'établissement")
                .Rows.Add(ligneList1)
                ' Opportunité
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_motif_cloture
                ligneList1("libelle") = g_Local.GetText("_#0225", "Motif cloture opportunité")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_niv_concur
                ligneList1("libelle") = g_Local.GetText("_#0226", "Niveau concurrence")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_niv_interet
                ligneList1("libelle") = g_Local.GetText("_#0227", "Niveau intérêt produit/service")
                .Rows.Add(ligneList1)
                ' Géographique
                '-- Modif 18/04/06 (Nouveauté v2.0)
                ligneList1 = .NewRow()
                ligneList1("id") = eSchemaTable.crmp_naf_division
                ligneList1("libelle") = g_Local.GetText("_#0228", "Division NAF")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow()
                ligneList1("id") = eSchemaTable.crmp_naf
                ligneList1("libelle") = g_Local.GetText("_#0229", "NAF")
                .Rows.Add(ligneList1)
                '-------------------------------------------------
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_pays
                ligneList1("libelle") = g_Local.GetText("_#0230", "Pays")
                .Rows.Add(ligneList1)
                '-- Modif le 18/09/06 (PB #0129)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_nationalite
                ligneList1("libelle") = g_Local.GetText("_#0033", "Nationalité")
                .Rows.Add(ligneList1)
                '-- Modif le 28/08/03 (demande #00144)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_commune_fr
                ligneList1("libelle") = g_Local.GetText("_#0231", "Communes Françaises")
                .Rows.Add(ligneList1)

                ' Méta-données
                '-- Modif 15/03/07 (Meta-data) 
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_meta_list
                ligneList1("libelle") = g_Local.GetText("_#0301", "Listes pour métadonnées")
                .Rows.Add(ligneList1)
                ligneList1 = .NewRow
                ligneList1("id") = eSchemaTable.crmp_meta_list_elt
                ligneList1("libelle") = "> " & g_Local.GetText("_#0302", "Elements des listes pour métadonnées")
                .Rows.Add(ligneList1)
            End If

        End With

        With dt_TableParam2

            ' Charger les libellés à afficher dans tableau2
            .Clear()
            '-- Modif le 18/09/06 (PB #0129)
            ligneList2 = .NewRow
            ligneList2("id") = eSchemaTable.crmp_commercial
            ligneList2("libelle") = g_Local.GetText("_#0239", "Commercial")
            .Rows.Add(ligneList2)
            ligneList2 = .NewRow
            ligneList2("id") = eSchemaTable.crmp_suivi_affaire
            ligneList2("libelle") = g_Local.GetText("_#0240", "Correspondant interne")
            .Rows.Add(ligneList2)
            ' Contact
            If g_WinUser.Option_CRM_Acceder Then
                ' Société
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_categorie
                ligneList2("libelle") = g_Local.GetText("_#0232", "Catégorie société")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_sect_activite
                ligneList2("libelle") = g_Local.GetText("_#0236", "Secteur d'activité")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_sect_geo
                ligneList2("libelle") = g_Local.GetText("_#0241", "Secteur géographique")
                .Rows.Add(ligneList2)
                ' Action / Commerce
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_origine
                ligneList2("libelle") = g_Local.GetText("_#0235", "Origine contact")
                .Rows.Add(ligneList2)
                '-- Modif le 12/11/03 (Lot #002 - Demande #00185)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_mode_reglem
                ligneList2("libelle") = g_Local.GetText("_#1094", "Mode de règlement")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_echeance
                ligneList2("libelle") = g_Local.GetText("_#0362", "Echéance")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_validite
                ligneList2("libelle") = g_Local.GetText("_#1095", "Validité")
                .Rows.Add(ligneList2)
                '-- Modif 07/04/03
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_dern_etat
                ligneList2("libelle") = g_Local.GetText("_#0233", "Dernier état société")
                .Rows.Add(ligneList2)
            End If
            '-- Modif le 30/06/08
            ligneList2 = .NewRow
            ligneList2("id") = eSchemaTable.crmp_categorie_mem
            ligneList2("libelle") = g_Local.GetText("_#0303", "Catégorie mémo")
            .Rows.Add(ligneList2)
            If g_WinUser.Option_CRM_Acceder Then
                ' Action
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_produit_serv
                ligneList2("libelle") = g_Local.GetText("_#0238", "Ligne de produits")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_type_action
                ligneList2("libelle") = g_Local.GetText("_#0242", "Type d'action")
                .Rows.Add(ligneList2)
                '-- Modif le 25/03/2007 Tache #2318
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_fam_opport
                ligneList2("libelle") = g_Local.GetText("_#0565", "Famille d'opportunité")
                .Rows.Add(ligneList2)
                ' Opportunité
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_etape_vente
                ligneList2("libelle") = g_Local.GetText("_#0128", "Etape de vente")
                .Rows.Add(ligneList2)
                '-- Modif le 07/06/04 (Demande #00196)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_scenario_vent
                ligneList2("libelle") = g_Local.GetText("_#0223", "Scénario de vente")
                .Rows.Add(ligneList2)
                ligneList2 = .NewRow
                ligneList2("id") = eSchemaTable.crmp_scenario_det
                ligneList2("libelle") = "> " & g_Local.GetText("_#0224", "Détail scénario de vente")
                .Rows.Add(ligneList2)
            End If

        End With

        ' Binding and then setting SelectedIndex raises SelectedIndexChanged. _FormulaireCharge is
        ' still False during configuration, so no grid loads yet.
        With lis_Param1
            .DataSource = dt_TableParam1
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        With lis_Param2
            .DataSource = dt_TableParam2
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        ' The maintenance list has fixed items. Index 0 means automatic treatments and any other
        ' index means manual ones, matching Maintenance_Filtrer_Liste_Traitement.
        With lis_Param3
            .Items.Add(g_Local.GetText("_#0755", "Requêtes automatiques"))
            .Items.Add(g_Local.GetText("_#0756", "Requêtes manuelles"))
            .SelectedIndex = 0
        End With

    End Sub


    ''' <summary>
    ''' If the filter combo cannot be set up because its parent list is empty, the grid, title and
    ''' _Id_Table_Grille keep the previous table. Loading is guarded so that combo changes made
    ''' during setup do not refill data.
    ''' </summary>
    Private Sub Param_Charger_grille_1()

        Dim ligneListe As DataRow

        _FormulaireCharge = False

        ' The list is bound straight to the unsorted DataTable, so SelectedIndex is also the row
        ' index.
        ligneListe = CType(lis_Param1.DataSource, DataTable).Rows(lis_Param1.SelectedIndex)

        If Param_Charger_cbo_Filtre(CInt(ligneListe("id"))) Then
            _Id_Table_Grille = CType(ligneListe("id"), eSchemaTable)
            lbl_ts_Param_Titre.Text = CStr(ligneListe("libelle"))

            Param_Charger_Dataset()

            Param_Charger_grille()
        End If

        _FormulaireCharge = True

    End Sub


    ''' <summary>
    ''' Same steps as Param_Charger_grille_1 for the per-environment list. The data comes from the
    ''' layers of the environment selected in cbo_env.
    ''' </summary>
    Private Sub Param_Charger_grille_2()

        Dim ligneListe As DataRow

        _FormulaireCharge = False

        ligneListe = CType(lis_Param2.DataSource, DataTable).Rows(lis_Param2.SelectedIndex)

        If Param_Charger_cbo_Filtre(CInt(ligneListe("id"))) Then
            _Id_Table_Grille = CType(ligneListe("id"), eSchemaTable)
            lbl_ts_Param_Titre.Text = CStr(ligneListe("libelle"))

            Param_Charger_Dataset()

            Param_Charger_grille()
        End If

        _FormulaireCharge = True

    End Sub


    ''' <summary>
    ''' Four tables are shown one parent at a time: NAF codes by division, scenario details by
    ''' scenario, action types by family, and metadata elements by list. For these, the parent list
    ''' fills cbo_Filtre, its key becomes _Column_Filtre, and the first parent is selected so
    ''' Param_Charger_Dataset reads a valid value. Returns False with a message when the parent list
    ''' is empty; action families are bound without that check. Any other table hides the combo and
    ''' clears the filter.
    ''' </summary>
    Private Function Param_Charger_cbo_Filtre(ByVal p_Id_Table As Integer) As Boolean

        Dim result As Boolean = True
        Dim msg As String

        Select Case p_Id_Table

            ' Géographique : Division Naf
            Case eSchemaTable.crmp_naf
                ' The NAF table is filtered by its division, so the combo lists divisions.
                Dim ds_Temp As dsNafDivision0 = New dsNafDivision0
                _App_Cache.Fill_Liste_NafDivision(ds_Temp)
                If ds_Temp.Tables(0).Rows.Count = 0 Then
                    '-- Modif le 18/09/06 (PB #0051)
                    msg = g_Local.GetText("_#0304", "Il n'existe pas encore de Division Naf")
                    MsgBox(msg, MsgBoxStyle.Critical, "")
                    result = False
                Else
                    Me.ds_Filtre = ds_Temp
                    _Column_Filtre = "cod_naf_division"
                    With cbo_Filtre
                        ' Paramétrer les options d'affichage du combo
                        .LabelText = g_Local.GetText("_#0228", "Division NAF") & " :"
                        ' Alimente le combo principal
                        .DataSource = ds_Filtre.Tables(0)
                        .DisplayMember = "lib_naf_division"
                        .ValueMember = "cod_naf_division"
                        ' Sélectionner le 1er élément de sa liste
                        .Visible = True
                        ' Selecting the first parent raises the combo's change event, but callers
                        ' keep _FormulaireCharge False, so no refill happens here.
                        .SelectedIndex = 0
                    End With
                End If

                ' Opportunité : Scénario de ventes
            Case (eSchemaTable.crmp_scenario_det)
                ' A copy is bound, so the combo's rows stay separate from the layer's cached
                ' dataset.
                Dim ds_Temp As DataSet = _App_Cache.ds_ScenarioVent.Copy()
                If ds_Temp.Tables(0).Rows.Count = 0 Then
                    '-- Modif le 18/09/06 (PB #0051)
                    msg = g_Local.GetText("_#0305", "Il n'existe pas encore de Scénario de vente")
                    MsgBox(msg, MsgBoxStyle.Critical, "")
                    result = False
                Else
                    Me.ds_Filtre = ds_Temp
                    _Column_Filtre = "id_scenario_vente"
                    With cbo_Filtre
                        ' Paramétrer les options d'affichage du combo
                        .LabelText = g_Local.GetText("_#0223", "Scénario de vente") & " :"
                        ' Alimente le combo principal
                        .DataSource = ds_Filtre.Tables(0)
                        .DisplayMember = "lib_scenario_vente"
                        .ValueMember = "id_scenario_vente"
                        ' Sélectionner le 1er élément de sa liste
                        .Visible = True
                        .SelectedIndex = 0
                    End With
                End If

                ' Actions et commerce : Famille d'action
            Case (eSchemaTable.crmp_type_action)
                '-- Modif le 06/11/07 - Nouveauté V2.5
                _Column_Filtre = "id_famille_action"
                With cbo_Filtre
                    ' Paramétrer les options d'affichage du combo
                    .LabelText = g_Local.GetText("_#0243", "Famille d'action") & " :"
                    ' Alimente le combo principal
                    .DataSource = _App_Cache.dt_FamilleAction
                    .DisplayMember = "libelle"
                    .ValueMember = "id"
                    ' Sélectionner le 1er élément de sa liste
                    .Visible = True
                    .SelectedIndex = 0
                End With

                ' Méta Données : Liste pour Métadonnées
            Case eSchemaTable.crmp_meta_list_elt
                ' --Modif le 15/03/2007
                Dim ds_Temp As DataSet = _App_Meta.ds_MetaList.Copy()
                If ds_Temp.Tables(0).Rows.Count = 0 Then
                    '-- Modif le 18/09/06 (PB #0051)
                    msg = g_Local.GetText("_#0306", "Il n'existe pas encore de Liste pour métadonnées")
                    MsgBox(msg, MsgBoxStyle.Critical, "")
                    result = False
                Else
                    Me.ds_Filtre = ds_Temp
                    _Column_Filtre = "id_meta_list"
                    With cbo_Filtre
                        ' Paramétrer les options d'affichage du combo
                        .LabelText = g_Local.GetText("_#0307", "Liste métadonnées") & " :"
                        ' Alimente le combo principal
                        .DataSource = ds_Filtre.Tables(0)
                        .DisplayMember = "lib_meta_list"
                        .ValueMember = "id_meta_list"
                        ' Sélectionner le 1er élément de sa liste
                        .Visible = True
                        .SelectedIndex = 0
                    End With
                End If

                '-- Modif le 26/07/2003 (Demande 135)
                ' Autres tables
            Case Else
                '-- Modif le 22/10/03 (Lot #002 - Demande #00172)
                _Column_Filtre = ""
                ' The binding is cleared as well as hidden, so no stale parent values remain for
                ' SelectedValueMember.
                With cbo_Filtre
                    .LabelText = ""
                    .DataSource = Nothing
                    .DisplayMember = Nothing
                    .ValueMember = Nothing
                    .Visible = False
                End With
        End Select

        Return result

    End Function


    ''' <summary>
    ''' Chooses where the grid data comes from. The environment table reuses ds_ListeEnv itself, so
    ''' reloading environments also updates the grid. Geographic tables come from _App_Geo, and
    ''' metadata lists from _App_Meta's own dataset. The four filtered tables get a new typed
    ''' dataset filled for the value selected in cbo_Filtre, which Param_Charger_cbo_Filtre must
    ''' already have set. Everything else comes from the cache layer.
    ''' </summary>
    Private Sub Param_Charger_Dataset()

        With _Id_Table_Grille
            Select Case _Id_Table_Grille

                ' Général : Environnement
                Case eSchemaTable.crmp_env
                    '-- Modif le 26/07/2006 - Nouveauté v2.0
                    ds_ListeParam = ds_ListeEnv

                    ' Géographique : Pays, Codes Postaux, Communes Françaises et Surcharges de code postal
                Case eSchemaTable.crmp_pays, eSchemaTable.crmp_commune_fr, _
                                                  eSchemaTable.crmp_departem_fr, eSchemaTable.crmp_sect_geo, eSchemaTable.crmp_region_fr
                    ' Sales geographic sectors are also served by the geographic layer, although
                    ' their list entry is on the per-environment tab.
                    ds_ListeParam = _App_Geo.Get_Dataset(_Id_Table_Grille)

                    ' Géographique : Naf
                Case eSchemaTable.crmp_naf
                    ' A fresh typed dataset is created here. Later filter changes refill this same
                    ' instance in cbo_Filtre_SelectedIndexChanged.
                    ds_ListeParam = New dsNaf0
                    _App_Cache.Fill_Liste_Naf_ByDivision(CType(ds_ListeParam, dsNaf0), CStr(cbo_Filtre.SelectedValueMember))

                    ' Opportunité : Scénario de ventes
                Case eSchemaTable.crmp_scenario_det
                    ds_ListeParam = New dsScenarioDet1
                    _App_OpportEtape.Fill_Liste_ScenarioDet_ByScenario(CType(ds_ListeParam, dsScenarioDet1), CByte(cbo_Filtre.SelectedValueMember))

                    ' Actions et commerce : type d'action
                Case eSchemaTable.crmp_type_action
                    ds_ListeParam = New dsTypeAction0
                    _App_Cache.Fill_Liste_TypeAction_ByFamille(CType(ds_ListeParam, dsTypeAction0), CInt(cbo_Filtre.SelectedValueMember), False)

                    ' Méta Données : Listes pour Metadonnées
                Case eSchemaTable.crmp_meta_list
                    ' --Modif le 15/03/2007
                    ds_ListeParam = _App_Meta.ds_MetaList

                    ' Méta Données : Elements de la liste pour Metadonnées
                Case eSchemaTable.crmp_meta_list_elt
                    '--Modif le 15/03/2007
                    ds_ListeParam = New dsMetaListElt0
                    ' --Modif le 19/03/2007
                    _App_Meta.Fill_Liste_Meta_Elt_ByList(CType(ds_ListeParam, dsMetaListElt0), _
                            CInt(cbo_Filtre.SelectedValueMember), False, False)

                Case Else

                    ' Table par défaut 
                    '-- Modif 12/11/04 (Lot #002 - Demande #00191)
                    ds_ListeParam = _App_Cache.Get_Dataset(_Id_Table_Grille)

            End Select
        End With

    End Sub


    ''' <summary>
    ''' Refills the current dataset in place after a change, so the grid's binding to its first
    ''' table stays valid. p_sort_libelle True orders by label and False by num_ordre. Generic
    ''' tables receive either the prefix "lib_" or the column "num_ordre" as sort key. Environments
    ''' are refilled in ds_ListeEnv and rebound.
    ''' </summary>
    Private Sub Param_Recharger_Dataset(ByVal p_sort_libelle As Boolean)

        Select Case _Id_Table_Grille

            ' Général : Environnement
            Case eSchemaTable.crmp_env
                '-- Modif le 26/07/2006 - Nouveauté v2.0
                _App_Env.Fill_Liste_Env(ds_ListeEnv)
                ' ds_ListeEnv was filled in place, so the grid binding to its table still holds.
                ds_ListeParam = ds_ListeEnv

            Case eSchemaTable.crmp_type_action
                '-- Modif 01/11/06 (Nouveauté v2.5 - Familles d'actions #2183)
                _App_Cache.Fill_Liste_TypeAction_ByFamille(CType(ds_ListeParam, dsTypeAction0), CInt(cbo_Filtre.SelectedValueMember), p_sort_libelle)

            Case eSchemaTable.crmp_meta_list_elt
                '-- Modif le 15/03/2007
                _App_Meta.Fill_Liste_Meta_Elt_ByList(CType(ds_ListeParam, dsMetaListElt0), _
                        CInt(cbo_Filtre.SelectedValueMember), _
                        p_sort_libelle, False)

            Case Else

                '-- Modif 12/11/04 (Lot #002 - Demande #00191)
                _App_Generique.Fill_Liste_Generique_Triee(ds_ListeParam, CStr(IIf(p_sort_libelle, "lib_", "num_ordre")))

        End Select

    End Sub


    ''' <summary>
    ''' Builds the grid style for the current table in two passes over its columns. The first pass
    ''' counts hidden columns to size colonnes. The second fills one slot per visible column, in
    ''' column order. It also sets the ordering and id-0 flags and the toolbar states, and binds the
    ''' data last.
    ''' </summary>
    Private Sub Param_Charger_grille()

        Dim ligneListe As DataRow
        Dim col As DataColumn
        Dim colonnes() As VSDataGridTextBoxColumn
        Dim cmpt, cmpt_max As Integer
        Dim ts As New DataGridTableStyle
        Dim afficher_colonne As Boolean
        Dim table_orig As DataTable
        Dim flag_table_importable As Boolean
        Dim flag_table_ERPable As Boolean
        Dim col_offset As Integer

        ' col_offset starts at 1 because ReDim takes an upper bound. With 5 columns of which
        ' "annule" and "id_env" are hidden, col_offset ends at 3 and ReDim colonnes(2) yields 3
        ' slots for the 3 visible columns.
        col_offset = 1
        flag_table_importable = False
        flag_table_ERPable = False

        'Déterminer le nombre de colonnes à ne pas afficher
        table_orig = ds_ListeParam.Tables(0)
        flag_table_importable = Param_Definir_Si_Table_Importable()
        flag_table_ERPable = Param_Definir_Si_Table_Codifiable_ERP()

        'Déterminer si la table est ordonnée
        _Flag_Table_Ordonnee = False

        ' The columns counted as hidden here must not outnumber those the second loop hides.
        ' Unfilled slots stay at width 0 and are invisible, but a missing slot puts
        ' colonnes(cmpt_max) out of range. The second loop also hides action columns such as
        ' "id_priorite" that are not counted here; these only leave extra zero-width slots.
        With table_orig.Columns
            For Each col In table_orig.Columns
                Select Case col.ColumnName
                    Case "annule"
                        col_offset += 1
                    ' Scenario details carry num_ordre but are not user-ordered, so the column is
                    ' hidden and the ordering buttons stay disabled.
                    Case "num_ordre"
                        If table_orig.TableName = "crmp_scenario_det" Then
                            col_offset += 1
                        Else
                            _Flag_Table_Ordonnee = True
                        End If
                    Case "id_env"
                        If table_orig.TableName <> "crmp_env" Then
                            col_offset += 1
                        End If
                    Case "soundex_ville"
                        col_offset += 1
                    Case "id_etape_vente"
                        If table_orig.TableName = "crmp_scenario_det" Then
                            col_offset += 1
                        End If
                    Case "cod_sect_naf"
                        If table_orig.TableName = "crmp_naf" Then
                            col_offset += 1
                        End If
                    Case "id_scenario_vente"
                        If table_orig.TableName = "crmp_scenario_det" Then
                            col_offset += 1
                        End If
                    Case "id_famille_action"
                        col_offset += 1
                    Case "id_meta_list"
                        If table_orig.TableName = "crmp_meta_list_elt" Then
                            col_offset += 1
                        End If
                    Case "id_equipecom"
                        col_offset += 1
                    Case "cod_erp"
                        If Not flag_table_ERPable Then
                            col_offset += 1
                        End If
                End Select
            Next col
        End With

        ' Test si la table possède une ligne avec l'ID 0
        _Flag_Id_0_Existe = False
        ' The first column is taken as the key and compared as text, so both numeric and string
        ' keys are detected.
        With table_orig.Rows
            For Each ligneListe In table_orig.Rows
                If ligneListe(0).ToString() = "0" Then
                    _Flag_Id_0_Existe = True
                    Exit For
                End If
            Next
        End With

        'Afficher ou pas le toolstrip
        sep_ts_Param_Navigation.Visible = True
        btn_ts_Param_Monter.Visible = True
        btn_ts_Param_Descendre.Visible = True
        btn_ts_Param_Ordonner.Visible = True
        ' The ordering buttons are always visible on parameter tabs but enabled only for ordered
        ' tables. The maintenance tab hides them.
        btn_ts_Param_Monter.Enabled = _Flag_Table_Ordonnee
        btn_ts_Param_Descendre.Enabled = _Flag_Table_Ordonnee
        btn_ts_Param_Ordonner.Enabled = _Flag_Table_Ordonnee

        ' Communes, NAF divisions, NAF codes and countries accept no new rows from here.
        ' Modification stays enabled for every table.
        btn_ts_Param_Nouveau.Enabled = (table_orig.TableName <> "crmp_commune_fr") _
                                  And (table_orig.TableName <> "crmp_naf_division") _
                                  And (table_orig.TableName <> "crmp_naf") _
                                  And (table_orig.TableName <> "crmp_pays")

        btn_ts_Param_Modifier.Enabled = True

        ' Example: when replacement by id 0 is not allowed and the rows are {0, 5}, deleting 5
        ' would leave only the 0 row. Count > 2 is then required, so the button is disabled. With
        ' rows {0, 5, 7} it is enabled.
        Param_Definir_Si_Suppression_Autorisee(table_orig.TableName)
        If _Flag_Suppression_Autorisee Then
            If _Flag_Remplacement_Id_0_Autorise Then
                btn_ts_Param_Supprimer.Enabled = (table_orig.Rows.Count > 1)
            Else
                If _Flag_Id_0_Existe Then
                    btn_ts_Param_Supprimer.Enabled = (table_orig.Rows.Count > 2)
                Else
                    btn_ts_Param_Supprimer.Enabled = (table_orig.Rows.Count > 1)
                End If
            End If
        Else
            btn_ts_Param_Supprimer.Enabled = False
        End If

        ' Team management applies only to sales staff. The ERP import button is visible on every
        ' parameter table but enabled only when the environment and table allow import.
        btn_EquipeCom.Visible = (table_orig.TableName = "crmp_commercial")
        btn_ImportERP_2.Visible = True
        btn_ImportERP_2.Enabled = flag_table_importable

        'Définir le nombre de colonnes à afficher
        ReDim colonnes(table_orig.Columns.Count - col_offset)

        'Désactiver l'affichage des colonnes non visibles
        For cmpt = 0 To colonnes.GetUpperBound(0)
            ' Every slot is created at width 0 with the row-colour handler attached. The second
            ' loop widens only the slots it fills.
            colonnes(cmpt) = New VSDataGridTextBoxColumn(cmpt)
            colonnes(cmpt).Width = 0
            AddHandler colonnes(cmpt).CellFormat, AddressOf Gri_Param_FormatterCellules

        Next

        'TableStyle
        With gri_Param
            ' The grid style is replaced on every load, so columns from the previous table never
            ' remain.
            .TableStyles.Clear()
            .TableStyles.Add(ts)
        End With

        'Colonnes
        With ts

            .GridColumnStyles.AddRange(colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = ControlText
            ' The style applies only while MappingName equals the bound table's name.
            .MappingName = table_orig.TableName
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False

        End With

        'Ajouter les colonnes 1 par 1 en lisant la structure de la table
        cmpt_max = -1
        _ColumnName_Libelle = ""
        For Each col In table_orig.Columns

            'Déterminer si la colonne doit être affichée ou pas
            afficher_colonne = True
            ' Names are lowercased here but compared as written in the first loop, so both loops
            ' agree only for lowercase column names.
            Select Case col.ColumnName.ToLower
                'Général
                Case "annule"
                    afficher_colonne = False
                Case "num_ordre"
                    afficher_colonne = _Flag_Table_Ordonnee
                Case "id_env"
                    If table_orig.TableName <> "crmp_env" Then
                        afficher_colonne = False
                    End If
                Case "soundex_ville"
                    afficher_colonne = False
                Case "id_etape_vente", "id_scenario_vente"
                    If table_orig.TableName = "crmp_scenario_det" Then
                        afficher_colonne = False
                    End If
                Case "cod_sect_naf"
                    If table_orig.TableName = "crmp_naf" Then
                        afficher_colonne = False
                    End If
                Case "id_famille_action"
                    afficher_colonne = False
                Case "id_meta_list"
                    If table_orig.TableName = "crmp_meta_list_elt" Then
                        afficher_colonne = False
                    End If
                Case "id_equipecom"
                    afficher_colonne = False

                Case "id_etat_action", "id_priorite", _
                     "categorie", "sous_categorie", "nb_jour_action", _
                     "nb_jours_echeance"

                    afficher_colonne = False

                    ' PB #1461 et #1464
                Case "cod_erp"
                    afficher_colonne = flag_table_ERPable

            End Select

            If afficher_colonne Then
                'Incrémenter l'indice de colonnes
                cmpt_max += 1

                ' cmpt_max counts visible columns, so the n-th visible column of the table takes
                ' slot n.
                With colonnes(cmpt_max)
                    'Titre de la colonne affichée
                    .HeaderText = Formulaire_Get_Lib_Colonne(col.ColumnName, False)
                    'Colonne de la source
                    .MappingName = col.ColumnName
                    'Type de données
                    .DataColumnType = col.DataType
                    'Valeur Zéro visible
                    .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur

                    ' The first lib_ or objet column becomes the label column. Later ones are
                    ' shown but not used as the label.
                    If col.ColumnName.StartsWith("lib_") OrElse col.ColumnName.StartsWith("objet") Then
                        .Width = 132
                        .Autosize = True
                        If String.IsNullOrEmpty(_ColumnName_Libelle) Then
                            _ColumnName_Libelle = col.ColumnName
                        End If
                    ElseIf col.ColumnName = "ville" Then
                        .Width = 250
                        .Autosize = True
                    ElseIf (col.ColumnName.StartsWith("id_")) Then
                        .Width = 60
                        .TextAlignment = StringAlignment.Far
                    ElseIf (col.ColumnName.StartsWith("num_ordre")) Then
                        .Width = 60
                    ElseIf (col.ColumnName.StartsWith("recu")) Then
                        .Width = 50
                    Else
                        .Width = 80
                    End If

                End With

            End If

        Next col

        ' Widths are computed from the styles before the data source is bound.
        gri_Param.CalcAutosize()

        gri_Param.DataSource = ds_ListeParam.Tables(0)

    End Sub


    ''' <summary>
    ''' Environments can be deleted without any replacement. Scenario details and the first group
    ''' accept id 0 as replacement; the second group needs a non-zero replacement. Tables not listed
    ''' cannot be deleted at all.
    ''' </summary>
    Private Sub Param_Definir_Si_Suppression_Autorisee(ByVal p_nom_table As String)

        Select Case p_nom_table
            '-- Modif le 26/07/2006 - Nouveauté v2.0
            Case "crmp_ambiance", "crmp_categorie", _
             "crmp_suivi_affaire", "crmp_sect_activite", "crmp_sect_geo", _
             "crmp_origine", "crmp_dern_etat", _
             "crmp_civilite", "crmp_service", "crmp_titre", _
             "crmp_forme_juridi", "crmp_score", "crmp_type_etablis", _
             "crmp_niv_concur", "crmp_niv_interet", _
             "crmp_nationalite", "crmp_fam_opport"
                _Flag_Suppression_Autorisee = True
                _Flag_Remplacement_Autre_Id = True
                _Flag_Remplacement_Id_0_Autorise = True

            Case "crmp_produit_serv", "crmp_commercial", _
             "crmp_mode_reglem", "crmp_echeance", _
             "crmp_validite", _
             "crmp_relation", "crmp_categorie_mem", _
             "crmp_type_action", "crmp_scenario_vent", "crmp_motif_cloture"
                _Flag_Suppression_Autorisee = True
                _Flag_Remplacement_Autre_Id = True
                _Flag_Remplacement_Id_0_Autorise = False

            Case "crmp_env"
                _Flag_Suppression_Autorisee = True
                _Flag_Remplacement_Autre_Id = False
                _Flag_Remplacement_Id_0_Autorise = False

            Case "crmp_scenario_det"
                _Flag_Suppression_Autorisee = True
                _Flag_Remplacement_Autre_Id = True
                _Flag_Remplacement_Id_0_Autorise = True

            Case Else
                _Flag_Suppression_Autorisee = False
                _Flag_Remplacement_Autre_Id = False
                _Flag_Remplacement_Id_0_Autorise = False
        End Select

    End Sub


    ''' <summary>
    ''' Import applies only when the selected environment is ERP-enabled. _App_ERP then exists and
    ''' decides table by table.
    ''' </summary>
    Private Function Param_Definir_Si_Table_Importable() As Boolean

        Dim _Flag_Table_Importable As Boolean = False

        If _Flag_Env_Importable_ERP Then
            _Flag_Table_Importable = _App_ERP.Test_Table_Importable(_Id_Table_Grille)
        End If

        Return _Flag_Table_Importable

    End Function


    ''' <summary>
    ''' Decides for the environment selected in cbo_env whether ERP exchange is possible, stopping
    ''' at the first missing piece: no ERP code (null or empty), no remote ERP base, or a failed ERP
    ''' initialization. Only the first listed base is used. Each early exit clears _App_ERP along
    ''' with the flag, so later code can test the flag alone.
    ''' </summary>
    Private Sub Param_Definir_Si_Env_importable_ERP()

        Dim ds_base As New dsBase0
        Dim ligneBase As dsBase0.crmx_baseRow
        Dim ligneEnv As dsEnv0.crmp_envRow

        ' The lookup converts the combo value with CByte, so environment ids must fit in a byte.
        ligneEnv = ds_ListeEnv.crmp_env.FindByid_env(CByte(cbo_env.SelectedValueMember))

        If ligneEnv.Iscod_erpNull Then
            _App_ERP = Nothing
            _Flag_Env_Importable_ERP = False
            Exit Sub
        End If

        If ligneEnv.cod_erp.Length = 0 Then
            _App_ERP = Nothing
            _Flag_Env_Importable_ERP = False
            Exit Sub
        End If

        _App_Synchro.Fill_Liste_Base_ERP_sync_a_distance(ds_base)

        If ds_base.crmx_base.Rows.Count = 0 Then
            _App_ERP = Nothing
            _Flag_Env_Importable_ERP = False
            Exit Sub
        End If

        ' Only the first remote base row supplies the client type and base name.
        ligneBase = CType(ds_base.crmx_base.Rows(0), dsBase0.crmx_baseRow)

        _App_ERP = New claAppERP(ligneEnv.id_env, ligneEnv.cod_erp)

        If Not _App_ERP.Initialize_DataERP(ligneBase.type_client, _
                                           ligneBase.nom_base) Then
            _App_ERP = Nothing
            _Flag_Env_Importable_ERP = False
            Exit Sub
        End If
        _Flag_Env_Importable_ERP = True

    End Sub


    ''' <summary>
    ''' Order of tests: without the server GRC option no table is ERP-coded, not even environments.
    ''' With it, environments always show their ERP code. Other tables need an ERP-enabled
    ''' environment and the ERP layer's agreement. The result decides whether cod_erp is displayed
    ''' and passed as editable.
    ''' </summary>
    Private Function Param_Definir_Si_Table_Codifiable_ERP() As Boolean

        If Not g_AppLayer.Registry_Srv_Option_GRC Then
            Return False
        End If

        If _Id_Table_Grille = eSchemaTable.crmp_env Then
            Return True
        End If

        If Not _Flag_Env_Importable_ERP Then
            Return False
        End If

        Return _App_ERP.Test_Table_ERPable(_Id_Table_Grille)

    End Function


    ''' <summary>
    ''' Opens the entry dialog in creation mode over the shared dataset. After an environment is
    ''' created, environments and layers are reloaded and the general tab is shown. The grid of the
    ''' current tab is then rebuilt so the new row appears.
    ''' </summary>
    Private Sub Param_Nouveau()

        Dim fenetre As New frmAdminParamSaisie

        With fenetre

            'Centrer la fenetre detail sur le parent
            .StartPosition = FormStartPosition.CenterParent

            'Initialisation des params du form par passage
            .ds_ListeParam = Me.ds_ListeParam
            ._Titre = lbl_ts_Param_Titre.Text
            ._Idx_Param = 0
            ._Id_Env = CInt(cbo_env.SelectedValueMember)
            ._Column_Filtre = _Column_Filtre
            ' The parent key selected in cbo_Filtre is passed so the new row belongs to the parent
            ' currently shown.
            ._Id_Filtre = CInt(cbo_Filtre.SelectedValueMember)
            ._Flag_Table_ERPable = Param_Definir_Si_Table_Codifiable_ERP()

            '-- Modif. le 15/10/2007 (Demande #3035 aggrandissement formulaire types d'actions)
            If .Formulaire_Configurer(eModeSaisie.Creation) AndAlso _
                    .ShowDialog() = DialogResult.OK Then

                If Me._Id_Table_Grille = eSchemaTable.crmp_env Then
                    Param_Charger_Environnement()
                    Me.ongr_Param.SelectedTab = Me.ong_Param1
                End If

                _Flag_Modification_Effectuee = True

                'Mise à jour de la grille suite a modification
                If ongr_Param.SelectedTab Is ong_Param1 Then
                    Param_Charger_grille_1()
                ElseIf ongr_Param.SelectedTab Is ong_Param2 Then
                    Param_Charger_grille_2()
                End If
            End If

        End With

        fenetre.Dispose()
        fenetre = Nothing

    End Sub


    ''' <summary>
    ''' Edits the grid's current row in place. The dialog receives the same dataset and the row
    ''' index, so no grid reload is done here. Nothing opens when no row is selected.
    ''' </summary>
    Private Sub Param_Modifier()

        Dim fenetre As New frmAdminParamSaisie

        'Test de validité de ligne
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub

        With fenetre
            'Centrer la fenetre detail sur le parent
            .StartPosition = FormStartPosition.CenterParent

            'Initialisation des params du form par passage
            .ds_ListeParam = Me.ds_ListeParam
            ._Titre = lbl_ts_Param_Titre.Text
            ' The grid is bound to the unsorted table, so the grid row index is also the table row
            ' index.
            ._Idx_Param = Me.gri_Param.CurrentRowIndex
            ._Id_Env = CInt(cbo_env.SelectedValueMember)
            ._Column_Filtre = _Column_Filtre
            ._Id_Filtre = 0
            ._Flag_Table_ERPable = Param_Definir_Si_Table_Codifiable_ERP()

            '-- Modif. le 15/10/2007 (Demande #3035 aggrandissement formulaire types d'actions)
            If .Formulaire_Configurer(eModeSaisie.Modification) AndAlso _
                        .ShowDialog() = DialogResult.OK Then

                ' Only an environment edit reloads environments, so that the combo and layers
                ' follow renamed or recoded entries.
                If Me._Id_Table_Grille = eSchemaTable.crmp_env Then
                    Param_Charger_Environnement()
                End If
                _Flag_Modification_Effectuee = True
            End If

        End With

        fenetre.Dispose()
        fenetre = Nothing

    End Sub

    ''' <summary>
    ''' Routes deletion: scenario details are removed outright; environments are checked for
    ''' assigned users and then refresh the environment list and layers; other tables are cancelled
    ''' with replacement.
    ''' </summary>
    Private Sub Param_Supprimer()

        Select Case _Id_Table_Grille

            ' Opportunité : scénario de ventes
            Case eSchemaTable.crmp_scenario_det
                Param_Supprimer_ScenarioDet()

                ' Environnement
                '-- Modif le 26/07/2006 - Nouveauté DMP
            Case eSchemaTable.crmp_env
                Param_Supprimer_Env()
                Param_Charger_Environnement()
                Me.ongr_Param.SelectedTab = Me.ong_Param1

                ' Autres tables
            Case Else
                Param_Supprimer_Autres_Tables(_Id_Table_Grille)

        End Select

    End Sub


    ''' <summary>
    ''' Removes a scenario step as a real row deletion and sends only the changes to the opportunity
    ''' layer.
    ''' </summary>
    Private Sub Param_Supprimer_ScenarioDet()

        Dim ligneScenarioDet As dsScenarioDet1.crmp_scenario_detRow
        Dim reponse As MsgBoxResult
        Dim message As String
        Dim msg_titre As String

        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub

        ligneScenarioDet = _
                CType(Me.ds_ListeParam.Tables(0).Rows(Me.gri_Param.CurrentRowIndex), dsScenarioDet1.crmp_scenario_detRow)

        '-- Modif le 18/09/06 (PB #0212)
        msg_titre = g_Local.GetText("_#0212", "Suppression d'un paramétre")
        message = g_Local.GetText("_#0213", "%1 va être supprimé de la liste des paramètres.", _
                             ligneScenarioDet.lib_etape_vente) & vbCrLf & _
                             g_Local.GetText("_#0044", "Confirmez-vous ?")
        reponse = MsgBox(message, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, msg_titre)

        If reponse = MsgBoxResult.No Then Exit Sub

        ' The row is marked deleted in the dataset before the layer is called. GetChanges then
        ' carries just this deletion.
        ligneScenarioDet.Delete()

        ' Changes are accepted only when the layer reports success; otherwise its error text is
        ' shown.
        If _App_OpportEtape.Update_Liste_ScenarioDet(CType(ds_ListeParam.GetChanges, dsScenarioDet1)) Then
            ds_ListeParam.AcceptChanges()
            _Flag_Modification_Effectuee = True
        Else
            msg_titre = g_Local.GetText("_#0212", "Suppression d'un paramétre")
            message = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_OpportEtape.ErrorMsg
            MsgBox(message, MsgBoxStyle.Critical, msg_titre)
        End If

    End Sub


    ''' <summary>
    ''' An environment still assigned to a user is refused. Otherwise it follows the generic
    ''' cancellation, where no replacement is asked because environments do not allow one.
    ''' </summary>
    Private Sub Param_Supprimer_Env()

        Dim reponse As MsgBoxResult
        Dim message As String
        Dim msg_titre As String

        msg_titre = g_Local.GetText("_#0212", "Suppression d'un paramétre")
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub
        Dim ligneEnv As dsEnv0.crmp_envRow = CType(Me.ds_ListeParam.Tables(0).Rows(Me.gri_Param.CurrentRowIndex), dsEnv0.crmp_envRow)

        ' The check runs before any confirmation, so a refused environment never reaches the
        ' cancellation path.
        If _App_Env.Exists_1_User(ligneEnv.id_env) Then
            message = g_Local.GetText("_#1398", "Un ou plusieurs utilisateurs sont affectés à l'environnement '%1'.", _
                                       ligneEnv.lib_env) & vbCrLf & _
                                 g_Local.GetText("_#0501", "Cet élément ne peut pas être supprimé.")
            MsgBox(message, MsgBoxStyle.Exclamation, msg_titre)
            Exit Sub
        End If

        Param_Supprimer_Autres_Tables(_Id_Table_Grille)

    End Sub


    ''' <summary>
    ''' Deletes by cancelling: "annule" is set to 1 instead of removing the row. Id-0 rows are
    ''' refused, and so is deletion when no other row would remain as replacement. When replacement
    ''' is allowed, the user picks one, and cancelling the picker cancels the deletion. Changes go
    ''' to the generic layer. The synchronisation layer then receives the table id, the cancelled id
    ''' and the replacement (-1 when none), and the data is reloaded by order.
    ''' </summary>
    Private Sub Param_Supprimer_Autres_Tables(ByVal p_id_table As Integer)

        Dim id_annule As Integer = -1
        Dim id_remplacement As Integer = -1
        Dim libelle_annule As String = ""
        Dim libelle_remplacement As String = ""


        Dim reponse As MsgBoxResult
        Dim message As String
        Dim msg_titre As String
        Dim cmpt As Integer
        Dim num_ordre, num_ordre_mini As Integer


        msg_titre = g_Local.GetText("_#0212", "Suppression d'un paramétre")
        'Test de validité de ligne
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub

        'Rechercher l'Id
        Dim ligneListe As DataRow = Me.ds_ListeParam.Tables(0).Rows(Me.gri_Param.CurrentRowIndex)
        ' The key is converted to Integer, so the shown table's first column must hold a numeric
        ' value here.
        id_annule = CInt(ligneListe(0))
        ' _ColumnName_Libelle was set by Param_Charger_grille for the table currently shown.
        libelle_annule = CStr(ligneListe(_ColumnName_Libelle))

        'Si l'Id =0
        If id_annule = 0 Then
            MsgBox(g_Local.GetText("_#0501", "Cet élément ne peut pas être supprimé."), _
                MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        'Déterminer s'il y a une ligne id = 0 qui sera utilisée comme ligne de remplacement
        If Not _Flag_Remplacement_Id_0_Autorise Then
            ' Example: with an id-0 row present and 2 rows, 2 <= 2 refuses the deletion, since
            ' only the 0 row would remain.
            Dim num_ligne_zero As Integer = CInt(IIf(_Flag_Id_0_Existe, 2, 1))
            'Si elle ne doit pas être compté
            If Me.ds_ListeParam.Tables(0).Rows.Count <= num_ligne_zero Then
                MsgBox(g_Local.GetText("_#0501", "Cet élément ne peut pas être supprimé."), _
                    MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If
        End If

        'Si remplacement par un autre Id autorisé
        If _Flag_Remplacement_Autre_Id Then

            'Si la fenetre de remplacement n'est pas lancée ou annulée
            If Not Param_Ouvrir_Picker_Remplacement(id_annule, _
                                CStr(ligneListe(_ColumnName_Libelle)), _
                                id_remplacement, libelle_remplacement) Then
                MsgBox(g_Local.GetText("_#1384", "La suppression du paramètre est annulée."), _
                       MsgBoxStyle.Exclamation, "")
                Exit Sub
            End If
            'Construire le message de confirmation
            message = g_Local.GetText("_#0500", "'%1' va être supprimé de la liste des paramètres.", _
                                              libelle_annule) & vbCrLf & _
                      g_Local.GetText("_#1385", "Il sera remplacé par : '%1'", libelle_remplacement) & vbCrLf & _
                      g_Local.GetText("_#0044", "Confirmez-vous ?")
        Else
            'Construire le message de confirmation
            message = g_Local.GetText("_#0500", "'%1' va être supprimé de la liste des paramètres.", _
                                             libelle_annule) & vbCrLf & _
                      g_Local.GetText("_#0044", "Confirmez-vous ?")

        End If

        reponse = MsgBox(message, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, msg_titre)
        If reponse = MsgBoxResult.No Then Exit Sub

        '-- Modif le 16 mars 2007 - Nouveauté Meta-Données
        ligneListe.Item("annule") = 1

        ' For ordered tables, later rows close the gap. Deleting num_ordre 3 among 1 to 5 turns 4
        ' and 5 into 3 and 4, while the cancelled row keeps its 3.
        If _Flag_Table_Ordonnee Then

            num_ordre = CInt(ligneListe.Item("num_ordre"))

            For cmpt = 0 To Me.ds_ListeParam.Tables(0).Rows.Count - 1

                ligneListe = Me.ds_ListeParam.Tables(0).Rows(cmpt)

                num_ordre_mini = CInt(ligneListe.Item("num_ordre"))

                'Si l'élément est supérieur au num_ordre d'annulation, on décrémente
                If num_ordre_mini > num_ordre Then
                    ' Rows with a num_ordre at or below the deleted one are left untouched.
                    ligneListe.Item("num_ordre") = num_ordre_mini - 1
                End If
            Next
        End If

        '-- App. PB #1454
        _App_Generique.Update_Liste_Generique(Me.ds_ListeParam.GetChanges)

        _Flag_Modification_Effectuee = True

        ' The table id is sent as text; id_remplacement stays -1 when no picker was shown.
        _App_Synchro.Traitement_Annuler_Parametre(CStr(p_id_table), _
                                                  id_annule, id_remplacement)

        'Mise à jour de la grille suite a modification
        'Modif 13/02/2007 - (PB #2175)
        Param_Recharger_Dataset(False)

    End Sub

    ''' <summary>
    ''' Returns -1 when the user confirmed a replacement and 0 otherwise, including while the form
    ''' is still loading. The caller applies Not to this Integer, which is bitwise: Not -1 is 0
    ''' (proceed) and Not 0 is -1 (cancel). Only these two values keep that test correct; returning
    ''' 1 would give -2 and count as cancelled.
    ''' </summary>
    Private Function Param_Ouvrir_Picker_Remplacement(ByVal p_Id_Annule As Integer, _
                                                      ByVal p_Libelle_Annule As String, _
                                                      ByRef p_Id_Remplacement As Integer, _
                                                      ByRef p_Libelle_Remplacement As String) As Integer

        Dim fenetre As New frmAdminParamRemp

        If Not _FormulaireCharge Then Exit Function

        With fenetre

            'Initialisation des params du form par passage
            .ds_ListeParam = ds_ListeParam
            ._ColumnName_Libelle = _ColumnName_Libelle
            ._Id_Annule = p_Id_Annule
            ._Libelle_Annule = p_Libelle_Annule
            ._Flag_Remplacement_0_Autorise = _Flag_Remplacement_Id_0_Autorise
            .Formulaire_Configurer()

            ' The dialog works on the grid's dataset and label column. The chosen id and label
            ' come back only on OK.
            If .ShowDialog() = DialogResult.OK Then
                'Récupérer le traitement de la fenêtre
                p_Id_Remplacement = ._Id_Remplacement
                p_Libelle_Remplacement = ._Libelle_Remplacement
                .Dispose()

                Return -1
            Else
                .Dispose()
                Return 0
            End If

        End With

    End Function

    ''' <summary>
    ''' Swaps num_ordre between the current row and the next row (p_Descendre True) or the previous
    ''' one. Grid indexes serve as table indexes because the grid is bound to the unsorted table
    ''' with sorting disabled. Example: rows at indexes 2 and 3 with orders 3 and 4, moved down, get
    ''' 4 and 3; after the reload by order, the moved row sits at index 3, which is then selected.
    ''' </summary>
    Public Sub Param_Echanger_Ordre(ByVal p_Descendre As Boolean)

        Dim num_ordre_mini As Integer
        Dim ligneMini As DataRow
        Dim ligneMaxi As DataRow
        Dim indexMini As Integer
        Dim indexMaxi As Integer

        'Si la ligne grille est pas sélectionnée
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub
        'Si on monte et que l'on est à la première ligne
        If Me.gri_Param.CurrentRowIndex = 0 And p_Descendre = False Then Exit Sub
        'Si on descend et que l'on est à la dernière ligne
        If Me.gri_Param.CurrentRowIndex = Me.ds_ListeParam.Tables(0).Rows.Count - 1 And p_Descendre = True Then Exit Sub


        'definir les index basé sur la ligne courante
        indexMini = Me.gri_Param.CurrentRowIndex
        indexMaxi = CInt(IIf(p_Descendre, Me.gri_Param.CurrentRowIndex + 1, Me.gri_Param.CurrentRowIndex - 1))

        ' Rows with id 0 never swap, so the zero entry keeps its place.
        ligneMini = Me.ds_ListeParam.Tables(0).Rows(indexMini)
        ligneMaxi = Me.ds_ListeParam.Tables(0).Rows(indexMaxi)

        'Si le type d'ID est un varchar
        If Me.ds_ListeParam.Tables(0).Columns(0).DataType Is GetType(String) Then
            'On teste si ce sont des id_zéro
            If ligneMini(0) = "0" Or ligneMaxi(0) = "0" Then
                'Si y-a au moins une autre ligne
                'Et que l'on est sur la première ligne
                If (Me.ds_ListeParam.Tables(0).Rows.Count > 1 _
                    And Me.gri_Param.CurrentRowIndex = 0) Then
                    ' With the zero row at the top, the selection moves to the row below instead.
                    Me.gri_Param.Select(1)
                End If
                Exit Sub
            End If
            'Si le type d'ID est un int
        Else
            'On teste si ce sont des id_zéro
            If ligneMini(0) = 0 Or ligneMaxi(0) = 0 Then
                'Si y-a au moins une autre ligne
                'et que l'on est sur la première ligne
                If Me.ds_ListeParam.Tables(0).Rows.Count > 1 _
                        And Me.gri_Param.CurrentRowIndex = 0 Then
                    Me.gri_Param.Select(1)
                End If
                Exit Sub
            End If
        End If


        num_ordre_mini = CInt(ligneMini.Item("num_ordre"))

        'Inverser les numéro d'ordre
        ligneMini.Item("num_ordre") = ligneMaxi.Item("num_ordre")
        ' Only these two rows change, so GetChanges sends just the swap.
        ligneMaxi.Item("num_ordre") = num_ordre_mini

        '-- App. PB #1454
        _App_Generique.Update_Liste_Generique(Me.ds_ListeParam.GetChanges)

        _Flag_Modification_Effectuee = True

        'Mise à jour de la grille suite a modification
        'Modif 13/02/2007 - (PB #2175)
        Param_Recharger_Dataset(False)
        ' The neighbour index is selected after the reload, so the selection follows the moved
        ' row.
        Me.gri_Param.Select(indexMaxi)

    End Sub

    ''' <summary>
    ''' Moves the row whose num_ordre equals _Num_Ordre_Original to p_Num_ordre_demande and shifts
    ''' the rows in between. Moving 5 to 2 turns 2, 3, 4 into 3, 4, 5 and turns 5 into 2. Moving 2
    ''' to 5 turns 3, 4, 5 into 2, 3, 4 and turns 2 into 5. Equal values change nothing.
    ''' </summary>
    Public Sub Param_Deplacer_Ordre(ByVal p_Num_ordre_demande As Integer)

        Dim cmpt As Integer
        Dim num_ordre As Integer
        Dim deplacement_vers_haut As Boolean

        'Vérifier si le num_ordre à éditer est le même que l'original
        If _Num_Ordre_Original = p_Num_ordre_demande Then
            Exit Sub
        ElseIf _Num_Ordre_Original < p_Num_ordre_demande Then
            deplacement_vers_haut = False
        Else
            deplacement_vers_haut = True

        End If

        'Editer les num_ordre des autre lignes
        If deplacement_vers_haut Then
            ' Each row is visited once, so the tests see its value before any change made in this
            ' loop.
            For cmpt = 0 To Me.ds_ListeParam.Tables(0).Rows.Count - 1
                'Récupèrer le Num_ordre
                num_ordre = CInt(ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre"))
                'On incrémente les lignes situés entre les 2 ordres de déplacement
                If num_ordre >= p_Num_ordre_demande And num_ordre < _Num_Ordre_Original Then
                    'incrémenter du num_ordre_demandé jusqu'à l'original
                    ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre") = num_ordre + 1
                    'Affecter le nouvel ordre
                ElseIf num_ordre = _Num_Ordre_Original Then
                    ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre") = p_Num_ordre_demande
                End If
            Next cmpt
        Else
            ' The shift covers orders above the original up to and including the requested one.
            For cmpt = 0 To Me.ds_ListeParam.Tables(0).Rows.Count - 1
                'Récupèrer le Num_ordre
                num_ordre = CInt(ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre"))
                'On décrémente toutes les lignes situées entres les 2 ordres de déplacement
                If num_ordre <= p_Num_ordre_demande _
                        And num_ordre > _Num_Ordre_Original Then
                    'décrémenter du num_ordre_demandé jusqu'à l'original
                    ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre") = num_ordre - 1
                    'Affecter le nouvel ordre
                ElseIf num_ordre = _Num_Ordre_Original Then
                    ds_ListeParam.Tables(0).Rows(cmpt).Item("num_ordre") = p_Num_ordre_demande
                End If
            Next cmpt
        End If

        '-- App. PB #1454
        _App_Generique.Update_Liste_Generique(Me.ds_ListeParam.GetChanges)

        _Flag_Modification_Effectuee = True

        'Mise à jour de la grille suite a modification
        'Modif 13/02/2007 - (PB #2175)
        Param_Recharger_Dataset(False)

    End Sub

    ''' <summary>
    ''' Renumbers the list alphabetically. The data is reloaded sorted by label, then rows receive
    ''' 1, 2, 3 in that order while id-0 rows keep 0. Example: labels C, A, B plus a zero row give
    ''' A=1, B=2, C=3 and 0 for the zero row. The whole dataset is sent rather than only the
    ''' changes, and then reloaded by order.
    ''' </summary>
    Private Sub Param_Ordonner()

        Dim ligneTable As DataRow
        Dim compteur, cmpt, indice_id As Integer

        compteur = 0
        indice_id = 0

        ' The label sort must come first, since numbering follows the current row order.
        Param_Recharger_Dataset(True)

        'Déterminer si le type data de la table est caractère ou numérique
        indice_id = CInt(ds_ListeParam.Tables(0).Columns(0).ColumnName.StartsWith("id_"))

        'Pour chaque ligne du tableau visible à l'écran
        If indice_id Then
            ' indice_id holds CInt(True) = -1 when the key column's name starts with "id_"; the
            ' key is then compared with the number 0, otherwise with the text "0".
            For Each ligneTable In Me.ds_ListeParam.Tables(0).Rows
                'Déterminer si l'id est égal à 0
                If ligneTable(0) = 0 Then
                    ligneTable("num_ordre") = 0
                Else
                    compteur += 1
                    'Modification du num_ordre
                    'Modif 06/10/2003 (Lot #002 - Demande #165)
                    ligneTable("num_ordre") = compteur
                End If
            Next ligneTable
        Else
            For Each ligneTable In Me.ds_ListeParam.Tables(0).Rows
                'Déterminer si l'id est égal à 0
                If ligneTable(0) = "0" Then
                    ligneTable("num_ordre") = 0
                Else
                    compteur += 1
                    'Modification du num_ordre 
                    'Modif 06/10/2003 (Lot #002 - Demande #165)
                    ligneTable("num_ordre") = compteur
                End If
            Next ligneTable
        End If

        '-- App. PB #1454
        _App_Generique.Update_Liste_Generique(Me.ds_ListeParam)

        _Flag_Modification_Effectuee = True

        'Mise à jour de la grille suite a modification
        Param_Recharger_Dataset(False)

    End Sub

#End Region

#Region " FORMULAIRE AVEC ONGLET D'ADMINISTRATION DES ACTIONS DE MAINTENANCE "

    ''' <summary>
    ''' Reloads the maintenance tab in order: a fresh treatment list and view, the grid bound to the
    ''' view, then the filter and button states for the list selection. Guarded so that list changes
    ''' made during the reload do nothing.
    ''' </summary>
    Private Sub Maintenance_Charger_grille_3()

        _FormulaireCharge = False

        Maintenance_Charger_liste_traitement()

        Maintenance_Charger_grille()

        Maintenance_Filtrer_Liste_Traitement()

        _FormulaireCharge = True

    End Sub


    ''' <summary>
    ''' A new dataset and view are created each time, so the grid always shows the server's current
    ''' treatments.
    ''' </summary>
    Private Sub Maintenance_Charger_liste_traitement()

        Me.ds_ListeTraitement = New dsTraitement0
        Me.dv_ListeTraitement = New DataView

        _App_Synchro.Fill_Liste_Traitement(ds_ListeTraitement)

        ' The view must point at the table before the grid binds to it and before a filter is
        ' applied.
        dv_ListeTraitement.Table = ds_ListeTraitement.crmx_traitement

    End Sub


    ''' <summary>
    ''' Treatments are told apart by the "MAN_" code prefix. In a DataView filter only % and * are
    ''' wildcards, so the underscore matches literally. For automatic treatments, the new, modify
    ''' and delete buttons are disabled. Manual ones allow creation, and allow modify or delete only
    ''' after a treatment has been created in this window.
    ''' </summary>
    Private Sub Maintenance_Filtrer_Liste_Traitement()

        Select Case Me.lis_Param3.SelectedIndex

            ' Traitements automatiques
            Case 0
                dv_ListeTraitement.RowFilter = "code_traitement NOT LIKE 'MAN_%'"
                btn_ts_Param_Nouveau.Enabled = False
                btn_ts_Param_Modifier.Enabled = False
                btn_ts_Param_Supprimer.Enabled = False

                ' Traitements manuels
            Case Else
                dv_ListeTraitement.RowFilter = "code_traitement LIKE 'MAN_%'"
                btn_ts_Param_Nouveau.Enabled = True
                btn_ts_Param_Modifier.Enabled = _Flag_Traitement_Manuel_Cree
                btn_ts_Param_Supprimer.Enabled = _Flag_Traitement_Manuel_Cree

        End Select

        ' The newest session comes first, and within a session codes are in descending order.
        dv_ListeTraitement.Sort = "id_session DESC, code_traitement DESC"

        'Déterminer si y-a des lignes dans le DataView
        If dv_ListeTraitement.Count > 0 Then
            ' The first row is selected only when the filtered view has rows.
            Me.gri_Param.Select(0)
        End If

        lbl_ts_Param_Titre.Text = CStr(Me.lis_Param3.SelectedItem)

    End Sub


    ''' <summary>
    ''' Builds the maintenance grid with fixed columns for session, code and SQL. The ordering, team
    ''' and ERP buttons are hidden because they apply only to parameter tables.
    ''' </summary>
    Private Sub Maintenance_Charger_grille()

        Dim cmpt, cmpt_max As Integer
        Dim colonnes(2) As VSDataGridTextBoxColumn
        Dim ts As New DataGridTableStyle


        sep_ts_Param_Navigation.Visible = False
        btn_ts_Param_Monter.Visible = False
        btn_ts_Param_Descendre.Visible = False
        btn_ts_Param_Ordonner.Visible = False
        btn_EquipeCom.Visible = False
        btn_ImportERP_2.Visible = False

        'Désactiver l'affichage des colonnes non visibles
        For cmpt_max = 0 To colonnes.GetUpperBound(0)
            colonnes(cmpt_max) = New VSDataGridTextBoxColumn(cmpt_max)
            colonnes(cmpt_max).Width = 0
            AddHandler colonnes(cmpt_max).CellFormat, AddressOf Gri_Traitement_FormatterCellules
        Next

        'TableStyle
        With gri_Param
            .TableStyles.Clear()
            .TableStyles.Add(ts)
        End With

        'Colonnes
        With ts
            .GridColumnStyles.AddRange(colonnes)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = ControlText
            ' This matches the view's table, so the style applies when the grid is bound to the
            ' view.
            .MappingName = "crmx_traitement"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = False
        End With

        With colonnes(0)
            .HeaderText = g_Local.GetText("_#0862", "Session")
            .MappingName = "id_session"
            .ColumnType = eTextBoxColumnType.Integer
            .TextAlignment = StringAlignment.Far
            .ZeroValue = eTextBoxZero.Afficher_0_comme_une_valeur
            .ReadOnly = True
            .Width = 50
        End With

        With colonnes(1)
            .HeaderText = g_Local.GetText("_#0863", "Code traitement")
            .MappingName = "code_traitement"
            .ColumnType = eTextBoxColumnType.Text
            .ReadOnly = True
            .Width = 180
        End With

        With colonnes(2)
            .HeaderText = g_Local.GetText("_#0868", "Requête SQL")
            .MappingName = "requete_sql"
            .ColumnType = eTextBoxColumnType.Text
            .ReadOnly = True
            .Autosize = True
        End With

        gri_Param.CalcAutosize()

        gri_Param.DataSource = dv_ListeTraitement

    End Sub


    ''' <summary>
    ''' Creating a manual treatment requires an access code, compared to a value computed from
    ''' today's date; a wrong code stops here. The SQL entered in the dialog is shown for
    ''' confirmation and then added through the synchronisation layer. This enables modify and
    ''' delete for manual treatments and marks the session as modified.
    ''' </summary>
    Private Sub Maintenance_Nouveau_Traitement()

        Dim fenetre As New frmAdminTraitement
        Dim chaine, mdp As String

        mdp = InputBox(g_Local.GetText("_#0927", "Entrez le mot de passe fourni par Nordalis") & " : ", g_Local.GetText("_#0890", "Nouveau traitement"))

        If Val(mdp) <> ((Today.Year + Today.Month) + Today.Day) * 77 Then
            MsgBox(g_Local.GetText("_#1220", "mot de passe invalide."))
            Exit Sub
        End If

        With fenetre

            'Centrer la fenetre detail sur le parent
            .StartPosition = FormStartPosition.CenterParent

            'Initialisation des params du form par passage
            .App_Synchro = _App_Synchro
            .Chaine_SQL = ""
            .Formulaire_Configurer(eModeSaisie.Creation)

            If .ShowDialog() <> DialogResult.OK Then
                fenetre.Dispose()
                Exit Sub
            End If

        End With

        fenetre.Dispose()

        ' The SQL text is read from the dialog after it has closed.
        chaine = g_Local.GetText("_#1241", "La requête :%/'%1'%/ va être ajoutée à la liste des traitements.", fenetre.Chaine_SQL) & vbCrLf & _
                 g_Local.GetText("_#0044", "Confirmez-vous ?")

        If MsgBox(chaine, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, g_Local.GetText("_#0890", "Nouveau traitement")) = MsgBoxResult.No Then Exit Sub

        _App_Synchro.Traitement_Ajouter_Manuel(fenetre.Chaine_SQL)
        _Flag_Traitement_Manuel_Cree = True
        _Flag_Modification_Effectuee = True

        Maintenance_Charger_grille_3()

    End Sub


    ''' <summary>
    ''' The row is read through the view, matching the grid's filtered and sorted order. After OK,
    ''' the text is sent back under the same code and the tab is reloaded.
    ''' </summary>
    Private Sub Maintenance_Modifier_Traitement()

        Dim fenetre As New frmAdminTraitement
        Dim ligneTraitement As dsTraitement0.crmx_traitementRow

        'Test de validité de ligne
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub

        ' Grid indexes point into dv_ListeTraitement, not into the table.
        ligneTraitement = CType(dv_ListeTraitement.Item(gri_Param.CurrentRowIndex).Row, dsTraitement0.crmx_traitementRow)

        With fenetre

            'Centrer la fenetre detail sur le parent
            .StartPosition = FormStartPosition.CenterParent

            'Initialisation des params du form par passage
            .App_Synchro = _App_Synchro
            .Chaine_SQL = ligneTraitement.requete_sql

            ' A treatment from another session opens read-only; one from the current session can
            ' be edited.
            If ligneTraitement.id_session <> _App_Synchro.Id_Session Then
                .Formulaire_Configurer(eModeSaisie.Consultation)
            Else
                .Formulaire_Configurer(eModeSaisie.Modification)
            End If

            If .ShowDialog() <> DialogResult.OK Then
                fenetre.Dispose()
                Exit Sub
            End If

        End With

        fenetre.Dispose()

        _App_Synchro.Traitement_Modifier_Manuel(ligneTraitement.code_traitement, fenetre.Chaine_SQL)

        Maintenance_Charger_grille_3()

    End Sub


    ''' <summary>
    ''' Only treatments of the current session can be deleted; others are refused before any
    ''' confirmation. On success the tab is reloaded; otherwise the layer's error text is shown.
    ''' </summary>
    Private Sub Maintenance_Supprimer_Traitement()

        Dim ligneTraitement As dsTraitement0.crmx_traitementRow
        Dim reponse As MsgBoxResult
        Dim message As String
        Dim msg_titre As String

        'Test de validité de ligne
        If Me.gri_Param.CurrentRowIndex = -1 Then Exit Sub

        ligneTraitement = CType(dv_ListeTraitement.Item(gri_Param.CurrentRowIndex).Row, dsTraitement0.crmx_traitementRow)

        ' Test si traitement existe encore
        If ligneTraitement.id_session <> _App_Synchro.Id_Session Then
            MsgBox(g_Local.GetText("_#0501", "Cet élément ne peut pas être supprimé."), MsgBoxStyle.Exclamation, "")
            Exit Sub
        End If

        'Construire le message de confirmation
        msg_titre = g_Local.GetText("_#1242", "Suppression d'un traitement")
        message = g_Local.GetText("_#1386", "%1 va être supprimé de la liste des traitements.", _
                                          ligneTraitement.code_traitement) & vbCrLf & _
                  g_Local.GetText("_#0044", "Confirmez-vous ?")

        reponse = MsgBox(message, MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.Critical, msg_titre)
        If reponse = MsgBoxResult.No Then Exit Sub

        'Supprimer le traitement
        If _App_Synchro.Traitement_Supprimer_Manuel(ligneTraitement.code_traitement) Then
            'Recharger la grille et le filtre
            Maintenance_Charger_grille_3()
        Else
            message = g_Local.GetText("_#0051", "Suppression impossible") & " : " & _App_Synchro.ErrorMsg
            MsgBox(message, MsgBoxStyle.Critical, msg_titre)
        End If

    End Sub

#End Region

#Region " EVENEMENTS DES CONTROLES "

    ''' <summary>
    ''' Applies the grid's row brushes to each parameter cell.
    ''' </summary>
    Private Sub Gri_Param_FormatterCellules(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Param.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Same row brushes, plus blue text for rows of the current session.
    ''' </summary>
    Private Sub Gri_Traitement_FormatterCellules(ByVal sender As System.Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)

        gri_Param.SetRowBrushes(e)
        ' Column 0 of the maintenance grid is id_session.
        If gri_Param.Item(e.Row, 0) = _App_Synchro.Id_Session Then
            e.ForeBrush = Brushes.Blue
        End If
    End Sub

    ''' <summary>
    ''' On the maintenance tab a double-click always opens the treatment, which itself decides
    ''' between viewing and editing. Elsewhere it edits only while Modify is enabled.
    ''' </summary>
    Private Sub gri_Param_DoubleClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Param.DoubleClick

        If ongr_Param.SelectedTab Is ong_Param3 Then
            Maintenance_Modifier_Traitement()
        ElseIf btn_ts_Param_Modifier.Enabled Then
            Param_Modifier()
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking empty grid space creates an entry when New is enabled, on whichever tab is
    ''' shown.
    ''' </summary>
    Private Sub gri_Param_BackgroundDoubleClick() Handles gri_Param.BackgroundDoubleClick

        If btn_ts_Param_Nouveau.Enabled Then
            If ongr_Param.SelectedTab Is ong_Param3 Then
                Maintenance_Nouveau_Traitement()
            Else
                Param_Nouveau()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The clicked cell's text becomes the grid tooltip, so long labels can be read; null cells
    ''' keep the previous tooltip.
    ''' </summary>
    Private Sub gri_Param_LeftClick(ByVal sender As Object, ByVal e As CalreVo.Controls.VSCellPositionEventArgs) Handles gri_Param.LeftClick

        If Not IsDBNull(gri_Param.Item(e.Row, e.Column)) Then
            _ToolTip.SetToolTip(gri_Param, CStr(gri_Param.Item(e.Row, e.Column)))
        End If

    End Sub

    ''' <summary>
    ''' A click reloads even when the entry was already selected, which the guarded index change
    ''' below does not do.
    ''' </summary>
    Private Sub lis_Param1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param1.Click

        Param_Charger_grille_1()

    End Sub

    ''' <summary>
    ''' Index changes made while loading are ignored through _FormulaireCharge.
    ''' </summary>
    Private Sub lis_Param1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param1.SelectedIndexChanged

        If _FormulaireCharge Then
            Param_Charger_grille_1()
        End If

    End Sub

    Private Sub lis_Param2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param2.Click

        Param_Charger_grille_2()

    End Sub

    Private Sub lis_Param2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param2.SelectedIndexChanged

        If _FormulaireCharge Then
            Param_Charger_grille_2()
        End If

    End Sub

    Private Sub lis_Param3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param3.Click

        Maintenance_Filtrer_Liste_Traitement()

    End Sub

    Private Sub lis_Param3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lis_Param3.SelectedIndexChanged

        If _FormulaireCharge Then
            Maintenance_Filtrer_Liste_Traitement()
        End If

    End Sub


    ''' <summary>
    ''' Changing environment rebuilds every environment-bound layer for the new id, rechecks ERP
    ''' availability and reloads the per-environment grid.
    ''' </summary>
    Private Sub cbo_Env_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_env.SelectedIndexChanged

        If _FormulaireCharge Then
            _App_Generique = New claAppGenerique(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User)
            _App_Cache = New claAppCache(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User, True)
            _App_Geo = New claAppGeo(CInt(cbo_env.SelectedValueMember))
            _App_Meta = New claAppMeta(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User, Nothing)
            _App_OpportEtape = New claAppOpportEtape(CInt(cbo_env.SelectedValueMember), g_WinUser.ID_User)
            Param_Definir_Si_Env_importable_ERP()
            Param_Charger_grille_2()
        End If

    End Sub

    ''' <summary>
    ''' Refills the shown dataset in place for the new parent. The grid is bound to its table, so it
    ''' updates without rebuilding columns. Only the four filtered tables react.
    ''' </summary>
    Private Sub cbo_Filtre_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Filtre.SelectedIndexChanged

        If _FormulaireCharge Then

            Select Case _Id_Table_Grille

                ' Géographique : Division Naf
                Case eSchemaTable.crmp_naf
                    _App_Cache.Fill_Liste_Naf_ByDivision(CType(ds_ListeParam, dsNaf0), CStr(cbo_Filtre.SelectedValueMember))

                    ' Opportunité : Scénario de ventes
                Case eSchemaTable.crmp_scenario_det
                    _App_OpportEtape.Fill_Liste_ScenarioDet_ByScenario(CType(ds_ListeParam, dsScenarioDet1), CByte(cbo_Filtre.SelectedValueMember))

                    ' Actions et commerce : type d'action
                Case eSchemaTable.crmp_type_action
                    _App_Cache.Fill_Liste_TypeAction_ByFamille(CType(ds_ListeParam, dsTypeAction0), CInt(cbo_Filtre.SelectedValueMember), False)

                    ' Méta Données : Elements de la liste pour Metadonnées
                Case eSchemaTable.crmp_meta_list_elt
                    _App_Meta.Fill_Liste_Meta_Elt_ByList(CType(ds_ListeParam, dsMetaListElt0), _
                            CInt(cbo_Filtre.SelectedValueMember), False, False)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Each tab loads its own grid when selected; the maintenance tab loads the treatments.
    ''' </summary>
    Private Sub ongr_Param_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ongr_Param.SelectedIndexChanged

        If _FormulaireCharge Then
            If ongr_Param.SelectedTab Is ong_Param1 Then
                Param_Charger_grille_1()
            ElseIf ongr_Param.SelectedTab Is ong_Param2 Then
                Param_Charger_grille_2()
            ElseIf ongr_Param.SelectedTab Is ong_Param3 Then
                Maintenance_Charger_grille_3()
            End If
        End If

    End Sub

    ''' <summary>
    ''' The toolbar buttons act on treatments on the maintenance tab and on parameters on the other
    ''' tabs.
    ''' </summary>
    Private Sub btn_ts_Param_Nouveau_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Nouveau.Click

        If ongr_Param.SelectedTab Is ong_Param3 Then
            Maintenance_Nouveau_Traitement()
        Else
            Param_Nouveau()
        End If

    End Sub

    Private Sub btn_ts_Param_Modifier_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Modifier.Click

        If ongr_Param.SelectedTab Is ong_Param3 Then
            Maintenance_Modifier_Traitement()
        Else
            Param_Modifier()
        End If

    End Sub

    Private Sub btn_ts_Param_Supprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Supprimer.Click

        If ongr_Param.SelectedTab Is ong_Param3 Then
            Maintenance_Supprimer_Traitement()
        Else
            Param_Supprimer()
        End If

    End Sub

    ''' <summary>
    ''' Moving up passes p_Descendre False, which swaps with the previous row.
    ''' </summary>
    Private Sub btn_ts_Param_Monter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Monter.Click

        Param_Echanger_Ordre(False)

    End Sub

    Private Sub btn_ts_Param_Descendre_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Descendre.Click

        Param_Echanger_Ordre(True)

    End Sub

    Private Sub btn_ts_Param_Ordonner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ts_Param_Ordonner.Click

        Param_Ordonner()

    End Sub

#End Region

#Region " GESTION DES ECHANGES AVEC LE SERVEUR "


    ''' <summary>
    ''' Opens the server session. It creates the synchronisation layer, hooks its progress event and
    ''' shows the progress window before calling the server, so progress can be displayed. On
    ''' failure the window is closed and False is returned. On success the window stays for
    ''' Termine_Administration_Parametres.
    ''' </summary>
    Private Function Debute_Administration_Parametres() As Boolean
        ' Effectue tous les échanges avec le serveur
        ' pour lancer la synchronisation de l'utilisateur
        '============================================================

        _App_Synchro = New claAppSynchro(_oBag, g_WinUser.Option_CRM_Acceder)
        ' The handler reads _frmSynchro, so the window must be created before the server call
        ' below raises progress.
        AddHandler _App_Synchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        ' Ouvrir la fenêtre de progression de la synchro
        _frmSynchro = New frmSynchro
        With _frmSynchro
            .Text = g_Local.GetText("_#0418", "Progression de la synchronisation")
            .Formulaire_Configurer()
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        ' The layer call performs the actual exchange; its result alone decides whether the form
        ' opens.
        If Not _App_Synchro.Debute_Administration_Parametres() Then
            With _frmSynchro
                .Close()
                .Dispose()
            End With
            Me.Refresh()
            Return False
        End If

        Me.Refresh()
        Return True

    End Function


    ''' <summary>
    ''' Shows the progress window again and ends the session, sending the modification flag so the
    ''' server knows whether parameters changed. The window is then released.
    ''' </summary>
    Private Sub Termine_Administration_Parametres()
        ' Effectue tous les échanges avec le serveur
        ' pour terminer la synchronisation de l'utilisateur
        '============================================================

        If _App_Synchro Is Nothing Then

            MsgBox("Internal error : _App_Synchro n'est pas initialisé.")
            Exit Sub

        Else

            _frmSynchro.Show()
            _App_Synchro.Termine_Administration_Parametres(_Flag_Modification_Effectuee)

            With _frmSynchro
                .Close()
                .Dispose()
            End With

            Me.Refresh()
            ' Clearing the layer makes later progress events return early.
            _App_Synchro = Nothing

        End If
    End Sub

    ''' <summary>
    ''' Copies the layer's progress title, percentage and state into the window and refreshes it.
    ''' Calls are ignored once the layer has been released.
    ''' </summary>
    Private Sub f_Rafraichir_Fenetre_Progression()

        If _App_Synchro Is Nothing Then Exit Sub

        With _frmSynchro
            .TitreProgression = _App_Synchro.BasesProgression
            .PourcentageProgression = _App_Synchro.PourcentageProgression
            .EtatProgression = _App_Synchro.EtatProgression
            .ModifieEtatProgression()
        End With
    End Sub

    ''' <summary>
    ''' Closing runs OnClosing, which ends the server session.
    ''' </summary>
    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Opens team management for the selected environment. After OK the shown list is reloaded by
    ''' order and the session is marked modified.
    ''' </summary>
    Private Sub btn_EquipeCom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_EquipeCom.Click
        '-- Modif le 29/11/2007 - Nouveauté v2.5 (Demande #2183)

        ' Fenetre Admin Equipe Com
        Dim const_frmAdminEquipeCom As New frmAdminEquipeCom

        With const_frmAdminEquipeCom

            .StartPosition = FormStartPosition.CenterParent

            ' The team form receives the environment id selected in cbo_env.
            .Id_Env = CInt(cbo_env.SelectedValueMember)

            ' Ouvrir la fenêtre et si le dialogresul est OK 
            ' alors traiter la modification
            If .Formulaire_Configurer AndAlso _
                   .ShowDialog() = DialogResult.OK Then

                _Flag_Modification_Effectuee = True

                'Mise à jour de la grille suite a modification
                Param_Recharger_Dataset(False)

            End If
            .Dispose()

        End With

        const_frmAdminEquipeCom = Nothing

    End Sub

    ''' <summary>
    ''' Opens the ERP import for the shown table in the selected environment. A null ERP code is
    ''' passed as an empty string. After OK the grid data is reloaded by order.
    ''' </summary>
    Private Sub btn_ImportERP_x_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
                  Handles btn_ImportERP_2.Click

        '-- Modif le 05/01/2008 - Nouveauté DMP v2.5 (Synchro Outlook)

        Dim const_frmAdminParamERP As New frmAdminParamERP
        Dim ligneEnv As dsEnv0.crmp_envRow

        ligneEnv = ds_ListeEnv.crmp_env.FindByid_env(CByte(cbo_env.SelectedValueMember))

        With const_frmAdminParamERP

            .StartPosition = FormStartPosition.CenterParent

            ._Id_Env = ligneEnv.id_env
            ._Id_Table_Param = _Id_Table_Grille
            ._Nom_Table_Param = lbl_ts_Param_Titre.Text
            ' The dialog gets a copy, so the grid's dataset changes only through the reload that
            ' follows OK.
            .ds_ListeParam2 = ds_ListeParam.Copy()
            ._App_Synchro = _App_Synchro

            If ligneEnv.Iscod_erpNull Then
                ._Cod_ERP_Env = ""
            Else
                ._Cod_ERP_Env = ligneEnv.cod_erp
            End If

            ' Ouvrir la fenêtre et si le dialogresul est OK 
            ' alors traiter la modification
            If .Formulaire_Configurer AndAlso _
                   .ShowDialog() = DialogResult.OK Then

                _Flag_Modification_Effectuee = True

                'Mise à jour de la grille suite a modification
                Param_Recharger_Dataset(False)

            End If
            .Dispose()

        End With

        const_frmAdminParamERP = Nothing

    End Sub

#End Region


End Class
'</CLASS> ================================================================================
