' Loads and drives the server side of the administration window: server details, client
' preferences and the licensed cube options, followed by the bases, files, tables, processing,
' sessions and size panels. The client-base grid is set up by Base_Init_Grille, filled by
' Base_Charger_liste, narrowed by Base_Filtrer_Liste, and checked by Base_Chercher_ERP to decide
' whether a new non-standard base may be added. The edit, zoom and administer actions all read the
' selected row through dv_ListeBase, which is the grid's data source. _FormulaireCharge stays
' False while loading, so handlers that test it ignore the changes made during the load. Dropping
' the server base switches the connection to "master" before the drop and then closes the window.
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer
Imports ReflexClient.AppLayer.clsGroupeType
Imports ReflexClient.AppLayer.claAppCubeProvider
Imports ReflexClient
Imports CalreVo.Kernel
Imports CalreVo.Controls

Partial Public Class frmAdminServeur
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills every tab from _App_Serveur. _FormulaireCharge is cleared first and set again only at
    ''' the end, so the grid double-click handler does nothing while the controls are being filled.
    ''' The wait cursor and SuspendLayout are undone by the last two lines.
    ''' </summary>
    Private Sub Serveur_Saisie_Charger()

        Cursor.Current = Cursors.WaitCursor
        SuspendLayout()

        _FormulaireCharge = False

        'Serveur
        If _Flag_ServeurLocal Then
            ' A local server shows the local host name rather than the host stored on the server
            ' object.
            txt_SrvHost.BoxText = _Host_ServeurLocal
        Else
            txt_SrvHost.BoxText = _App_Serveur.Srv_Host
        End If
        txt_SrvBase.BoxText = _App_Serveur.Srv_DataBaseName
        txt_SrvBaseDescription.BoxText = _App_Serveur.Srv_Base_Description
        txt_SrvOrganisation.BoxText = _App_Serveur.Srv_Organisation
        txt_VersionBase.BoxText = _App_Serveur.Version_Base

        ' The GRC option is only displayed here, since the box is disabled right after. Its value,
        ' with True when the key is unset, decides which client preference controls are visible
        ' below.
        chk_OptionGRC.Checked = _App_Serveur.LireRegistre("srv_option_grc", True)
        chk_OptionGRC.Enabled = False

        ' The checklist must be built before the button state is set. The button is enabled only
        ' when at least one cube is licensed.
        Cubes_Charger_Checklist_Serveur()
        btn_ModifierOptions.Enabled = Liste_Cube_Licence.Count > 0

        'Client
        VsLine_Pref2.Visible = chk_OptionGRC.Checked
        txt_Symb_Devise.Visible = chk_OptionGRC.Checked
        txt_pref_opport_indic_lib.Visible = chk_OptionGRC.Checked
        cbo_pref_opport_indic_unite.Visible = chk_OptionGRC.Checked
        txt_pref_opport_indic_calcule_lib.Visible = chk_OptionGRC.Checked
        btn_bar_Base_Ajouter.Visible = chk_OptionGRC.Checked
        pop_ts_NouveauBase.Visible = chk_OptionGRC.Checked
        ' With the add-base menu item hidden, the bar is narrowed by 20 so it fits the remaining
        ' items.
        If Not pop_ts_NouveauBase.Visible Then
            bar_bases.Width -= 20
        End If

        ' The sync warning defaults to 30 days and the password warning to 0 when their keys are
        ' unset.
        txt_NbJours_Alerte.BoxText = _App_Serveur.LireRegistre("autosync_pref_nb_jours_warning_synchro", 30)

        txt_Symb_Devise.BoxText = _App_Serveur.LireRegistre("autosync_pref_symb_devise", "€")

        txt_NbJours_Password.BoxText = _App_Serveur.LireRegistre("autosync_pref_nb_jours_warning_password", 0)

        txt_pref_opport_indic_lib.BoxText = _App_Serveur.LireRegistre("autosync_pref_opport_indic_lib", "")
        ' The stored unit comes back from the registry and is converted with Val to the Int32 the
        ' combo's Id column holds (a Double matches no item). It defaults to 2 when unset.
        cbo_pref_opport_indic_unite.SelectedValue = CInt(Val(_App_Serveur.LireRegistre("autosync_pref_opport_indic_unite", eCubeStyleMesure.mesure_poids_tonnes)))
        txt_pref_opport_indic_calcule_lib.BoxText = _App_Serveur.LireRegistre("autosync_pref_opport_indic_calcule_lib", "")

        txt_SmtpServer.BoxText = _App_Serveur.LireRegistre("autosync_pref_smtpserver", "")
        txt_AdminName.BoxText = _App_Serveur.LireRegistre("autosync_pref_adminname", "")
        txt_AdminEmail.BoxText = _App_Serveur.LireRegistre("autosync_pref_adminemail", "")

        ' The history filter starts on the most recent session that carried server changes.
        txt_FiltreModifHistoSession.BoxText = _App_Serveur.Get_Session_la_plus_recente_avec_modifs_serveur

        'Bases
        Base_Charger_liste()

        'Utilisateurs
        Fichier_Charger_liste()
        Table_Charger_liste()

        'Sessions
        Traitement_Charger_liste()

        'Infos base serveur
        Serveur_Charger_Infos_base()

        'Verouillage
        Formulaire_Agencer_Maintenance_Lock()

        ' The history table combo is initialised after all the lists above have loaded.
        Init_Combobox_FiltreModifHistoTable()

        _FormulaireCharge = True

        ResumeLayout()
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Copies the size figures from the first row of the first table returned by Fill_Infos_Base.
    ''' If the dataset has no table or no row, the boxes keep their current text. Only row 0 is
    ''' read.
    ''' </summary>
    Private Sub Serveur_Charger_Infos_base()
        Dim dtb As DataSet
        Dim dtb0 As DataRow

        dtb = New DataSet
        _App_Serveur.Fill_Infos_Base(dtb)
        If dtb.Tables.Count = 0 Then
            Exit Sub
        End If
        If dtb.Tables(0).Rows.Count = 0 Then
            Exit Sub
        End If

        dtb0 = dtb.Tables(0).Rows(0)
        txt_InfoSize.BoxText = dtb0("size_base")
        txt_InfoUnallocated.BoxText = dtb0("unallocated_base")
        txt_InfoReserved.BoxText = dtb0("reserved")
        txt_InfoSize_Data.BoxText = dtb0("size_data")
        txt_InfoSize_Index.BoxText = dtb0("size_index")
        txt_InfoUnused.BoxText = dtb0("unused")
    End Sub

    ''' <summary>
    ''' Every close, including the one from Serveur_Drop_Base, calls Terminate on the server object.
    ''' In the drop path it was already terminated before Close, so it is called a second time.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        _App_Serveur.Terminate()

    End Sub

    ''' <summary>
    ''' Asks for confirmation, then removes the database's jobs and terminates the server object. It
    ''' connects to "master" so that the drop runs from a database other than the one being dropped.
    ''' If the connection or the drop fails, it reconnects to the local base and the window stays
    ''' open. Only a successful drop closes the window.
    ''' </summary>
    Private Sub Serveur_Drop_Base()

        Dim sDatabaseName As String

        ' The name is captured first because the server object is terminated before the drop uses
        ' it.
        sDatabaseName = _App_Serveur.Srv_DataBaseName

        If MsgBox(g_Local.GetText("_#0198", "ATTENTION ! Etes-vous certain de vouloir DETRUIRE la base serveur %1 ?", New String() {sDatabaseName}), MsgBoxStyle.YesNo, "") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Jobs are removed while the server connection is still open, before Terminate.
        _App_Serveur.Delete_Liste_Jobs(sDatabaseName)

        Me.Refresh()

        _App_Serveur.Terminate()

        If Not g_AppLayer.Connexion_User_ReflexClient("master") Then
            MsgBox(g_AppLayer.ErrorMsg, vbCritical, g_Local.GetText("_#0114", "Connexion"))
            If Not g_AppLayer.ReConnexion_Base_Locale() Then
                MsgBox(g_AppLayer.ErrorMsg, vbCritical, g_Local.GetText("_#0114", "Connexion"))
            End If
        Else
            If Not g_AppLayer.DropDataBase(sDatabaseName) Then
                MsgBox(g_AppLayer.ErrorMsg, vbCritical, g_Local.GetText("_#0114", "Connexion"))
                If Not g_AppLayer.ReConnexion_Base_Locale() Then
                    MsgBox(g_AppLayer.ErrorMsg, vbCritical, g_Local.GetText("_#0114", "Connexion"))
                End If
            Else
                MsgBox(g_Local.GetText("_#0006", "La base %1 a été détruite avec succès.", New String() {sDatabaseName}), MsgBoxStyle.Information)
                Me.Refresh()
                ' Marks the database as gone before closing, since this window's data no longer
                ' exists; the lists no longer load (the closing validates the session date boxes).
                _flag_Base_droppee = True
                _FormulaireCharge = False
                Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Adds one item per licensed cube, in the order of Liste_Cube_Licence, and checks it when the
    ''' server option for that cube is set. Sorted is turned off because
    ''' Cubes_Sauvegarder_Checklist_Serveur maps item X back to Liste_Cube_Licence(X) by index.
    ''' </summary>
    Private Sub Cubes_Charger_Checklist_Serveur()

        Dim X As Integer
        Dim oCubeReference As dsCubeSchema.dtCubeInfoRow

        chklis_Serveur_Cubes.Items.Clear()
        chklis_Serveur_Cubes.Sorted = False

        For X = 0 To Liste_Cube_Licence.Count - 1
            oCubeReference = dt_CubeInfoLicence.FindByTypeCube(Liste_Cube_Licence(X))
            If _App_Serveur.LireOptionCube(Liste_Cube_Licence(X)) Then
                chklis_Serveur_Cubes.Items.Add("cube " & oCubeReference.NomCube, True)
            Else
                chklis_Serveur_Cubes.Items.Add("cube " & oCubeReference.NomCube, False)
            End If
        Next X

    End Sub

    ''' <summary>
    ''' Writes each cube option from the check state at the same index. It assumes the checklist
    ''' still has one item per licensed cube in license-list order.
    ''' </summary>
    Private Sub Cubes_Sauvegarder_Checklist_Serveur()

        Dim X As Integer

        For X = 0 To Liste_Cube_Licence.Count - 1
            If chklis_Serveur_Cubes.GetItemChecked(X) Then
                _App_Serveur.SauvegarderOptionCube(Liste_Cube_Licence(X), True)
            Else
                _App_Serveur.SauvegarderOptionCube(Liste_Cube_Licence(X), False)
            End If
        Next X

    End Sub

