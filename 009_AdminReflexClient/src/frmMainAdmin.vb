' Administration window for the local databases. It connects to the `master` database at startup,
' lists client and server databases, and shows a step-by-step assistant per selected base. The
' assistant covers creating, declaring, initialising, updating, compacting, restoring and
' destroying a base. Almost every operation reconnects the shared `g_AppLayer` to the base it
' works on. A short-lived `_AppSynchro` is created for one operation and released afterwards.
' `_ChargementListeEnCours` mutes the list and tab handlers while lists are rebuilt.
' `CreerDataBase_Demo` chains the same routines in automatic mode to build a server base and a
' linked client base in one pass.
Imports ReflexClient.AppLayer
Imports ReflexClient.StorageArea
Imports CalreVo.Kernel

Public Class frmMainAdmin
    ''' <summary>
    ''' Manuel asks for confirmation, shows result boxes, opens its own progress window and asks for
    ''' the super-user login when declaring. Automatique skips these so `CreerDataBase_Demo` can run
    ''' the same routines unattended inside its own progress window.
    ''' </summary>
    Private Enum _eModeExecution
        Manuel
        Automatique
    End Enum

    ''' <summary>
    ''' Set by `Formulaire_Initialiser`; `DefInstance` hides it once the form is disposed.
    ''' </summary>
    Private Shared _DefInstance As frmMainAdmin

    ''' <summary>
    ''' Application bag created in `Formulaire_Initialiser` and passed to every application-layer
    ''' object built here (synchro, server, user, cube), so they all share one user profile.
    ''' </summary>
    Private _oBag As claBag
    ''' <summary>
    ''' Holds the synchro object only for the length of one operation; each method that creates it
    ''' sets it back to Nothing on every exit, and the progress handler checks it for Nothing.
    ''' </summary>
    Private _AppSynchro As claAppSynchro
    ''' <summary>
    ''' Cube object used only while `Importer_Cubes` runs; the progress handler reads it.
    ''' </summary>
    Private _Appcube As claAppCubeAbstract
    ''' <summary>
    ''' Name of the database last created by `CreerDataBase_Client` or `CreerDataBase_Serveur`.
    ''' `ActualiserListeBases` consumes it once to select that base, then empties it; the demo
    ''' pipeline also reads it right after each creation.
    ''' </summary>
    Private _BaseJustCreated As String
    Private _frmSynchro As frmSynchro
    ''' <summary>
    ''' Filled by `SaisiePasswordSA` and read by `f_Connexion_user_SA` right after.
    ''' </summary>
    Private _PasswordSA_Saisi As String
    Private _PasswordUser_Saisi As String
    ''' <summary>
    ''' "standard" unless an ERP base is declared, in which case it holds the ERP name picked in the
    ''' dialog; written to the registry only when the server returns a base id.
    ''' </summary>
    Private _TypeBaseCliente As String
    ''' <summary>
    ''' True while list data sources are being replaced or a base is being destroyed, so
    ''' `SelectedIndexChanged` and tab-change handlers do not reconnect to a half-loaded selection.
    ''' </summary>
    Private _ChargementListeEnCours As Boolean
    ''' <summary>
    ''' Stays False until `Formulaire_Configurer` finishes, so tab changes caused by rebuilding the
    ''' tab pages do not trigger a refresh.
    ''' </summary>
    Private _FormulaireCharge As Boolean
    ''' <summary>
    ''' Set just before `Lancer_ReflexClient` ends the application, so `FormClosing` does not
    ''' rewrite the base-list file it has already written.
    ''' </summary>
    Private _FermetureForcee As Boolean
    ''' <summary>
    ''' Name of the model subfolder under `\DataInitServer` used by the demo pipeline; an empty
    ''' value means no demo model was found.
    ''' </summary>
    Private _ModeleDemo As String
    Private _fDemarrage As frmDemarrage

    ''' <summary>
    ''' Subfolder names appended to `Documents\&lt;Mes Programmes&gt;\ReflexClient\&lt;base&gt;` to
    ''' build the per-base folders for lists and cubes.
    ''' </summary>
    Private Const ctSousRepertoireSauvegardeListe As String = "\Listes"
    Private Const ctSousRepertoireSauvegardeCube As String = "\Cubes"

    ''' <summary>
    ''' Returns Nothing both before `Formulaire_Initialiser` runs and after the form is disposed, so
    ''' callers must test the result.
    ''' </summary>
    Public Shared ReadOnly Property DefInstance() As frmMainAdmin
        Get
            ' `IsDisposed` is checked because the shared field keeps pointing at the form after it
            ' has been closed.
            If _DefInstance Is Nothing OrElse _DefInstance.IsDisposed Then Return Nothing
            Return _DefInstance
        End Get
    End Property

    ' *********************************************************************************
    ' ******************************* INITIALISATIONS *********************************
    ' *********************************************************************************

    Public Sub Formulaire_Initialiser()
        ' Instance lue par claWin2Layer et bag de l'application, avant le Load
        _DefInstance = Me
        ' Must run before `Load`: the handler passes this bag to `Initialiser_Application`.
        _oBag = New claBag
    End Sub

    Private Sub frmMainAdmin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' `End` terminates the whole process at once when the application layer cannot start;
        ' nothing further in the form runs.
        If Not g_WinLayer.Initialiser_Application(_oBag) Then End

        ' Configuration is kept out of the `Load` handler body so it runs only after the
        ' application layer has accepted the bag.
        Formulaire_Configurer()

    End Sub

    Private Sub Formulaire_Configurer()
        Dim l_Titre, l_msg As String
        Dim l_DataBaseScripts As claDataBaseScripts

        ' The instance is never used; the version numbers below are read from shared members of
        ' `claDataBaseScripts`.
        l_DataBaseScripts = New claDataBaseScripts
        ' La langue du programme, comme la couche applicative lit la sienne
        g_Local.ReadLanguage()

        ' `InitializeAdmin` may block on connection attempts, a 5-second wait and login dialogs,
        ' hence the wait cursor. A failure here ends the process, because nothing else in the form
        ' works without the `master` connection.
        SetWaitCursor()
        If Not InitializeAdmin() Then
            SetDefaultCursor()
            l_Titre = g_Local.GetText("_#0114", "Connexion")
            l_msg = g_Local.GetText("_#0115", "La connexion à la base de données a échouée.")
            MsgBox(l_msg, MsgBoxStyle.Critical, l_Titre)
            End
        End If

        ' The title shows the database and cube-database versions this program's scripts target;
        ' the assistants compare each base's registered versions against these same two values.
        Me.Text = "ReflexClient-Administration      [Software Version : " _
                  & "Base = " & claDataBaseScripts.VersionBaseActuelle _
                  & " - Base Cube = " & claDataBaseScripts.VersionBaseCubeActuelle _
                  & "]"
        ' Cleared so the first `ActualiserListeBases` call keeps the user's selection instead of
        ' forcing a newly created name.
        _BaseJustCreated = ""

        With ongr_Admin
            .SuspendLayout()
            ' Focus leaves the pages first: Mono's tab control fails when it takes the focus of a page being removed
            .Select()
            ' Rebuilt each time so the server tab exists only when `g_Option_AdminCreationServeur`
            ' is set. Without that option both the tab and the matching button stay hidden, and
            ' the server-side refresh in `ActualiserListeBases` is skipped.
            .TabPages.Clear()
            .TabPages.Add(ong_AdminBaseClient)
            If g_Option_AdminCreationServeur Then
                .TabPages.Add(ong_AdminBaseServeur)
                btn_AdminServeur.Visible = True
            Else
                btn_AdminServeur.Visible = False
            End If
            .SelectedTab = ong_AdminBaseClient
            .ResumeLayout()
        End With

        ' Must run before the bases are listed: `AfficherInfoBase` ticks the cube checklist by
        ' index, so the items have to exist first.
        Cubes_Initialiser_CheckListes()

        ' Fills both lists and shows the first client base, which reconnects `g_AppLayer` to that
        ' base.
        ActualiserListeBases(eConnexion.cnxCliente)
        ' Default host for both tabs is this machine, plus the named instance when the local
        ' instance is written as `.\name`. For example, computer `PC01` with instance `.\INST`
        ' gives `PC01\INST`, because `Substring(1)` keeps the backslash.
        txt_Serveur_Host.BoxText = My.Computer.Name
        If g_AppLayer.SQLServer_Instance.StartsWith(".\") Then
            txt_Serveur_Host.BoxText = txt_Serveur_Host.BoxText & g_AppLayer.SQLServer_Instance.Substring(1)
        End If
        txt_CliHost.BoxText = txt_Serveur_Host.BoxText

        SetDefaultCursor()
        ' Lets the form paint before the focus moves and the startup window is hidden.
        System.Windows.Forms.Application.DoEvents()
        lst_BasesLocales.Focus()

        ' From here on, tab changes refresh the info panels.
        _FormulaireCharge = True

        ' The startup window, when one is attached, is hidden only once the main form is ready to
        ' show.
        If _fDemarrage IsNot Nothing Then
            _fDemarrage.Hide()
            _fDemarrage = Nothing
        End If
    End Sub

    Private Sub frmMainAdmin_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' `Activated` fires on every activation. `CreerDataBase_Demo` clears `g_ArgCde_BaseDemo`
        ' first thing, so the automatic demo build from the command line starts only once.
        If g_ArgCde_BaseDemo Then
            ' The form is shown and painted before the long demo build, so the user sees it behind
            ' the progress window.
            Me.Show()
            Application.DoEvents()
            CreerDataBase_Demo()
        End If
    End Sub
    Private Sub frmMainAdmin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' On a normal close the base list is written to the file the client reads; on a forced
        ' close `Lancer_ReflexClient` has already written it.
        If Not _FermetureForcee Then
            g_AppLayer.CreerFichierListeBases()
        End If
        g_WinLayer.Terminer()
    End Sub

    ' *********************************************************************************
    ' *********************** CONNEXIONS A LA BASE DE DONNEES *************************
    ' *********************************************************************************

    Private Function f_Connexion_user_SA() As Boolean
        ' Gets an administrator (sa) connection used only to create the application login. It
        ' tries two built-in passwords and then an empty one; `OrElse` stops at the first that
        ' connects. If none works, it explains the situation and asks the user for the password
        ' once. Returns False if the dialog is cancelled or the typed password fails, with the
        ' layer's error text shown first.
        Dim l_msg As String

        ' The user is prompted only when none of these automatic attempts succeeds.
        If g_AppLayer.Connexion_User_SA("<SA_PASSWORD_1>") OrElse _
           g_AppLayer.Connexion_User_SA("<SA_PASSWORD_2>") OrElse _
           g_AppLayer.Connexion_User_SA("") Then Return True

        l_msg = g_Local.GetText("_#0091", "Premier lancement de %1 : ", System.Windows.Forms.Application.ProductName) & ControlChars.Cr
        l_msg = l_msg & g_Local.GetText("_#0092", "Veuillez saisir le mot de passe de l'administrateur (sa) de la base de donnée locale.")
        MsgBox(l_msg, MsgBoxStyle.Information, "ReflexClient")

        'saisie du password SA
        If Not SaisiePasswordSA() Then Return False

        ' Etablir la connexion avec la base de donnee
        If Not g_AppLayer.Connexion_User_SA(_PasswordSA_Saisi) Then
            l_msg = g_AppLayer.ErrorMsg & ControlChars.CrLf
            l_msg = l_msg & g_Local.GetText("_#0093", "Mot de passe administrateur incorrect.")
            MsgBox(l_msg, MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Startup connection: it first tries the application login on `master`. If that fails it
    ''' connects as sa, creates the application login, and closes that connection. It waits 5
    ''' seconds, then reconnects with the new login. Returns False on any failure;
    ''' `Formulaire_Configurer` then ends the program.
    ''' </summary>
    Private Function InitializeAdmin() As Boolean
        If g_AppLayer.Connexion_User_ReflexClient("master") Then Return True
        If Not f_Connexion_user_SA() Then Return False
        If Not g_AppLayer.Create_UserReflexClient = True Then Return False
        ' The sa connection is closed so the following connection uses the newly created login
        ' rather than the administrator one.
        g_AppLayer.Terminer()
        ' Fixed 5-second pause before the new login is used for the first time.
        System.Threading.Thread.Sleep(5000)
        If Not g_AppLayer.Connexion_User_ReflexClient("master") Then
            MsgBox(g_Local.GetText("_#0094", "Erreur dans la re-connexion en 'reflexclient'"), MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Shows the sa login dialog with the login fixed to "sa" and an empty password. Only on OK is
    ''' the typed password copied to `_PasswordSA_Saisi`; otherwise that field stays empty. The
    ''' dialog is disposed on both paths.
    ''' </summary>
    Private Function SaisiePasswordSA() As Boolean
        Dim l_frmLoginSA As frmLoginSA

        _PasswordSA_Saisi = ""
        l_frmLoginSA = New frmLoginSA
        l_frmLoginSA.Login = "sa"
        l_frmLoginSA.Password = _PasswordSA_Saisi
        If l_frmLoginSA.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The password is read before `Dispose`, because the dialog's properties are no longer
            ' used after that.
            _PasswordSA_Saisi = l_frmLoginSA.Password
            l_frmLoginSA.Dispose()
            Application.DoEvents()
            Return True
        Else
            l_frmLoginSA.Dispose()
            Application.DoEvents()
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reloads both base lists from the server and restores a sensible selection in each. The order
    ''' of preference is the base just created (for the view named by `p_vue`), then the previously
    ''' selected name if still present, then the first item. With an empty list the selection is -1.
    ''' The info panels are hidden first and redrawn for the new selection. A failed list load ends
    ''' the application.
    ''' </summary>
    Private Sub ActualiserListeBases(ByVal p_vue As eConnexion)
        Dim l_Nom_BaseClient, l_Nom_BaseServeur As String

        l_Nom_BaseClient = ""
        l_Nom_BaseServeur = ""
        SetWaitCursor()
        Pan_InfoBase.Visible = False
        Pan_Serveur_InfoBase.Visible = False
        'récupérer le nom de la base sélectionnée
        If lst_BasesLocales.SelectedIndex > -1 Then
            l_Nom_BaseClient = CStr(lst_BasesLocales.SelectedItem)
        End If
        If lst_Serveur_BasesLocales.SelectedIndex > -1 Then
            l_Nom_BaseServeur = CStr(lst_Serveur_BasesLocales.SelectedItem)
        End If
        ' A newly created base overrides the previous selection, but only in the list named by
        ' `p_vue`; the other list keeps its old choice.
        If _BaseJustCreated.Length > 0 Then
            If p_vue = eConnexion.cnxCliente Then
                l_Nom_BaseClient = _BaseJustCreated
            Else
                l_Nom_BaseServeur = _BaseJustCreated
            End If
            _BaseJustCreated = ""
        End If

        If Not g_AppLayer.Fill_Liste_SQLServer_Bases Then
            End
        End If
        ' While True, selection changes caused by rebinding do not call the info routines; they
        ' are called explicitly below, once each selection is final.
        _ChargementListeEnCours = True
        lst_BasesLocales.DataSource = g_AppLayer.ListeBases
        lst_Serveur_BasesLocales.DataSource = g_AppLayer.ListeBasesServeur
        ' `Contains` guards against a remembered name that no longer exists, for example after it
        ' was dropped.
        If l_Nom_BaseClient.Length > 0 AndAlso lst_BasesLocales.Items.Contains(l_Nom_BaseClient) Then
            lst_BasesLocales.SelectedItem = l_Nom_BaseClient
        Else
            If lst_BasesLocales.Items.Count > 0 Then
                lst_BasesLocales.SelectedIndex = 0
            Else
                lst_BasesLocales.SelectedIndex = -1
            End If
        End If
        lst_BasesLocales.Refresh()
        ' Reconnects to the selected client base and redraws the client panel.
        AfficherInfoBase()

        ' The server list is bound above in any case, but its selection and panel are handled only
        ' when the server tab exists.
        If g_Option_AdminCreationServeur Then
            If l_Nom_BaseServeur.Length > 0 AndAlso lst_Serveur_BasesLocales.Items.Contains(l_Nom_BaseServeur) Then
                lst_Serveur_BasesLocales.SelectedItem = l_Nom_BaseServeur
            Else
                If lst_Serveur_BasesLocales.Items.Count > 0 Then
                    lst_Serveur_BasesLocales.SelectedIndex = 0
                Else
                    lst_Serveur_BasesLocales.SelectedIndex = -1
                End If
            End If
            lst_Serveur_BasesLocales.Refresh()
            AfficherInfoBase_Serveur()
        End If
        SetDefaultCursor()
        ' The flag is cleared only at the end. Routines that set it themselves, such as the
        ' destroy routines, rely on this call to reset it on their success path.
        _ChargementListeEnCours = False

    End Sub

    ''' <summary>
    ''' Simplified reload for the demo pipeline. It binds both lists, selects the given client base
    ''' by name and refreshes only the client panel; no name check or fallback is done.
    ''' </summary>
    Private Sub ActualiserListeBases_Demo(ByVal p_Nom_BaseLocale As String)

        SetWaitCursor()
        Pan_InfoBase.Visible = False
        Pan_Serveur_InfoBase.Visible = False

        If Not g_AppLayer.Fill_Liste_SQLServer_Bases Then End

        _ChargementListeEnCours = True
        lst_BasesLocales.DataSource = g_AppLayer.ListeBases
        lst_Serveur_BasesLocales.DataSource = g_AppLayer.ListeBasesServeur

        lst_BasesLocales.SelectedItem = p_Nom_BaseLocale

        lst_BasesLocales.Refresh()
        lst_Serveur_BasesLocales.Refresh()
        SetDefaultCursor()
        AfficherInfoBase()
        _ChargementListeEnCours = False
    End Sub
    ''' <summary>
    ''' Adds one "cube &lt;name&gt;" entry per licensed cube to both checklists, in the order of
    ''' `Liste_Cube_Licence`. Sorting is turned off, because the load and save routines below match
    ''' checklist index `i` to `Liste_Cube_Licence(i)`; sorting would tick the wrong cubes.
    ''' </summary>
    Private Sub Cubes_Initialiser_CheckListes()
        Dim l_DataRow As dsCubeSchema.dtCubeInfoRow
        Dim i As Int32

        chklis_Client_Cubes.Items.Clear()
        chklis_Serveur_Cubes.Items.Clear()
        chklis_Client_Cubes.Sorted = False
        chklis_Serveur_Cubes.Sorted = False

        For i = 0 To claAppCubeProvider.Liste_Cube_Licence.Count - 1
            ' The cube code is looked up in the licence info table to get its display name.
            l_DataRow = claAppCubeProvider.dt_CubeInfoLicence.FindByTypeCube(CType(claAppCubeProvider.Liste_Cube_Licence(i), Short))
            chklis_Client_Cubes.Items.Add("cube " & l_DataRow.NomCube)
            chklis_Serveur_Cubes.Items.Add("cube " & l_DataRow.NomCube)
        Next
    End Sub
    ''' <summary>
    ''' Ticks each client checklist item whose licensed cube appears in
    ''' `g_AppLayer.Liste_Cube_Serveur`, and unticks the others. It relies on the index alignment
    ''' set up in `Cubes_Initialiser_CheckListes`.
    ''' </summary>
    Private Sub Cubes_Charger_Checklist_Client()
        Dim i As Int32

        For i = 0 To claAppCubeProvider.Liste_Cube_Licence.Count - 1
            If g_AppLayer.Liste_Cube_Serveur.Contains(claAppCubeProvider.Liste_Cube_Licence(i)) Then
                chklis_Client_Cubes.SetItemChecked(i, True)
            Else
                chklis_Client_Cubes.SetItemChecked(i, False)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as the client version but for the server tab checklist; both read the same
    ''' `Liste_Cube_Serveur` list of the currently connected base.
    ''' </summary>
    Private Sub Cubes_Charger_Checklist_Serveur()
        Dim i As Int32

        For i = 0 To claAppCubeProvider.Liste_Cube_Licence.Count - 1
            If g_AppLayer.Liste_Cube_Serveur.Contains(claAppCubeProvider.Liste_Cube_Licence(i)) Then
                chklis_Serveur_Cubes.SetItemChecked(i, True)
            Else
                chklis_Serveur_Cubes.SetItemChecked(i, False)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes one auto-sync option per licensed cube: True when its checklist item (same index) is
    ''' ticked, False otherwise. Every licensed cube gets an explicit value.
    ''' </summary>
    Private Sub Cubes_Sauvegarder_Checklist_Serveur()
        Dim i As Int32

        For i = 0 To claAppCubeProvider.Liste_Cube_Licence.Count - 1
            If chklis_Serveur_Cubes.GetItemChecked(i) Then
                g_AppLayer.Sauvegarder_AutoSync_Options_Cube(claAppCubeProvider.Liste_Cube_Licence(i), True)
            Else
                g_AppLayer.Sauvegarder_AutoSync_Options_Cube(claAppCubeProvider.Liste_Cube_Licence(i), False)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Demo setup: every available cube, not only licensed ones, is saved as enabled.
    ''' </summary>
    Private Sub Cubes_Sauvegarder_Toutes_Options_Serveur()
        Dim i As Int32

        For i = 0 To claAppCubeProvider.Liste_Cube_Dispo.Count - 1
            g_AppLayer.Sauvegarder_AutoSync_Options_Cube(claAppCubeProvider.Liste_Cube_Dispo(i), True)
        Next
    End Sub
    ''' <summary>
    ''' Copies the server's cube selection into the local base. Each available cube is saved True if
    ''' `_AppSynchro.Liste_Cube_Serveur` contains it, otherwise False. Precondition: `_AppSynchro`
    ''' must be set; both callers call this while their synchro object is alive.
    ''' </summary>
    Private Sub Cubes_Copier_Options_Serveur()
        Dim l_Emplacement As Boolean
        Dim l_cube As eTypeCube
        For Each l_cube In claAppCubeProvider.Liste_Cube_Dispo
            l_Emplacement = _AppSynchro.Liste_Cube_Serveur.Contains(l_cube)
            g_AppLayer.Sauvegarder_AutoSync_Options_Cube(l_cube, l_Emplacement)
        Next
    End Sub

    ''' <summary>
    ''' Reconnects `g_AppLayer` to the selected client base and fills the client panel from that
    ''' base's registry values. It applies the editing rules and runs the assistant. The panel stays
    ''' hidden when there is no base or the connection fails. Because it reconnects, anything that
    ''' calls it afterwards works against the selected client base.
    ''' </summary>
    Private Sub AfficherInfoBase()
        Dim l_Blocker As Boolean

        ' An empty list hides the panel and skips the connection attempt, which would have no name
        ' to use.
        If g_AppLayer.ListeBases.Count = 0 Then
            'aucune base locale existante
            Pan_InfoBase.Visible = False
            Exit Sub
        End If

        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Pan_InfoBase.Visible = False
            Exit Sub
        End If

        SetWaitCursor()

        'information lue dans la registry
        txt_NomBase.BoxText = CStr(lst_BasesLocales.SelectedItem)
        txt_CliBaseDescription.BoxText = g_AppLayer.Registry_Cli_Base_Description
        txt_SrvHost.BoxText = g_AppLayer.Registry_Srv_Host
        txt_SrvBase.BoxText = g_AppLayer.Registry_Srv_Base
        txt_SrvBaseDescription.BoxText = g_AppLayer.Registry_Srv_Base_Description
        txt_SrvOrganisation.BoxText = g_AppLayer.Registry_Srv_Organisation
        txt_IdBase.BoxText = CStr(g_AppLayer.Registry_Id_base)
        txt_Owner.BoxText = g_AppLayer.Registry_Cli_Owner
        chk_OwnerOnly.Checked = g_AppLayer.Registry_Cli_OwnerOnly
        ' Any client type other than "standard" counts as an ERP base; `DeclarerBaseSurServeur`
        ' stores either "standard" or the chosen ERP name here.
        chk_BaseERP.Checked = g_AppLayer.Registry_Cli_Type <> "standard"
        txt_VersionBase.BoxText = g_AppLayer.Registry_Version_Base
        txt_VersionBaseCube.BoxText = g_AppLayer.Registry_Version_Base_Cube
        chk_Client_OptionGRC.Checked = g_AppLayer.Registry_Srv_Option_GRC
        'remplissage des cubes dans la checklist
        Cubes_Charger_Checklist_Client()

        ' A base id other than -1 means the base has already been declared on a server. Its
        ' server, owner, description and ERP settings are then locked, and only the declaration
        ' workflow can set them.
        l_Blocker = g_AppLayer.Registry_Id_base <> -1

        txt_SrvHost.Enabled = Not l_Blocker
        txt_SrvBase.Enabled = Not l_Blocker
        txt_CliBaseDescription.Enabled = Not l_Blocker
        txt_Owner.Enabled = Not l_Blocker
        chk_OwnerOnly.Enabled = Not l_Blocker
        chk_BaseERP.Enabled = Not l_Blocker

        ' Empty fields are pre-filled with defaults: the host computed at startup, and the Windows
        ' user name as owner (not restricted to that owner).
        If txt_SrvHost.BoxText.Length = 0 Then txt_SrvHost.BoxText = txt_CliHost.BoxText
        If txt_Owner.BoxText.Length = 0 Then
            txt_Owner.BoxText = Environment.UserName
            chk_OwnerOnly.Checked = False
        End If
        chk_Client_OptionGRC.Enabled = False
        ' For a declared base the ERP-sync box only shows the stored choice. For an undeclared
        ' base it starts unticked and is enabled according to the server's GRC option, then
        ' narrowed by `Formulaire_Agencer_Client_ERP`.
        If l_Blocker Then
            chk_SyncERP.Enabled = False
            chk_SyncERP.Checked = g_AppLayer.Registry_Cli_Sync_ERP
        Else
            chk_SyncERP.Enabled = g_AppLayer.Registry_Srv_Option_GRC
            chk_SyncERP.Checked = False
            'lancement du formulaire : check les dépendances et activer le check par défaut si besoin
            Formulaire_Agencer_Client_ERP()
        End If

        chklis_Client_Cubes.SelectedIndex = -1
        ' The cube list is display-only on the client tab; cube choices come from the server when
        ' the base is declared or tested.
        chklis_Client_Cubes.Enabled = False

        InitAssistantBaseClient()

        Pan_InfoBase.Visible = True
        SetDefaultCursor()

    End Sub
    ''' <summary>
    ''' ERP sync can be chosen only when the GRC option is on and the base is not itself an ERP
    ''' base. In every other case the box is disabled and unticked, so a stale tick cannot be saved
    ''' by `DeclarerBaseSurServeur`.
    ''' </summary>
    Private Sub Formulaire_Agencer_Client_ERP()
        If chk_Client_OptionGRC.Checked AndAlso Not chk_BaseERP.Checked Then
            chk_SyncERP.Enabled = True
        Else
            chk_SyncERP.Enabled = False
            chk_SyncERP.Checked = False
        End If
    End Sub
    ''' <summary>
    ''' Decides which single next step the client tab offers. It compares the base's registered
    ''' versions with the program's. If no update is needed, it looks at whether the base is
    ''' declared (id not -1) and whether it is initialised. The result is declare, initialise,
    ''' update, or "installed". Every control is reset first, so the outcome depends only on the
    ''' current base.
    ''' </summary>
    Private Sub InitAssistantBaseClient()
        Dim l_Blocker As Boolean

        l_Blocker = g_AppLayer.Registry_Id_base <> -1

        ' Rétablir les boutons cachés dans les verions précédentes
        btn_DeclarerBase.Visible = False
        lbl_DeclarerBase.Visible = False
        Lbl_InitialiserBaseClient.Visible = False
        btn_InitialiserBaseClient.Visible = False
        btn_AnnulerCreationBase.Visible = False
        btn_SupprimerBase.Visible = True
        txt_Client_Modeles.Visible = False

        lbl_MajBaseClient.Visible = False
        btn_MajBaseClient.Visible = False
        lbl_BaseClientSup.Visible = False
        lbl_BaseInstalleeAvecSucces.Visible = False
        btn_TesterConnexionServeur.Enabled = True
        btn_AdminClient.Enabled = False
        btn_AdminServeur.Enabled = False
        btn_TesterConnexionServeur.Enabled = False
        btn_CompacterClient.Enabled = False

        ' A -1 result for either the base or the cube-base version stops here with only
        ' `lbl_BaseClientSup` shown. No button, not even compacting or testing, is enabled.
        If StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) = -1 OrElse _
           StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base_Cube, claDataBaseScripts.VersionBaseCubeActuelle) = -1 Then
            lbl_BaseClientSup.Visible = True
            Exit Sub
        End If

        btn_TesterConnexionServeur.Enabled = True
        btn_CompacterClient.Enabled = True

        ' A 1 result for either version offers the update when the base is initialised; otherwise
        ' it offers only cancelling the creation.
        If StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) = 1 _
            OrElse StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base_Cube, claDataBaseScripts.VersionBaseCubeActuelle) = 1 Then
            lbl_MajBaseClient.Visible = True
            If g_AppLayer.Base_Initialisee Then
                btn_MajBaseClient.Visible = True
            Else
                btn_AnnulerCreationBase.Visible = True
            End If
        Else
            btn_AdminClient.Enabled = True
            ' An undeclared base (id -1) offers declaration, or cancelling the creation in place
            ' of deleting.
            If Not l_Blocker Then
                btn_DeclarerBase.Visible = True
                lbl_DeclarerBase.Visible = True
                btn_AnnulerCreationBase.Visible = True
                btn_SupprimerBase.Visible = False
            Else
                btn_AdminServeur.Enabled = True
                ' A declared base that is not yet initialised offers initialisation. When cubes
                ' are licensed, a default models folder is proposed:
                ' `\DataInitServer\Defaut\Models` for "fr`, else
                ' `\DataInitServer\Defaut_<language>\Models`. For example, "en" gives
                ' `Defaut_en\Models`.
                If Not g_AppLayer.Base_Initialisee Then
                    'prendre le choix par défaut des modèles : fr ou nouvelle langue
                    Lbl_InitialiserBaseClient.Visible = True
                    btn_InitialiserBaseClient.Visible = True
                    btn_AnnulerCreationBase.Visible = True
                    btn_SupprimerBase.Visible = False
                    If claAppCubeProvider.Liste_Cube_Licence.Count > 0 Then
                        If g_Local.Language = "fr" Then
                            txt_Client_Modeles.BoxText = System.Windows.Forms.Application.StartupPath & "\DataInitServer\Defaut\Models"
                        Else
                            txt_Client_Modeles.BoxText = System.Windows.Forms.Application.StartupPath & "\DataInitServer\" & "Defaut_" & g_Local.Language & "\Models"
                        End If
                        txt_Client_Modeles.Visible = True
                    End If
                Else
                    lbl_BaseInstalleeAvecSucces.Visible = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Fills the server model combo. Item 0 is the label "&lt;Défaut fr&gt;", which
    ''' `InitialiserContenu_BaseServeurLocale` maps to the "Defaut" folder. Every other subfolder of
    ''' `\DataInitServer` except "defaut" follows. The folder named "defaut_&lt;language&gt;" is
    ''' preselected when the language is not "fr"; otherwise item 0 is. It stops with a message if
    ''' either required folder is missing.
    ''' </summary>
    Private Sub Serveur_Charger_Combo_Modeles()
        Dim l_sDir, l_DirDefaut, l_DirDefautFR As String
        Dim l_i As Int32

        ' With "fr" the target name is empty, which no folder name matches, so the fallback to
        ' item 0 applies. For "en" the target is "defaut_en".
        If g_Local.Language = "fr" Then
            l_DirDefautFr = ""
        Else
            l_DirDefautFr = "defaut_" & g_Local.Language
        End If

        'Passer en revue toutes les directory : nom autre que "defaut"
        Dim l_Dir As String = System.Windows.Forms.Application.StartupPath & "\DataInitServer"
        l_DirDefaut = l_Dir & "\Defaut"

        If Not My.Computer.FileSystem.DirectoryExists(l_Dir) Then
            MsgBox("Internal error : unable to find the '\DataInitServer' subdirectory.", MsgBoxStyle.Critical, "ReflexClient")
            Exit Sub
        ElseIf Not My.Computer.FileSystem.DirectoryExists(l_DirDefaut) Then
            MsgBox("Internal error : unable to find the '\defaut' subdirectory.", MsgBoxStyle.Critical, "ReflexClient")
            Exit Sub
        End If

        With cbo_Serveur_Modeles
            .Items.Clear()
            .Items.Add("<Défaut fr>")
            ' `Dir` with the Directory attribute also returns plain files, so each entry's
            ' attributes are tested again below.
            l_sDir = Dir(l_Dir & "\", FileAttribute.Directory)
            Do Until l_sDir = ""
                ' The comparison is case-insensitive on both sides because the name is lowered
                ' first. A folder "Defaut_en" therefore matches "defaut_en".
                If (GetAttr(l_Dir & "\" & l_sDir) And FileAttribute.Directory) = FileAttribute.Directory And _
                   Not (l_sDir.ToLower = "defaut") Then
                    ' `Items.Add` returns the new index, which is used to select the matching
                    ' default model.
                    l_i = .Items.Add(l_sDir)
                    If l_sDir.ToLower = l_DirDefautFr Then
                        .SelectedIndex = l_i
                    End If
                End If
                ' `Dir()` with no argument continues the enumeration started above and returns ""
                ' when it is exhausted.
                l_sDir = Dir()
            Loop
            If .SelectedIndex = -1 Then .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>
    ''' Creates a new client database through the application layer and connects to it. It then
    ''' writes its name and id to the registry via `CreateDataBaseWriteRegistry`. In manual mode it
    ''' asks first, reports success and refreshes the list so the new base is selected. Returns
    ''' False on refusal or on a creation or reconnection failure.
    ''' </summary>
    Private Function CreerDataBase_Client(ByVal p_ModeExecution As _eModeExecution) As Boolean

        Dim l_msg As String

        If p_ModeExecution = _eModeExecution.Manuel Then
            If MsgBox(g_Local.GetText("_#0095", "Voulez-vous vraiment créer une nouvelle base locale ?"), MsgBoxStyle.YesNo, "ReflexClient") <> MsgBoxResult.Yes Then Return False
        End If
        Me.Refresh()

        'create data base
        SetWaitCursor()
        ' The layer chooses the database name; it is read back from `Nom_BaseCree` both for
        ' messages and for the connection.
        If Not g_AppLayer.CreateDataBase(eConnexion.cnxCliente) Then
            'problème de création de la base
            SetDefaultCursor()
            l_msg = g_Local.GetText("_#0096", "La création de la base %1 de données a échoué.", g_AppLayer.Nom_BaseCree) & ControlChars.CrLf
            l_msg = l_msg & g_AppLayer.ErrorMsg
            MsgBox(l_msg, MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If
        SetDefaultCursor()

        If p_ModeExecution = _eModeExecution.Manuel Then
            MsgBox(g_Local.GetText("_#0097", "La création de la base %1 a été réalisée avec succès.", g_AppLayer.Nom_BaseCree), MsgBoxStyle.Information, "ReflexClient")
        End If

        Me.Refresh()

        'connexion sur la nouvelle base
        'Il faut attendre un peu avant d'executer la premiere requete
        _BaseJustCreated = g_AppLayer.Nom_BaseCree
        System.Threading.Thread.Sleep(2000)
        If Not g_AppLayer.Connexion_User_ReflexClient(_BaseJustCreated) Then
            MsgBox(g_Local.GetText("_#0098", "Erreur dans la re-connexion sur la base : %1", _BaseJustCreated), MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If

        'sauvegarde du nom de la base et de l'id dans la registry
        g_AppLayer.CreateDataBaseWriteRegistry()

        If p_ModeExecution = _eModeExecution.Manuel Then
            ' Consumes `_BaseJustCreated`, so the new base becomes the selected one and its panel
            ' is shown.
            ActualiserListeBases(eConnexion.cnxCliente)
            txt_SrvBase.Focus()
        End If

        Return True

    End Function
    ''' <summary>
    ''' Builds `Documents\&lt;Mes Programmes&gt;\ReflexClient\&lt;new base&gt;\Listes` and
    ''' `...\Cubes` for the last created base and creates whichever is missing. The middle folder
    ''' name is localised through `g_Local`.
    ''' </summary>
    Private Sub CreerDossiersMesDocuments()

        Dim l_NomReflex_Listes, l_NomReflex_cubes As String
        l_NomReflex_Listes = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") & "\ReflexClient\" & g_AppLayer.Nom_BaseCree & ctSousRepertoireSauvegardeListe
        If Not My.Computer.FileSystem.DirectoryExists(l_NomReflex_Listes) Then
            My.Computer.FileSystem.CreateDirectory(l_NomReflex_Listes)
        End If
        l_NomReflex_cubes = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") & "\ReflexClient\" & g_AppLayer.Nom_BaseCree & ctSousRepertoireSauvegardeCube
        If Not My.Computer.FileSystem.DirectoryExists(l_NomReflex_cubes) Then
            My.Computer.FileSystem.CreateDirectory(l_NomReflex_cubes)
        End If
    End Sub

    ''' <summary>
    ''' Updates the selected client base. It first checks the server version through a fresh synchro
    ''' object, then reconnects to the base and runs `MiseAJourDataBase`. A non-empty `ErrorMsg`
    ''' after a successful update is shown as a warning before the success message. The list is then
    ''' reloaded so the assistant reflects the new versions.
    ''' </summary>
    Private Sub MettreAJourBaseLocale()
        Dim l_msg As String

        'controle de la version du serveur
        SetWaitCursor()
        _AppSynchro = New claAppSynchro(_oBag, True)
        If Not _AppSynchro.Controle_Version_Serveur Then
            SetDefaultCursor()
            l_msg = g_Local.GetText("_#0099", "La mise à jour de la base de données a échoué.") & ControlChars.CrLf
            l_msg = l_msg & _AppSynchro.ErrorMsg
            MsgBox(l_msg, MsgBoxStyle.Critical, "ReflexClient")
            _AppSynchro = Nothing
            Exit Sub
        End If
        ' The synchro object is needed only for the version check and is released before the
        ' update.
        _AppSynchro = Nothing

        'lancement de la mise à jour
        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            SetDefaultCursor()
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not g_AppLayer.MiseAJourDataBase() Then
            SetDefaultCursor()
            l_msg = g_AppLayer.ErrorMsg & ControlChars.CrLf
            l_msg = l_msg & g_Local.GetText("_#0099", "La mise à jour de la base de données a échoué.")
            MsgBox(l_msg, MsgBoxStyle.Critical, "ReflexClient")
            Exit Sub
        End If

        SetDefaultCursor()
        If g_AppLayer.ErrorMsg.Length > 0 Then
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "ReflexClient")
        End If
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
        Me.Refresh()
        SetDefaultCursor()
        ActualiserListeBases(eConnexion.cnxCliente)
        txt_SrvHost.Focus()


    End Sub

    ''' <summary>
    ''' Shrinks and reorganises the selected client base, then its companion document base if one
    ''' exists. The companion name is "doc_" plus the base name, so "Base1" gives "doc_Base1". Each
    ''' base gets its own success or error box; a failure on the first does not stop the second.
    ''' </summary>
    Private Sub Compacter_BaseLocale_Cliente()
        Dim l_Nom_BaseLocale, l_Nom_BaseLocale_Doc As String

        SetWaitCursor()
        l_Nom_BaseLocale = CStr(lst_BasesLocales.SelectedItem)
        l_Nom_BaseLocale_Doc = "doc_" & l_Nom_BaseLocale
        If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_Nom_BaseLocale) Then
            MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", l_Nom_BaseLocale), MsgBoxStyle.Information, "")
        Else
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")
        End If

        If g_AppLayer.ExisteDataBase(l_Nom_BaseLocale_Doc) Then
            If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_Nom_BaseLocale_Doc) Then
                MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", l_Nom_BaseLocale_Doc), MsgBoxStyle.Information, "")
            Else
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")
            End If
        End If
        Me.Refresh()
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Declares a client base on a remote server. It validates the host, owner and base fields and
    ''' saves them locally. It opens a declaration session through a new synchro object and, in
    ''' manual mode, asks for a super-user login on the server. It then registers the base as
    ''' standard or ERP and stores what the server returned: id, description, organisation, GRC
    ''' option and cube choices. Every failure after the session opens ends the session, releases
    ''' the synchro object and redraws the panel. Returns True on success.
    ''' </summary>
    Private Function DeclarerBaseSurServeur(ByVal p_ModeExecution As _eModeExecution, ByVal p_NomBaseLocale As String) As Boolean
        Dim l_s, l_msg As String

        If txt_SrvHost.BoxText.Length = 0 OrElse txt_SrvBase.BoxText.Length = 0 OrElse txt_Owner.BoxText.Length = 0 Then
            MsgBox(g_Local.GetText("_#0101", "Veuillez renseigner tous les champs avant de déclarer cette base."), MsgBoxStyle.OkOnly, "ReflexClient")
            Return False
        End If
        txt_SrvHost.BoxText = txt_SrvHost.BoxText.Trim
        l_s = txt_SrvHost.BoxText.ToLower
        ' The server must be named as other machines see it. "localhost" is caught by "local",
        ' ".\INST" by ".", and the loopback address is rejected too.
        If l_s.StartsWith("local") Or l_s.StartsWith("(local)") Or l_s.StartsWith(".") Or l_s.StartsWith("127.0.0.1") Then
            l_msg = g_Local.GetText("_#0102", "Le nom de la machine ne peut pas être '%1'.", txt_SrvHost.BoxText)
            MsgBox(l_msg, MsgBoxStyle.OkOnly, "ReflexClient")
            Return False
        End If

        SetWaitCursor()
        If Not g_AppLayer.Connexion_User_ReflexClient(p_NomBaseLocale) Then
            SetDefaultCursor()
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", p_NomBaseLocale), MsgBoxStyle.Critical)
            Return False
        End If

        ' The entered server details are saved before contacting the server, because the synchro
        ' object built next reads its target from the base's stored values.
        g_AppLayer.SauvegarderInfoBase(txt_SrvHost.BoxText, txt_SrvBase.BoxText, txt_Owner.BoxText, chk_OwnerOnly.Checked, txt_CliBaseDescription.BoxText, chk_SyncERP.Checked)

        _AppSynchro = New claAppSynchro(_oBag, True)
        If Not _AppSynchro.Debute_DeclarationBaseCliente Then
            _AppSynchro = Nothing
            AfficherInfoBase()
            SetDefaultCursor()
            Return False
        End If

        ' In automatic (demo) mode no super-user login is requested.
        If p_ModeExecution = _eModeExecution.Manuel AndAlso Not SaisiePassword_SuperUser(eConnexion.cnxServeur) Then
            _AppSynchro.Termine_DeclarationBaseCliente()
            _AppSynchro = Nothing
            AfficherInfoBase()
            SetDefaultCursor()
            Return False
        End If

        _TypeBaseCliente = "standard"
        If chk_BaseERP.Checked Then
            If Not DeclarerBaseERP(p_NomBaseLocale) Then
                _AppSynchro.Termine_DeclarationBaseCliente()
                _AppSynchro = Nothing
                AfficherInfoBase()
                SetDefaultCursor()
                Return False
            End If
        Else
            ' The last argument tells the server side whether the declaration is automatic.
            If Not _AppSynchro.Effectue_DeclarationBaseCliente(p_NomBaseLocale, My.Computer.Name, txt_Owner.BoxText, p_ModeExecution = _eModeExecution.Automatique) Then
                _AppSynchro.Termine_DeclarationBaseCliente()
                _AppSynchro = Nothing
                AfficherInfoBase()
                SetDefaultCursor()
                Return False
            End If
        End If
        ' Description, organisation, id and client type are stored only when the server has
        ' assigned a positive id. The GRC option and cube choices below are copied in any case.
        If _AppSynchro.ID_Base_Attribue > 0 Then
            g_AppLayer.SauvegarderBaseDescription(_AppSynchro.Srv_Base_Description)
            g_AppLayer.SauvegarderOrganisation(_AppSynchro.Srv_Organisation)
            g_AppLayer.SauvegarderIDBase(_AppSynchro.ID_Base_Attribue)
            g_AppLayer.SauvegarderTypeClient(_TypeBaseCliente)
        End If
        g_AppLayer.SauvegarderOptionGRC(_AppSynchro.Registry_Srv_Option_GRC)

        ' Must run before the session ends, because it reads the server's cube list from
        ' `_AppSynchro`.
        Cubes_Copier_Options_Serveur()

        _AppSynchro.Termine_DeclarationBaseCliente()
        _AppSynchro = Nothing


        ' Reselecting the base triggers `AfficherInfoBase` when lists are not loading. The
        ' explicit call after it redraws the panel in every case, so it shows the locked, declared
        ' state.
        lst_BasesLocales.SelectedItem = p_NomBaseLocale
        AfficherInfoBase()
        SetDefaultCursor()

        Return True

    End Function
    ''' <summary>
    ''' Declares the base as the ERP client base on the server. It refuses if the server already has
    ''' one. It asks for the ERP name, and uses that name as owner with owner-only and ERP sync
    ''' turned off. Those values are saved locally before the server call. Precondition:
    ''' `_AppSynchro` must hold an open declaration session, which `DeclarerBaseSurServeur`
    ''' provides.
    ''' </summary>
    Public Function DeclarerBaseERP(ByVal p_NomBaseLocale As String) As Boolean
        Dim l_frmDialog As frmDialogTypeERP

        ' Tester si une base ERP est déjà déclarée
        If _AppSynchro.Existe_Base_ERP Then
            MsgBox(g_Local.GetText("_#0103", "Il existe déjà une base cliente ERP déclarée sur ce serveur.", txt_SrvHost.BoxText), MsgBoxStyle.OkOnly, "ReflexClient")
            Return False
        End If

        l_frmDialog = New frmDialogTypeERP
        With l_frmDialog
            .StartPosition = Windows.Forms.FormStartPosition.CenterParent
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                _TypeBaseCliente = .NomERP
                .Dispose()
            Else
                .Dispose()
                Return False
            End If
        End With
        ' The ERP name replaces the owner, and ERP sync is forced off, matching the rule in
        ' `Formulaire_Agencer_Client_ERP` that an ERP base cannot sync with an ERP.
        txt_Owner.BoxText = _TypeBaseCliente
        chk_OwnerOnly.Checked = False
        chk_SyncERP.Checked = False
        g_AppLayer.SauvegarderInfoBase(txt_SrvHost.BoxText, txt_SrvBase.BoxText, txt_Owner.BoxText, chk_OwnerOnly.Checked, txt_CliBaseDescription.BoxText, False)
        If Not _AppSynchro.Effectue_DeclarationBaseClienteERP(p_NomBaseLocale, My.Computer.Name, txt_SrvHost.BoxText, _TypeBaseCliente) Then
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Checks that the server typed on the client tab answers, and fills the description and
    ''' organisation it reports. A host without an instance is first tried as
    ''' `&lt;host&gt;\SQLEXPRESS_VSW`; if that test fails, the bare host is saved instead. For
    ''' example, "SRV01" is tried as "SRV01\SQLEXPRESS_VSW" first, then as "SRV01". A host already
    ''' containing "\" is used as typed. For a base not yet declared, the server's GRC and cube
    ''' options are copied too.
    ''' </summary>
    Private Sub TesterConnexionServeur()
        Dim l_s As String
        Dim b_ERP As Boolean

        ' Tester si toutes les infos relatives au serveur et à l'utilisateur sont renseignées
        If txt_SrvHost.BoxText.Length = 0 OrElse txt_SrvBase.BoxText.Length = 0 OrElse txt_Owner.BoxText.Length = 0 Then
            MsgBox(g_Local.GetText("_#0086", "Veuillez renseigner tous les champs avant de tester la connexion."), MsgBoxStyle.OkOnly, "ReflexClient")
            Exit Sub
        End If
        txt_SrvHost.BoxText = txt_SrvHost.BoxText.Trim
        l_s = txt_SrvHost.BoxText.ToLower
        If l_s.StartsWith("local") Or l_s.StartsWith("(local)") Or l_s.StartsWith(".") Or l_s.StartsWith("127.0.0.1") Then
            MsgBox(g_Local.GetText("_#0102", "Le nom de la machine ne peut pas être '%1'.", txt_SrvHost.BoxText), MsgBoxStyle.OkOnly, "ReflexClient")
            Exit Sub
        End If

        SetWaitCursor()

        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            SetDefaultCursor()
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        'Tester si le serveur est éventuellement une base MSDE ou SQL Server
        If txt_SrvHost.BoxText.IndexOf("\") = -1 Then
            'premier test sur l'instance SQL Express
            g_AppLayer.SauvegarderInfoBase(txt_SrvHost.BoxText & "\SQLEXPRESS_VSW", txt_SrvBase.BoxText, txt_Owner.BoxText, chk_OwnerOnly.Checked, txt_CliBaseDescription.BoxText, False)
            _AppSynchro = New claAppSynchro(_oBag, True)
            If Not _AppSynchro.TesterConnexionServeur(True, False) Then
                'mauvaise déduction : MSDE
                g_AppLayer.SauvegarderInfoBase(txt_SrvHost.BoxText, txt_SrvBase.BoxText, txt_Owner.BoxText, chk_OwnerOnly.Checked, txt_CliBaseDescription.BoxText, False)
            End If
        Else
            'instance nommée
            g_AppLayer.SauvegarderInfoBase(txt_SrvHost.BoxText, txt_SrvBase.BoxText, txt_Owner.BoxText, chk_OwnerOnly.Checked, txt_CliBaseDescription.BoxText, False)
        End If

        ' A new synchro object is built for the final test so it reads whichever server address
        ' was saved last.
        _AppSynchro = New claAppSynchro(_oBag, True)
        If _AppSynchro.TesterConnexionServeur(False, True) Then
            g_AppLayer.SauvegarderBaseDescription(_AppSynchro.Srv_Base_Description)
            g_AppLayer.SauvegarderOrganisation(_AppSynchro.Srv_Organisation)
            ' Options are copied only while the base is undeclared (id -1); a declared base keeps
            ' what was set at declaration.
            If g_AppLayer.Registry_Id_base = -1 Then
                ' Si la base locale n est pas encore initialisee
                g_AppLayer.SauvegarderOptionGRC(_AppSynchro.Registry_Srv_Option_GRC)
                Cubes_Copier_Options_Serveur()
            End If
        End If
        _AppSynchro = Nothing
        ' `AfficherInfoBase` reloads `chk_BaseERP` from the registry, so the user's unsaved tick
        ' is saved here and restored afterwards.
        b_ERP = chk_BaseERP.Checked
        AfficherInfoBase()
        chk_BaseERP.Checked = b_ERP
        SetDefaultCursor()

    End Sub
    ''' <summary>
    ''' Fills the client base from the server through a full rebuild. When cubes are licensed and a
    ''' models folder is given, it then copies that folder's models into the base's documents
    ''' folders. Before anything starts, the folder must exist and hold at least one "*.cube*" file.
    ''' In manual mode it opens and closes its own progress window; in automatic mode it uses the
    ''' one already opened by `CreerDataBase_Demo`. A failure always shows a message; success is
    ''' reported only in manual mode.
    ''' </summary>
    Private Sub InitialiserBaseLocale(ByVal p_ModeExecution As _eModeExecution)
        Dim l_retour As Boolean

        If claAppCubeProvider.Liste_Cube_Licence.Count > 0 AndAlso txt_Client_Modeles.BoxText.Length > 0 Then
            If Not My.Computer.FileSystem.DirectoryExists(txt_Client_Modeles.BoxText) Then
                MsgBox(g_Local.GetText("_#0234", "Ce répertoire n'existe pas.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            ElseIf My.Computer.FileSystem.GetFiles(txt_Client_Modeles.BoxText, Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.cube*").Count = 0 Then
                MsgBox(g_Local.GetText("_#0250", "Ce répertoire ne contient aucun modèle.  Veuillez choisir un répertoire valide."), MsgBoxStyle.Exclamation, Me.Text)
                Exit Sub
            End If
        End If

        _AppSynchro = New claAppSynchro(_oBag, True)
        ' Progress events from the rebuild are forwarded to the progress window's second bar; the
        ' handler is removed once the work is done.
        AddHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppSynchro
        If p_ModeExecution = _eModeExecution.Manuel Then
            _frmSynchro = New frmSynchro
            With _frmSynchro
                .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
                .Show()
            End With
        End If

        l_retour = _AppSynchro.Reconstruction_Complete_du_Client(False)

        If l_retour Then
            ' Sets the main bar to 95 before copying models. `_frmSynchro` must exist here, which
            ' holds in both modes.
            _frmSynchro.ModifieEtatProgression1(95, g_Local.GetText("_#0209", "Chargement des modèles"))
            If claAppCubeProvider.Liste_Cube_Licence.Count > 0 AndAlso txt_Client_Modeles.BoxText.Length > 0 Then
                Copier_Modeles(txt_Client_Modeles.BoxText, txt_NomBase.BoxText)
            End If
        End If
        ' The base-list file is rewritten whether the rebuild succeeded or not.
        g_AppLayer.CreerFichierListeBases()

        ' Redrawn before the window closes so the assistant shows the new step, for example
        ' "installed".
        AfficherInfoBase()
        RemoveHandler _AppSynchro.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppSynchro


        If p_ModeExecution = _eModeExecution.Manuel Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
        End If
        Application.DoEvents()
        If l_retour Then
            If p_ModeExecution = _eModeExecution.Manuel Then
                MsgBox(g_Local.GetText("_#0235", "L'initialisation du poste client s'est terminée avec succès."), MsgBoxStyle.Information, "")
            End If
        Else
            MsgBox(g_Local.GetText("_#0236", "L'initialisation du poste client s'est terminée en erreur !"), MsgBoxStyle.Exclamation, "")
        End If
        _AppSynchro = Nothing

    End Sub
    ''' <summary>
    ''' Destroys the selected client base. It asks for two confirmations, a destruction dialog and
    ''' then a Yes/No box. A base that has a server id and a reachable server is deactivated there
    ''' if initialised, or removed there if not. The connection then moves to `master` and the
    ''' database is dropped. On success the base's documents folders and user settings file are
    ''' removed and the list is reloaded. On failure it tries to reconnect to the local base.
    ''' </summary>
    Private Sub SupprimerBase_Cliente()
        Dim l_int_idbase As Int32
        Dim l_nom_base As String
        Dim l_frmDialog As frmDialogDestruction
        Dim l_Serveur As claAppServeur

        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Id and name are read while still connected to the base, because the connection is closed
        ' before the drop.
        l_int_idbase = g_AppLayer.Registry_Id_base
        l_nom_base = g_AppLayer.Nom_BaseClient
        l_Serveur = New claAppServeur(_oBag)

        l_frmDialog = New frmDialogDestruction
        With l_frmDialog
            .Formulaire_Configurer(l_nom_base)
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                .Dispose()
            Else
                .Dispose()
                Exit Sub
            End If
        End With

        If MsgBox(g_Local.GetText("_#0211", "ATTENTION ! Etes-vous certain de vouloir DETRUIRE la base cliente %1 ?", l_nom_base), MsgBoxStyle.YesNo, "ReflexClient") = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Mutes the list handlers during the drop. The success path clears the flag through
        ' `ActualiserListeBases`; the failure paths clear it themselves.
        _ChargementListeEnCours = True

        ' Cas d'une base qui existe sur un serveur, y compris une base serveur locale
        If l_int_idbase > 0 AndAlso _
           l_Serveur.Initialize_Depuis_ClientDistant(True) Then
            If g_AppLayer.Base_Initialisee Then
                l_Serveur.Desactiver_BaseCliente(l_int_idbase)
            Else
                l_Serveur.Supprimer_BaseCliente(l_int_idbase)
            End If
            l_Serveur.Terminate()
        End If

        ' Drop physique de la base
        g_AppLayer.Terminer()
        ' A database cannot be dropped while connected to it, so the drop runs from `master`.
        If Not g_AppLayer.Connexion_User_ReflexClient("master") Then
            _ChargementListeEnCours = False
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
            If Not g_AppLayer.ReConnexion_Base_Locale Then
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                Exit Sub
            End If
        Else
            If Not g_AppLayer.DropDataBase(l_nom_base) Then
                _ChargementListeEnCours = False
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                If Not g_AppLayer.ReConnexion_Base_Locale Then
                    MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                    Exit Sub
                End If
            Else
                g_AppLayer.SupprimerDossiersMesDocuments(l_nom_base)
                g_AppLayer.UserBaseSettings.Kill_File_Of_Base(l_nom_base)
                ActualiserListeBases(eConnexion.cnxCliente)
                txt_SrvHost.Focus()
                MsgBox(g_Local.GetText("_#0006", "La base %1 a été détruite avec succès.", l_nom_base), MsgBoxStyle.Information, "ReflexClient")
            End If
        End If
    End Sub

    Private Sub SetWaitCursor()
        Me.Cursor = Cursors.WaitCursor
    End Sub

    Private Sub SetDefaultCursor()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Progress handlers: each copies the percentage and status text of its source object into the
    ''' progress window's second bar. The synchro and cube versions return when their object has
    ''' already been released; all of them need `_frmSynchro` to exist.
    ''' </summary>
    Private Sub f_Rafraichir_Fenetre_Progression_AppLayer()
        _frmSynchro.ModifieEtatProgression2(g_AppLayer.PourcentageProgression, g_AppLayer.EtatProgression)
    End Sub
    Private Sub f_Rafraichir_Fenetre_Progression_AppSynchro()
        If _AppSynchro Is Nothing Then Exit Sub
        _frmSynchro.ModifieEtatProgression2(_AppSynchro.PourcentageProgression, _AppSynchro.EtatProgression)
    End Sub
    Private Sub f_Rafraichir_Fenetre_Progression_AppCube()
        If _Appcube Is Nothing Then Exit Sub
        _frmSynchro.ModifieEtatProgression2(_Appcube.PourcentageProgression, _Appcube.EtatProgression)
    End Sub

    ''' <summary>
    ''' Opens client administration for the selected base after a super-user login on that base. If
    ''' the dialog reports that a base was dropped, the list is reloaded. The client panel is
    ''' redrawn in every case once the dialog has been shown.
    ''' </summary>
    Private Sub AdministrationClient()
        Dim l_frmAdminClient As frmAdminClient

        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        If Not SaisiePassword_SuperUser(eConnexion.cnxCliente) Then Exit Sub

        l_frmAdminClient = New frmAdminClient
        With l_frmAdminClient
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
                Me.Refresh()
                If .Flag_Base_droppee Then
                    ActualiserListeBases(eConnexion.cnxCliente)
                    Me.Refresh()
                End If
                AfficherInfoBase()
            End If
            .Dispose()
        End With

    End Sub
    ''' <summary>
    ''' Opens server administration. With `p_Serveur_Local` True it targets the base on the server
    ''' tab, using its host and name. With False it targets the server the selected client base is
    ''' declared on, after connecting to that client base. The dialog is configured before the
    ''' super-user login, so a configuration failure never asks for a password.
    ''' </summary>
    Private Sub AdministrationServeur(ByVal p_Serveur_Local As Boolean)
        Dim l_frmAdminServeur As frmAdminServeur

        If Not p_Serveur_Local AndAlso Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        l_frmAdminServeur = New frmAdminServeur
        With l_frmAdminServeur
            If p_Serveur_Local Then
                .Host_ServeurLocal = txt_Serveur_Host.BoxText
                .NomBase_ServeurLocal = txt_Serveur_NomBase.BoxText
            Else
                .NomBase_Client = CStr(lst_BasesLocales.SelectedItem)
            End If
            If Not .Formulaire_Configurer(_oBag, p_Serveur_Local) Then
                .Dispose()
                Exit Sub
            End If
            If Not SaisiePassword_SuperUser(eConnexion.cnxServeur) Then
                .Dispose()
                Exit Sub
            End If

            .ShowDialog()
            Me.Refresh()
            If .Flag_Base_droppee Then
                ActualiserListeBases(eConnexion.cnxCliente)
                Me.Refresh()
            End If
            ' Only the local-server variant can change what the server tab shows, and that tab
            ' exists only under `g_Option_AdminCreationServeur`.
            If p_Serveur_Local AndAlso g_Option_AdminCreationServeur Then
                AfficherInfoBase_Serveur()
            End If
            .Dispose()
        End With
    End Sub

    ' *********************************************************************************
    ' ************************** BASES LOCALES SERVEUR ********************************
    ' *********************************************************************************

    Private Sub AfficherInfoBase_Serveur()

        ' Server-tab counterpart of `AfficherInfoBase`. It reconnects `g_AppLayer` to the selected
        ' server base, fills description, organisation, version and GRC from its registry, ticks
        ' the cube checklist and runs `InitAssistantBaseServeur`. The panel stays hidden when
        ' there is no base or the connection fails.
        If g_AppLayer.ListeBasesServeur.Count = 0 Then
            Pan_Serveur_InfoBase.Visible = False
            Exit Sub
        End If

        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_Serveur_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Pan_Serveur_InfoBase.Visible = False
            Exit Sub
        End If

        SetWaitCursor()
        txt_Serveur_NomBase.BoxText = CStr(lst_Serveur_BasesLocales.SelectedItem)
        txt_Serveur_BaseDescription.BoxText = g_AppLayer.Registry_Srv_Base_Description
        txt_Serveur_Organisation.BoxText = g_AppLayer.Registry_Srv_Organisation
        txt_Serveur_VersionBase.BoxText = g_AppLayer.Registry_Version_Base
        chk_Serveur_OptionGRC.Checked = g_AppLayer.Registry_Srv_Option_GRC
        'remplissage des cubes dans la checklist
        Cubes_Charger_Checklist_Serveur()
        InitAssistantBaseServeur()
        Pan_Serveur_InfoBase.Visible = True
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Chooses the server tab's next step after resetting every control. It compares versions
    ''' first, then follows three steps in order. Step 1 records description and options while the
    ''' description is empty. Step 2 initialises from a model while the base is not initialised.
    ''' Step 3 creates the main user while it is missing. Otherwise the base is shown as installed
    ''' and administration is enabled.
    ''' </summary>
    Private Sub InitAssistantBaseServeur()

        Dim l_Blocker As Boolean
        Dim l_appUser As claAppUser
        Dim l_IndexElement As Int32

        l_appUser = New claAppUser(_oBag)
        ' The description acts as the marker that step 1 is done; `EnregistrerInfoBase_Serveur`
        ' refuses to save an empty one.
        l_Blocker = g_AppLayer.Registry_Srv_Base_Description.Length <> 0

        ' Rétablir les boutons cachés dans les verions précédentes
        btn_Serveur_EnregistrerInfoBase.Visible = False
        btn_Serveur_AnnulerCreationBase.Visible = False
        btn_Serveur_SupprimerBase.Visible = True
        btn_Serveur_RestauBase.Visible = True
        lbl_Serveur_EnregistrerInfoBase.Visible = False
        txt_Serveur_BaseDescription.Enabled = False
        txt_Serveur_Organisation.Enabled = False
        chk_Serveur_OptionGRC.Enabled = False
        chklis_Serveur_Cubes.SelectedIndex = -1
        chklis_Serveur_Cubes.Enabled = False
        Lbl_Serveur_InitialiserBase.Visible = False
        btn_Serveur_InitialiserBase.Visible = False
        cbo_Serveur_Modeles.Visible = False
        btn_Serveur_UserPrincipal.Visible = False
        lbl_Serveur_MajBase.Visible = False
        btn_Serveur_MajBase.Visible = False
        lbl_Serveur_BaseSup.Visible = False
        lbl_Serveur_BaseInstalleeAvecSucces.Visible = False
        btn_Serveur_AdminServeur.Enabled = False
        btn_Serveur_RestauBase.Enabled = False
        btn_CompacterServeur.Enabled = False

        ' Unlike the client tab, only the base version is compared here, not the cube-base
        ' version.
        If StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) = -1 Then
            lbl_Serveur_BaseSup.Visible = True
            Exit Sub
        End If

        btn_Serveur_RestauBase.Enabled = True
        btn_CompacterServeur.Enabled = True

        If StringTools.Comparer_Versions(g_AppLayer.Registry_Version_Base, claDataBaseScripts.VersionBaseActuelle) = 1 Then
            'la base doit être mise à jour
            lbl_Serveur_MajBase.Visible = True
            If g_AppLayer.Base_Initialisee Then
                btn_Serveur_MajBase.Visible = True
            Else
                btn_Serveur_AnnulerCreationBase.Visible = True
            End If
        Else
            If Not l_Blocker Then
                'Cas nouvellement créé : base serveur qui n'a pas été initialisée
                btn_Serveur_EnregistrerInfoBase.Visible = True
                btn_Serveur_AnnulerCreationBase.Visible = True
                btn_Serveur_SupprimerBase.Visible = False
                btn_Serveur_RestauBase.Visible = False
                lbl_Serveur_EnregistrerInfoBase.Visible = True
                txt_Serveur_BaseDescription.Enabled = True
                txt_Serveur_Organisation.Enabled = True
                ' The GRC box is enabled and ticked only when the global GRC option is on.
                chk_Serveur_OptionGRC.Enabled = g_Option_GRC
                chklis_Serveur_Cubes.Enabled = True

                chk_Serveur_OptionGRC.Checked = g_Option_GRC

                'cocher toutes les cases de la checklist au départ
                For l_IndexElement = 0 To chklis_Serveur_Cubes.Items.Count - 1
                    chklis_Serveur_Cubes.SetItemChecked(l_IndexElement, True)
                Next
            Else
                If Not g_AppLayer.Base_Initialisee Then
                    Lbl_Serveur_InitialiserBase.Visible = True
                    btn_Serveur_InitialiserBase.Visible = True
                    btn_Serveur_AnnulerCreationBase.Visible = True
                    btn_Serveur_SupprimerBase.Visible = False
                    btn_Serveur_RestauBase.Visible = False
                    Lbl_Serveur_InitialiserBase.Text = g_Local.GetText("_#0199", "Etape 2 : Nous allons maintenant initialiser ce serveur à partir du modèle de base") & " :"
                    'prendre le choix par défaut des modèles : fr ou nouvelle langue
                    Serveur_Charger_Combo_Modeles()
                    cbo_Serveur_Modeles.Visible = True
                    Exit Sub
                End If
                If Not l_appUser.User_Env_1_Existe Then
                    Lbl_Serveur_InitialiserBase.Visible = True
                    btn_Serveur_UserPrincipal.Visible = True
                    btn_Serveur_AnnulerCreationBase.Visible = True
                    btn_Serveur_SupprimerBase.Visible = False
                    btn_Serveur_RestauBase.Visible = False
                    Lbl_Serveur_InitialiserBase.Text = g_Local.GetText("_#0212", "Etape 3 : Nous allons maintenant créer l'utilisateur principal") & " :"
                    Exit Sub
                End If

                btn_Serveur_AdminServeur.Enabled = True
                lbl_Serveur_BaseInstalleeAvecSucces.Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Server counterpart of `CreerDataBase_Client`. It creates the database, connects to it after
    ''' the 2-second pause and writes the registry. In manual mode it also asks first, reports
    ''' success and reloads the lists so the new base is selected on the server tab. The demo
    ''' pipeline reads `_BaseJustCreated` right after this returns.
    ''' </summary>
    Private Function CreerDataBase_Serveur(ByVal p_ModeExecution As _eModeExecution) As Boolean

        Dim l_msg As String

        If p_ModeExecution = _eModeExecution.Manuel Then
            If MsgBox(g_Local.GetText("_#0104", "Voulez-vous vraiment créer une nouvelle base locale serveur ?"), MsgBoxStyle.YesNo, "ReflexClient") <> MsgBoxResult.Yes Then Return False
        End If
        Me.Refresh()

        'create data base
        SetWaitCursor()
        If Not g_AppLayer.CreateDataBase(eConnexion.cnxServeur) Then
            'problème de création de la base
            SetDefaultCursor()
            l_msg = g_Local.GetText("_#0096", "La création de la base %1 de données a échoué.", g_AppLayer.Nom_BaseCree) & ControlChars.CrLf
            l_msg = l_msg & g_AppLayer.ErrorMsg
            MsgBox(l_msg, MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If

        SetDefaultCursor()
        If p_ModeExecution = _eModeExecution.Manuel Then
            MsgBox(g_Local.GetText("_#0097", "La création de la base %1 a été réalisée avec succès.", g_AppLayer.Nom_BaseCree), MsgBoxStyle.Information, "ReflexClient")
        End If

        'connexion sur la nouvelle base
        'Il faut attendre un peu avant d'executer la premiere requete
        _BaseJustCreated = g_AppLayer.Nom_BaseCree
        System.Threading.Thread.Sleep(2000)
        If Not g_AppLayer.Connexion_User_ReflexClient(_BaseJustCreated) Then
            MsgBox(g_Local.GetText("_#0098", "Erreur dans la re-connexion sur la base : %1", _BaseJustCreated), MsgBoxStyle.Critical, "ReflexClient")
            Return False
        End If

        'sauvegarde du nom de la base et de l'id dans la registry
        g_AppLayer.CreateDataBaseWriteRegistry()


        If p_ModeExecution = _eModeExecution.Manuel Then
            ActualiserListeBases(eConnexion.cnxServeur)
            txt_Serveur_Host.Focus()
        End If


        Return True

    End Function

    ''' <summary>
    ''' Restores the selected server base from a backup file. It disconnects `g_AppLayer`, opens the
    ''' server base to read its backup folder, lets the user pick a folder and stores it. It then
    ''' reopens on `master`, where the picker lists the backups and a Yes/No confirmation precedes
    ''' the restore. Every exit redraws the server panel.
    ''' </summary>
    Private Sub RestaurerDataBase_Serveur()

        Dim l_frmPicker As frmPickerSauvegarde
        Dim l_SelectDir As FolderBrowserDialog
        Dim l_BaseDir, l_msg As String
        Dim l_appServeur As claAppServeur

        l_frmPicker = New frmPickerSauvegarde
        l_SelectDir = New FolderBrowserDialog

        SetWaitCursor()
        ' The shared connection is closed first so it does not stay attached to the base being
        ' restored.
        g_AppLayer.Terminer()
        l_appServeur = New claAppServeur(_oBag)

        If Not l_appServeur.Initialize_ServeurLocal(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            AfficherInfoBase_Serveur()
            SetDefaultCursor()
            Exit Sub
        End If

        With l_SelectDir
            .Description = g_Local.GetText("_#0154", "Choisissez le répertoire de stockage de vos fichiers de sauvegarde") & " :"
            .SelectedPath = l_appServeur.Srv_Sauvegarde_Dossier
            If Not .ShowDialog = DialogResult.OK Then
                .Dispose()
                AfficherInfoBase_Serveur()
                SetDefaultCursor()
                Exit Sub
            End If
            .Dispose()
            l_BaseDir = .SelectedPath
            l_appServeur.Enregistrer_SauvegardeDossier(l_BaseDir)
        End With
        l_appServeur.Terminate()
        ' The restore runs from `master` so the server object is no longer connected to the base
        ' it replaces.
        If Not l_appServeur.Initialize_ServeurLocal("master") Then
            l_appServeur.Terminate()
            AfficherInfoBase_Serveur()
            SetDefaultCursor()
            Exit Sub
        End If

        With l_frmPicker
            .Formulaire_Configurer(l_BaseDir, CStr(lst_Serveur_BasesLocales.SelectedItem))
            If .ShowDialog = DialogResult.OK Then
                .Dispose()
                Me.Refresh()
                SetWaitCursor()
                l_msg = g_Local.GetText("_#0251", "ATTENTION ! Etes-vous certain de vouloir RESTAURER la base serveur %1 ?", CStr(lst_Serveur_BasesLocales.SelectedItem))
                If MsgBox(l_msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "ReflexClient") = MsgBoxResult.Yes Then
                    l_appServeur.RestoreBase(CStr(lst_Serveur_BasesLocales.SelectedItem), l_BaseDir, .Fichier_Choisi)
                End If
            Else
                .Dispose()
            End If
        End With
        l_appServeur.Terminate()
        AfficherInfoBase_Serveur()
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Updates the selected server base in place. Unlike the client update, there is no server
    ''' version check and no separate warning for a non-empty `ErrorMsg`.
    ''' </summary>
    Private Sub MettreAJourBaseLocale_Serveur()

        'lancement de la mise à jour
        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_Serveur_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        SetWaitCursor()
        If Not g_AppLayer.MiseAJourDataBase() Then
            SetDefaultCursor()
            MsgBox(g_Local.GetText("_#0105", "La mise à jour de la base de données serveur a échoué."), MsgBoxStyle.Critical, "ReflexClient")
            Exit Sub
        End If

        SetDefaultCursor()
        MsgBox(g_Local.GetText("_#0100", "La mise à jour de la base a été réalisée avec succès."), MsgBoxStyle.Information, "ReflexClient")
        Me.Refresh()
        SetDefaultCursor()
        ActualiserListeBases(eConnexion.cnxServeur)
        txt_Serveur_Host.Focus()
    End Sub

    ''' <summary>
    ''' Same compaction as on the client tab, for the selected server base and its "doc_" companion
    ''' base.
    ''' </summary>
    Private Sub Compacter_BaseLocale_Serveur()
        Dim l_Nom_BaseLocale, l_Nom_BaseLocale_Doc As String

        SetWaitCursor()
        l_Nom_BaseLocale = CStr(lst_Serveur_BasesLocales.SelectedItem)
        l_Nom_BaseLocale_Doc = "doc_" & l_Nom_BaseLocale
        If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_Nom_BaseLocale) Then
            MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", l_Nom_BaseLocale), MsgBoxStyle.Information, "")
        Else
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")
        End If

        If g_AppLayer.ExisteDataBase(l_Nom_BaseLocale_Doc) Then
            If g_AppLayer.ShrinkBase_and_Reorganize_Or_rebuild_All_Indexes(l_Nom_BaseLocale_Doc) Then
                MsgBox(g_Local.GetText("_#0210", "La compression et réorganisation de la base %1 s'est terminée avec succès.", l_Nom_BaseLocale_Doc), MsgBoxStyle.Information, "")
            Else
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")
            End If
        End If
        Me.Refresh()
        SetDefaultCursor()

    End Sub

    ''' <summary>
    ''' Step 1 of a new server base. It requires a description and organisation, and at least the
    ''' GRC option or one ticked cube. It saves these to the selected base, then redraws the panel;
    ''' a non-empty description moves the assistant to step 2.
    ''' </summary>
    Private Sub EnregistrerInfoBase_Serveur()

        If txt_Serveur_BaseDescription.BoxText.Length = 0 OrElse txt_Serveur_Organisation.BoxText.Length = 0 Then
            MsgBox(g_Local.GetText("_#0106", "Veuillez renseigner tous les champs avant d'enregistrer les informations de cette base."), MsgBoxStyle.OkOnly, "ReflexClient")
            Exit Sub
        End If

        If Not chk_Serveur_OptionGRC.Checked AndAlso _
           chklis_Serveur_Cubes.CheckedItems.Count = 0 Then
            MsgBox(g_Local.GetText("_#0201", "Au moins une option doit être cochée pour la création du serveur."), MsgBoxStyle.OkOnly, "ReflexClient")
            Exit Sub
        End If

        'ouverture de la connexion
        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_Serveur_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Refresh()
        SetWaitCursor()

        'sauvegarde des informations dans la base de registres
        g_AppLayer.SauvegarderBaseDescription(txt_Serveur_BaseDescription.BoxText)
        g_AppLayer.SauvegarderOrganisation(txt_Serveur_Organisation.BoxText)
        g_AppLayer.SauvegarderOptionGRC(chk_Serveur_OptionGRC.Checked)
        Cubes_Sauvegarder_Checklist_Serveur()

        'rafraichir la fenetre
        SetDefaultCursor()
        AfficherInfoBase_Serveur()
    End Sub

    ''' <summary>
    ''' Fixed step-1 values for the demo server: the localised demo label as both description and
    ''' organisation, GRC on and every available cube enabled.
    ''' </summary>
    Private Sub EnregistrerInfoBase_Demo()

        g_AppLayer.SauvegarderBaseDescription(g_Local.GetText("_#0188", "Base de démonstration"))
        g_AppLayer.SauvegarderOrganisation(g_Local.GetText("_#0188", "Base de démonstration"))
        g_AppLayer.SauvegarderOptionGRC(True)
        Cubes_Sauvegarder_Toutes_Options_Serveur()

    End Sub

    ''' <summary>
    ''' Destroys the selected server base. It asks for the same two confirmations as the client
    ''' version, deletes the base's job list through a server object on that base, then drops it
    ''' from `master` and reloads the server list. Failures try to reconnect to the local base.
    ''' </summary>
    Private Sub SupprimerBase_Serveur()
        Dim l_Nom_BaseLocale As String
        Dim l_frmDialog As frmDialogDestruction
        Dim l_Serveur As claAppServeur

        ' Tester si la base existe
        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_Serveur_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If
        l_Nom_BaseLocale = g_AppLayer.Nom_BaseClient

        l_frmDialog = New frmDialogDestruction
        With l_frmDialog
            .Formulaire_Configurer(l_Nom_BaseLocale)
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                .Dispose()
            Else
                .Dispose()
                Exit Sub
            End If
        End With

        If MsgBox(g_Local.GetText("_#0198", "ATTENTION ! Etes-vous certain de vouloir DETRUIRE la base serveur %1 ?", l_Nom_BaseLocale), MsgBoxStyle.YesNo, "ReflexClient") = MsgBoxResult.No Then
            Exit Sub
        End If

        _ChargementListeEnCours = True

        ' Supprimer la base du serveur
        g_AppLayer.Terminer()
        l_Serveur = New claAppServeur(_oBag)
        If Not l_Serveur.Initialize_ServeurLocal(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            _ChargementListeEnCours = False
            AfficherInfoBase_Serveur()
            SetDefaultCursor()
            Exit Sub
        End If
        l_Serveur.Delete_Liste_Jobs(l_Nom_BaseLocale)
        l_Serveur.Terminate()

        If Not g_AppLayer.Connexion_User_ReflexClient("master") Then
            _ChargementListeEnCours = False
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
            If Not g_AppLayer.ReConnexion_Base_Locale Then
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                Exit Sub
            End If
        Else
            If Not g_AppLayer.DropDataBase(l_Nom_BaseLocale) Then
                _ChargementListeEnCours = False
                MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                If Not g_AppLayer.ReConnexion_Base_Locale Then
                    MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, g_Local.GetText("_#0114", "Connexion"))
                    Exit Sub
                End If
            Else
                ActualiserListeBases(eConnexion.cnxServeur)
                txt_Serveur_Host.Focus()
                MsgBox(g_Local.GetText("_#0006", "La base %1 a été détruite avec succès.", l_Nom_BaseLocale), MsgBoxStyle.Information, "ReflexClient")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Step 2 of a new server base. It fills the tables from the chosen model folder under
    ''' `\DataInitServer` with a progress window, then stores the organisation name through
    ''' `claAppEnv`. Combo item 0 maps to the "Defaut" folder; any other item uses its text as the
    ''' folder name. A failure is reported but the organisation is still written and the panel
    ''' redrawn.
    ''' </summary>
    Private Sub InitialiserContenu_BaseServeurLocale()

        Dim l_init_ok As Boolean
        Dim l_AppEnv As claAppEnv

        SetWaitCursor()

        'attacher la fonction de rafraichissement de progression à la fenetre
        AddHandler g_AppLayer.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppLayer
        _frmSynchro = New frmSynchro
        With _frmSynchro
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Show()
        End With

        'initialiser les structures de données
        If cbo_Serveur_Modeles.SelectedIndex = 0 Then
            l_init_ok = g_AppLayer.InitDataTablesServer("\DataInitServer", "Defaut", chk_Serveur_OptionGRC.Checked)
        Else
            l_init_ok = g_AppLayer.InitDataTablesServer("\DataInitServer", CStr(cbo_Serveur_Modeles.SelectedItem), chk_Serveur_OptionGRC.Checked)
        End If
        If Not l_init_ok Then MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Exclamation, "")

        'sauvegarder le nom de l'organisme
        l_AppEnv = New claAppEnv
        l_AppEnv.Update_Lib_Env_1(txt_Serveur_Organisation.BoxText)

        'détacher la fonction de rafraichissement de progression à la fenetre
        RemoveHandler g_AppLayer.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppLayer
        _frmSynchro.Close()
        _frmSynchro.Dispose()
        Application.DoEvents()
        SetDefaultCursor()
        AfficherInfoBase_Serveur()
    End Sub

    ''' <summary>
    ''' Step 3 of a new server base. It connects to the selected server base and lets the dialog
    ''' create the main user, then redraws the panel so the assistant can show the base as
    ''' installed.
    ''' </summary>
    Private Sub CreerUserPrincipal_Serveur()
        Dim l_frmDialog As frmDialogUserPrincipal

        ' Tester si la base existe
        If Not g_AppLayer.Connexion_User_ReflexClient(CStr(lst_Serveur_BasesLocales.SelectedItem)) Then
            MsgBox(g_Local.GetText("_#0005", "Erreur dans la connexion sur la base : %1", CStr(lst_Serveur_BasesLocales.SelectedItem)), MsgBoxStyle.Critical)
            Exit Sub
        End If

        l_frmDialog = New frmDialogUserPrincipal
        With l_frmDialog
            .StartPosition = Windows.Forms.FormStartPosition.CenterScreen
            .Formulaire_Configurer(_oBag)
            .ShowDialog()
            .Dispose()
        End With

        ' l'utilisateur créé, rafraichir l'affichage
        AfficherInfoBase_Serveur()

    End Sub


    ''' <summary>
    ''' Demo version of the server initialisation. It uses the `_ModeleDemo` folder with GRC on, and
    ''' relies on the caller's progress window. It returns False with an error box on failure, and
    ''' never writes the organisation.
    ''' </summary>
    Private Function InitialiserContenu_BaseServeurLocale_Demo() As Boolean

        Dim l_init_ok As Boolean

        'attacher la fonction de rafraichissement de progression à la fenetre
        AddHandler g_AppLayer.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppLayer


        'initialiser les structures de données
        l_init_ok = g_AppLayer.InitDataTablesServer("\DataInitServer", _ModeleDemo, True)

        If Not l_init_ok Then
            'problème d'initialisation
            RemoveHandler g_AppLayer.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppLayer
            Application.DoEvents()
            MsgBox(g_AppLayer.ErrorMsg, MsgBoxStyle.Critical, "")
            Return False
        End If

        'détacher la fonction de rafraichissement de progression à la fenetre
        RemoveHandler g_AppLayer.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppLayer
        Application.DoEvents()

        Return True

    End Function
    'Version simplifiée de Importer_Cubes : ne tient pas compte des organisations
    Private Function Importer_Cubes() As Boolean
        ' Imports the "Facture" cube of the demo model from `init_crmk_facture.xml`, plus
        ' `config_cube.xml` when that file exists. The profile's `Id_Env` is set to 1 for the
        ' import and put back to 0 on every exit path. Returns False if the cube cannot be created
        ' or the main import fails.
        Dim l_repertoire_source, l_Code_Info_Base As String

        l_repertoire_source = System.Windows.Forms.Application.StartupPath & "\DataInitServer\" & _ModeleDemo
        _oBag.UserProfile.Id_Env = 1

        _Appcube = claAppCubeProvider.NewCube(_oBag, eTypeCube.Facture, False, False)
        If _Appcube Is Nothing Then
            _oBag.UserProfile.Id_Env = 0
            Return False
        End If

        AddHandler _Appcube.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppCube

        If Not _Appcube.ImportXML(l_repertoire_source & "\init_crmk_facture.xml") Then
            RemoveHandler _Appcube.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppCube
            Application.DoEvents()
            _oBag.UserProfile.Id_Env = 0
            Return False
        End If
        l_Code_Info_Base = l_repertoire_source & "\config_cube.xml"
        If My.Computer.FileSystem.FileExists(l_Code_Info_Base) Then
            _Appcube.ImportXML_Config(l_Code_Info_Base)
        End If

        RemoveHandler _Appcube.RafraichirFenetreProgression, AddressOf f_Rafraichir_Fenetre_Progression_AppCube
        Application.DoEvents()

        _oBag.UserProfile.Id_Env = 0
        Return True
    End Function
    'Version basique de Importer_modeles_pour_organisations
    Private Sub Copier_Modeles(ByVal p_Repertoire_Source As String, ByVal p_NomBaseClient As String)
        ' Copies every file of the source folder whose extension begins with ".cube" or ".liste"
        ' into the client base's documents folders. The rest of the extension becomes a subfolder
        ' name. For example, "a.cube12" goes to `...\<base>\Cubes\12\a.cube12`, and "b.liste4"
        ' goes to `...\<base>\Listes\4\b.liste4`. Existing files are overwritten. A failed copy
        ' shows a message and the loop moves on to the next file.
        Dim l_Fichier_Source, l_Fichier_Cible, l_Repertoire_Cible, l_Repertoire_Destination, l_Fichier_Destination As String
        Dim l_file_info As System.IO.FileInfo

        l_Fichier_Destination = ""
        l_Repertoire_Cible = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") & "\ReflexClient\" & p_NomBaseClient & "\Cubes\"
        Dim l_Repertoire_liste As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & g_Local.GetText("_#0187", "Mes Programmes") & "\ReflexClient\" & p_NomBaseClient & "\Listes\"
        l_Fichier_Source = Dir(p_Repertoire_Source & "\*", vbNormal)
        Do While l_Fichier_Source <> ""
            l_Fichier_Cible = p_Repertoire_Source & "\" & l_Fichier_Source
            l_file_info = New System.IO.FileInfo(l_Fichier_Cible)
            ' A bare ".cube" extension leaves an empty subfolder name, so such a file lands
            ' directly in the `Cubes` folder.
            If l_file_info.Extension.StartsWith(".cube") Then
                l_Repertoire_Destination = l_Repertoire_Cible & l_file_info.Extension.Substring(5)
                If Not My.Computer.FileSystem.DirectoryExists(l_Repertoire_Destination) Then
                    My.Computer.FileSystem.CreateDirectory(l_Repertoire_Destination)
                End If
                l_Fichier_Destination = l_Repertoire_Destination & "\" & l_Fichier_Source
                Try
                    My.Computer.FileSystem.CopyFile(l_Fichier_Cible, l_Fichier_Destination, True)
                Catch ex As Exception
                    MsgBox(g_Local.GetText("_#0237", "Une erreur a été rencontrée pendant la copie du modèle : %/ %1. %/ %2", _
                                            System.IO.Path.GetFileNameWithoutExtension(l_Fichier_Destination), ex.Message), MsgBoxStyle.Critical, Me.Text)
                End Try
            ElseIf l_file_info.Extension.StartsWith(".liste") Then
                l_Repertoire_Destination = l_Repertoire_liste & l_file_info.Extension.Substring(6)
                If Not My.Computer.FileSystem.DirectoryExists(l_Repertoire_Destination) Then
                    My.Computer.FileSystem.CreateDirectory(l_Repertoire_Destination)
                End If
                l_Fichier_Destination = l_Repertoire_Destination & "\" & l_Fichier_Source
                Try
                    My.Computer.FileSystem.CopyFile(l_Fichier_Cible, l_Fichier_Destination, True)
                Catch ex As Exception
                    MsgBox(g_Local.GetText("_#0237", "Une erreur a été rencontrée pendant la copie du modèle : %/ %1. %/ %2", _
                                            System.IO.Path.GetFileNameWithoutExtension(l_Fichier_Destination), ex.Message), MsgBoxStyle.Critical, Me.Text)
                End Try
            End If
            ' Continues the `Dir` enumeration; "" ends the loop.
            l_Fichier_Source = Dir()
        Loop
    End Sub

    ''' <summary>
    ''' Chooses the demo model folder and clears `_ModeleDemo` when that folder does not exist under
    ''' `\DataInitServer`. An empty value makes `CreerDataBase_Demo` fall back to asking the user
    ''' for a model.
    ''' </summary>
    Private Sub Select_BaseDemo_Language()
        Dim l_Repertoire As String
        Select Case g_Local.Language
            Case "en"
                _ModeleDemo = "Démonstration ReflexClient"
            Case Else
                _ModeleDemo = "Démonstration ReflexClient"
        End Select
        l_Repertoire = System.Windows.Forms.Application.StartupPath & "\DataInitServer\" & _ModeleDemo
        If Not My.Computer.FileSystem.DirectoryExists(l_Repertoire) Then
            _ModeleDemo = ""
        End If

    End Sub
    ''' <summary>
    ''' Builds a complete demo setup in one run. It creates a server base with fixed info, fills it
    ''' from the model and creates a client base. It declares that client on the new local server in
    ''' automatic mode, rebuilds the client from it and imports the invoice cube. It copies the
    ''' model's files and sets demo user preferences. The main bar goes from 10 to 90, and any
    ''' failing creation or declaration step closes the window and stops. Started from the command
    ''' line it then launches the client and ends this program; otherwise it reports success.
    ''' </summary>
    Private Sub CreerDataBase_Demo()
        Dim l_Avec_Arg_Demo As Boolean
        Dim l_msg, l_title As String
        Dim l_frmModele As frmDialogModele
        Dim l_RepertoireModeles As String

        Dim l_Nom_BaseServeur As String = ""
        Dim l_Nom_BaseClient As String = ""

        l_RepertoireModeles = ""

        'récupérer la valeur de l_Avec_Arg_Demo
        l_Avec_Arg_Demo = g_ArgCde_BaseDemo

        'positionner g_ArgCde_BaseDemo à false, pour que l'evenement 'activated' ne soit pas rappelé
        g_ArgCde_BaseDemo = False

        ' The automatic model choice is tried only when started with the demo argument; the button
        ' always goes through the model dialog.
        If l_Avec_Arg_Demo Then
            ' déterminer si un modèle de base de démo peut être utilisé
            Select_BaseDemo_Language()
        End If

        If l_Avec_Arg_Demo AndAlso _
           _ModeleDemo.Length > 0 Then
            l_title = g_Local.GetText("_#0188", "Base de démonstration")
            l_msg = g_Local.GetText("_#0189", "Voulez-vous lancer la création automatique d'une base de Démonstration ?")

            If MsgBox(l_msg, MsgBoxStyle.YesNo, l_title) <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        Else
            ' Sélectionner un modèle de données avec l'utilisateur
            l_frmModele = New frmDialogModele

            ' Pas de modele sélectionné
            If Not l_frmModele.Formulaire_Configurer Then
                l_frmModele.Dispose()
                Exit Sub
            End If

            ' Annulation de l'utilisateur
            If l_frmModele.ShowDialog <> Windows.Forms.DialogResult.OK Then
                l_frmModele.Dispose()
                Exit Sub
            End If

            ' Sélection du modèle
            _ModeleDemo = l_frmModele.ModeleChoisi
            l_frmModele.Dispose()
        End If

        ' Créer la fenêtre de progression
        _frmSynchro = New frmSynchro
        With _frmSynchro
            .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
            .Show()
        End With

        ' La base serveur
        _frmSynchro.ModifieEtatProgression1(10, g_Local.GetText("_#0202", "Création d'une base serveur à partir du modèle : %1", _ModeleDemo))

        If Not CreerDataBase_Serveur(_eModeExecution.Automatique) Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
            Exit Sub
        End If
        ' The server name is kept before the client creation overwrites `_BaseJustCreated`.
        l_Nom_BaseServeur = _BaseJustCreated
        EnregistrerInfoBase_Demo()

        ' l'initialisation du serveur
        _frmSynchro.ModifieEtatProgression1(20, g_Local.GetText("_#0203", "Chargement des tables de la base serveur"))
        If Not InitialiserContenu_BaseServeurLocale_Demo() Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
            Exit Sub
        End If

        ' La base cliente
        _frmSynchro.ModifieEtatProgression1(30, g_Local.GetText("_#0204", "Création d'une base client"))
        If Not CreerDataBase_Client(_eModeExecution.Automatique) Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
            Exit Sub
        End If
        l_Nom_BaseClient = _BaseJustCreated

        ' On recharge la liste locale des bases
        _frmSynchro.ModifieEtatProgression1(40, g_Local.GetText("_#0205", "Actualisation des listes de bases"))
        ' Selecting the new client base connects to it and fills the panel, so the declaration
        ' below works on that base.
        ActualiserListeBases_Demo(l_Nom_BaseClient)

        ' Déclarer la base cliente sur le serveur
        _frmSynchro.ModifieEtatProgression1(50, g_Local.GetText("_#0206", "Déclaration de la base client sur le serveur"))
        ' The client is pointed at the server just created on this machine, using the host
        ' computed at startup, which is not a loopback name. The owner is the current Windows
        ' user, and the base is a non-ERP one.
        txt_SrvHost.BoxText = txt_Serveur_Host.BoxText
        txt_SrvBase.BoxText = l_Nom_BaseServeur
        txt_Owner.BoxText = Environment.UserName
        chk_OwnerOnly.Checked = False
        chk_BaseERP.Checked = False
        If Not DeclarerBaseSurServeur(_eModeExecution.Automatique, l_Nom_BaseClient) Then
            _frmSynchro.Close()
            _frmSynchro.Dispose()
            Exit Sub
        End If

        ' Lancer la synchronisation des données structures
        _frmSynchro.ModifieEtatProgression1(60, g_Local.GetText("_#0207", "Chargement des tables de la base client"))
        InitialiserBaseLocale(_eModeExecution.Automatique)

        _frmSynchro.ModifieEtatProgression1(70, g_Local.GetText("_#0208", "Chargement des tables cubes"))
        Importer_Cubes()

        _frmSynchro.ModifieEtatProgression1(80, g_Local.GetText("_#0209", "Chargement des modèles"))
        l_RepertoireModeles = System.Windows.Forms.Application.StartupPath & "\DataInitServer\" & _ModeleDemo & "\Models"
        Copier_Modeles(l_RepertoireModeles, l_Nom_BaseClient)

        _frmSynchro.ModifieEtatProgression1(90, g_Local.GetText("_#0072", "Initialisation de la configuration utilisateur"))
        Initialiser_Settings_Base_Demo(l_Nom_BaseClient)

        ' *****************************************************************
        ' *****************************************************************
        ' *****************************************************************
        If l_Avec_Arg_Demo Then
            _frmSynchro.ModifieEtatProgression1(100, g_Local.GetText("_#0107", "La création de la base de DEMONSTRATION est terminée."))
            Threading.Thread.Sleep(2000)
        End If
        ' Fin de la création, on ferme la fenêtre
        _frmSynchro.Close()
        _frmSynchro.Dispose()

        ' Et on lance le client
        If l_Avec_Arg_Demo Then
            Lancer_ReflexClient()
        Else
            MsgBox(g_Local.GetText("_#0097", "La création de la base %1 a été réalisée avec succès.", l_Nom_BaseClient), MsgBoxStyle.Information, "ReflexClient")
        End If


    End Sub

    ''' <summary>
    ''' Prepares the demo client's user settings. It saves a login with "demo" credentials and turns
    ''' off ERP sync and the automatic CRM and cube sync starts and ends. It also records the new
    ''' base as the last one used, so the client opens it.
    ''' </summary>
    Private Sub Initialiser_Settings_Base_Demo(ByVal p_nom_base_cliente As String)

        g_AppUser = New claAppUser(_oBag)
        With g_AppLayer.UserBaseSettings
            .Save_Login("demo", "demo", True)
            .Pref_Synchronisation_ERP = False
            .Pref_Synchronisation_CRM_Auto_Start_Disabled = True
            .Pref_Synchronisation_CRM_Auto_End_Disabled = True
            .Pref_Synchronisation_CUBE_Auto_Start_Disabled = True
            .Save_Preferences()
        End With
        _oBag.UserGlobalSettings.Save_LastBase(p_nom_base_cliente)
    End Sub

    ''' <summary>
    ''' Hands over to the client program. It writes the base-list file, starts `ReflexClient.exe`
    ''' from this program's folder if that file exists, waits 2 seconds, then ends this program.
    ''' </summary>
    Private Sub Lancer_ReflexClient()
        Dim l_cmd As String

        ' Sauvegarde de la liste des bases dans un fichier directement interprétable par le client
        g_AppLayer.CreerFichierListeBases()

        ' Determination de la command à lancer 
        l_cmd = System.Windows.Forms.Application.StartupPath & "\ReflexClient.exe"

        ' Si le fichier existe on le lance
        If Dir(l_cmd) <> "" Then
            Shell(l_cmd, AppWinStyle.NormalFocus, False)
        End If

        Threading.Thread.Sleep(2000)

        _FermetureForcee = True
        End

    End Sub
    ' *********************************************************************************
    ' ******************************** UTILITAIRES ************************************
    ' *********************************************************************************

    Private Function SaisiePassword_SuperUser(ByVal p_Connexion As eConnexion) As Boolean
        ' Asks for a login and checks it against the users of the connected base. A client
        ' connection uses `claAppUser(_oBag)` and a server connection uses `claAppUser(_oBag, 2)`.
        ' It then requires the super-user role in `_oBag.UserProfile`. Returns False on cancel, on
        ' a bad login (with the user object's error text) or on a missing privilege. `g_AppUser`
        ' is replaced on every call.
        Dim l_formLogin As frmLoginUser
        Dim l_title, l_msg As String

        If p_Connexion = eConnexion.cnxCliente Then
            g_AppUser = New claAppUser(_oBag)
        Else
            g_AppUser = New claAppUser(_oBag, 2)
        End If
        l_formLogin = New frmLoginUser
        With l_formLogin
            .Formulaire_Configurer()
            If .ShowDialog <> Windows.Forms.DialogResult.OK Then
                .Dispose()
                Application.DoEvents()
                Return False
            Else
                .Dispose()
                Application.DoEvents()
                ' The login and password are read after `Dispose`.
                If Not g_AppUser.Lecture_User_ET_Password(.Login, .Password) Then
                    MsgBox(g_AppUser.ErrorMsg, MsgBoxStyle.OkOnly + vbExclamation, g_Local.GetText("_#0238", "Erreur"))
                    Return False
                End If
            End If
        End With
        If Not claUserPrivilege.GetFromRole(_oBag.UserProfile.Privilege.Roles, ePrivilege.SuperUser) Then
            l_title = g_Local.GetText("_#0147", "Accès refusé")
            l_msg = g_Local.GetText("_#0148", "Vous devez avoir le privilège 'super-utilisateur' pour effectuer cette opération.")
            MsgBox(l_msg, MsgBoxStyle.Critical, l_title)
            Return False
        End If

        Return True
    End Function

    ' *********************************************************************************
    ' ******************************** EVENEMENTS *************************************
    ' *********************************************************************************

    Private Sub btn_CreerBaseDemo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CreerBaseDemo.Click
        CreerDataBase_Demo()
    End Sub
    Private Sub chk_BaseERP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_BaseERP.Click
        Formulaire_Agencer_Client_ERP()
    End Sub
    Private Sub btn_CreerBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_CreerBase.Click
        CreerDataBase_Client(_eModeExecution.Manuel)
    End Sub

    Private Sub btn_Fermer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Fermer.Click
        Me.Close()
    End Sub

    Private Sub lst_BasesLocales_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst_BasesLocales.SelectedIndexChanged
        ' Ignored while a list is being rebound, so one refresh runs for the final selection
        ' instead of one per intermediate change.
        If Not _ChargementListeEnCours Then AfficherInfoBase()
    End Sub

    Private Sub txt_Chemin_xxx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_Client_Modeles.RightButtonClick
        ' The picker opens on the current models folder, and only an OK replaces it.
        FolderBrowserDialog1.SelectedPath = txt_Client_Modeles.BoxText
        If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            txt_Client_Modeles.BoxText = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub btn_DeclarerBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_DeclarerBase.Click
        DeclarerBaseSurServeur(_eModeExecution.Manuel, CStr(lst_BasesLocales.SelectedItem))
    End Sub

    Private Sub btn_InitialiserBaseClient_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_InitialiserBaseClient.Click
        InitialiserBaseLocale(_eModeExecution.Manuel)
    End Sub

    Private Sub btn_SupprimerBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SupprimerBase.Click
        SupprimerBase_Cliente()
    End Sub
    Private Sub btn_AnnulerCreationBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AnnulerCreationBase.Click
        ' Cancelling a creation destroys the base, the same as the delete button, with the same
        ' confirmations.
        SupprimerBase_Cliente()
    End Sub

    Private Sub btn_MajBaseClient_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_MajBaseClient.Click
        MettreAJourBaseLocale()
    End Sub

    Private Sub btn_TesterConnexionServeur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_TesterConnexionServeur.Click
        TesterConnexionServeur()
    End Sub

    Private Sub btn_AdminClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AdminClient.Click
        AdministrationClient()
    End Sub
    Private Sub btn_CompacterClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompacterClient.Click
        Compacter_BaseLocale_Cliente()
    End Sub
    Private Sub btn_AdminServeur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_AdminServeur.Click
        AdministrationServeur(False)
    End Sub


    ' *********************************************************************************
    ' ************************** BASES LOCALES SERVEUR ********************************
    ' *********************************************************************************

    Private Sub lst_Serveur_BasesLocales_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst_Serveur_BasesLocales.SelectedIndexChanged
        ' Same guard as for the client list.
        If Not _ChargementListeEnCours Then AfficherInfoBase_Serveur()
    End Sub

    Private Sub btn_Serveur_CreerBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Serveur_CreerBase.Click
        CreerDataBase_Serveur(_eModeExecution.Manuel)
    End Sub

    Private Sub btn_Serveur_AnnulerCreationBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Serveur_AnnulerCreationBase.Click
        SupprimerBase_Serveur()
    End Sub
    Private Sub btn_Serveur_SupprimerBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Serveur_SupprimerBase.Click
        SupprimerBase_Serveur()
    End Sub
    Private Sub btn_Serveur_RestauBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Serveur_RestauBase.Click
        RestaurerDataBase_Serveur()
    End Sub
    Private Sub btn_Serveur_EnregistrerInfoBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Serveur_EnregistrerInfoBase.Click
        EnregistrerInfoBase_Serveur()
    End Sub
    Private Sub btn_Serveur_UserPrincipal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Serveur_UserPrincipal.Click
        CreerUserPrincipal_Serveur()
    End Sub
    Private Sub btn_Serveur_MajBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Serveur_MajBase.Click
        MettreAJourBaseLocale_Serveur()
    End Sub

    Private Sub btn_Serveur_InitialiserBase_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Serveur_InitialiserBase.Click
        InitialiserContenu_BaseServeurLocale()
    End Sub

    Private Sub btn_Serveur_AdminServeur_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btn_Serveur_AdminServeur.Click
        AdministrationServeur(True)
    End Sub
    Private Sub btn_CompacterServeur_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CompacterServeur.Click
        Compacter_BaseLocale_Serveur()
    End Sub

    Private Sub ongr_Admin_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ongr_Admin.SelectedIndexChanged
        ' Both flags are needed: tab changes during `Formulaire_Configurer` and during list
        ' reloads must not reconnect. Each switch reconnects `g_AppLayer` to the base selected on
        ' the newly shown tab.
        If _FormulaireCharge And Not _ChargementListeEnCours Then
            If ongr_Admin.SelectedTab Is ong_AdminBaseClient Then
                AfficherInfoBase()
            ElseIf ongr_Admin.SelectedTab Is ong_AdminBaseServeur Then
                AfficherInfoBase_Serveur()
            End If
        End If
    End Sub

    Private Sub btn_APropos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_APropos.Click

        ' The about dialog receives the licence manager; if it reports the licence as changed,
        ' this window closes.
        With New frmAPropos(g_WinLayer.LicenceManager, False)
            .ShowDialog()
            ' sortie du module si la licence a été modifiée
            If g_WinLayer.LicenceManager.LicenceModifiee Then
                Me.Close()
            End If
        End With
    End Sub

End Class
