' Preferences dialog that shows and edits per-user settings: action list and print options,
' CRM/ERP/cube/attachment synchronisation, login memory, spreadsheet choice and language. The
' constructor only fills the attachment-sync combo; the caller must then call
' Formulaire_Configurer with a bag, which localises the texts, loads values from g_WinUser,
' g_AppLayer.UserBaseSettings and the bag's UserGlobalSettings, and lays out the panels. OK
' validates and writes the values back to the same sources, saving both settings objects, then
' closes with OK. Cancel closes without writing. _oBag and _SaisieEnregistree carry state from
' configuration to saving and to the dialog result.
Imports CalreVo.Kernel
Imports CalreVo.Controls
Imports ReflexClient.StorageArea

Public Class frmDialogPreferences

    ' ============================================================
    ' Componsants
    ' ============================================================
    Private _oBag As StorageArea.claBag
    ''' <summary>
    ''' Used only by Saisie_Valider to run text-box validation over every control on the form.
    ''' </summary>
    Private _oVSCtl2Manager As New VSCtlManager()

    ''' <summary>
    ''' Becomes True only after Formulaire_Enregistrer has written everything, and both buttons
    ''' derive the dialog result from it.
    ''' </summary>
    Private _SaisieEnregistree As Boolean = False 'Flag pour mémoriser si la saisie à été enregistrée
    ''' <summary>
    ''' Language read from g_Local when the form is configured; used to preselect the language
    ''' combo.
    ''' </summary>
    Private _ancien_Language As String
    ''' <summary>
    ''' Backing table for cbo_sync_PJ: an "Id" string column used as the value ("0", "1", "2") and a
    ''' "Libelle" display column.
    ''' </summary>
    Private _dt_SyncPJ As New DataTable

    ' ============================================================
    ' Initialiser
    ' ============================================================
    Public Sub New()
        InitializeComponent()
        ' Only the combo is built here; texts and values wait for Formulaire_Configurer, which
        ' must run before the form is shown, otherwise _oBag stays Nothing and saving fails at
        ' _oBag.UserGlobalSettings.
        Formulaire_Initialiser()
    End Sub

    ''' <summary>
    ''' Runs once from the constructor; a second call would add the "Id" and "Libelle" columns
    ''' again, which DataTable rejects as duplicate names.
    ''' </summary>
    Private Sub Formulaire_Initialiser()

        ' Charger les COMBO
        '------------------
        Formulaire_Charger_ComboBox()
    End Sub

    ' ============================================================
    ' Localiser
    ' ============================================================
    Private Sub Formulaire_Localiser()
        ' Each text is fetched from g_Local by key, with a French string passed alongside the key.
        Me.Text = g_Local.GetText("_#1353", "Préférences")
        btn_OK.Text = g_Local.GetText("_#0368", "OK")
        btn_Annuler.Text = g_Local.GetText("_#0426", "Annuler")

        ' Onglets principaux
        '-------------------
        ong_General.Text = g_Local.GetText("_#0427", "Général")
        ong_Securite.Text = g_Local.GetText("_#1354", "Sécurité")
        ong_Poste.Text = g_Local.GetText("_#1045", "Poste de travail")
        ong_Tableur.Text = g_Local.GetText("_#1046", "Tableur")

        ' Onglet General
        '---------------
        Lin_Actions.Text = g_Local.GetText("_#1047", "Actions")
        Lin_Impressions.Text = g_Local.GetText("_#1048", "Impressions")
        Lin_Synchro_CRM.Text = g_Local.GetText("_#1057", "Synchronisation CRM")
        Lin_Synchro_Cube.Text = g_Local.GetText("_#1086", "Synchronisation des cubes")
        txt_Action_NbJoursListe.LabelText = g_Local.GetText("_#1050", "Nombre de jours de visibilité des actions terminées")
        chk_Detail_ImpNotes.LabelText = g_Local.GetText("_#1051", "Imprimer les notes après chaque fiche détail")
        chk_sync_erp.LabelText = g_Local.GetText("_#1052", "Autoriser la synchronisation ERP sur ce poste")
        cbo_sync_PJ.LabelText = g_Local.GetText("_#1136", "Synchronisation anticipée des pièces jointes, limitée à :")
        chk_sync_PJ_etendue.LabelText = g_Local.GetText("_#1137", "Vérification étendue des pièces jointes (ralentit la synchronisation)")
        chk_sync_CUBE_auto_start.LabelText = g_Local.GetText("_#1087", "Activer la synchronisation automatique des cubes au lancement")

        ' Onglet Securite
        '----------------
        Lin_Securite_Connexion.Text = g_Local.GetText("_#0202", "Connexion")
        Lin_Securite_Password.Text = g_Local.GetText("_#0456", "Mot de passe")
        chk_RememberName.LabelText = g_Local.GetText("_#1355", "Ne pas mémoriser le login")
        chk_RememberPassword.LabelText = g_Local.GetText("_#1356", "Masquer la case à cocher 'Mémoriser mon mot de passe'")
        lbl__Securite_Password_1.Text = g_Local.GetText("_#1357", "Nombre de jours au delà duquel l’utilisateur est sollicité pour un changement de son mot de passe")
        ' The second password label is assembled from two localised pieces, giving for example
        ' "(Si 0 : pas de sollicitation)  (Règle serveur non modifiable) :".
        lbl__Securite_Password_2.Text = "(" & g_Local.GetText("_#1358", "Si 0 : pas de sollicitation") & ")"
        lbl__Securite_Password_2.Text &= "  (" & g_Local.GetText("_#1359", "Règle serveur non modifiable") & ") :"
        btn_Change_Password.Text = g_Local.GetText("_#1360", "Modifier votre mot de passe")

        ' Onglet Poste de travail
        '------------------------
        cbo_Language.LabelText = g_Local.GetText("_#1053", "Langage")

        ' Onglet Tableur
        '---------------
        grp_Tableur.Text = g_Local.GetText("_#1054", "Choix du tableur")
        ' Product names are set directly and are not localised.
        rad_Excel.Text = "Microsoft Excel"
        rad_OpenOffice.Text = "OpenOffice Calc"
    End Sub

    ' ============================================================
    ' Configurer
    ' ============================================================
    Public Sub Formulaire_Configurer(ByVal p_Bag As StorageArea.claBag)

        ' Kept for Formulaire_Enregistrer (spreadsheet and language) and for configuring the
        ' password dialog.
        _oBag = p_Bag

        ' Localiser
        ' # Toujours avant MAJ format et data
        ' ##################################
        Formulaire_Localiser()

        '--------------
        ' Mise à jour des DATA
        '--------------

        '----- Onglet réglage
        txt_Action_NbJoursListe.BoxText = CStr(g_WinUser.Pref_Action_NbJoursListe)
        ' The day count goes into the box as text; Formulaire_Enregistrer converts it back with
        ' CInt only after the text boxes pass validation.
        chk_Detail_ImpNotes.Checked = g_WinUser.Pref_Detail_ImpNotes

        '----- Synchro ERP
        chk_sync_erp.Checked = False
        ' The ERP option starts unchecked and disabled; only the CRM branch below can enable it,
        ' and only when the registry flag allows ERP sync on this workstation.
        chk_sync_erp.Enabled = False

        '----- Synchro CRM
        chk_sync_CRM_auto_start.Checked = Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Auto_Start_Disabled
        chk_sync_CRM_auto_end.Checked = Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Auto_End_Disabled

        '----- Synchro cubes
        chk_sync_CUBE_auto_start.Checked = Not g_AppLayer.UserBaseSettings.Pref_Synchronisation_CUBE_Auto_Start_Disabled


        ' This matches against the "Id" strings "0", "1" and "2" loaded in
        ' Formulaire_Charger_ComboBox, so the level is given as a string (Mono does not convert it).
        cbo_sync_PJ.SelectedValue = CStr(g_AppLayer.UserBaseSettings.Pref_Synchronisation_CRM_Level)
        ' The combo must already hold its rows from the constructor for this SelectedValue match
        ' to take effect.
        chk_sync_PJ_etendue.Checked = g_AppLayer.UserBaseSettings.Pref_Synchronisation_DOC_Extended_Perm

        ' = Bloc CRM ===================
        If g_WinUser.Option_CRM_Acceder Then
            pan_General_CRM.Visible = True
            pan_General_Synchro_CRM.Top = pan_General_CRM.Bottom + 2

            If g_AppLayer.Registry_Cli_Sync_ERP Then
                chk_sync_erp.Enabled = True
                chk_sync_erp.Checked = g_AppLayer.UserBaseSettings.Pref_Synchronisation_ERP
            End If

            chk_sync_CRM_auto_start.LabelText = g_Local.GetText("_#0936", "Activer la synchronisation automatique de la CRM au lancement")
            chk_sync_CRM_auto_end.LabelText = g_Local.GetText("_#0937", "Activer la synchronisation automatique de la CRM à la fermeture")

        Else
            pan_General_CRM.Visible = False
            pan_General_Synchro_CRM.Top = 0

            chk_sync_CRM_auto_start.LabelText = g_Local.GetText("_#0938", "Activer la synchronisation automatique des news au lancement")
            chk_sync_CRM_auto_end.LabelText = g_Local.GetText("_#0939", "Activer la synchronisation automatique des news à la fermeture")
        End If

        ' = Bloc Cubes ===================
        If g_WinUser.Liste_Cube_User.Count > 0 Then
            pan_General_Synchro_Cubes.Visible = True
            pan_General_Synchro_Cubes.Top = pan_General_Synchro_CRM.Bottom + 2
        Else
            pan_General_Synchro_Cubes.Visible = False

        End If

        '----- Onglet sécurité
        chk_RememberName.Checked = Not g_AppLayer.UserBaseSettings.RememberLogin
        chk_RememberPassword.Checked = Not g_AppLayer.UserBaseSettings.Checkbox_RememberPassword_Visible
        ' Shown as a server rule; Formulaire_Enregistrer does not write this value back.
        txt_NbJours_Password.Text = g_AppLayer.Pref_Nb_Jours_Warning_Password

        '----- Onglet Poste
        _ancien_Language = g_Local.ReadLanguage()
        cbo_Language.Fill(_ancien_Language)

        '----- Onglet Tableur
        rad_Excel.Checked = False
        rad_OpenOffice.Checked = False
        Select Case _oBag.UserGlobalSettings.Tableur
            Case eLogiciel.OpenOfficeCalc
                rad_OpenOffice.Checked = True
            Case Else
                rad_Excel.Checked = True
        End Select

        '-------------
        ' Agencement
        '--------------
        Formulaire_Agencer()

    End Sub

    ' ============================================================
    ' Agencer
    ' ============================================================
    Private Sub Formulaire_Agencer()
        ' When "do not remember login" is checked, the hide-password option is forced on and
        ' locked. Runs at the end of configuration and on every change of chk_RememberName.
        If Not chk_RememberName.Checked Then
            chk_RememberPassword.Enabled = True
        Else
            chk_RememberPassword.Enabled = False
            chk_RememberPassword.Checked = True
        End If
    End Sub
    ' #############################################################################################################################
    ' #########################################################                                #########################################
    ' #########################################    COMBO / LISTE                           ########################################              
    ' #########################################################                                #########################################
    ' #############################################################################################################################
    Private Sub Formulaire_Charger_ComboBox()

        ' === SYNCHRO DOCUMENTS ===
        '------------------
        _dt_SyncPJ.Columns.Add("Id", System.Type.GetType("System.String"))
        ' Ids are strings, so SelectedValue is a string such as "2", and Formulaire_Enregistrer
        ' converts it with CShort.
        _dt_SyncPJ.Columns.Add("Libelle", System.Type.GetType("System.String"))
        Dim dr As DataRow = _dt_SyncPJ.NewRow()
        dr("Id") = "0"
        dr("Libelle") = g_Local.GetText("_#1138", "Mes pièces jointes")
        _dt_SyncPJ.Rows.Add(dr)

        dr = _dt_SyncPJ.NewRow()
        dr("Id") = "1"
        dr("Libelle") = g_Local.GetText("_#1139", "Les pièces jointes me concernant")
        _dt_SyncPJ.Rows.Add(dr)

        dr = _dt_SyncPJ.NewRow()
        dr("Id") = "2"
        dr("Libelle") = g_Local.GetText("_#1140", "Les pièces jointes concernant mon équipe")
        _dt_SyncPJ.Rows.Add(dr)

        ' The DataSource is bound first, then the value and display columns are named.
        cbo_sync_PJ.DataSource = _dt_SyncPJ
        cbo_sync_PJ.ValueMember = "Id"
        cbo_sync_PJ.DisplayMember = "Libelle"

    End Sub

    ' ============================================================
    ' Enregistrer
    ' ============================================================

    Private Function Formulaire_Enregistrer() As Boolean

        ' VALIDER
        '--------
        If Not Saisie_Valider() Then Return False

        ' ENREGISTRER
        '-----------'

        ' ====== General ======
        g_WinUser.Pref_Action_NbJoursListe = CInt(txt_Action_NbJoursListe.BoxText)
        g_WinUser.Pref_Detail_ImpNotes = chk_Detail_ImpNotes.Checked

        ' ua refers to the shared settings object, so the assignments change it directly; setting
        ' ua to Nothing later only drops the local variable.
        Dim ua As claUserBaseSettings = g_AppLayer.UserBaseSettings
        ua.RememberLogin = Not chk_RememberName.Checked
        ua.Checkbox_RememberPassword_Visible = Not chk_RememberPassword.Checked
        ua.Pref_Synchronisation_ERP = chk_sync_erp.Checked
        ua.Pref_Synchronisation_CRM_Auto_Start_Disabled = Not chk_sync_CRM_auto_start.Checked
        ua.Pref_Synchronisation_CRM_Auto_End_Disabled = Not chk_sync_CRM_auto_end.Checked
        ua.Pref_Synchronisation_CUBE_Auto_Start_Disabled = Not chk_sync_CUBE_auto_start.Checked
        ' Compares the stored level with the combo's string value. Example: stored 0 and the user
        ' picks "2", so the level becomes 2 and the next extended document sync is requested. If
        ' the user keeps the same choice, neither happens.
        If ua.Pref_Synchronisation_CRM_Level <> cbo_sync_PJ.SelectedValue Then
            ua.Pref_Synchronisation_CRM_Level = CShort(cbo_sync_PJ.SelectedValue)
            ua.Save_SynchroDocEtendueNext(True)
        End If
        ua.Pref_Synchronisation_DOC_Extended_Perm = chk_sync_PJ_etendue.Checked
        ' One call persists every field assigned above, including the extended-check flag set just
        ' before.
        ua.Save_Preferences()
        ua = Nothing

        ' Spreadsheet and language belong to the bag's global settings, not to the user base
        ' settings.
        Dim ug As claUserGlobalSettings = _oBag.UserGlobalSettings

        'Stocker les infos dans le bag global
        If rad_Excel.Checked Then
            ug.Tableur = eLogiciel.Excel
        Else
            ug.Tableur = eLogiciel.OpenOfficeCalc
        End If

        ' On fonctionne avec ID dans la table Localisation. On stocke donc l'ID et non pas le code langue.
        ug.Set_Language(cbo_Language.SelectedKey)

        ' Saved only after the spreadsheet and language are both set.
        ug.Save_Preferences()
        ug = Nothing

        ' Reached only when validation passed and both saves were called.
        _SaisieEnregistree = True

        Return True

    End Function

    ' ============================================================
    ' Valider
    ' ============================================================

    Private Function Saisie_Valider() As Boolean

        ' ONGLET GENERAL : ACTIONS/IMPRESSIONS
        ' ------------------------------------
        If Not _oVSCtl2Manager.Valider_Saisie_VSTextBox(Me.Controls) Then Return False

        Return True

    End Function

    ' ============================================================
    ' Evenements du Formulaire
    ' ============================================================

    Private Sub chk_RememberName_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_RememberName.CheckedChanged
        ' Keeps the password checkbox rule in step with each click on the login checkbox.
        Formulaire_Agencer()
    End Sub


    Private Sub btn_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK.Click
        If Formulaire_Enregistrer() Then
            ' The result is set only when saving succeeds, and _SaisieEnregistree is then True, so
            ' it is OK; on failed validation nothing is set and the modal dialog stays open.
            Me.DialogResult = IIf(_SaisieEnregistree, System.Windows.Forms.DialogResult.OK, DialogResult.Cancel)
        End If
    End Sub

    Private Sub btn_Annuler_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Annuler.Click
        ' Returns OK only if a save has already succeeded; otherwise it returns Cancel and nothing
        ' is written.
        Me.DialogResult = IIf(_SaisieEnregistree, System.Windows.Forms.DialogResult.OK, DialogResult.Cancel)
    End Sub


    ' ######################################
    ' Evenements des autres formulaires
    ' ######################################
    Private Sub btn_Change_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Change_Password.Click

        ' Lancer la fenetre de changement de mot de passe
        '---------------------------------------------
        ' DOIT ETRE AVANT ACTIVATION FENETRE DIALOG
        frmMain.DefInstance.Application_Fermer_Fenetres_Detail(Me)
        ' The password dialog is shown only when its own configuration with the bag returns True,
        ' and it is disposed in either case.
        Dim frm As New frmDialogPassword()
        With frm
            .StartPosition = FormStartPosition.CenterScreen
            If .Formulaire_Configurer(_oBag) Then
                .ShowDialog()
            End If
            .Dispose()
        End With

    End Sub

End Class
