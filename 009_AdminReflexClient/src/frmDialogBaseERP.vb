' Edits one ERP database record, held in a single-row typed DataSet, through a modal dialog in
' either creation or modification mode. The caller sets Id_base and App_Serveur, calls
' Formulaire_Configurer, and then shows the form. Configuration localizes the labels, binds the
' controls to the dataset and builds the ERP and engine combo lists. It then either creates a
' blank record or loads the existing one together with its traceability checklist. Closing always
' passes through OnClosing, which uses the OK and Escape flags to decide between discarding and
' saving. Saving validates the input, fills hidden columns, tests the connection, and then
' creates, updates or deactivates the record through App_Serveur and g_AppLayer.
Imports ReflexClient
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Public Class frmDialogBaseERP
    Inherits System.Windows.Forms.Form

#Region "Variables globales"

    ''' <summary>
    ''' Key of the record to load. It is read only in modification mode, so it must be set before
    ''' Formulaire_Configurer is called; it is also used in the deactivation messages.
    ''' </summary>
    Private _Id_base As Integer = 0
    ''' <summary>
    ''' Server-side access object. It must be assigned before Formulaire_Configurer, because record
    ''' creation, loading, saving and the traceability table all go through it.
    ''' </summary>
    Private _App_Serveur As claAppServeur

    ''' <summary>
    ''' Kept only so it can be handed on to the administration form opened by Base_Administrer.
    ''' </summary>
    Private _oBag As claBag

    ''' <summary>
    ''' Created once in Formulaire_Initialiser and then refilled in place, so the bindings made in
    ''' Formulaire_Plug_Champs keep pointing at the same instance.
    ''' </summary>
    Private ds_DetailBase As dsBase0
    ''' <summary>
    ''' Row 0 of crmx_base. It is reassigned after each New_Detail_Base or Fill_Detail_Base, and
    ''' most of the layout and save logic reads it directly.
    ''' </summary>
    Private row_DetailBase As dsBase0.crmx_baseRow
    Private dt_ERP As DataTable
    Private dt_Moteur As DataTable
    ''' <summary>
    ''' Guards cbo_ERP_SelectedIndexChanged. It is False while the record is being initialized,
    ''' loaded, saved or rolled back, so combo events raised by those steps do not rebuild the
    ''' engine list and the checklist.
    ''' </summary>
    Private _FormulaireCharge As Boolean = False
    Private _ModeSaisie As eModeSaisie

    ''' <summary>
    ''' Set only after a successful create, update or deactivation. OnClosing uses it to return OK
    ''' instead of Cancel.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False

    ''' <summary>
    ''' Raised by any ItemCheck on the checklist. In modification mode it forces a save even when
    ''' the DataSet has no changes, and it triggers the checklist update.
    ''' </summary>
    Private _Flag_Chklis_Retour_modifie As Boolean = False
    ''' <summary>
    ''' Set by Base_Saisie_Controler when the user confirms switching an active base off.
    ''' Base_Saisie_Enregistrer then calls Base_Data_Desactiver instead of Base_Data_Modifier.
    ''' </summary>
    Private _Flag_Desactivation_demandee As Boolean = False
    Private _Btn_OK_clic As Boolean = False          'True si click sur le bouton OK
    Private _Btn_Escape_clic As Boolean = False      'True si appui sur la touche Escape ou click sur le bouton Annuler

    Private _ToolTip As New ToolTip
    Private _oVSCtlManager As New CalreVo.Controls.VSCtlManager

#End Region

    Public Sub New()
        ' The dataset must exist before Formulaire_Configurer binds controls to it, so
        ' initialization runs right after the designer setup.
        Me.InitializeComponent()
        Call Me.Formulaire_Initialiser()
    End Sub

    Public Property Id_base() As Integer
        Get
            Return _Id_base
        End Get
        Set(ByVal Value As Integer)
            _Id_base = Value
        End Set
    End Property

    Public Property App_Serveur() As claAppServeur
        Get
            App_Serveur = _App_Serveur
        End Get
        Set(ByVal Value As claAppServeur)
            _App_Serveur = Value
        End Set
    End Property

    ''' <summary>
    ''' Escape is handled here by raising the Escape flag before closing, so OnClosing treats it the
    ''' same as the Cancel button and discards the input.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        ' On intercepte le KeyDown pour le Escape, sans quoi le formulaire se purge direct
        If e.KeyCode = Keys.Escape Then
            _Btn_Escape_clic = True
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Decides how the dialog ends. Escape or Cancel always discards and returns Abort. Any other
    ''' close in creation mode without OK also discards. Every remaining case tries to save, and
    ''' asks for confirmation unless OK was clicked. For example, closing with the window's close
    ''' box in modification mode after editing a field asks the question; answering No rolls back
    ''' and returns Cancel. A failed save keeps the form open.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)

        ' Si ESCAPE, ou ok ou sauvegarde si modification
        ' Sinon si création, sortie sans modification, alors RAZ new record
        ' Si modification alors sauvegarde
        ' Si erreur de sauvegarde, alors on redonne la main sur le OK ou bien sur le form

        If _Btn_Escape_clic Then
            Me.Base_Saisie_Abandonner()
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Exit Sub
        ElseIf Not _Btn_OK_clic Then
            If _ModeSaisie = eModeSaisie.Creation Then
                Me.Base_Saisie_Abandonner()
                Me.DialogResult = Windows.Forms.DialogResult.Abort
                Exit Sub
            End If
        End If

        ' Passing Not _Btn_OK_clic means a close without OK asks for confirmation, while OK saves
        ' silently.
        If Me.Base_Saisie_Enregistrer(Not _Btn_OK_clic) Then
            ' A True return can also mean the user declined or nothing needed saving; in those
            ' cases _SaisieEnregistree stays False and the result is Cancel.
            Me.DialogResult = CType(IIf(_SaisieEnregistree, Windows.Forms.DialogResult.OK, Windows.Forms.DialogResult.Cancel), Windows.Forms.DialogResult)
        Else
            ' The flag is cleared so that a later close by another means asks for confirmation
            ' again instead of saving silently.
            _Btn_OK_clic = False
            ' Cancelling the close leaves the form open so the user can correct the input after
            ' the error message.
            e.Cancel = True
        End If

    End Sub

