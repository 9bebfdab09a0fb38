''' <summary>
''' Administration window for the local client database: after construction, Formulaire_Configurer
''' must be called with the bag, because it styles the grids, creates _App_Modif, builds the tab
''' pages that apply and then loads every list. Loading runs with _FormulaireCharge cleared, and the
''' combo, checkbox and tab handlers do nothing until it is set again, so events raised while
''' controls are being filled never trigger a reload. The modification list is shown as a
''' parent/child grid through a dataset relation; the file, table and ERP reference lists are each
''' bound to their own grid, and the table list is narrowed by name prefix through a DataView row
''' filter. Maintenance actions (save, compact, full rebuild with a progress window, drop of the
''' database) and print preview of the stats and tables pages also run from here. A successful drop
''' sets Flag_Base_droppee and closes the window.
''' </summary>
Public Class frmAdminClient
    Inherits System.Windows.Forms.Form

#Region "Déclaration des variables"
    ''' <summary>
    ''' Received in Formulaire_Configurer and handed on to the synchro object built for a rebuild
    ''' and to the server object built for a drop.
    ''' </summary>
    Private _oBag As ReflexClient.StorageArea.claBag
    ''' <summary>
    ''' Set only by Client_Drop_Base, after the drop has succeeded, and exposed through
    ''' Flag_Base_droppee.
    ''' </summary>
    Private _flag_Base_droppee As Boolean = False   'indique si la base a été droppée ou non
    ''' <summary>
    ''' Replaced by a new instance on every Modif_Charger_liste, so the grid is always rebound to a
    ''' fresh dataset.
    ''' </summary>
    Private ds_ListeModif As ReflexClient.StorageArea.dsModif2
    Private ds_ListeTable As DataSet
    ''' <summary>
    ''' Created once in Formulaire_Initialiser and refilled in place by Fill_Liste_Fichier on each
    ''' load, whereas dv_ListeFichier is recreated every time.
    ''' </summary>
    Private ds_ListeFichier As DataSet
    Private ds_ListeReferenceERP As ReflexClient.StorageArea.dsReferenceERP1
    Private dv_ListeModif As DataView
    Private dv_ListeTable As DataView
    Private dv_ListeFichier As DataView
    ''' <summary>
    ''' Data source of the table filter combo, with "libelle" as display column and "id" as value
    ''' column; rebuilt on every Init_Combobox_FiltreModifTable.
    ''' </summary>
    Private dt_FiltreModifTable As DataTable
    Private dt_FiltreModifColonne As DataTable
    ''' <summary>
    ''' Only non-Nothing while a rebuild is running; f_Rafraichir_Fenetre_Progression tests for
    ''' Nothing and returns early when no rebuild is in progress.
    ''' </summary>
    Private WithEvents _AppSynchro As ReflexClient.AppLayer.claAppSynchro
    Private _App_Modif As ReflexClient.AppLayer.claAppModif
    Private _frmSynchro As frmSynchro
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager
    Private _oSoundex As CalreVo.Kernel.claSoundex
    Private _Win_Print As claWin2Print
    ''' <summary>
    ''' False during any load or reload of the lists; combo, checkbox, tab click and key-box
    ''' validation handlers test it, so they ignore the events that loading raises.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    ''' <summary>
    ''' Guard against re-entry: resizing one tab page sets the size of the others, and each of those
    ''' raises Resize into the same handler.
    ''' </summary>
    Private _FormulaireResize As Boolean = False
#End Region

#Region "Déclaration des properties"
    Public Property Flag_Base_droppee() As Boolean
        Get
            Return _flag_Base_droppee
        End Get
        Set(ByVal value As Boolean)
            _flag_Base_droppee = value
        End Set
    End Property
#End Region

#Region "Initialisation des ressources du formulaire"
    ''' <summary>
    ''' InitializeComponent has to run first, because Formulaire_Initialiser writes to controls that
    ''' it creates.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' Creates empty datasets so that Formulaire_afficher_statut can count rows before any load has
    ''' run; the checkboxes are set while _FormulaireCharge is still False, so their CheckedChanged
    ''' handler does not filter anything yet.
    ''' </summary>
    Private Sub Formulaire_Initialiser()
        ds_ListeModif = New ReflexClient.StorageArea.dsModif2
        ds_ListeTable = New DataSet
        ds_ListeFichier = New DataSet
        ds_ListeReferenceERP = New ReflexClient.StorageArea.dsReferenceERP1

        txt_FiltreModifCleTable.BoxText = ""

        chk_FiltreTableData.Checked = True
        chk_FiltreTableParam.Checked = True
        Chk_FiltreTableCube.Checked = True
        chk_FiltreTableTech.Checked = True
        ' With the system box unchecked, Table_Filtrer_Liste builds a filter on the first load, so
        ' tables whose names do not start with crm are hidden by default.
        chk_FiltreTableSys.Checked = False
    End Sub

    ''' <summary>
    ''' Order matters: the grids are styled before any binding, and _App_Modif is created before the
    ''' filter combos and Client_Saisie_Charger need it. Once the tabs are built, the data is loaded
    ''' and the captions are set. Always returns True.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As ReflexClient.StorageArea.claBag) As Boolean
        _oBag = p_oBag

        ' The four grid setups only create table and column styles; they bind no data and do not
        ' use _App_Modif.
        Modif_Init_Grille()
        Table_Init_Grille()
        Fichier_Init_Grille()
        ReferenceERP_Init_Grille()

        ' Must come before Init_Combobox_FiltreModifTable and Client_Saisie_Charger, since both
        ' read through _App_Modif.
        _App_Modif = New ReflexClient.AppLayer.claAppModif
        _Win_Print = New claWin2Print(Me.PrintDocument1)

        'Construction du TabControl
        With Me.Ongr_AdminClient
            .SuspendLayout()
            ' All pages are removed and only the ones that apply are added back. The removed pages
            ' and their controls still exist, so the resize handler keeps sizing them.
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            .TabPages.Clear()
            'onglet General
            .TabPages.Add(Me.ong_General)    'client souhaitant tjrs avoir un onglet

            'onglet Stats & Tables
            If g_AppLayer.Stats_Dispo Then
                ' Stats and Tables pages exist only when statistics are available, which matches
                ' Client_Saisie_Charger loading their data only in that case.
                .TabPages.Add(Me.ong_Stats)
                .TabPages.Add(Me.ong_Tables)
            End If

            'onglet Modif
            .TabPages.Add(Me.ong_Modif)

            'onglet ReferenceERP
            If g_AppLayer.Base_ERP_Connectee Then
                .TabPages.Add(Me.ong_ReferenceERP)
                ' The owner-only option is offered only when no ERP base is connected, and the ERP
                ' reference page only when one is.
                chk_OwnerOnly.Visible = False
            Else
                chk_OwnerOnly.Visible = True
            End If

            'onglet Maintenance
            .TabPages.Add(Me.ong_Maintenance)

            ' General is selected first, a tab for which Formulaire_afficher_statut shows an empty
            ' status text.
            .SelectedTab = Me.ong_General
            .ResumeLayout()
        End With

        ' The table combo is filled before the column combo, because the column list is read for
        ' the table combo's selected value, and Modif_Charger_liste later reads both combos as
        ' filters.
        Init_Combobox_FiltreModifTable()
        Init_Combobox_FiltreModifColonne()
        Modif_Configurer_Filtres()

        ' Loads every list while _FormulaireCharge is False and sets it to True only at the end,
        ' which enables the interactive handlers.
        Client_Saisie_Charger()

        ' The two placeholders are filled, in order, with the server host and the server base name
        ' from the registry settings.
        Me.lbl_ComInitBaseClient.Text = g_Local.GetText("_#0001", _
            "Effacement de toutes les données de la base cliente, puis reconstruction de celle-ci à partir du serveur : %1/%2", _
            New String() {g_AppLayer.Registry_Srv_Host, g_AppLayer.Registry_Srv_Base})

        'traitement spécifique si la base est connectée à un ERP
        If g_AppLayer.Base_ERP_Connectee Then
            'la base cliente ne peut pas être detruite si elle connectée à un ERP
            chk_DropBase.Visible = False
            ' With an ERP connected only the drop controls are hidden, and the rebuild button gets
            ' a different caption.
            btn_DropBase.Visible = False
            lbl_DropBase.Visible = False
            btn_InitBaseClient.Text = g_Local.GetText("_#0153", "Reconstruction de la base ERP")
        End If

        'affichage du nom de la base cliente sur le formulaire
        Me.Text = g_Local.GetText("_#0002", "Administration de la base cliente %1", New String() {g_AppLayer.Nom_BaseClient})

        Return True
    End Function
#End Region

#Region "Rafraichissement de l'affichage, des listes"
    ''' <summary>
    ''' Clicking the tab control refreshes the status text for the tab now selected and repaints the
    ''' four grids, but only after loading has finished.
    ''' </summary>
    Private Sub Ongr_AdminClient_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Ongr_AdminClient.Click
        If _FormulaireCharge Then
            Formulaire_afficher_statut()
            Me.gri_ListeModif.Refresh()
            Me.gri_ListeTables.Refresh()
            Me.gri_ListeFichiers.Refresh()
            Me.gri_ListeReferenceERP.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' Builds the status text from the selected tab. Modif shows the parent row count, with a
    ''' warning appended once that count reaches 100; for example, 100 rows gives "100
    ''' enregistrements  (Lecture limitée à 100 enregistrements !)". The ERP tab shows its row
    ''' count, and every other tab clears the text.
    ''' </summary>
    Private Sub Formulaire_afficher_statut()
        If Me.Ongr_AdminClient.SelectedTab Is Me.ong_Modif Then
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", New String() {ds_ListeModif.crms_modif_e.Count})
            ' A count of exactly 100 is taken as a read that hit its limit, so both 100 and any
            ' higher count show the warning.
            If Me.ds_ListeModif.crms_modif_e.Rows.Count >= 100 Then
                bar_Statut.Text = bar_Statut.Text & _
                    "  (" & g_Local.GetText("_#0004", "Lecture limitée à %1 enregistrements !", New String() {ds_ListeModif.crms_modif_e.Count}) & ")"
            End If
        ElseIf Me.Ongr_AdminClient.SelectedTab Is Me.ong_ReferenceERP Then
            bar_Statut.Text = g_Local.GetText("_#0003", "%1 enregistrements", New String() {Me.ds_ListeReferenceERP.crms_reference_erp.Count})
        Else
            bar_Statut.Text = ""
        End If
    End Sub
#End Region

#Region "Définition de la grille des modif"
    ''' <summary>
    ''' All tab pages share this handler. The page that raised the event passes its size to the
    ''' Modif, Stats, Tables and ReferenceERP pages, which may be sized while removed from the tab
    ''' control, and then the four grids recompute their autosize columns and repaint. The nested
    ''' Resize events that these size changes raise find _FormulaireResize set and return at once.
    ''' </summary>
    Private Sub ong_ListeX_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles ong_Modif.Resize, ong_General.Resize, ong_Stats.Resize, ong_Tables.Resize, ong_ReferenceERP.Resize, ong_Maintenance.Resize, ong_Modif.Resize, ong_General.Resize
        If _FormulaireResize = False Then
            _FormulaireResize = True

            Me.ong_Modif.Size = CType(sender, TabPage).Size
            Me.ong_Stats.Size = CType(sender, TabPage).Size
            Me.ong_Tables.Size = CType(sender, TabPage).Size
            Me.ong_ReferenceERP.Size = CType(sender, TabPage).Size
            ' Column widths are recomputed only after the pages have their new size, so that
            ' autosize columns fill the new width.
            Me.gri_ListeModif.CalcAutosize()
            Me.gri_ListeFichiers.CalcAutosize()
            Me.gri_ListeTables.CalcAutosize()
            Me.gri_ListeReferenceERP.CalcAutosize()

            Me.gri_ListeModif.Refresh()
            Me.gri_ListeFichiers.Refresh()
            Me.gri_ListeTables.Refresh()
            Me.gri_ListeReferenceERP.Refresh()

            ' Cleared only at the end, so any Resize raised while sizing is ignored as a whole.
            _FormulaireResize = False
        End If
    End Sub
#End Region

#Region "Chargement des infos dans le formulaire"
    ''' <summary>
    ''' Fills the General tab from the registry values held by g_AppLayer and then loads every list
    ''' that applies, with the layout suspended and the wait cursor shown.
    ''' </summary>
    Private Sub Client_Saisie_Charger()

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Me.SuspendLayout()
        _FormulaireCharge = False
        ' Onglet General
        txt_BaseName.BoxText = g_AppLayer.Nom_BaseClient
        txt_BaseDescription.BoxText = g_AppLayer.Registry_Cli_Base_Description
        txt_IdBase.BoxText = g_AppLayer.Registry_Id_base
        txt_Owner.BoxText = g_AppLayer.Registry_Cli_Owner
        chk_OwnerOnly.Checked = g_AppLayer.Registry_Cli_OwnerOnly
        txt_VersionBase.BoxText = g_AppLayer.Registry_Version_Base
        txt_VersionBaseCube.BoxText = g_AppLayer.Registry_Version_Base_Cube
        ' Mise à jour de la présence ou non de l'option GRC
        chk_OptionGRC.Checked = g_AppLayer.Registry_Srv_Option_GRC
        ' The GRC option is display only. ERP sync can be chosen only when GRC is on; otherwise it
        ' is forced off, so a later save stores False.
        chk_OptionGRC.Enabled = False
        If g_AppLayer.Registry_Srv_Option_GRC Then
            Me.chk_SyncERP.Enabled = True
            Me.chk_SyncERP.Checked = g_AppLayer.Registry_Cli_Sync_ERP
        Else
            Me.chk_SyncERP.Enabled = False
            Me.chk_SyncERP.Checked = False
        End If

        ' The cube, modification and file lists always load, the stats info and table list only
        ' when statistics are available, and the ERP references only with a connected ERP.
        Cubes_Charger_Checklist_Client()
        Modif_Charger_liste()
        Fichier_Charger_liste()
        If g_AppLayer.Stats_Dispo Then
            Client_Charger_Infos_base()   ' consultation et calcul de l'espace de la base cliente
            Table_Charger_liste()
        End If

        If g_AppLayer.Base_ERP_Connectee Then
            ReferenceERP_Charger_liste()
        End If

        ' Refilling the table combo resets it to index 0 and disables the key box. This happens
        ' while _FormulaireCharge is still False, so its SelectedIndexChanged does not start a
        ' second load.
        Init_Combobox_FiltreModifTable()

        _FormulaireCharge = True
        Me.ResumeLayout()
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Reads the first row of the first table returned by Fill_Infos_Base into the size fields. If
    ''' there is no table or no row, it returns early and leaves the fields unchanged.
    ''' </summary>
    Private Sub Client_Charger_Infos_base()
        Dim l_ds As New DataSet
        Dim l_dr As DataRow

        g_AppLayer.Fill_Infos_Base(l_ds)

        If l_ds.Tables.Count = 0 Then Exit Sub
        If l_ds.Tables(0).Rows.Count = 0 Then Exit Sub

        l_dr = l_ds.Tables(0).Rows(0)
        txt_InfoSize.BoxText = l_dr("size_base")
        ' Unallocated space and unused space are the only columns tested for DBNull; in that case
        ' they show the text "<DBNull>" instead of a value.
        If IsDBNull(l_dr("unallocated_base")) Then
            ' cas d'une base droppée à la main sans connexion avec l'application (avant le spid de l'app, par exemple)
            txt_InfoUnallocated.BoxText = "<DBNull>"
        Else
            ' cas normal
            txt_InfoUnallocated.BoxText = l_dr("unallocated_base")
        End If
        txt_InfoReserved.BoxText = l_dr("reserved")
        txt_InfoSize_Data.BoxText = l_dr("size_data")
        txt_InfoSize_Index.BoxText = l_dr("size_index")
        If IsDBNull(l_dr("unused")) Then
            ' cas d'une base droppée à la main sans connexion avec l'application (avant le spid de l'app, par exemple)
            txt_InfoUnused.BoxText = "<DBNull>"
        Else
            ' cas normal
            txt_InfoUnused.BoxText = l_dr("unused")
        End If
    End Sub

    ''' <summary>
    ''' Drops the client database after a Yes/No confirmation. It deactivates the base on the server
    ''' when possible, terminates the app layer, connects to "master" instead of the base being
    ''' dropped, and drops the base. It then removes its documents folders, sets the dropped flag
    ''' and closes the window. Each failure shows ErrorMsg, tries to reconnect to the local base and
    ''' leaves the window open with the flag still False.
    ''' </summary>
    Private Sub Client_Drop_Base()
        ' Id and name are read once at the start, so the same values are used throughout,
        ' including after g_AppLayer.Terminer.
        Dim l_id_base As Integer = g_AppLayer.Registry_Id_base
        Dim l_name_base As String = g_AppLayer.Nom_BaseClient
        Dim l_oServeur As New ReflexClient.AppLayer.claAppServeur(_oBag) ' pour gerer l'appli serveur
        ' demande de confirmation
        If MsgBox(g_Local.GetText("_#0211", "ATTENTION ! Etes-vous certain de vouloir DETRUIRE la base cliente %1 ?", New String() {l_name_base}), MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then Exit Sub

        'changer l'etat de cette base dans la table os_base (date de calcul taille à nulle)
        If l_id_base > 0 Then
            ' Server deactivation is skipped when the id is 0 or less, or when the server cannot
            ' be initialized; the local drop goes on in both cases.
            If l_oServeur.Initialize_Depuis_ClientDistant(True) = True Then
                'terminer l'application serveur
                l_oServeur.Desactiver_BaseCliente(l_id_base)
                l_oServeur.Terminate()
            End If
        End If

        ' terminer l'app pour pouvoir dropper la base
        g_AppLayer.Terminer()

        ' reconnecter à la base crm pour disposer des droit d'execution
        ' sur la procedure stockée prc_ALTER_DATABASE
        If g_AppLayer.Connexion_User_ReflexClient("master") = False Then
            ' The connection error is shown first; if the local reconnection also fails, its own
            ' error follows.
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
            ' reconnexion à la base locale
            If g_AppLayer.ReConnexion_Base_Locale() = False Then MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
            ' Returns without dropping anything; the app layer was terminated and only the
            ' reconnection above restores a local connection.
            Exit Sub
        End If

        ' execution du drop base
        If g_AppLayer.DropDataBase(l_name_base) = False Then
            ' After a failed drop, the user sees the drop error message, then the local base is
            ' reconnected.
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
            If g_AppLayer.ReConnexion_Base_Locale() = False Then MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
            Exit Sub
        End If

        'drop des dossiers "mes documents"
        g_AppLayer.SupprimerDossiersMesDocuments(l_name_base)

        ' message de confirmation de la destruction au client
        MsgBox(g_Local.GetText("_#0006", "La base %1 a été détruite avec succès.", New String() {l_name_base}), MsgBoxStyle.Information)

        ' Set only on this path, after the database and its folders have been removed.
        _flag_Base_droppee = True

        ' La base n'est plus : la fermeture valide le filtre des modifs, qui ne doit rien relire
        _FormulaireCharge = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one checked item per cube type in the server's list, labelled with the cube name found
    ''' in the licence cube table. Sorting is switched off so the items keep the server's order, and
    ''' the list is disabled, so it is display only.
    ''' </summary>
    Private Sub Cubes_Charger_Checklist_Client()
        Dim l_oCubeInfoRow As ReflexClient.StorageArea.dsCubeSchema.dtCubeInfoRow
        Dim l_oTypeCube As ReflexClient.StorageArea.eTypeCube
        Me.chklis_Client_Cubes.Items.Clear()
        Me.chklis_Client_Cubes.Sorted = False
        For Each l_oTypeCube In g_AppLayer.Liste_Cube_Serveur
            l_oCubeInfoRow = ReflexClient.AppLayer.claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(l_oTypeCube)
            Me.chklis_Client_Cubes.Items.Add("cube " & l_oCubeInfoRow.NomCube, True)
        Next l_oTypeCube

        ' champ désactivé
        Me.chklis_Client_Cubes.Enabled = False
    End Sub
#End Region

#Region "Modif : Définition de la grille des modif"
    ''' <summary>
    ''' Sets up two table styles on the modification grid: parent records with table, key and count
    ''' of changed fields, and child details with modif id, column, old value and date. Every column
    ''' uses Modif_FormatterCellules. The order in which the styles are added matters, because
    ''' Modif_Charger_liste and the Navigate handler address them as TableStyles(0) for the parent
    ''' and TableStyles(1) for the child.
    ''' </summary>
    Private Sub Modif_Init_Grille()
        ' définition de la grille des modifs
        ' liée au dataset ds_ListeModif
        Dim l_DataGridTableStyle_e As New DataGridTableStyle   ' representera la relation des enreg. (père)
        Dim l_DataGridTableStyle_d As New DataGridTableStyle   ' representera la relation des détails de modif (fils)
        Dim l_txtcol_e(2) As CalreVo.Controls.VSDataGridTextBoxColumn
        Dim l_txtcol_d(3) As CalreVo.Controls.VSDataGridTextBoxColumn

        Dim i As Integer

        ' creation des colonnes des enregistrements
        For i = 0 To 2
            l_txtcol_e(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(0, i)
            AddHandler l_txtcol_e(i).CellFormat, AddressOf Modif_FormatterCellules
        Next
        ' creation des colonnes des details de modif
        For i = 0 To 3
            l_txtcol_d(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(1, i)
            AddHandler l_txtcol_d(i).CellFormat, AddressOf Modif_FormatterCellules
        Next

        'Configurer la grille (noms provisoires distincts : Mono refuse deux styles au même nom, même vide)
        l_DataGridTableStyle_e.MappingName = "crms_modif_e"
        l_DataGridTableStyle_d.MappingName = "crms_modif_d"
        With Me.gri_ListeModif
            .TableStyles.Add(l_DataGridTableStyle_e)
            .TableStyles.Add(l_DataGridTableStyle_d)
            .ParentRowsBackColor = System.Drawing.Color.LightBlue
            .ParentRowsForeColor = System.Drawing.Color.SteelBlue
            .RowSelectionEnabled = True
        End With

        'Configuration de la table des modifs
        With l_DataGridTableStyle_e
            ' Parent records are read-only and sortable and show row headers; the child style
            ' below hides them.
            .GridColumnStyles.AddRange(l_txtcol_e)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .ReadOnly = True
            .RowHeadersVisible = True
            .AllowSorting = True
            .AlternatingBackColor = System.Drawing.Color.Cyan
        End With

        ' Configuration de la table des détails de modif
        With l_DataGridTableStyle_d
            .GridColumnStyles.AddRange(l_txtcol_d)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = System.Drawing.Color.DarkCyan
        End With

        ' Configuration des colonnes des modifs (table des enregistrements)
        With l_txtcol_e(0)
            .HeaderText = g_Local.GetText("_#0007", "Table")
            .MappingName = "lib_table"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Text
        End With
        With l_txtcol_e(1)
            .HeaderText = g_Local.GetText("_#0008", "Id Clé Table")
            .MappingName = "id_cle_table"
            .Width = 80
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With l_txtcol_e(2)
            .HeaderText = g_Local.GetText("_#0009", "Nb de champs modifiés")
            .MappingName = "nb_champs"
            .Width = 80
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With

        ' Configuration des colonnes des modifs (table des détails de modif)
        With l_txtcol_d(0)
            .HeaderText = g_Local.GetText("_#0010", "Id Modif")
            .MappingName = "id_modif"
            .Width = 60
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With l_txtcol_d(1)
            .HeaderText = g_Local.GetText("_#0011", "Colonne")
            .MappingName = "lib_colonne"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Text
        End With
        With l_txtcol_d(2)
            .HeaderText = g_Local.GetText("_#0012", "Valeur avant modif")
            .MappingName = "val_avant"
            .Width = 80
            ' The old-value column sets no column type and shows DBNull values, so a field that
            ' was empty before the change still appears in the grid.
            .Autosize = True
            .DBNullVisible = True
        End With
        With l_txtcol_d(3)
            .HeaderText = g_Local.GetText("_#0013", "date modif")
            .MappingName = "date_modif"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.DateTime
            ' Dates show year first and stop at the minute, so two changes within the same minute
            ' display the same date.
            .Format = "yyyy-MM-dd HH:mm"
        End With

        ' Computes the autosize widths once the columns exist; the resize handler does it again
        ' whenever the page changes size.
        gri_ListeModif.CalcAutosize()
    End Sub

    ''' <summary>
    ''' Shared by all seven modification columns; the row brushes are set by the grid itself for
    ''' each formatted cell.
    ''' </summary>
    Private Sub Modif_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' changement de couleur si case colorie
        Me.gri_ListeModif.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' TableStyles(0).MappingName always holds the parent table's current name, because
    ''' Modif_Charger_liste keeps it in step. Viewing the parent list therefore gets the parent
    ''' caption, and any other table reached through the relation gets the detail caption.
    ''' Modif_Charger_liste also calls this directly after each load, to reset the caption.
    ''' </summary>
    Private Sub gri_ListeModif_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles gri_ListeModif.Navigate
        If gri_ListeModif.GetCurrentTableName() = gri_ListeModif.TableStyles(0).MappingName Then   'ne crms_modif_e
            'afficher entete correspondant a la table
            gri_ListeModif.CaptionText = g_Local.GetText("_#0014", "Enregistrements modifiés depuis la dernière synchronisation")
        Else
            'afficher il s'agit du navigate vers les modifs detaillees
            gri_ListeModif.CaptionText = g_Local.GetText("_#0015", "Détail des champs modifiés sur un enregistrement")
        End If
    End Sub

    ''' <summary>
    ''' Reloads the modification list into a new dataset, filtered by the table id and column id
    ''' selected in the combos and by the key typed in the text box. The key goes through Val, so
    ''' empty or non-numeric text gives 0, "12abc" gives 12, and "3.7" rounds to 4 when converted to
    ''' Integer.
    ''' </summary>
    Private Sub Modif_Charger_liste()
        ds_ListeModif = New ReflexClient.StorageArea.dsModif2

        ' chargement des enregistrements modifies
        _App_Modif.Fill_Liste_Modif( _
            ds_ListeModif, _
            CType(Me.cbo_FiltreModifTable.SelectedValueMember, Integer), _
            CType(Me.cbo_FiltreModifColonne.SelectedValueMember, Integer), _
            CType(Val(txt_FiltreModifCleTable.BoxText), Integer))

        ' ajout des entetes de colonnes
        ds_ListeModif.crms_modif_e.TableName = g_Local.GetText("_#0016", "Enregistrement modifié") & "  "
        ' trick pour permettre l'affichage d'un libellé différent du tableName pour la relation  (résultat : "Détail des champs modifiés")
        ds_ListeModif.Relations(0).RelationName = g_Local.GetText("_#0017", "Détail des champs modifiés")

        ' lié le dataset à la grille
        With Me.gri_ListeModif
            ' The data member is the parent table's new name, so the grid opens on the parent
            ' records; setting the style mapping names to the current table names keeps the
            ' configured columns in use.
            .DataSource = ds_ListeModif
            .DataMember = ds_ListeModif.crms_modif_e.TableName
            .TableStyles(0).MappingName = ds_ListeModif.crms_modif_e.TableName
            .TableStyles(1).MappingName = ds_ListeModif.crms_modif_d.TableName
        End With

        ' Called with a fresh NavigateEventArgs only to reset the caption to the parent caption
        ' after rebinding.
        gri_ListeModif_Navigate(Me, New System.Windows.Forms.NavigateEventArgs(True))

        ' Refreshes the count in the status bar once the new dataset is bound.
        Formulaire_afficher_statut()
    End Sub

    Private Sub Modif_Configurer_Filtres()
    End Sub

    ''' <summary>
    ''' Refills the table filter combo from _App_Modif and selects the first entry. The key box is
    ''' disabled because the key filter is only enabled for a table other than the first entry;
    ''' cbo_FiltreModifTable_SelectedIndexChanged enables it again for index 1 or higher.
    ''' </summary>
    Public Sub Init_Combobox_FiltreModifTable()
        ' remplissage de la comboBox des tables de modifs
        dt_FiltreModifTable = New DataTable
        _App_Modif.Fill_Liste_Tables_Modif(dt_FiltreModifTable)
        With Me.cbo_FiltreModifTable
            .DataSource = dt_FiltreModifTable
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
        Me.txt_FiltreModifCleTable.Enabled = False
    End Sub

    ''' <summary>
    ''' The column list depends on the table chosen in the table combo, whose selected value is cast
    ''' to eSchemaTable; it ends on the first entry.
    ''' </summary>
    Public Sub Init_Combobox_FiltreModifColonne()
        ' remplissage de la comboBox des colonnes de modifs
        dt_FiltreModifColonne = New DataTable
        _App_Modif.Fill_Liste_Colonnes_Modif(dt_FiltreModifColonne, CType(Me.cbo_FiltreModifTable.SelectedValueMember, ReflexClient.StorageArea.eSchemaTable))
        With Me.cbo_FiltreModifColonne
            .DataSource = dt_FiltreModifColonne
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' When the table changes, _FormulaireCharge is cleared while the column combo is rebuilt, so
    ''' its SelectedIndexChanged does not reload with a half-set filter. The key is reset to "0",
    ''' which Val turns into 0. The list is reloaded once, then the flag is restored.
    ''' </summary>
    Private Sub cbo_FiltreModifTable_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_FiltreModifTable.SelectedIndexChanged
        If _FormulaireCharge Then
            _FormulaireCharge = False

            'mise a jour de la combobox des colonnes selon la table choisie
            Init_Combobox_FiltreModifColonne()

            txt_FiltreModifCleTable.BoxText = "0"
            ' The key box is usable only when an entry other than the first one is chosen.
            Me.txt_FiltreModifCleTable.Enabled = (Me.cbo_FiltreModifTable.SelectedIndex > 0)

            Modif_Charger_liste()

            _FormulaireCharge = True
        End If

    End Sub

    ''' <summary>
    ''' Changing the column filter reloads the list directly, without changing the other two
    ''' filters.
    ''' </summary>
    Private Sub cbo_FiltreModifColonne_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_FiltreModifColonne.SelectedIndexChanged
        If _FormulaireCharge Then
            Modif_Charger_liste()
        End If
    End Sub

    Private Sub txt_FiltreModifSession_Validated(ByVal sender As Object, ByVal e As System.EventArgs)
        If _FormulaireCharge Then
            Modif_Charger_liste()
        End If
    End Sub

    ''' <summary>
    ''' Leaving the key box after editing reloads the list with the new key, but only once loading
    ''' has finished.
    ''' </summary>
    Private Sub txt_FiltreModifCleTable_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_FiltreModifCleTable.Validated
        If _FormulaireCharge Then
            Modif_Charger_liste()
        End If
    End Sub
#End Region

#Region "ReferenceERP : Définition de la grille des references ERP"
    ''' <summary>
    ''' Sets up the ERP reference grid with one read-only, sortable style mapped to
    ''' crms_reference_erp, with five columns: table, key, column, session and modif.
    ''' </summary>
    Private Sub ReferenceERP_Init_Grille()
        ' définition de la grille des reférences ERP 
        ' liée au dataset ds_ListeReferenceERP

        Dim l_DataGridTableStyle As New DataGridTableStyle   ' representera la table
        Dim l_txtcol_ref(4) As CalreVo.Controls.VSDataGridTextBoxColumn

        Dim i As Integer

        ' creation des colonnes de la reference ERP
        For i = 0 To 4
            l_txtcol_ref(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler l_txtcol_ref(i).CellFormat, AddressOf ReferenceERP_FormatterCellules
        Next

        ' Configuration
        With Me.gri_ListeReferenceERP
            .CaptionText = g_Local.GetText("_#0018", "Réference ERP")
            .TableStyles.Add(l_DataGridTableStyle)
        End With

        With l_DataGridTableStyle
            .GridColumnStyles.AddRange(l_txtcol_ref)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = System.Drawing.Color.Cyan
            .MappingName = "crms_reference_erp"
        End With

        ' Configuration des colonnes 
        With l_txtcol_ref(0)
            .HeaderText = g_Local.GetText("_#0007", "Table")
            .MappingName = "lib_table"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Text
            .Autosize = True
        End With
        With l_txtcol_ref(1)
            .HeaderText = g_Local.GetText("_#0008", "Id Clé Table")
            .MappingName = "id_cle_table"
            .Width = 80
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With l_txtcol_ref(2)
            .HeaderText = g_Local.GetText("_#0011", "Colonne")
            .MappingName = "lib_colonne"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Text
            .Autosize = True
        End With
        With l_txtcol_ref(3)
            .HeaderText = g_Local.GetText("_#0019", "Id Session")
            .MappingName = "id_session"
            .Width = 60
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With l_txtcol_ref(4)
            .HeaderText = g_Local.GetText("_#0010", "Id Modif")
            .MappingName = "id_modif"
            .Width = 60
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        ' Computes the autosize widths for the Table and Colonne columns, the two marked Autosize.
        gri_ListeReferenceERP.CalcAutosize()
    End Sub

    Private Sub ReferenceERP_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' changement de couleur si case colorie
        Me.gri_ListeReferenceERP.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Loads the ERP references into a new dataset and binds the grid straight to its
    ''' crms_reference_erp table with an empty data member, so the table name matches the style's
    ''' mapping name.
    ''' </summary>
    Private Sub ReferenceERP_Charger_liste()
        Me.ds_ListeReferenceERP = New ReflexClient.StorageArea.dsReferenceERP1

        ' chargement des references ERP
        _App_Modif.Fill_Liste_ReferenceERP(Me.ds_ListeReferenceERP)

        With Me.gri_ListeReferenceERP
            .DataSource = Me.ds_ListeReferenceERP.crms_reference_erp
            .DataMember = ""
        End With

        Formulaire_afficher_statut()
    End Sub
#End Region

#Region "Fichiers : Définition de la grille des infos fichiers sql"
    ''' <summary>
    ''' Sets up the physical file grid. Its style is mapped to "datainfo", so it applies only when
    ''' the table filled by Fill_Liste_Fichier has that name, because the grid is bound through a
    ''' DataView on that table.
    ''' </summary>
    Private Sub Fichier_Init_Grille()
        Dim l_DataGridTableStyle As New DataGridTableStyle   ' representera la table
        Dim l_txtcol_fichier(4) As CalreVo.Controls.VSDataGridTextBoxColumn

        Dim i As Integer

        ' creation des colonnes de la requete fichier
        For i = 0 To 4
            l_txtcol_fichier(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler l_txtcol_fichier(i).CellFormat, AddressOf Fichier_FormatterCellules
        Next

        ' Configuration
        With Me.gri_ListeFichiers
            .CaptionText = g_Local.GetText("_#0020", "Fichiers physiques")
            .TableStyles.Add(l_DataGridTableStyle)
        End With

        With l_DataGridTableStyle
            .GridColumnStyles.AddRange(l_txtcol_fichier)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "datainfo"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = System.Drawing.Color.Cyan
        End With

        ' Configuration des colonnes 
        With l_txtcol_fichier(0)
            .HeaderText = g_Local.GetText("_#0021", "Nom Fichier")
            .MappingName = "name"
            .Width = 150
            .Autosize = True
        End With
        With l_txtcol_fichier(1)
            .HeaderText = g_Local.GetText("_#0022", "Type")
            .MappingName = "type"
            .Width = 60
        End With
        With l_txtcol_fichier(2)
            .HeaderText = g_Local.GetText("_#0023", "Taille fichier (Ko)")
            .MappingName = "size_base"
            .Width = 90
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            ' A zero size is displayed as a value rather than left blank.
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
            .Autosize = True
        End With
        With l_txtcol_fichier(3)
            .HeaderText = g_Local.GetText("_#0024", "Taille maxi (Ko)")
            .MappingName = "size_max"
            .Width = 90
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With
        With l_txtcol_fichier(4)
            .HeaderText = g_Local.GetText("_#0025", "Incrément (Ko)")
            .MappingName = "increment"
            .Width = 90
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With
        gri_ListeFichiers.CalcAutosize()
    End Sub

    Private Sub Fichier_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' changement de couleur si case colorie
        Me.gri_ListeFichiers.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Binds the file list through a new DataView and then adds up the file sizes by kind. If the
    ''' fill returns no table, it returns early, leaving the grid binding and both totals as they
    ''' were.
    ''' </summary>
    Private Sub Fichier_Charger_liste()
        Dim l_Row As DataRow
        Dim l_FileDataSize As Integer = 0
        Dim l_FileLogSize As Integer = 0

        ' Chargement des infos fichiers
        dv_ListeFichier = New DataView
        g_AppLayer.Fill_Liste_Fichier(ds_ListeFichier)
        If ds_ListeFichier.Tables.Count = 0 Then Exit Sub
        'mise en place du dataview sur la table résultat
        dv_ListeFichier.Table = ds_ListeFichier.Tables(0)
        ' liage entre la grille et le dataset
        With Me.gri_ListeFichiers
            .DataSource = dv_ListeFichier
            .DataMember = ""
        End With

        ' calcul et affichage du filtre
        Fichier_Filtrer_Liste()

        'cumul des tailles des fichiers log et data  (sur ce qu'on a chargé)
        For Each l_Row In ds_ListeFichier.Tables(0).Rows
            If l_Row("type").ToString.StartsWith("data") Then
                l_FileDataSize += Val(l_Row("size_base"))
            ElseIf l_Row("type").ToString.StartsWith("log") Then
                l_FileLogSize += Val(l_Row("size_base"))
            End If
        Next l_Row

        ' affichage des tailles  DATA et LOG
        txt_InfoFileData.BoxText = l_FileDataSize
        txt_InfoFileLog.BoxText = l_FileLogSize

    End Sub

    ''' <summary>
    ''' Sorts the files by name and selects the first row when there is one, then refreshes the
    ''' status text.
    ''' </summary>
    Private Sub Fichier_Filtrer_Liste()
        'Trier la liste
        dv_ListeFichier.Sort = "name"

        'gestion de la sélection
        If dv_ListeFichier.Count > 0 Then
            ' si il y a au moins une ligne, on positionne la sélection de ligne sur la première ligne 
            gri_ListeFichiers.Select(0)
        End If

        Formulaire_afficher_statut()
    End Sub
#End Region

#Region "Table : Définition de la grille des tables sql avec les infos sur les données"
    ''' <summary>
    ''' Sets up the six-column table statistics grid. Like the file grid, its style is mapped to
    ''' "datainfo" and applies only to a bound table of that name; the two grids keep separate style
    ''' collections, so the shared name does not clash.
    ''' </summary>
    Private Sub Table_Init_Grille()
        ' définition de la grille des statistiques
        ' liée au dataset 

        Dim l_DataGridTableStyle As New DataGridTableStyle   ' representera la table
        Dim l_txtcol_table(5) As CalreVo.Controls.VSDataGridTextBoxColumn

        Dim i As Integer

        ' creation des colonnes de la requete
        For i = 0 To 5
            l_txtcol_table(i) = New CalreVo.Controls.VSDataGridTextBoxColumn(i)
            AddHandler l_txtcol_table(i).CellFormat, AddressOf Table_FormatterCellules
        Next

        ' Configuration
        With Me.gri_ListeTables
            .CaptionText = g_Local.GetText("_#0026", "Tables")

            .TableStyles.Add(l_DataGridTableStyle)
        End With

        With l_DataGridTableStyle
            .GridColumnStyles.AddRange(l_txtcol_table)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "datainfo"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = System.Drawing.Color.Cyan
        End With

        ' Configuration des colonnes
        With l_txtcol_table(0)
            .HeaderText = g_Local.GetText("_#0027", "Nom table")
            .MappingName = "name"
            .Width = 140
            .Autosize = True
        End With
        With l_txtcol_table(1)
            .HeaderText = g_Local.GetText("_#0028", "Nombre enregistrements")
            .MappingName = "rows"
            .Width = 140
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .Autosize = True
        End With
        With l_txtcol_table(2)
            .HeaderText = g_Local.GetText("_#0029", "Espace alloué (Ko)")
            .MappingName = "reserved"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With
        With l_txtcol_table(3)
            .HeaderText = g_Local.GetText("_#0030", "Taille données (Ko)")
            .MappingName = "size_data"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With
        With l_txtcol_table(4)
            .HeaderText = g_Local.GetText("_#0031", "Taille index (Ko)")
            .MappingName = "size_index"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With
        With l_txtcol_table(5)
            .HeaderText = g_Local.GetText("_#0032", "Espace inutilisé (Ko)")
            .MappingName = "unused"
            .Width = 120
            .ColumnType = CalreVo.Controls.eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
            .ZeroValue = CalreVo.Controls.eTextBoxZero.Afficher_0_comme_une_valeur
            .ThousandsVisible = True
        End With

        ' affichage de la grille
        gri_ListeTables.CalcAutosize()
    End Sub

    Private Sub Table_FormatterCellules(ByVal sender As Object, ByVal e As CalreVo.Controls.VSFormatCellEventArgs)
        ' changement de couleur si case colorie
        Me.gri_ListeTables.SetRowBrushes(e)
    End Sub

    ''' <summary>
    ''' Refills ds_ListeTable in place, binds a new DataView to its first table and applies the
    ''' category filter. If no table comes back, it returns early and the grid keeps its previous
    ''' binding.
    ''' </summary>
    Private Sub Table_Charger_liste()
        dv_ListeTable = New DataView
        g_AppLayer.Fill_Liste_Table(ds_ListeTable)

        If ds_ListeTable.Tables.Count = 0 Then Exit Sub
        'mise en place du dataview sur la table résultat
        dv_ListeTable.Table = ds_ListeTable.Tables(0)
        With gri_ListeTables
            .DataSource = dv_ListeTable
            .DataMember = ""
        End With

        Table_Filtrer_Liste()
    End Sub

    ''' <summary>
    ''' With all five boxes checked the filter stays empty and every table is shown. Otherwise, a
    ''' seed condition is added first and then one LIKE pattern for each checked category. For
    ''' example, with only the system box unchecked, names starting with crmd, crmp, crmk, crmc,
    ''' crms or crmx are kept, and any other name, such as one starting with crma, is hidden.
    ''' </summary>
    Private Sub Table_Filtrer_Liste()
        'Trier la liste
        Dim l_SqlCmd As String = ""
        If ds_ListeTable.Tables.Count = 0 Then Exit Sub
        If (Me.chk_FiltreTableData.Checked = False OrElse Me.chk_FiltreTableParam.Checked = False OrElse Me.Chk_FiltreTableCube.Checked = False OrElse Me.chk_FiltreTableTech.Checked = False OrElse Me.chk_FiltreTableSys.Checked = False) Then

            ' The seed keeps the expression non-empty when every box is unchecked; the list then
            ' shows only a table literally named x.
            CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name = 'x'")
            If Me.chk_FiltreTableData.Checked = True Then CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name like 'crmd*'")
            If Me.chk_FiltreTableParam.Checked = True Then CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name like 'crmp*'")
            If Me.Chk_FiltreTableCube.Checked = True Then CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name like 'crmk*'")
            If Me.chk_FiltreTableTech.Checked = True Then CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name like 'crmc*' OR name like 'crms*' OR name like 'crmx*'")
            If Me.chk_FiltreTableSys.Checked = True Then CalreVo.Kernel.SqlTools.addOr(l_SqlCmd, "name not like 'crm*'")

        End If
        Try
            ' Matching ignores case, so a table named CRMD_X still matches 'crmd*'.
            dv_ListeTable.Table.CaseSensitive = False
            dv_ListeTable.RowFilter = l_SqlCmd
        Catch
            'Mauvaise expresion rationnelle
            dv_ListeTable.RowFilter = ""
            ' A filter expression that the DataView rejects is replaced by an empty filter, which
            ' shows every table, and a message is displayed.
            MsgBox("Internal error !")
        End Try
        ' The list is always sorted by name, whether a filter was applied or not.
        dv_ListeTable.Sort = "name"

        'gestion de la sélection
        If dv_ListeTable.Count > 0 Then
            ' si il y a au moins une ligne, on positionne la sélection de ligne sur la première ligne 
            gri_ListeTables.Select(0)
        End If

        Formulaire_afficher_statut()
    End Sub
#End Region

#Region "Reconstruction du client en local"
    ''' <summary>
    ''' Runs a complete rebuild of the client synchronously on the UI thread, while a non-modal
    ''' progress window shows progress through the RafraichirFenetreProgression event. The handler
    ''' is unhooked and _AppSynchro cleared before the window closes, so a late event is ignored by
    ''' the Nothing test in f_Rafraichir_Fenetre_Progression.
    ''' </summary>
    Private Sub Reconstruction_Client_Lancement()
        Dim l_result As Boolean

        ' création de l'appSynchro 
        _AppSynchro = New ReflexClient.AppLayer.claAppSynchro(_oBag, True)

        ' branchement de la fonction de rafraichissement de la fenetre de progression
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression

        ' creation de l'interface de synchro
        _frmSynchro = New frmSynchro
        With _frmSynchro
            .StartPosition = FormStartPosition.CenterScreen
            .Show()
        End With

        ' Appel des traitements de mise a jour de la base et du User sql
        l_result = _AppSynchro.Reconstruction_Complete_du_Client(True)

        ' debranchement de la fonction de rafraichissement de la fenetre de progression
        RemoveHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression
        _AppSynchro = Nothing

        _frmSynchro.Close()
        _frmSynchro.Dispose()
        ' Handles pending messages so that the closed progress window leaves the screen before the
        ' result message box opens.
        Application.DoEvents()

        ' informer si souhaite dans le cas du declenchemnet manuel
        If l_result Then
            MsgBox(g_Local.GetText("_#0235", "L'initialisation du poste client s'est terminée avec succès."), MsgBoxStyle.Information, "")
        Else
            MsgBox(g_Local.GetText("_#0236", "L'initialisation du poste client s'est terminée en erreur !"), MsgBoxStyle.Exclamation, "")
        End If

    End Sub
#End Region

#Region "Compacter/Reorganiser la base client et la base document_xml"
    ''' <summary>
    ''' Compacts and reorganizes the client base, then the documents base named "doc_" plus the
    ''' client name (a client base "abc" gives "doc_abc"), but only if that second base exists. Each
    ''' base gets its own success or error message, shown with the wait cursor still in place.
    ''' </summary>
    Private Sub Compacter_Lancement()
        ' mettre le curseur en mode sablier
        Me.Cursor = Cursors.WaitCursor
        'à la base client
        Dim l_base_client As String = g_AppLayer.Nom_BaseClient
        'à la base document
        Dim l_base_document As String = "doc_" & l_base_client

        If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_base_client) Then MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", New String() {l_base_client}), MsgBoxStyle.Information, "") Else MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")

        'la base document n'existe pas toujours   on  verifie son existence avant lancement du scrink
        If g_AppLayer.ExisteDataBase(l_base_document) Then
            If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_base_document) Then MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", New String() {l_base_document}), MsgBoxStyle.Information, "") Else MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")
        End If

        ' mettre le curseur en mode defaut
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "Déclenchement de la synchro selon choix de l'utilisateur"
    ''' <summary>
    ''' Sends the synchro's current percentage, converted to Int16, and its state text to the
    ''' progress window; it does nothing when no rebuild is running.
    ''' </summary>
    Private Sub f_Rafraichir_Fenetre_Progression()
        If _AppSynchro Is Nothing Then Exit Sub

        ' mettre à jour la fenetre de progression
        _frmSynchro.ModifieEtatProgression2(CType(_AppSynchro.PourcentageProgression, Int16), _AppSynchro.EtatProgression)
    End Sub
#End Region

#Region "Mise à jour des infos à sauver et validation de saisie"

    Private Sub btn_Fermer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fermer.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both owner and description must be non-empty before saving. The save stores them under the
    ''' registry server host and base, together with the owner-only and ERP sync options.
    ''' </summary>
    Private Sub btn_Sauvegarder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Sauvegarder.Click
        If txt_Owner.BoxText.Length = 0 Then
            MsgBox(g_Local.GetText("_#0033", "Veuillez renseigner le nom de l'utilisateur de cette base."))
            Exit Sub
        End If

        If txt_BaseDescription.BoxText.Length = 0 Then
            MsgBox(g_Local.GetText("_#0215", "Veuillez renseigner la description de cette base."))
            Exit Sub
        End If

        'Sauvegarde du nom de l'utilisateur, de la description et du mode online/offline
        g_AppLayer.SauvegarderInfoBase(g_AppLayer.Registry_Srv_Host, g_AppLayer.Registry_Srv_Base, Me.txt_Owner.BoxText, Me.chk_OwnerOnly.Checked, Me.txt_BaseDescription.Text, Me.chk_SyncERP.Checked)
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
    End Sub

    ''' <summary>
    ''' Reloads the modification list with the filters as they now stand.
    ''' </summary>
    Private Sub btn_RechercherModif_x_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RechercherModifCle.Click
        Modif_Charger_liste()
    End Sub

    ''' <summary>
    ''' An empty key becomes 0 through Val, so the list reloads with no key filter value.
    ''' </summary>
    Private Sub btn_InitRechercherModifCle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitRechercherModifCle.Click
        Me.txt_FiltreModifCleTable.BoxText = ""
        Modif_Charger_liste()
    End Sub

    ''' <summary>
    ''' Pressing Enter in the key box reloads at once, without waiting for Validated and without
    ''' testing _FormulaireCharge.
    ''' </summary>
    Private Sub txt_FiltreModif_x_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txt_FiltreModifCleTable.KeyPress
        If e.KeyChar.Equals(Chr(Keys.Enter)) Then
            Modif_Charger_liste()
        End If
    End Sub

    Private Sub btn_CompacterBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompacterBase.Click
        Compacter_Lancement()
    End Sub

    ''' <summary>
    ''' Two-step safeguard: the rebuild button follows the state of its checkbox.
    ''' </summary>
    Private Sub chk_InitBaseClient_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_InitBaseClient.CheckedChanged
        ' active le bouton qui lance la reconstruction si la case a cocher est cochée
        Me.btn_InitBaseClient.Enabled = Me.chk_InitBaseClient.Checked
    End Sub

    Private Sub btn_InitBaseClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_InitBaseClient.Click
        Reconstruction_Client_Lancement()
    End Sub

    ''' <summary>
    ''' Same two-step safeguard for the drop, which also asks for a Yes/No confirmation before doing
    ''' anything.
    ''' </summary>
    Private Sub chk_DropBase_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_DropBase.CheckedChanged
        ' active le bouton qui lance la destruction de la base si la case a cocher est cochée
        btn_DropBase.Enabled = chk_DropBase.Checked
    End Sub

    Private Sub btn_DropBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DropBase.Click
        Client_Drop_Base()
    End Sub

    ''' <summary>
    ''' All five category boxes share this handler; it refilters only after loading has finished, so
    ''' setting the default values in Formulaire_Initialiser does not filter.
    ''' </summary>
    Private Sub chk_FiltreTable_x_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_FiltreTableData.CheckedChanged, chk_FiltreTableParam.CheckedChanged, chk_FiltreTableTech.CheckedChanged, chk_FiltreTableSys.CheckedChanged, Chk_FiltreTableCube.CheckedChanged
        If _FormulaireCharge Then
            Table_Filtrer_Liste()
        End If
    End Sub

#End Region

#Region "Impression de la grille"

    ''' <summary>
    ''' Both print buttons open the preview of the same PrintDocument; PrintPage chooses what to
    ''' draw from the selected tab.
    ''' </summary>
    Private Sub btn_StatsImprimer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_StatsImprimer.Click
        _Win_Print.Ouvrir_Apercu()
    End Sub

    Private Sub btn_TablesImprimer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_TablesImprimer.Click
        _Win_Print.Ouvrir_Apercu()
    End Sub

    ''' <summary>
    ''' For each page the footer is always printed, and the body depends on the selected tab: the
    ''' stats layout for Stats, the next page of the table grid for Tables, and nothing for any
    ''' other tab.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        _Win_Print.NewPage()
        ' Paragraph 0 is the first page of a print (the preview, then the printer): the grid starts again from its first row.
        If _Win_Print.Paragraph = 0 Then
            Me.gri_ListeTables.InitPrint()
            _Win_Print.NextParagraph()
        End If
        If Me.Ongr_AdminClient.SelectedTab Is Me.ong_Stats Then
            Impression_Stats(e)
        ElseIf Me.Ongr_AdminClient.SelectedTab Is Me.ong_Tables Then
            Me.gri_ListeTables.PrintPage(e)
        End If

        _Win_Print.Imprimer_bas_page(e)
    End Sub

    ''' <summary>
    ''' Prints the title and then shifts the stats controls so that txt_InfoSize's left edge lands
    ''' on the left margin and txt_InfoSize_Data's top lands 50 units below the top margin. For
    ''' example, with both margins at 100, a left of 20 and a top of 40, the offset is (80, 110).
    ''' The file grid frame is then printed at the same X offset and at Y 300.
    ''' </summary>
    Private Sub Impression_Stats(ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        'Impression des propriétés
        Dim l_Point_controle As Point

        _Win_Print.Imprimer_Titre(e, ong_Stats.Text)

        l_Point_controle.X = e.MarginBounds.X - Me.txt_InfoSize.Left
        l_Point_controle.Y = e.MarginBounds.Y - Me.txt_InfoSize_Data.Top + 50
        _oVSCtlManager.Imprimer_Controles_DataBox(e, (Me.ong_Stats.Controls), l_Point_controle)

        Me.gri_ListeFichiers.PrintFrame(e, New Point(l_Point_controle.X, 300), 20)
    End Sub

#End Region
End Class