#Region "Bases"

    ''' <summary>
    ''' Builds a read-only table style with nine columns, indexes 0 to 8, all routing CellFormat to
    ''' Base_FormatterCellules. The style's MappingName must match the crmx_base table behind
    ''' dv_ListeBase, or the grid will not apply it.
    ''' </summary>
    Private Sub Base_Init_Grille()

        Dim oGridStyle As DataGridTableStyle
        Dim oGridColumn(8) As VSDataGridTextBoxColumn

        oGridStyle = New DataGridTableStyle

        For X As Integer = 0 To 8
            oGridColumn(X) = New VSDataGridTextBoxColumn(X)
            AddHandler oGridColumn(X).CellFormat, AddressOf Base_FormatterCellules
        Next X

        With gri_ListeBases
            .CaptionText = g_Local.GetText("_#0040", "Bases clientes")
            .TableStyles.Add(oGridStyle)
        End With
        With oGridStyle
            .GridColumnStyles.AddRange(oGridColumn)
            .GridLineStyle = DataGridLineStyle.None
            .HeaderForeColor = System.Drawing.SystemColors.ControlText
            .MappingName = "crmx_base"
            .ReadOnly = True
            .RowHeadersVisible = False
            .AllowSorting = True
            .AlternatingBackColor = Color.Cyan
        End With
        With oGridColumn(0)
            .HeaderText = g_Local.GetText("_#0041", "Id Base")
            .MappingName = "id_base"
            .Width = 40
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With oGridColumn(1)
            .HeaderText = g_Local.GetText("_#0042", "Machine")
            .MappingName = "nom_machine"
            .Width = 80
            .Autosize = True
        End With
        With oGridColumn(2)
            .HeaderText = g_Local.GetText("_#0043", "Nom Base")
            .MappingName = "nom_base"
            .Width = 80
            .Autosize = True
            .Format = ""
        End With
        With oGridColumn(3)
            .HeaderText = g_Local.GetText("_#0044", "Propriétaire")
            .MappingName = "nom_proprietaire"
            .Width = 80
            .Autosize = True
        End With
        With oGridColumn(4)
            .HeaderText = g_Local.GetText("_#0022", "Type")
            .MappingName = "type_client"
            .Width = 60
        End With
        With oGridColumn(5)

            .HeaderText = g_Local.GetText("_#0045", "Active")
            .MappingName = "actif"
            .Width = 40
            .ColumnType = eTextBoxColumnType.Boolean
        End With
        With oGridColumn(6)

            .HeaderText = g_Local.GetText("_#0046", "Sync")
            .MappingName = "sync_a_distance"
            .Width = 40
            .ColumnType = eTextBoxColumnType.Boolean
        End With
        With oGridColumn(7)
            .HeaderText = g_Local.GetText("_#0047", "Id dern.session")
            .MappingName = "id_session_sync"
            .Width = 80
            .ColumnType = eTextBoxColumnType.Numeric
            .TextAlignment = StringAlignment.Far
        End With
        With oGridColumn(8)
            .HeaderText = g_Local.GetText("_#0048", "Date dern.session")
            .MappingName = "date_session_sync"
            .Width = 80
            .ColumnType = eTextBoxColumnType.DateOnly
        End With

        ' Runs after the columns are configured, so the Autosize columns 1 to 3 are measured with
        ' their final settings.
        gri_ListeBases.CalcAutosize()

    End Sub

    ''' <summary>
    ''' Runs for each painted cell and reads column 4 (type_client) of that row. Standard rows keep
    ''' the default brushes, and the selected row hides the Administer button. Any other type is
    ''' highlighted, and the selected row shows the button. The button is toggled only when column 0
    ''' of the selected row is painted, so it follows the selection as the grid repaints.
    ''' </summary>
    Private Sub Base_FormatterCellules(ByVal sender As Object, ByVal e As VSFormatCellEventArgs)

        gri_ListeBases.SetRowBrushes(e)

        If gri_ListeBases(e.Row, 4).ToString = "standard" Then
            If e.RowState = eDataGridRowState.Selected Then
                If e.Column = 0 Then
                    btn_Administrer.Visible = False
                End If
            End If
        Else
            If e.RowState = eDataGridRowState.Selected Then
                e.ForeBrush = Brushes.NavajoWhite
                If e.Column = 0 Then
                    btn_Administrer.Visible = True
                End If
            Else
                e.BackBrush = Brushes.BlanchedAlmond
                e.ForeBrush = Brushes.Black
            End If
        End If

    End Sub

    ''' <summary>
    ''' Reloads ds_ListeBase from the server and binds a new DataView, so the previous filter and
    ''' sort are lost until Base_Filtrer_Liste reapplies them. Base_Chercher_ERP then scans the
    ''' whole table rather than the filtered view.
    ''' </summary>
    Private Sub Base_Charger_liste()

        _App_Serveur.Fill_Liste_Base(ds_ListeBase)

        dv_ListeBase = New DataView
        dv_ListeBase.Table = ds_ListeBase.crmx_base
        gri_ListeBases.DataSource = dv_ListeBase
        gri_ListeBases.DataMember = ""

        Base_Filtrer_Liste()
        Base_Chercher_ERP()

    End Sub

    ''' <summary>
    ''' Sets the flag when any active row has a type_client other than "standard", which blocks
    ''' adding a base. For example, one active non-standard row disables adding; the same row marked
    ''' inactive leaves it enabled.
    ''' </summary>
    Private Sub Base_Chercher_ERP()
        Dim oDwBase As dsBase0.crmx_baseRow

        _Flag_Base_ERP_declaree = False
        For Each oDwBase In ds_ListeBase.crmx_base.Rows
            If oDwBase.type_client <> "standard" And oDwBase.actif Then
                _Flag_Base_ERP_declaree = True
                Exit For
            End If
        Next
        btn_bar_Base_Ajouter.Enabled = Not _Flag_Base_ERP_declaree
        pop_ts_NouveauBase.Enabled = Not _Flag_Base_ERP_declaree
    End Sub

    ''' <summary>
    ''' Builds a row filter from the machine text, matching the start of nom_machine, and adds
    ''' "actif = 1" unless inactive bases are requested. An expression the DataView rejects clears
    ''' the filter, so all rows show. Rows are sorted by id_base and the first one is selected when
    ''' any remain.
    ''' </summary>
    Private Sub Base_Filtrer_Liste()

        Dim sFiltre As String
        Dim bintRet As Boolean

        sFiltre = ""
        bintRet = _oSoundex.InitSearchRank(txt_FiltreBaseMachine.BoxText)
        Call addLikeStartFilter(sFiltre, _oSoundex.Ref_Exactly, "nom_machine")

        If Not chk_FiltreBaseInactive.Checked Then
            Call addAnd(sFiltre, "actif = 1")
        End If

        Try
            ' Case-insensitive comparison is set on the table before the filter is applied, so the
            ' machine match ignores case.
            dv_ListeBase.Table.CaseSensitive = False
            dv_ListeBase.RowFilter = sFiltre
        Catch
            dv_ListeBase.RowFilter = ""
            MsgBox("Internal error !")
        End Try

        dv_ListeBase.Sort = "id_base"

        If dv_ListeBase.Count > 0 Then
            gri_ListeBases.Select(0)
        End If

        Formulaire_afficher_statut()

    End Sub

    ''' <summary>
    ''' Refuses to run while a non-standard base is declared, even when called directly rather than
    ''' from the disabled button. The dialog gets id 0 in creation mode, and the list is reloaded
    ''' only when the dialog returns OK.
    ''' </summary>
    Public Sub Base_Nouveau()
        Dim oFormBase As frmDialogBaseERP

        If _Flag_Base_ERP_declaree Then
            Exit Sub
        End If

        oFormBase = New frmDialogBaseERP

        With oFormBase
            .Id_base = 0
            .App_Serveur = _App_Serveur
            .StartPosition = FormStartPosition.CenterParent
            If .Formulaire_Configurer(_oBag, eModeSaisie.Creation) AndAlso _
                    (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                Base_Charger_liste()
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Opens the edit dialog that matches the selected row's type: standard rows use frmDialogBase
    ''' without _oBag, and the other types use frmDialogBaseERP. In either case the list is reloaded
    ''' only on OK, and the dialog is disposed whatever the result.
    ''' </summary>
    Public Sub Base_Modifier()
        Dim oFormBase As frmDialogBase
        Dim oFormBaseErp As frmDialogBaseERP
        Dim oDtRowView As DataRowView
        Dim oDtRow As dsBase0.crmx_baseRow

        If gri_ListeBases.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        ' CurrentRowIndex is applied to dv_ListeBase, the grid's own source, so the sorted and
        ' filtered position gives the row shown on screen.
        oDtRowView = dv_ListeBase(gri_ListeBases.CurrentRowIndex)
        oDtRow = oDtRowView.Row

        If oDtRow.type_client = "standard" Then

            oFormBase = New frmDialogBase

            With oFormBase
                .Id_base = oDtRow.id_base
                .App_Serveur = _App_Serveur
                .StartPosition = FormStartPosition.CenterParent
                If .Formulaire_Configurer(eModeSaisie.Modification) AndAlso _
                        (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    Base_Charger_liste()
                End If
                .Dispose()
            End With

        Else

            oFormBaseErp = New frmDialogBaseERP

            With oFormBaseErp
                .Id_base = oDtRow.id_base
                .App_Serveur = _App_Serveur
                .StartPosition = FormStartPosition.CenterParent
                If .Formulaire_Configurer(_oBag, eModeSaisie.Modification) AndAlso _
                        (.ShowDialog = Windows.Forms.DialogResult.OK) Then
                    Base_Charger_liste()
                End If
                .Dispose()
            End With

        End If

    End Sub

    ''' <summary>
    ''' Switches to the sessions tab and filters the sessions on the selected base's id before
    ''' reloading them.
    ''' </summary>
    Public Sub Base_Zoomer()

        Dim oDtRowView As DataRowView
        Dim oDtRow As dsBase0.crmx_baseRow

        If gri_ListeBases.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        oDtRowView = dv_ListeBase(gri_ListeBases.CurrentRowIndex)
        oDtRow = oDtRowView.Row
        Ongr_AdminServeur.SelectedTab = ong_Sessions
        txt_FiltreSessionBase.BoxText = oDtRow.id_base
        Session_Charger_liste()

    End Sub

    ''' <summary>
    ''' Works only for non-standard rows. It points the global app layer at that base's ERP
    ''' connection and opens the client administration window modally. On a failed connection it
    ''' shows the error and opens nothing.
    ''' </summary>
    Public Sub Base_Administrer()
        Dim oFormClient As frmAdminClient
        Dim oDtRowView As DataRowView
        Dim oDtRow As dsBase0.crmx_baseRow

        If gri_ListeBases.CurrentRowIndex = -1 Then
            Exit Sub
        End If

        oDtRowView = dv_ListeBase(gri_ListeBases.CurrentRowIndex)
        oDtRow = oDtRowView.Row
        If oDtRow.type_client = "standard" Then
            Exit Sub
        End If

        If Not g_AppLayer.Connexion_Base_ERP(oDtRow, False, False) Then
            MsgBox(g_AppLayer.ErrorMsg, vbCritical, g_Local.GetText("_#0114", "Connexion"))
            Exit Sub
        End If
        oFormClient = New frmAdminClient
        With oFormClient
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
            End If
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' Ignored while the form is still loading.
    ''' </summary>
    Private Sub gri_ListeBases_DoubleClick(ByVal sender As Object, ByVal e As VSCellPositionEventArgs) Handles gri_ListeBases.DoubleClick
        If _FormulaireCharge Then
            Base_Modifier()
        End If
    End Sub

    Private Sub pop_ts_nouveauBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_NouveauBase.Click
        Base_Nouveau()
    End Sub

    Private Sub pop_ts_modifierBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ModifierBase.Click
        Base_Modifier()
    End Sub

    Private Sub pop_ts_ZoomBase_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pop_ts_ZoomBase.Click
        Base_Zoomer()
    End Sub

#End Region

End Class