#Region "Formulaire"

    Private Sub Formulaire_Initialiser()
        _ToolTip.AutomaticDelay = 300
        _ToolTip.ShowAlways = True

        'Initialisation du DataSet contenant les données du formulaire
        ds_DetailBase = New dsBase0
    End Sub

    ''' <summary>
    ''' Labels are fetched from g_Local by key, with the literal as the default text.
    ''' </summary>
    Private Sub Formulaire_Localiser()
        ong_General.Text = g_Local.GetText("_#0125", "Général")
        ong_Options.Text = g_Local.GetText("_#0126", "Options")

        cbo_ERP.LabelText = g_Local.GetText("_#0127", "Nom de l'ERP")
        cbo_Moteur.LabelText = g_Local.GetText("_#0128", "Moteur de la base")
        txt_Nom_machine.LabelText = g_Local.GetText("_#0116", "Nom de la machine")
        txt_Nom_proprietaire.LabelText = g_Local.GetText("_#0117", "Nom de l'utilisateur")
        chk_Actif.LabelText = g_Local.GetText("_#0119", "Base active")
        chk_Sync_a_distance.LabelText = g_Local.GetText("_#0120", "Base autorisée à se synchroniser")
        txt_Id_session_sync.LabelText = g_Local.GetText("_#0121", "Id dernière session")
        dat_date_session_sync.LabelText = g_Local.GetText("_#0122", "Date dernière session")
        box_Connexion.Text = g_Local.GetText("_#0176", "Paramètres de connexion")
        lbl_Tracabilite.Text = g_Local.GetText("_#0129", "Tracabilité de retour vers l'ERP")
        btn_OK.Text = g_Local.GetText("_#0123", "Valider")
        btn_Annuler.Text = g_Local.GetText("_#0124", "Annuler")
        btn_Administrer.Text = g_Local.GetText("_#0130", "Administrer la base")
        btn_TesterConnexion.Text = g_Local.GetText("_#0131", "Tester la connexion")

    End Sub

    ''' <summary>
    ''' Order matters: controls are bound before the record exists, and the ERP list must be built
    ''' before the engine list because the engine list reads the selected ERP. Returns False only
    ''' when loading finds no record, in which case the caller should not show the form.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As StorageArea.claBag, ByVal p_Mode As eModeSaisie) As Boolean

        _oBag = p_oBag

        ' Reset so that a reused form instance does not report an earlier save.
        _SaisieEnregistree = False

        Call Me.Formulaire_Localiser()

        'Plug des divers champs
        Call Me.Formulaire_Plug_Champs()

        'Initialisation comboBox listes ERP
        Call Me.Init_Combobox_ERP()

        'Initialisation comboBox listes Moteur
        Call Me.Init_Combobox_Moteurs()

        If p_Mode = eModeSaisie.Creation Then
            Return Me.Base_Saisie_Initialiser()
        Else
            Return Me.Base_Saisie_Charger()
        End If

    End Function

    ''' <summary>
    ''' Each control is bound to one crmx_base column. The ERP and engine combos are not bound;
    ''' their values are copied into type_client and type_moteur by Base_Saisie_Completer.
    ''' </summary>
    Private Sub Formulaire_Plug_Champs()

        txt_Nom_machine.BindData(Me.ds_DetailBase, "crmx_base.nom_machine")
        txt_Nom_proprietaire.BindData(Me.ds_DetailBase, "crmx_base.nom_proprietaire")
        chk_Actif.BindData(Me.ds_DetailBase, "crmx_base.actif")
        chk_Sync_a_distance.BindData(Me.ds_DetailBase, "crmx_base.sync_a_distance")
        txt_Id_session_sync.BindData(Me.ds_DetailBase, "crmx_base.id_session_sync")
        dat_date_session_sync.BindData(Me.ds_DetailBase, "crmx_base.date_session_sync")
        txt_Datasourcename.BindData(Me.ds_DetailBase, "crmx_base.datasourcename")
        txt_Databasename.BindData(Me.ds_DetailBase, "crmx_base.databasename")
        txt_HostName.BindData(Me.ds_DetailBase, "crmx_base.hostname")
        txt_Servername.BindData(Me.ds_DetailBase, "crmx_base.servername")
        txt_Servicename.BindData(Me.ds_DetailBase, "crmx_base.servicename")
        txt_ClientLocale.BindData(Me.ds_DetailBase, "crmx_base.clientlocale")
        txt_DatabaseLocale.BindData(Me.ds_DetailBase, "crmx_base.databaselocale")
        txt_Login.BindData(Me.ds_DetailBase, "crmx_base.login")
        txt_Password.BindData(Me.ds_DetailBase, "crmx_base.password")

    End Sub

    ''' <summary>
    ''' Every editable control follows row_DetailBase.actif, so a deactivated base is shown
    ''' read-only. chk_Actif needs more: for example, an active row in modification mode with engine
    ''' "sql" still has the box disabled, and in creation mode it is always disabled.
    ''' </summary>
    Private Sub Formulaire_Agencer()

        'Grisage des champs en cas de desactivation
        cbo_ERP.Enabled = Me.row_DetailBase.actif
        cbo_Moteur.Enabled = Me.row_DetailBase.actif
        chk_Actif.Enabled = (Me.row_DetailBase.actif And _ModeSaisie = eModeSaisie.Modification And Not (Me.row_DetailBase.type_moteur = "sql"))
        chk_Sync_a_distance.Enabled = Me.row_DetailBase.actif

        txt_Datasourcename.ReadOnly = Not Me.row_DetailBase.actif
        txt_Databasename.ReadOnly = Not Me.row_DetailBase.actif
        txt_HostName.ReadOnly = Not Me.row_DetailBase.actif
        txt_Servername.ReadOnly = Not Me.row_DetailBase.actif
        txt_Servicename.ReadOnly = Not Me.row_DetailBase.actif
        txt_ClientLocale.ReadOnly = Not Me.row_DetailBase.actif
        txt_DatabaseLocale.ReadOnly = Not Me.row_DetailBase.actif
        txt_Login.ReadOnly = Not Me.row_DetailBase.actif
        txt_Password.ReadOnly = Not Me.row_DetailBase.actif

        btn_Administrer.Enabled = Me.row_DetailBase.actif
        btn_TesterConnexion.Enabled = Me.row_DetailBase.actif

    End Sub

    ''' <summary>
    ''' Visibility here decides which fields Base_Tester_Connexion requires and whether the
    ''' machine-name check applies. Base_Saisie_Valider clears the hidden columns using the same
    ''' engine ids.
    ''' </summary>
    Private Sub Formulaire_Agencer_Moteur()
        ' Le moteur variant en fonction de l'ERP, il s'agit de gérer certaines propriétés graphiques

        Select Case CStr(Me.cbo_Moteur.SelectedValueMember)
            Case "ifx"
                txt_Datasourcename.Visible = False
                txt_Databasename.Visible = True
                txt_HostName.Visible = True
                txt_Servername.Visible = True
                txt_Servicename.Visible = False
                txt_ClientLocale.Visible = True
                txt_DatabaseLocale.Visible = True
            Case "ora"
                txt_Datasourcename.Visible = True
                txt_Databasename.Visible = True
                txt_HostName.Visible = False
                txt_Servername.Visible = False
                txt_Servicename.Visible = False
                txt_ClientLocale.Visible = False
                txt_DatabaseLocale.Visible = False
            Case "mysql"
                txt_Datasourcename.Visible = False
                txt_Databasename.Visible = True
                txt_HostName.Visible = False
                txt_Servername.Visible = True
                txt_Servicename.Visible = False
                txt_ClientLocale.Visible = False
                txt_DatabaseLocale.Visible = False
            ' Any id other than "ifx", "ora" or "mysql", including "sql", gets this layout.
            Case Else
                ' Cas SQLServer, on rappelle que le type de moteur par défaut est : SQL
                txt_Datasourcename.Visible = True
                txt_Databasename.Visible = True
                txt_HostName.Visible = False
                txt_Servername.Visible = False
                txt_Servicename.Visible = False
                txt_ClientLocale.Visible = False
                txt_DatabaseLocale.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' The ids stored here are written into type_client, and Base_Saisie_Charger matches the saved
    ''' value back against them.
    ''' </summary>
    Public Sub Init_Combobox_ERP()

        Dim row As DataRow

        'Construction du DataTable
        Me.dt_ERP = New DataTable
        With Me.dt_ERP
            .Columns.Add("id", GetType(System.String))
            .Columns.Add("libelle", GetType(System.String))

            row = .NewRow
            row("id") = "prileza"
            row("libelle") = "PrileZa / VoluPrim"
            .Rows.Add(row)

            row = .NewRow
            row("id") = "prosper"
            row("libelle") = "Prosper"
            .Rows.Add(row)

            row = .NewRow
            row("id") = "autreERP"
            row("libelle") = g_Local.GetText("_#0087", "Autre ERP")
            .Rows.Add(row)
        End With

        'Plug des valeurs
        With Me.cbo_ERP
            .DataSource = Me.dt_ERP
            .DisplayMember = "libelle"
            .ValueMember = "id"
            ' Index 0 makes the "prileza" entry the default ERP.
            .SelectedIndex = 0
        End With

    End Sub

    ''' <summary>
    ''' The engine list depends on the ERP. "prosper" gets "sql" only, "prileza" gets "ifx" and
    ''' "ora", and any other ERP gets all four. The engine always resets to the first entry, so an
    ''' earlier engine choice is lost when the ERP changes.
    ''' </summary>
    Public Sub Init_Combobox_Moteurs()
        'Construction du DataTable
        Me.dt_Moteur = New DataTable
        Dim row As DataRow
        With Me.dt_Moteur
            .Columns.Add("id", GetType(System.String))
            .Columns.Add("libelle", GetType(System.String))

            ' Rebuilding the table replaces the DataSource, so this method is called again from
            ' the ERP change handler whenever the ERP changes.
            If Me.cbo_ERP.SelectedValueMember.ToString = "prosper" Then
                row = .NewRow
                row("id") = "sql"
                row("libelle") = "SQL Server"
                .Rows.Add(row)
            ElseIf Me.cbo_ERP.SelectedValueMember.ToString = "prileza" Then
                row = .NewRow
                row("id") = "ifx"
                row("libelle") = "Informix"
                .Rows.Add(row)

                row = .NewRow
                row("id") = "ora"
                row("libelle") = "Oracle"
                .Rows.Add(row)
            Else
                row = .NewRow
                row("id") = "sql"
                row("libelle") = "SQL Server"
                .Rows.Add(row)

                row = .NewRow
                row("id") = "ifx"
                row("libelle") = "Informix"
                .Rows.Add(row)

                row = .NewRow
                row("id") = "ora"
                row("libelle") = "Oracle"
                .Rows.Add(row)

                row = .NewRow
                row("id") = "mysql"
                row("libelle") = "MySQL"
                .Rows.Add(row)
            End If
        End With

        'Plug des valeurs
        With Me.cbo_Moteur
            .DataSource = Me.dt_Moteur
            .DisplayMember = "libelle"
            .ValueMember = "id"
            .SelectedIndex = 0
        End With

        ' The layout is refreshed explicitly, because resetting the selection may not raise
        ' SelectedIndexChanged when the index is already 0.
        Me.Formulaire_Agencer_Moteur()

    End Sub

    ''' <summary>
    ''' Ignored while _FormulaireCharge is False, so programmatic selections during loading do not
    ''' reset the engine or overwrite the loaded checklist with defaults.
    ''' </summary>
    Private Sub cbo_ERP_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_ERP.SelectedIndexChanged
        If _FormulaireCharge Then
            ' Changing the ERP resets both the engine choice and the checklist to that ERP's
            ' defaults.
            Me.Init_Combobox_Moteurs()
            Me.Tracabilite_Init_Checklist()
        End If
    End Sub

    Private Sub cbo_Moteur_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbo_Moteur.SelectedIndexChanged
        Me.Formulaire_Agencer_Moteur()
    End Sub

