Imports CalreVo.Kernel
Imports ReflexClient.StorageArea
Imports ReflexClient.AppLayer

Partial Public Class frmCubeMaj
    Inherits System.Windows.Forms.Form

#Region "Configuration du formulaire"

    ''' <summary>Le cube dont la configuration est à l'écran (cbo_TypeCube a déjà la valeur du suivant quand elle est sauvée).</summary>
    Private _TypeCube_Affiche As eTypeCube

    ''' <summary>
    ''' Prépare la fenêtre de mise à jour des cubes : listes des ERP, des moteurs et des cubes de
    ''' la licence, puis la configuration lue dans la base locale. False quand aucun cube n'est
    ''' accessible.
    ''' </summary>
    Public Function Formulaire_Configurer(ByVal p_oBag As claBag, ByVal p_DepuisSynchro As Boolean) As Boolean
        ' The flag stays False while combos and fields are filled and becomes True only after
        ' every step below has succeeded, so any code that reads it can tell a programmatic fill
        ' from a user edit.
        _FormulaireCharge = False
        _oBag = p_oBag
        _DepuisSynchro = p_DepuisSynchro
        ' Both lists are recreated on each call, so configuring the form again starts with no cube
        ' queued for synchronisation or deletion.
        _Liste_Cube_Synchro = New List(Of eTypeCube)
        _Liste_Cube_Delete = New List(Of eTypeCube)

        ' With no licensed cube the method returns False before touching any control, and
        ' _App_cube keeps its previous value.
        If claAppCubeProvider.Liste_Cube_Licence.Count = 0 Then Return False
        ' The first licensed cube is used only as the access point for the general keys, which are
        ' the same whatever cube is selected; Charger_Configuration_Generale and both general save
        ' methods all go through it.
        _App_cube = claAppCubeProvider.NewCube(_oBag, claAppCubeProvider.Liste_Cube_Licence(0), _DepuisSynchro, False)
        If _App_cube Is Nothing Then Return False

        ' ERP
        dt_ERP = New DataTable
        dt_ERP.Columns.Add("id", GetType(String))
        dt_ERP.Columns.Add("libelle", GetType(String))
        ' The ids are the client constants that Charger_Configuration_Generale and
        ' Sauver_Configuration_Generale store under CleRegCube_ERP; only the gateway label is
        ' localised, with its default text as fallback.
        dt_ERP.Rows.Add(ctClientPrileza, "Prileza")
        dt_ERP.Rows.Add(ctClientProsper, "Prosper")
        dt_ERP.Rows.Add(ctClientPasserelle, g_Local.GetText("_#1066", "Passerelle"))
        With cbo_ERP
            .DataSource = dt_ERP
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With

        ' Cubes de la licence (onglet configuration et onglet import/export)
        dt_TypeCube = New DataTable
        dt_TypeCube.Columns.Add("id", GetType(Integer))
        dt_TypeCube.Columns.Add("libelle", GetType(String))
        For Each l_Cube As dsCubeSchema.dtCubeInfoRow In claAppCubeProvider.dt_CubeInfoLicence
            ' TypeCube is stored as an Integer so that cbo_TypeCube.SelectedValue can be cast
            ' straight back to eTypeCube in Charger_Configuration_Cube and
            ' Synchroniser_Tester_Syntaxe.
            dt_TypeCube.Rows.Add(CInt(l_Cube.TypeCube), l_Cube.NomCube)
        Next
        With cbo_TypeCube
            .DataSource = dt_TypeCube
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
        ' The import/export combo gets its own copy because two WinForms combos bound to the same
        ' DataTable share one currency manager, and choosing a cube in one would change the other.
        dt_ImportExport_TypeCube = dt_TypeCube.Copy
        With cbo_ImportExport_TypeCube
            .DataSource = dt_ImportExport_TypeCube
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With

        ' General configuration must be loaded first: it selects the ERP and fills and selects the
        ' engine combo that the layout calls below read. Charger_Configuration_Cube needs
        ' cbo_TypeCube already bound, because it reads its SelectedValue.
        Charger_Configuration_Generale()
        Charger_Configuration_Cube()

        Formulaire_Agencer_ERP()
        ' False keeps the connection values just read; clearing the disabled fields is only wanted
        ' when the user changes engine.
        Formulaire_Agencer_Moteur(False)
        Formulaire_Agencer_TypeCube()
        Formulaire_Agencer_Onglet_Parametres()

        _FormulaireCharge = True
        Return True
    End Function

    ''' <summary>
    ''' Moteurs de base de données proposés pour la connexion à l'ERP.
    ''' </summary>
    Private Sub Formulaire_Charger_Combo_Moteurs()
        dt_Moteur = New DataTable
        dt_Moteur.Columns.Add("id", GetType(String))
        dt_Moteur.Columns.Add("libelle", GetType(String))
        dt_Moteur.Rows.Add("ifx", "Informix")
        dt_Moteur.Rows.Add("ora", "Oracle")
        dt_Moteur.Rows.Add("mysql", "MySQL")
        dt_Moteur.Rows.Add("sql", "SQL Server")
        With cbo_Moteur
            .DataSource = dt_Moteur
            .DisplayMember = "libelle"
            .ValueMember = "id"
        End With
    End Sub

    ''' <summary>
    ''' La passerelle n'a pas de paramètres à saisir : l'onglet des paramètres ne sert qu'aux ERP.
    ''' </summary>
    Private Sub Formulaire_Agencer_ERP()
        Dim l_Passerelle As Boolean = (CStr(cbo_ERP.SelectedValueMember) = ctClientPasserelle)
        txt_ERP_Passerelle.Visible = l_Passerelle
        btn_ImporterConfigPasserelle.Visible = l_Passerelle
        ' With the gateway, its name box and the import button are shown and automatic parameter
        ' update is disabled; for the other ERPs the reverse holds.
        btn_MajAutoParametres.Enabled = Not l_Passerelle
    End Sub

    ''' <summary>
    ''' Seules les zones de connexion du moteur choisi sont saisissables. p_Effacer vide les autres.
    ''' </summary>
    Private Sub Formulaire_Agencer_Moteur(ByVal p_Effacer As Boolean)
        Dim l_Moteur As String = CStr(cbo_Moteur.SelectedValueMember)
        ' Only Informix enables host, server and both locales; only Oracle enables the service
        ' name; every engine except Informix enables the data source name. For "ora", service and
        ' data source are enabled and the four Informix boxes are disabled. For "mysql" or "sql",
        ' only the data source box is enabled among these six. The database name and login are
        ' never touched here.
        Dim l_Ifx As Boolean = (l_Moteur = "ifx")

        txt_HostName.Enabled = l_Ifx
        txt_Servername.Enabled = l_Ifx
        txt_ClientLocale.Enabled = l_Ifx
        txt_DatabaseLocale.Enabled = l_Ifx
        txt_Servicename.Enabled = (l_Moteur = "ora")
        txt_Datasourcename.Enabled = Not l_Ifx

        ' Clearing works from the Enabled states just set, so after a change of engine the only
        ' values kept are those the new engine uses.
        If p_Effacer Then
            If Not txt_HostName.Enabled Then txt_HostName.BoxText = ""
            If Not txt_Servername.Enabled Then txt_Servername.BoxText = ""
            If Not txt_ClientLocale.Enabled Then txt_ClientLocale.BoxText = ""
            If Not txt_DatabaseLocale.Enabled Then txt_DatabaseLocale.BoxText = ""
            If Not txt_Servicename.Enabled Then txt_Servicename.BoxText = ""
            If Not txt_Datasourcename.Enabled Then txt_Datasourcename.BoxText = ""
        End If
    End Sub

    Private Sub Formulaire_Agencer_TypeCube()
        ' The cube tab's message label repeats the display text of the selected cube.
        lbl_Message_Onglet_Cube.Text = CStr(cbo_TypeCube.Text)
    End Sub

    ''' <summary>
    ''' Le libellé d'un paramètre n'est saisissable que si le paramètre est coché.
    ''' </summary>
    Private Sub Formulaire_Agencer_Onglet_Parametres()
        txt_FamilleStatistique1.Enabled = chk_FamilleStatistique1.Checked
        txt_FamilleStatistique2.Enabled = chk_FamilleStatistique2.Checked
        txt_FamilleStatistique3.Enabled = chk_FamilleStatistique3.Checked
        txt_FamilleStatistique4.Enabled = chk_FamilleStatistique4.Checked
        txt_ParamClient1.Enabled = chk_ParamClient1.Checked
        txt_ParamClient2.Enabled = chk_ParamClient2.Checked
        txt_ParamClient3.Enabled = chk_ParamClient3.Checked
        txt_ParamEnteteCommande.Enabled = chk_ParamEnteteCommande.Checked
        txt_ParamEnteteCommandeAch.Enabled = chk_ParamEnteteCommandeAch.Checked
        txt_ParamDevis1.Enabled = chk_ParamDevis1.Checked
        txt_ParamDevis2.Enabled = chk_ParamDevis2.Checked
        txt_ParamDevis3.Enabled = chk_ParamDevis3.Checked
    End Sub

#End Region

#Region "Lecture et sauvegarde de la configuration (base locale)"

    ''' <summary>
    ''' Connexion à l'ERP et paramètres, sous les clés que lit Connexion_Base_ERP_Batch.
    ''' </summary>
    Private Sub Charger_Configuration_Generale()
        With _App_cube
            ' Each read gives a default used when the key is absent. A fresh setup shows Prileza,
            ' Informix, database "atlas" and the two locales given here.
            cbo_ERP.SelectedValue = .Registre_ReadKey(CleRegCube_ERP, ctClientPrileza, False)
            ' The engine combo is bound only here, right before its value is selected, because
            ' SelectedValue can only match a row once the DataSource is set.
            Formulaire_Charger_Combo_Moteurs()
            cbo_Moteur.SelectedValue = .Registre_ReadKey(CleRegCube_Moteur, "ifx", False)
            txt_Datasourcename.BoxText = .Registre_ReadKey(CleRegCube_DataSourceName, "", False)
            txt_Databasename.BoxText = .Registre_ReadKey(CleRegCube_DataBaseName, "atlas", False)
            txt_HostName.BoxText = .Registre_ReadKey(CleRegCube_HostName, "", False)
            txt_Servername.BoxText = .Registre_ReadKey(CleRegCube_ServerName, "", False)
            txt_Servicename.BoxText = .Registre_ReadKey(CleRegCube_ServiceName, "", False)
            txt_ClientLocale.BoxText = .Registre_ReadKey(CleRegCube_ClientLocale, "fr_FR.1252", False)
            txt_DatabaseLocale.BoxText = .Registre_ReadKey(CleRegCube_DataBaseLocale, "en_US.850", False)
            txt_Login.BoxText = .Registre_ReadKey(CleRegCube_Login, "", False)
            ' The password is the only key read and written with the last argument True, in this
            ' method and in Sauver_Configuration_Generale alike.
            txt_Password.BoxText = .Registre_ReadKey(CleRegCube_Password, "", True)
            txt_CodSocieteERP.BoxText = .Registre_ReadKey(CleRegCube_CodSocieteERP, "", False)
            ' The gateway name is shown here but is written only by
            ' Sauver_Configuration_Passerelle, never by the general save.
            txt_ERP_Passerelle.BoxText = .Registre_ReadKey(CleRegCube_ERPPasserelle, "", False)

            txt_Devise.BoxText = .Registre_ReadKey("Devise", "€", False)
            ' Flags are stored as Boolean.ToString text ("True"/"False") and read back with CBool.
            ' A stored value that is not a boolean string would make CBool throw
            ' InvalidCastException.
            chk_FamilleStatistique1.Checked = CBool(.Registre_ReadKey("ParametreFamilleStat1Actif", "False", False))
            txt_FamilleStatistique1.BoxText = .Registre_ReadKey("ParametreFamilleStat1Libelle", "", False)
            chk_FamilleStatistique2.Checked = CBool(.Registre_ReadKey("ParametreFamilleStat2Actif", "False", False))
            txt_FamilleStatistique2.BoxText = .Registre_ReadKey("ParametreFamilleStat2Libelle", "", False)
            chk_FamilleStatistique3.Checked = CBool(.Registre_ReadKey("ParametreFamilleStat3Actif", "False", False))
            txt_FamilleStatistique3.BoxText = .Registre_ReadKey("ParametreFamilleStat3Libelle", "", False)
            chk_FamilleStatistique4.Checked = CBool(.Registre_ReadKey("ParametreFamilleStat4Actif", "False", False))
            txt_FamilleStatistique4.BoxText = .Registre_ReadKey("ParametreFamilleStat4Libelle", "", False)
            chk_ParamClient1.Checked = CBool(.Registre_ReadKey("ParametreClientNum1Actif", "False", False))
            txt_ParamClient1.BoxText = .Registre_ReadKey("ParametreClientNum1Libelle", "", False)
            chk_ParamClient2.Checked = CBool(.Registre_ReadKey("ParametreClientNum2Actif", "False", False))
            txt_ParamClient2.BoxText = .Registre_ReadKey("ParametreClientNum2Libelle", "", False)
            chk_ParamClient3.Checked = CBool(.Registre_ReadKey("ParametreClientNum3Actif", "False", False))
            txt_ParamClient3.BoxText = .Registre_ReadKey("ParametreClientNum3Libelle", "", False)
            chk_ParamEnteteCommande.Checked = CBool(.Registre_ReadKey("ParametreEnteteCommandeActif", "False", False))
            txt_ParamEnteteCommande.BoxText = .Registre_ReadKey("ParametreEnteteCommandeLibelle", "", False)
            chk_ParamEnteteCommandeAch.Checked = CBool(.Registre_ReadKey("ParametreEnteteCommandeAchActif", "False", False))
            txt_ParamEnteteCommandeAch.BoxText = .Registre_ReadKey("ParametreEnteteCommandeAchLibelle", "", False)
            chk_ParamDevis1.Checked = CBool(.Registre_ReadKey("ParametreDevisNum1Actif", "False", False))
            txt_ParamDevis1.BoxText = .Registre_ReadKey("ParametreDevisNum1Libelle", "", False)
            chk_ParamDevis2.Checked = CBool(.Registre_ReadKey("ParametreDevisNum2Actif", "False", False))
            txt_ParamDevis2.BoxText = .Registre_ReadKey("ParametreDevisNum2Libelle", "", False)
            chk_ParamDevis3.Checked = CBool(.Registre_ReadKey("ParametreDevisNum3Actif", "False", False))
            txt_ParamDevis3.BoxText = .Registre_ReadKey("ParametreDevisNum3Libelle", "", False)
        End With
    End Sub

    ''' <summary>
    ''' Configuration du cube choisi dans cbo_TypeCube, sous les clés de
    ''' claAppCubeAbstract.Sauver_Configuration_Cube_Registre.
    ''' </summary>
    Private Sub Charger_Configuration_Cube()
        ' The cube whose values are now on screen is remembered, so Sauver_Configuration_Cube
        ' writes under that cube's keys even after the combo has moved on.
        _TypeCube_Affiche = CType(cbo_TypeCube.SelectedValue, eTypeCube)
        Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_oBag, _TypeCube_Affiche, _DepuisSynchro, False)
        ' If no cube object can be built, the fields keep whatever they held before.
        If l_Cube Is Nothing Then Exit Sub
        With l_Cube
            ' Per-cube keys are built from CodeCube, mostly as a prefix. For a cube whose CodeCube
            ' is "AB" they are "ABSynchroniser", "ABAnneeMini", "ABComplementSelect" and
            ' "CacherCol_NonRenseignees_AB". Hiding empty columns defaults to "True", while every
            ' other flag here defaults to "False".
            chk_Synchroniser.Checked = CBool(.Registre_ReadKey(.CodeCube & "Synchroniser", "False", False))
            txt_AnneeMini.BoxText = .Registre_ReadKey(.CodeCube & "AnneeMini", "", False)
            txt_ComplementSelect.BoxText = .Registre_ReadKey(.CodeCube & "ComplementSelect", "", False)
            txt_RestrictionCodes.BoxText = .Registre_ReadKey(.CleReg_RestrictionCodesERP, "", False)
            chk_CacherColonnesNonRenseignees.Checked = CBool(.Registre_ReadKey("CacherCol_NonRenseignees_" & .CodeCube, "True", False))
        End With
    End Sub

    ''' <summary>
    ''' Writes the connection keys read by Charger_Configuration_Generale, then the parameter tab.
    ''' Every key string must match its reading counterpart exactly, or the value saved is never
    ''' read back.
    ''' </summary>
    Private Sub Sauver_Configuration_Generale()
        With _App_cube
            .Registre_WriteKey(CleRegCube_ERP, CStr(cbo_ERP.SelectedValueMember), False)
            .Registre_WriteKey(CleRegCube_Moteur, CStr(cbo_Moteur.SelectedValueMember), False)
            .Registre_WriteKey(CleRegCube_DataSourceName, txt_Datasourcename.BoxText, False)
            .Registre_WriteKey(CleRegCube_DataBaseName, txt_Databasename.BoxText, False)
            .Registre_WriteKey(CleRegCube_HostName, txt_HostName.BoxText, False)
            .Registre_WriteKey(CleRegCube_ServerName, txt_Servername.BoxText, False)
            .Registre_WriteKey(CleRegCube_ServiceName, txt_Servicename.BoxText, False)
            .Registre_WriteKey(CleRegCube_ClientLocale, txt_ClientLocale.BoxText, False)
            .Registre_WriteKey(CleRegCube_DataBaseLocale, txt_DatabaseLocale.BoxText, False)
            .Registre_WriteKey(CleRegCube_Login, txt_Login.BoxText, False)
            .Registre_WriteKey(CleRegCube_Password, txt_Password.BoxText, True)
            .Registre_WriteKey(CleRegCube_CodSocieteERP, txt_CodSocieteERP.BoxText, False)
        End With
        ' The parameter tab is always saved along with the connection, but it can also be saved on
        ' its own through Sauver_Configuration_Parametres.
        Sauver_Configuration_Parametres()
    End Sub

    ''' <summary>
    ''' This mirrors the second half of Charger_Configuration_Generale key for key. Checked.ToString
    ''' produces the "True"/"False" text that CBool expects on reading.
    ''' </summary>
    Private Sub Sauver_Configuration_Parametres()
        With _App_cube
            .Registre_WriteKey("Devise", txt_Devise.BoxText, False)
            .Registre_WriteKey("ParametreFamilleStat1Actif", chk_FamilleStatistique1.Checked.ToString, False)
            .Registre_WriteKey("ParametreFamilleStat1Libelle", txt_FamilleStatistique1.BoxText, False)
            .Registre_WriteKey("ParametreFamilleStat2Actif", chk_FamilleStatistique2.Checked.ToString, False)
            .Registre_WriteKey("ParametreFamilleStat2Libelle", txt_FamilleStatistique2.BoxText, False)
            .Registre_WriteKey("ParametreFamilleStat3Actif", chk_FamilleStatistique3.Checked.ToString, False)
            .Registre_WriteKey("ParametreFamilleStat3Libelle", txt_FamilleStatistique3.BoxText, False)
            .Registre_WriteKey("ParametreFamilleStat4Actif", chk_FamilleStatistique4.Checked.ToString, False)
            .Registre_WriteKey("ParametreFamilleStat4Libelle", txt_FamilleStatistique4.BoxText, False)
            .Registre_WriteKey("ParametreClientNum1Actif", chk_ParamClient1.Checked.ToString, False)
            .Registre_WriteKey("ParametreClientNum1Libelle", txt_ParamClient1.BoxText, False)
            .Registre_WriteKey("ParametreClientNum2Actif", chk_ParamClient2.Checked.ToString, False)
            .Registre_WriteKey("ParametreClientNum2Libelle", txt_ParamClient2.BoxText, False)
            .Registre_WriteKey("ParametreClientNum3Actif", chk_ParamClient3.Checked.ToString, False)
            .Registre_WriteKey("ParametreClientNum3Libelle", txt_ParamClient3.BoxText, False)
            .Registre_WriteKey("ParametreEnteteCommandeActif", chk_ParamEnteteCommande.Checked.ToString, False)
            .Registre_WriteKey("ParametreEnteteCommandeLibelle", txt_ParamEnteteCommande.BoxText, False)
            .Registre_WriteKey("ParametreEnteteCommandeAchActif", chk_ParamEnteteCommandeAch.Checked.ToString, False)
            .Registre_WriteKey("ParametreEnteteCommandeAchLibelle", txt_ParamEnteteCommandeAch.BoxText, False)
            .Registre_WriteKey("ParametreDevisNum1Actif", chk_ParamDevis1.Checked.ToString, False)
            .Registre_WriteKey("ParametreDevisNum1Libelle", txt_ParamDevis1.BoxText, False)
            .Registre_WriteKey("ParametreDevisNum2Actif", chk_ParamDevis2.Checked.ToString, False)
            .Registre_WriteKey("ParametreDevisNum2Libelle", txt_ParamDevis2.BoxText, False)
            .Registre_WriteKey("ParametreDevisNum3Actif", chk_ParamDevis3.Checked.ToString, False)
            .Registre_WriteKey("ParametreDevisNum3Libelle", txt_ParamDevis3.BoxText, False)
        End With
    End Sub

    Private Sub Sauver_Configuration_Cube()
        ' _TypeCube_Affiche is used instead of cbo_TypeCube, so values on screen are saved under
        ' the cube they were loaded for and not the one just selected.
        Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_oBag, _TypeCube_Affiche, _DepuisSynchro, False)
        If l_Cube Is Nothing Then Exit Sub
        With l_Cube
            .Registre_WriteKey(.CodeCube & "Synchroniser", chk_Synchroniser.Checked.ToString, False)
            .Registre_WriteKey(.CodeCube & "AnneeMini", txt_AnneeMini.BoxText, False)
            .Registre_WriteKey(.CodeCube & "ComplementSelect", txt_ComplementSelect.BoxText, False)
            .Registre_WriteKey(.CleReg_RestrictionCodesERP, txt_RestrictionCodes.BoxText, False)
            .Registre_WriteKey("CacherCol_NonRenseignees_" & .CodeCube, chk_CacherColonnesNonRenseignees.Checked.ToString, False)
        End With
    End Sub

    ''' <summary>
    ''' Après l'import depuis la passerelle : la passerelle utilisée et la date de sa configuration.
    ''' </summary>
    Private Sub Sauver_Configuration_Passerelle()
        ' Both values come from _App_ERPMaj after an import. The date is stored as ISO text
        ' through DateTimeTools rather than in the local date format.
        _App_cube.Registre_WriteKey(CleRegCube_ERPPasserelle, _App_ERPMaj.ERP_Passerelle, False)
        _App_cube.Registre_WriteKey(CleRegCube_DateConfigCubePasserelle, DateTimeTools.DateTimeToISO(_App_ERPMaj.Date_Config_Cube_Passerelle), False)
    End Sub

#End Region

#Region "Tests"

    Private Sub Base_Tester_Connexion()
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' A connection is opened only to prove it works and is closed at once. The success message
        ' names the selected ERP id as the text's argument.
        If Connexion_Base_ERP_Interactif() Then
            Deconnexion_Base_ERP()
            ' The cursor is reset before the message so the dialog does not show a wait cursor.
            ' The reset after End If covers the failure path.
            Windows.Forms.Cursor.Current = Cursors.Default
            f_AffMsg(g_Local.GetText("_#frmCubeMaj_Connexion", "La connexion avec la base %1 a été réalisée avec succès.", CStr(cbo_ERP.SelectedValueMember)), MsgBoxStyle.Information, "")
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Teste le complément de sélection du cube choisi sur l'ERP, ou affiche la requête
    ''' construite (p_Demande_Requete).
    ''' </summary>
    Private Sub Synchroniser_Tester_Syntaxe(ByVal p_Demande_Requete As eDemandeRequeteSQL)
        ' This uses the cube currently selected in the combo and the selection complement as
        ' typed, so unsaved edits are tested.
        Dim l_Cube As claAppCubeAbstract = claAppCubeProvider.NewCube(_oBag, CType(cbo_TypeCube.SelectedValue, eTypeCube), _DepuisSynchro, False)
        If l_Cube Is Nothing Then Exit Sub

        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ' If the connection fails the method restores the cursor and leaves without showing any
        ' message of its own.
        If Not Connexion_Base_ERP_Interactif() Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim l_OK As Boolean = Charge_ListeBloc_ERP(l_Cube.CodeCube, l_Cube.NomTableCube, txt_ComplementSelect.BoxText, p_Demande_Requete)
        ' LastRequest is read before disconnecting so that the query is available for display.
        Dim l_Requete As String = _App_ERPMaj.LastRequest
        Deconnexion_Base_ERP()
        Windows.Forms.Cursor.Current = Cursors.Default

        ' In display-only mode the query is shown whatever l_OK holds. Otherwise success gives a
        ' short notice, and failure shows the error text followed by the query that was run.
        If p_Demande_Requete = eDemandeRequeteSQL.RequeteCube_SeulementAfficherRequete Then
            MsgBox(l_Requete, MsgBoxStyle.Information, g_Local.GetText("_#0950", "Voir la requête"))
        ElseIf l_OK Then
            MsgBox(g_Local.GetText("_#0767", "Syntaxe correcte."), MsgBoxStyle.Information, "")
        Else
            MsgBox(g_Local.GetText("_#0768", "Syntaxe incorrecte.") & vbCrLf & vbCrLf & l_Requete, MsgBoxStyle.Critical, "")
        End If
    End Sub

#End Region

    ''' <summary>
    ''' En mode batch le message va au journal, sinon dans une boîte de message.
    ''' </summary>
    Private Function f_AffMsg(ByVal p_Message As String, ByVal p_Style As MsgBoxStyle, Optional ByVal p_Titre As String = "") As MsgBoxResult
        ' In batch mode nothing is shown: the text goes to the batch journal and Ok is returned,
        ' so a caller that tests the result always takes the Ok branch.
        If _oBag.GlobalInfo.ModeBatch Then
            _oBag.Batch.Journal.AjouterInfo(p_Message)
            Return MsgBoxResult.Ok
        End If
        Return MsgBox(p_Message, p_Style, p_Titre)
    End Function

End Class