#End Region

#Region "Base"

    ''' <summary>
    ''' Builds a new blank row through App_Serveur and resets both combos and the checklist to their
    ''' defaults. The layout is applied only after the mode is set, since Formulaire_Agencer reads
    ''' _ModeSaisie.
    ''' </summary>
    Private Function Base_Saisie_Initialiser() As Boolean
        _FormulaireCharge = False

        Call _App_Serveur.New_Detail_Base(Me.ds_DetailBase)

        ' The new record is expected as the only row of crmx_base.
        Me.row_DetailBase = Me.ds_DetailBase.crmx_base.Rows(0)

        'Forçage de l'ERP par défaut
        Me.cbo_ERP.SelectedIndex = 0
        Call Me.Init_Combobox_Moteurs()
        Me.cbo_Moteur.SelectedIndex = 0
        Call Me.Tracabilite_Init_Checklist()

        _ModeSaisie = eModeSaisie.Creation
        _FormulaireCharge = True

        Call Me.Formulaire_Agencer_Moteur()
        Call Me.Formulaire_Agencer()

        ' Moves the bindings to row 0 so the controls display the record that was just created.
        Me.BindingContext(Me.ds_DetailBase.crmx_base).Position = 0
        Me.Text = g_Local.GetText("_#0083", "Nouvelle base ERP")

        Me.ActiveControl = Me.cbo_ERP
        Return True
    End Function

    ''' <summary>
    ''' Returns False and hides the form when the record cannot be found. Otherwise it sets the ERP,
    ''' then rebuilds the engine list for that ERP, then selects the saved engine; the engine list
    ''' depends on the ERP, so this order is required.
    ''' </summary>
    Private Function Base_Saisie_Charger() As Boolean

        _FormulaireCharge = False

        Call Me._App_Serveur.Fill_Detail_Base(Me.ds_DetailBase, Me._Id_base)
        If Me.ds_DetailBase.crmx_base.Rows.Count = 0 Then
            MsgBox("Internal Error : 'Base' Not Found", MsgBoxStyle.Critical)
            If Me.Visible Then Me.Hide()
            Return False
        End If

        Me.row_DetailBase = Me.ds_DetailBase.crmx_base.Rows(0)

        ' An unknown or null saved ERP value falls back to the first entry instead of failing the
        ' load.
        Try
            Me.cbo_ERP.SelectedValue = Me.row_DetailBase.type_client
        Catch
            Me.cbo_ERP.SelectedIndex = 0
        End Try

        Call Me.Init_Combobox_Moteurs()

        ' The saved engine may not be in the list for the chosen ERP. For example, a "prosper"
        ' base saved with "ora" finds only "sql", and the catch falls back to index 0.
        Try
            Me.cbo_Moteur.SelectedValue = Me.row_DetailBase.type_moteur
        Catch
            Me.cbo_Moteur.SelectedIndex = 0
        End Try

        Call Me.Tracabilite_Charger_Checklist()

        _ModeSaisie = eModeSaisie.Modification
        _FormulaireCharge = True

        Call Me.Formulaire_Agencer_Moteur()
        Call Me.Formulaire_Agencer()

        ' This makes the loaded state the baseline. HasChanges then reports only what the user
        ' edits, and the "Original" actif value is available for the deactivation test in
        ' Base_Saisie_Controler.
        Me.ds_DetailBase.AcceptChanges()

        Me.BindingContext(Me.ds_DetailBase.crmx_base).Position = 0
        ' The title shows the record key, for example "#12" for id_base 12.
        Me.Text = g_Local.GetText("_#0084", "Base ERP") & " #" & CInt(Me.row_DetailBase.id_base)

        Return True
    End Function

    ''' <summary>
    ''' Copies the combo ids into the row. It runs before every connection test, which happens
    ''' before every create or update, so the saved record carries the current choices.
    ''' </summary>
    Private Sub Base_Saisie_Completer()
        'Completion des valeurs sur l'ERP et le moteur séléctionnés
        With Me.row_DetailBase
            .type_client = CType(Me.cbo_ERP.SelectedValueMember, String)
            .type_moteur = CType(Me.cbo_Moteur.SelectedValueMember, String)
        End With
    End Sub

    ''' <summary>
    ''' Checks the controls through _oVSCtlManager, rejects local machine names, and then blanks the
    ''' columns the selected engine does not use. It also derives nom_base: from datasourcename for
    ''' "ora", and from databasename otherwise. A null source gives an empty nom_base.
    ''' </summary>
    Private Function Base_Saisie_Valider() As Boolean

        ' Validation des informations avant enregistrement
        ' Retourner False si erreur et donc annulation du processus de modif
        ' AJOUT/MODIF/SUPPRESSION

        If Not _oVSCtlManager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False

        'Contrôle de compatibilité base et machine
        If Me.txt_Datasourcename.Visible Then
            ' The name is trimmed and lowercased before matching. For example, " (Local)\X"
            ' becomes "(local)\x" and is rejected, and "localhost" is rejected because it starts
            ' with "local".
            Dim nom_machine As String = Me.txt_Datasourcename.BoxText.Trim.ToLower
            If nom_machine.StartsWith("local") Or nom_machine.StartsWith("(local)") Or nom_machine.StartsWith(".") Or nom_machine.StartsWith("127.0.0.1") Then
                MsgBox(g_Local.GetText("_#0102", "Le nom de la machine ne peut pas être '%1'.", Me.txt_Datasourcename.BoxText), MsgBoxStyle.OkOnly, "ReflexClient")
                Return False
            End If
        End If

        'Completion des valeurs cachées
        With Me.row_DetailBase
            Select Case CStr(Me.cbo_Moteur.SelectedValueMember)
                Case "ifx"
                    ' For "ifx" only datasourcename is cleared; the host, server, service and
                    ' locale columns are kept because that layout shows them.
                    .datasourcename = ""
                    If .IsdatabasenameNull Then
                        .nom_base = ""
                    Else
                        .nom_base = .databasename
                    End If
                Case "ora"
                    .hostname = ""
                    .servername = ""
                    .servicename = ""
                    .clientlocale = ""
                    .databaselocale = ""
                    If .IsdatasourcenameNull Then
                        .nom_base = ""
                    Else
                        .nom_base = Me.row_DetailBase.datasourcename
                    End If
                Case "mysql"
                    ' "mysql" keeps servername, which is the only visible server field in its
                    ' layout.
                    .datasourcename = ""
                    .hostname = ""
                    .servicename = ""
                    .clientlocale = ""
                    .databaselocale = ""
                    If .IsdatabasenameNull Then
                        .nom_base = ""
                    Else
                        .nom_base = Me.row_DetailBase.databasename
                    End If
                Case Else
                    '"sql"
                    .hostname = ""
                    .servername = ""
                    .servicename = ""
                    .clientlocale = ""
                    .databaselocale = ""
                    If .IsdatabasenameNull Then
                        .nom_base = ""
                    Else
                        .nom_base = Me.row_DetailBase.databasename
                    End If
            End Select

        End With

        Return True

    End Function

    ''' <summary>
    ''' Returns False to stop the save. Deactivation is detected only when the row has an original
    ''' version whose actif was True and the box is now unchecked. On confirmation the connection
    ''' test is skipped and True is returned; on refusal the box is re-checked and the save is
    ''' abandoned.
    ''' </summary>
    Private Function Base_Saisie_Controler() As Boolean
        ' Validation des informations avant enregistrement
        ' Retourner False si erreur et donc annulation du processus de modif
        ' AJOUT/MODIF/SUPPRESSION

        'Test de la désactivation d'une base
        _Flag_Desactivation_demandee = False
        If Me.row_DetailBase.HasVersion(DataRowVersion.Original) AndAlso CBool(Me.row_DetailBase.Item("actif", DataRowVersion.Original)) And Not Me.chk_Actif.Checked Then
            Dim message As String
            message = g_Local.GetText("_#0077", "Vous êtes sur le point de désactiver la base %1sur la machine %2.", _
                                             New String() {"#" & Me._Id_base & " '" & Me.row_DetailBase.nom_base & "'" & vbNewLine, _
                                                           "'" & Me.row_DetailBase.nom_machine & "'"}) & vbNewLine & vbNewLine & _
                      g_Local.GetText("_#0078", "ATTENTION, cette désactivation est IRREVERSIBLE.") & vbNewLine & vbNewLine & _
                      g_Local.GetText("_#0079", "Pour réactiver cette base, il faudra la reconstruire à partir du serveur.") & _
                               vbNewLine & _
                      g_Local.GetText("_#0080", "Les éventuelles modifications apportées dans cette base qui n'ont%1pas été synchronisées avec le serveur seront définitivement%2perdues.", New String() {vbNewLine, vbNewLine}) & _
                               vbNewLine & vbNewLine & _
                      g_Local.GetText("_#0081", "Voulez-vous continuer et désactiver cette base ?")
            If MsgBox(message, (MsgBoxStyle.YesNo + MsgBoxStyle.Critical), g_Local.GetText("_#0076", "Désactivation d'une base")) = MsgBoxResult.No Then
                ' Both the row and the control are restored, so the form shows the base as active
                ' again.
                Me.row_DetailBase.actif = True
                Me.chk_Actif.Checked = True
                Return False
            Else
                ' A deactivated base also loses remote synchronisation, both in the row and on
                ' screen.
                Me.chk_Sync_a_distance.Checked = False
                Me.row_DetailBase.sync_a_distance = False
                _Flag_Desactivation_demandee = True
                Return True
            End If
        End If

        'Test de la connexion
        If Not Me.Base_Tester_Connexion(False) Then
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Returns True when the record was saved, when the user declined, or when nothing changed;
    ''' returns False when the save failed or validation blocked it. Validation runs before the
    ''' confirmation question, so invalid input keeps the form open even when the user would answer
    ''' No.
    ''' </summary>
    Private Function Base_Saisie_Enregistrer(ByVal p_Confirmer As Boolean) As Boolean

        If Not Me.Base_Saisie_Valider() Then Return False

        ' On force ici les éventuels champs non écrits
        Me.BindingContext(Me.ds_DetailBase.crmx_base).EndCurrentEdit()

        Dim ret As Boolean
        If _ModeSaisie = eModeSaisie.Creation Then
            If p_Confirmer Then
                If MsgBox(g_Local.GetText("_#0112", "Voulez-vous enregistrer la nouvelle base ?"), (MsgBoxStyle.YesNo + MsgBoxStyle.Question), g_Local.GetText("_#0111", "Création d'une base")) = MsgBoxResult.No Then
                    Me.Base_Data_Annuler()
                    ' Declining rolls the row back, and True lets the form close with Cancel.
                    Return True
                End If
            End If
            If Not Me.Base_Saisie_Controler() Then Return False
            ret = Me.Base_Data_Creer()
        Else
            ' With no dataset changes and an untouched checklist there is nothing to send, so the
            ' form closes without any server call.
            If Not CalreVo.Kernel.DatasetTools.HasChanges(Me.ds_DetailBase) AndAlso Not _Flag_Chklis_Retour_modifie Then
                Return True
            End If
            If p_Confirmer Then
                If MsgBox(g_Local.GetText("_#0075", "Voulez-vous enregistrer les modifications apportées à cette base ?"), (MsgBoxStyle.YesNo + MsgBoxStyle.Question), g_Local.GetText("_#0074", "Modification d'une base")) = MsgBoxResult.No Then
                    Me.Base_Data_Annuler()
                    Return True
                End If
            End If
            If Not Me.Base_Saisie_Controler() Then Return False
            ' The flag is set by Base_Saisie_Controler, which has just run, so it always reflects
            ' this save attempt.
            If _Flag_Desactivation_demandee Then
                ret = Me.Base_Data_Desactiver()
            Else
                ret = Me.Base_Data_Modifier()
            End If
        End If

        Return ret

    End Function

    ''' <summary>
    ''' Drops the pending edit in the bound controls first, and then rolls back the dataset itself.
    ''' </summary>
    Private Sub Base_Saisie_Abandonner()

        ' Annulation de toutes les modifications employées sur le formulaire
        Me.BindingContext(Me.ds_DetailBase.crmx_base).CancelCurrentEdit()
        Me.Base_Data_Annuler()

    End Sub

    ''' <summary>
    ''' Opens a connection to the new ERP base before the record is added; if that fails, nothing is
    ''' written and the user connection is restored. After an add, the user connection is always
    ''' reopened, whether the add succeeded or not.
    ''' </summary>
    Private Function Base_Data_Creer() As Boolean

        Me._FormulaireCharge = False
        Dim message As String
        Dim title As String = g_Local.GetText("_#0085", "Création d'une base ERP")

        'On ouvre la connexion avec la nouvelle base
        If Not g_AppLayer.Connexion_Base_ERP(Me.row_DetailBase, True, False) Then
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, title)
            If Not g_AppLayer.ReConnexion_User_ReflexClient Then
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, title)
            End If
            Me._FormulaireCharge = True
            Return False
        End If

        ' Only after the server accepts the row are the checklist and the local connection
        ' settings saved.
        Dim ok As Boolean = Me._App_Serveur.Add_Detail_base_ERP(Me.ds_DetailBase)
        If ok Then

            'Sauvegarde de l'état de la checklist
            Call Me.Tracabilite_Update_Checklist()

            'MAJ HOST, DATABASENAME, et DESCRIPTION base dans -> ReflexClient
            Call g_AppLayer.SauvegarderInfoBase(Me._App_Serveur.Srv_Host, Me._App_Serveur.Srv_DataBaseName, Me.row_DetailBase.nom_proprietaire, False, Me._App_Serveur.Srv_Base_Description, False)

            ' IDBase dans AdminReflexClient
            ' BaseDescription dans AdminReflexClient
            Call g_AppLayer.SauvegarderBaseDescription(Me._App_Serveur.Srv_Base_Description)
            ' The id is stored only when the server returned a positive key.
            If Me.row_DetailBase.id_base > 0 Then
                Call g_AppLayer.SauvegarderIDBase(Me.row_DetailBase.id_base)
            End If

            'Sauvegarde des données dans le DataSet
            Me.ds_DetailBase.AcceptChanges()
            Me._SaisieEnregistree = True
        Else
            message = g_Local.GetText("_#0058", "Création impossible") & " : " & Me._App_Serveur.ErrorMsg
            MsgBox(message, MsgBoxStyle.Critical, title)
        End If

        'On referme la connexion avec la nouvelle base
        If Not g_AppLayer.ReConnexion_User_ReflexClient Then
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, title)
        End If

        Me._FormulaireCharge = True
        Return ok

    End Function

    ''' <summary>
    ''' Saves the deactivated row on the server first. Then it connects to the ERP base to wipe its
    ''' stored connection info, description and id (-1). A failure to connect only shows a warning;
    ''' the deactivation still counts as saved and True is returned.
    ''' </summary>
    Private Function Base_Data_Desactiver() As Boolean
        Me._FormulaireCharge = False
        Dim message As String
        Dim title As String = g_Local.GetText("_#0076", "Désactivation d'une base")

        'Sauvegarde des modifications dans la base AdminReflexClient
        Dim ok As Boolean = Me._App_Serveur.Update_Detail_base(Me.ds_DetailBase)
        If ok Then

            'On supprime le paramétrage local de la base
            If g_AppLayer.Connexion_Base_ERP(Me.row_DetailBase, False, False) Then
                'Suppression des informations de connexion
                Call g_AppLayer.SauvegarderInfoBase("", "", "", False, "", False)
                ' Suppression BaseDescription
                Call g_AppLayer.SauvegarderBaseDescription("")
                ' Suppression IDBase
                Call g_AppLayer.SauvegarderIDBase(-1)
                'On rouvre la connexion avec la base AdminReflexClient
                If Not g_AppLayer.ReConnexion_User_ReflexClient Then
                    MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, title)
                End If
            Else
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, title)
            End If

            'Sauvegarde des données dans le DataSet
            Me.ds_DetailBase.AcceptChanges()
            Me._SaisieEnregistree = True

            message = g_Local.GetText("_#0082", "La base %1 sur la machine %2 a été désactivée.", New String() {"#" & Me._Id_base, "'" & Me.row_DetailBase.nom_machine & "'"})
            MsgBox(message, MsgBoxStyle.Information, title)
        Else
            message = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Serveur.ErrorMsg
            MsgBox(message, MsgBoxStyle.Critical, title)
        End If

        Me._FormulaireCharge = True
        Return ok
    End Function

    ''' <summary>
    ''' Updates the row on the server. The checklist is written only when the user touched it.
    ''' _FormulaireCharge is restored on both paths.
    ''' </summary>
    Private Function Base_Data_Modifier() As Boolean
        Me._FormulaireCharge = False

        'Sauvegarde des modifications dans la base AdminReflexClient
        Dim ok As Boolean = Me._App_Serveur.Update_Detail_base(Me.ds_DetailBase)
        If ok Then

            'Sauvegarde de la checklist en cas de modification
            If Me._Flag_Chklis_Retour_modifie Then
                Call Me.Tracabilite_Update_Checklist()
            End If

            'Sauvegarde des données dans le DataSet
            Me.ds_DetailBase.AcceptChanges()
            Me._SaisieEnregistree = True
            Me._FormulaireCharge = True
            Return True
        Else
            Dim title As String = g_Local.GetText("_#0074", "Modification d'une base")
            Dim message As String = g_Local.GetText("_#0059", "Modification impossible") & " : " & Me._App_Serveur.ErrorMsg
            MsgBox(message, MsgBoxStyle.Critical, title)
            Me._FormulaireCharge = True
            Return False
        End If

    End Function

    ''' <summary>
    ''' RejectChanges may rebind the combos' source data, so the ERP change handler is kept off
    ''' while it runs.
    ''' </summary>
    Private Sub Base_Data_Annuler()

        ' Annulation de toutes les modifications employées sur le formulaire
        Me._FormulaireCharge = False
        Me.ds_DetailBase.RejectChanges()
        Me._FormulaireCharge = True

    End Sub

    ''' <summary>
    ''' Requires every visible connection field, and always the login and password. For example,
    ''' with "ora" the datasourcename, databasename, login and password must be filled. p_Mode_Test
    ''' is True from the test button, which also shows a success message, and False from
    ''' Base_Saisie_Controler.
    ''' </summary>
    Private Function Base_Tester_Connexion(ByVal p_Mode_Test As Boolean) As Boolean

        Dim title As String

        'On teste que tous les champs sont bien renseignés
        If (Me.txt_Datasourcename.Visible AndAlso Me.txt_Datasourcename.BoxText.Length = 0) OrElse _
           (Me.txt_Databasename.Visible AndAlso Me.txt_Databasename.BoxText.Length = 0) OrElse _
           (Me.txt_HostName.Visible AndAlso Me.txt_HostName.BoxText.Length = 0) OrElse _
           (Me.txt_Servername.Visible AndAlso Me.txt_Servername.BoxText.Length = 0) OrElse _
           (Me.txt_Servicename.Visible AndAlso Me.txt_Servicename.BoxText.Length = 0) OrElse _
           (Me.txt_Login.BoxText.Length = 0) OrElse (Me.txt_Password.BoxText.Length = 0) Then
            title = g_Local.GetText("_#0086", "Veuillez renseigner tous les champs avant de tester la connexion.")
            MsgBox(title, MsgBoxStyle.Exclamation, Me.Text)
            Return False
        End If

        'Contrôle de compatibilité base et machine
        If Me.txt_Datasourcename.Visible Then
            Dim nom_machine As String = Me.txt_Datasourcename.BoxText.Trim.ToLower
            If nom_machine.StartsWith("local") Or nom_machine.StartsWith("(local)") Or nom_machine.StartsWith(".") Or nom_machine.StartsWith("127.0.0.1") Then
                MsgBox(g_Local.GetText("_#0102", "Le nom de la machine ne peut pas être '%1'.", Me.txt_Datasourcename.BoxText), MsgBoxStyle.OkOnly, "ReflexClient")
                ' This repeats the machine-name rule of Base_Saisie_Valider, so the test button
                ' enforces it as well.
                Return False
            End If
        End If

        'Completion des valeurs avant test connexion
        Call Me.Base_Saisie_Completer()

        'Si test OK alors Affichage message de validation
        Me.Cursor = Cursors.WaitCursor
        ' The creation-mode flag tells g_AppLayer whether the record is new.
        Dim bln_retour As Boolean = g_AppLayer.Tester_connexion_ERP(Me.row_DetailBase, Me._ModeSaisie = eModeSaisie.Creation, p_Mode_Test)
        Me.Cursor = Cursors.Default

        If bln_retour Then
            If p_Mode_Test Then
                title = g_Local.GetText("_#0114", "Connexion")
                MsgBox(g_Local.GetText("_#0242", "La connexion avec la base ERP a été réalisée avec succès."), MsgBoxStyle.Information, title)
            End If
        Else
            ' Si connexion KO alors affichage message retour
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
        End If

        Return bln_retour
    End Function

    ''' <summary>
    ''' The administration form works on the connection opened here. If that connection cannot be
    ''' opened, the form is not shown.
    ''' </summary>
    Private Sub Base_Administrer()

        ' Ouverture de la connexion à la base client
        ' Affichage d'un erreur si connexion KO
        If Not g_AppLayer.Connexion_Base_ERP(Me.row_DetailBase, Me._ModeSaisie = eModeSaisie.Creation, False) Then
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, g_Local.GetText("_#0114", "Connexion"))
            Return
        End If

        With New frmAdminClient
            If .Formulaire_Configurer(Me._oBag) Then .ShowDialog()
            ' Disposed right after the modal dialog closes, whether or not it was shown.
            .Dispose()
        End With

    End Sub

    ''' <summary>
    ''' The default checklist checks Ids 1 and 2, plus Id 3 for "prileza". Item i matches table
    ''' entry i, which Tracabilite_Update_Checklist relies on.
    ''' </summary>
    Private Sub Tracabilite_Init_Checklist()
        Me.chklis_Retour.Items.Clear()
        ' The table is reset to its default state before the list is filled, so the default checks
        ' below apply to fresh entries.
        Me._App_Serveur.Init_Table_Tracabilite_ERP()
        Dim i As Integer
        For i = 0 To Me._App_Serveur.Tracabilite_ERP_Table.GetUpperBound(0)
            Me.chklis_Retour.Items.Add(Me._App_Serveur.Tracabilite_ERP_Table(i))
            Select Case Val(Me._App_Serveur.Tracabilite_ERP_Table(i).Id)
                Case 1 ' Synchronisation à l'ouverture
                    Me.chklis_Retour.SetItemChecked(i, True)
                Case 2 ' Synchronisation à la fermeture
                    Me.chklis_Retour.SetItemChecked(i, True)
            End Select
            ' This runs for every entry, independently of the Select above, so an entry with Id 3
            ' is also checked when the ERP is "prileza".
            If Me.cbo_ERP.SelectedValueMember.ToString = "prileza" AndAlso Val(Me._App_Serveur.Tracabilite_ERP_Table(i).Id) = 3 Then
                Me.chklis_Retour.SetItemChecked(i, True)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the saved checked state for this base. The list is filled in table order, so index i
    ''' on screen matches table entry i.
    ''' </summary>
    Private Sub Tracabilite_Charger_Checklist()
        Me.chklis_Retour.Items.Clear()
        With Me._App_Serveur
            .Fill_Table_Tracabilite_ERP(Me.row_DetailBase.id_base)
            Dim i As Integer
            For i = 0 To .Tracabilite_ERP_Table.GetUpperBound(0)
                Me.chklis_Retour.Items.Add(.Tracabilite_ERP_Table(i), .Tracabilite_ERP_Table(i).Checked)
            Next
        End With

        ' Cleared after filling, because only the user's later clicks should count as a
        ' modification.
        Me._Flag_Chklis_Retour_modifie = False
    End Sub

    ''' <summary>
    ''' Copies the on-screen state back by index and writes it to the server for this base's
    ''' id_base. The list must still hold the same entries in the same order as the table.
    ''' </summary>
    Private Sub Tracabilite_Update_Checklist()
        ' Mise à jour de l'état du drapeau 'Checked' dans la table Tracabilite_ERP_Table
        Dim i As Integer
        With Me._App_Serveur
            For i = 0 To .Tracabilite_ERP_Table.GetUpperBound(0)
                ' GetItemChecked(i) is used as the value for table entry i, which relies on the
                ' one-to-one order set when the list was filled.
                .Tracabilite_ERP_Table(i).Checked = Me.chklis_Retour.GetItemChecked(i)
            Next
            Call .Update_Table_Tracabilite_ERP(Me.row_DetailBase.id_base)
        End With
    End Sub

    Private Sub chklis_Retour_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles chklis_Retour.ItemCheck
        ' ItemCheck is also raised by the programmatic SetItemChecked calls in
        ' Tracabilite_Init_Checklist, so after defaults are applied the flag can already be True.
        Me._Flag_Chklis_Retour_modifie = True
    End Sub

#End Region

#Region "Boutons"

    Private Sub btn_TesterConnexion_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TesterConnexion.Click
        ' True selects the interactive test, which shows a message on success as well as on
        ' failure.
        Me.Base_Tester_Connexion(True)
    End Sub

    Private Sub btn_Administrer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Administrer.Click
        Me.Base_Administrer()
    End Sub

    Private Sub btn_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        ' On passe le drapeau de OK
        Me._Btn_OK_clic = True
        Me.Close()
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' On passe le drapeau de ESCAPE
        Me._Btn_Escape_clic = True
        Me.Close()
    End Sub

#End Region 'Boutons

End Class
